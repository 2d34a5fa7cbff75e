Imports System.IO
Imports AppMy = Bravilix.Matrixer.App.My

''' <summary>
''' Drives the program's forms as a user does, under Mono's Windows Forms: forms come from the
''' program's own My.Forms, and message boxes are answered from a timer.
''' </summary>
Module Ui
    Private ReadOnly Answering As New List(Of Timer)

    ''' <summary>
    ''' The Data folder beside the program, which MainForm_Load takes when FilterPath is empty.
    ''' </summary>
    Function DataFolder() As String
        Return Path.Combine(Path.GetDirectoryName(GetType(Bravilix.Matrixer.App.MainForm).Assembly.Location), "Data")
    End Function

    ''' <summary>
    ''' Shows MainForm as My.Application makes it, with FilterPath pointing at an empty folder.
    ''' </summary>
    Function StartMainForm(Optional filterPath As String = Nothing) As Bravilix.Matrixer.App.MainForm
        If filterPath Is Nothing Then
            filterPath = Path.Combine(Path.GetTempPath(), "BravilixTests", Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(filterPath)
        End If
        AppMy.MySettings.Default.FilterPath = filterPath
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
    ''' Stops the answers still waiting for a message box that never opened.
    ''' </summary>
    Sub StopAnswering()
        For Each t In Answering
            t.Dispose()
        Next
        Answering.Clear()
    End Sub

    ''' <summary>
    ''' Clicks the button with this text on the next message box that opens. Returns the list of
    ''' texts the box showed, filled once it is answered.
    ''' </summary>
    Function AnswerNext(buttonText As String) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form).ToList()
                    If f.GetType().Name <> "MessageBoxForm" Then Continue For
                    t.Stop()
                    shown.Add(f.Text)
                    For Each b In f.Controls.OfType(Of Button).ToList()
                        If b.Text = buttonText Then b.PerformClick()
                    Next
                    Exit For
                Next
            End Sub
        Answering.Add(t)
        t.Start()
        Return shown
    End Function
End Module
