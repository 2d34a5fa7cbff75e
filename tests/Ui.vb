Imports System.IO
Imports AppMy = Bravilix.Matrixer.App.My

''' <summary>
''' Drives the program's forms as a user does, under Mono's Windows Forms: forms come from the
''' program's own My.Forms, and message boxes and file dialogs are answered from a timer.
''' </summary>
Module Ui
    Private ReadOnly Answering As New List(Of Timer)

    ''' <summary>
    ''' The Data folder beside the program, which MainForm_Load takes when FilterPath is empty.
    ''' </summary>
    Function DataFolder() As String
        Return Path.Combine(Path.GetDirectoryName(GetType(Bravilix.Matrixer.App.MainForm).Assembly.Location), "Data")
    End Function

    Function NewFolder() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "BravilixTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' Shows MainForm as My.Application makes it, with FilterPath pointing at an empty folder.
    ''' </summary>
    Function StartMainForm(Optional filterPath As String = Nothing) As Bravilix.Matrixer.App.MainForm
        AppMy.MySettings.Default.FilterPath = If(filterPath, NewFolder())
        Dim f = AppMy.MyProject.Forms.MainForm
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Sets ベース個数 and the two counts below it, in the order their limits allow.
    ''' </summary>
    Sub SetCounts(f As Bravilix.Matrixer.App.MainForm, base As Integer, occer As Integer, match As Integer)
        f.NumericUpDown4.Value = base
        f.NumericUpDown2.Value = occer
        f.NumericUpDown3.Value = match
    End Sub

    Function NumberBox(f As Bravilix.Matrixer.App.MainForm, number As Integer) As CheckBox
        Return CType(f.FlowLayoutPanel1.Controls(number - 1), CheckBox)
    End Function

    Sub Tick(f As Bravilix.Matrixer.App.MainForm, ParamArray numbers() As Integer)
        For Each n In numbers
            NumberBox(f, n).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Closes MainForm without the save prompt, so the next StartMainForm makes a new one.
    ''' </summary>
    Sub CloseMainForm(f As Form)
        AnswerNext("No")
        f.Close()
        f.Dispose()
        StopAnswering()
    End Sub

    ''' <summary>
    ''' Stops the answers still waiting for a box that never opened.
    ''' </summary>
    Sub StopAnswering()
        For Each t In Answering
            t.Dispose()
        Next
        Answering.Clear()
    End Sub

    ''' <summary>
    ''' Clicks the button with this text on the next message box or file dialog that shows one.
    ''' Returns what the box showed (a message box's text, a dialog's title), filled once answered.
    ''' </summary>
    Function AnswerNext(buttonText As String, Optional before As Action = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form).ToList()
                    If f.GetType().Name <> "MessageBoxForm" AndAlso f.GetType().Name <> "DialogForm" Then Continue For
                    Dim b = Buttons(f).FirstOrDefault(Function(x) x.Text = buttonText)
                    If b Is Nothing Then Continue For
                    t.Stop()
                    Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    shown.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                    If before IsNot Nothing Then before()
                    b.PerformClick()
                    Exit For
                Next
            End Sub
        Answering.Add(t)
        t.Start()
        Return shown
    End Function

    Private Function Buttons(c As Control) As IEnumerable(Of Button)
        Return c.Controls.OfType(Of Button).Concat(c.Controls.Cast(Of Control).SelectMany(Function(x) Buttons(x)))
    End Function

    ''' <summary>
    ''' Runs open, which shows form modally, and act on the form once it is shown; then closes
    ''' it, and disposes it so that no finalizer touches it after the tests.
    ''' </summary>
    Sub WhileShown(form As Form, open As Action, act As Action)
        Dim shown As EventHandler = Sub()
                                        Try
                                            act()
                                        Finally
                                            form.Close()
                                        End Try
                                    End Sub
        AddHandler form.Shown, shown
        Try
            open()
        Finally
            RemoveHandler form.Shown, shown
            form.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Starts the program's exe as scripts/start.sh does, with a Data folder beside it, in a new
    ''' application domain that reads the exe's own configuration and user settings; driver is run
    ''' there first. Returns the FilterPath that the driver noted, if any.
    ''' </summary>
    Function RunProgram(driver As CrossAppDomainDelegate, Optional chosen As String = Nothing) As String
        Dim exe = New Uri(GetType(Bravilix.Matrixer.App.MainForm).Assembly.CodeBase).LocalPath
        Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(exe), "Data"))
        Dim domain = AppDomain.CreateDomain(Path.GetFileName(exe), Nothing,
            New AppDomainSetup With {.ApplicationBase = Path.GetDirectoryName(exe), .ConfigurationFile = exe & ".config"})
        Try
            domain.SetData("chosen", chosen)
            domain.DoCallBack(driver)
            domain.ExecuteAssembly(exe)
            Return CStr(domain.GetData("FilterPath"))
        Finally
            AppDomain.Unload(domain)
        End Try
    End Function

    ''' <summary>
    ''' In the program's domain: once MainForm is shown, sets データパス指定 to the chosen folder and
    ''' quits by 終了.
    ''' </summary>
    Sub ChooseDataPathAndQuit()
        WhenMainFormShown(Sub(f)
                              AnswerNext("OK", Sub() f.FolderBrowserDialog1.SelectedPath = CStr(AppDomain.CurrentDomain.GetData("chosen")))
                              f.データパス指定ToolStripMenuItem.PerformClick()
                              f.終了ToolStripMenuItem.PerformClick()
                          End Sub)
    End Sub

    ''' <summary>
    ''' In the program's domain: once MainForm is shown, notes the FilterPath that the start took
    ''' and quits by 終了.
    ''' </summary>
    Sub NoteDataPathAndQuit()
        WhenMainFormShown(Sub(f)
                              AppDomain.CurrentDomain.SetData("FilterPath", AppMy.MySettings.Default.FilterPath)
                              f.終了ToolStripMenuItem.PerformClick()
                          End Sub)
    End Sub

    Private Sub WhenMainFormShown(act As Action(Of Bravilix.Matrixer.App.MainForm))
        Dim acted = False
        AddHandler Application.Idle,
            Sub()
                Dim f = Application.OpenForms.OfType(Of Bravilix.Matrixer.App.MainForm).FirstOrDefault()
                If acted OrElse f Is Nothing OrElse Not f.Visible Then Return
                acted = True
                act(f)
            End Sub
    End Sub
End Module
