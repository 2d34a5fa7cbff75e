' Main window for picking up to 43 numbers with check boxes and turning them into patterns through
' three data files in the folder held in My.Settings.FilterPath. Each file's name combines the
' checked count with NumericUpDown4, NumericUpDown2 and NumericUpDown3, so Number_CheckedChanged
' re-checks which files exist after every change and enables only the next step. The steps are
' building a .MatrixFilter, analysing it into a .MatrixResult, and listing that result. Each
' pattern is a UInt32 whose bit i stands for the i-th checked number in ascending order. The list
' view, the printouts and the clipboard copy all decode that mask the same way.
Imports System
Imports System.Drawing
Imports System.Collections.Generic

Partial Public Class MainForm
    Private Chars() As Char = "123456789ABCDEFGHIJKLMNOPQRSTUVW".ToCharArray
    ''' <summary>
    ''' Holds 43 boxes, index 0 for number 1. MainForm_Load creates them, and every handler reads
    ''' them in ascending order to map mask bits to numbers.
    ''' </summary>
    Private NumberBox(42) As CheckBox
    ''' <summary>
    ''' Session state written by SaveFile and read back by LoadFile. Nums holds NumericUpDown1, 2, 3
    ''' and 4 at indexes 0 to 3, and Checks holds one flag per number box.
    ''' </summary>
    <Serializable()> _
    Private Class Document
        Public Nums(3) As Integer
        Public Checks(42) As Boolean
    End Class
    ''' <summary>
    ''' Restricts deserialization to the Document type. Any other type name in the stream throws, so
    ''' LoadFile fails instead of building other objects.
    ''' </summary>
    Private Class DocumentBinder
        Inherits System.Runtime.Serialization.SerializationBinder
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(Document).FullName Then Return GetType(Document)
            Throw New System.Runtime.Serialization.SerializationException("不正なファイル形式です。")
        End Function
    End Class
    ''' <summary>
    ''' Number of ticked boxes, recounted on every check change. It sizes every mask decode and is
    ''' part of every data file name.
    ''' </summary>
    Private CheckedCount As Integer
    ''' <summary>
    ''' Collects patterns reported during analysis. It exists only while 解析データ作成 runs and is set to
    ''' Nothing after saving.
    ''' </summary>
    Private result As List(Of UInt32)
    Dim IsModified As Boolean = False
    Dim FileName As String = ""
    ''' <summary>
    ''' Index into the selected list items of the next pattern to print. BeginPrint resets it and
    ''' PrintPage advances it across pages.
    ''' </summary>
    Dim PrintingPoint As Integer

    ''' <summary>
    ''' Loads the saved result for the current selection and lists it. Rows are numbered from 1, and
    ''' the value shown as volume counts down from the total to 1.
    ''' </summary>
    Private Sub パターン作成EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles パターン作成EToolStripMenuItem.Click
        ToolStripStatusLabel1.Text = "計算中"
        ListView1.Items.Clear()
        Dim m As Matrix32
        Dim tickets As List(Of UInt32)
        Dim resultFilePath As String
        Dim selcount = CheckedCount
        Dim vol As Integer
        Dim efficiency As Integer
        Dim item As UInt32
        ' Name format is
        ' Data.{NumericUpDown4}.{checked}.{NumericUpDown2}.{NumericUpDown3}.MatrixResult. For
        ' example, 10 checked with 6, 3, 3 gives Data.6.10.3.3.MatrixResult.
        resultFilePath = String.Format("{0}\Data.{2}.{1}.{3}.{4}.MatrixResult", My.Settings.FilterPath, selcount, CInt(NumericUpDown4.Value), CInt(NumericUpDown2.Value), CInt(NumericUpDown3.Value))
        m = New Matrix32(selcount, CInt(NumericUpDown4.Value), CInt(NumericUpDown2.Value), CInt(NumericUpDown3.Value))
        vol = 0
        ' Any failure while loading or listing is swallowed. vol keeps the count of rows already
        ' added, and the status line reports that count.
        Try
            tickets = m.LoadFromBinaryFile(resultFilePath)
            efficiency = tickets.Count
            For Each item In tickets
                vol += 1
                AddNumberView(ListView1, item, CheckedCount, efficiency, vol)
                efficiency -= 1
            Next
            For Each ch As ColumnHeader In ListView1.Columns
                ch.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Next
        Catch ex As Exception

        Finally
            m = Nothing
        End Try

        ToolStripStatusLabel1.Text = "完了"
        ' Each row is charged 200 against the budget in NumericUpDown1. With a budget of 1000 and
        ' 7 rows, 1000\200 = 5 fit, 2 are outside, 1400 is needed and 400 is over.
        If (NumericUpDown1.Value < vol * 200) Then
            ToolStripStatusLabel2.Text = String.Format("{5}件／{4:#,##0}円（{0}件中予算外が{2}件、全件買うと{1:#,##0}円必要で、{3:#,##0}円の予算オーバーです）", vol, vol * 200, vol - CLng(NumericUpDown1.Value) \ 200, vol * 200 - NumericUpDown1.Value, (CLng(NumericUpDown1.Value) \ 200) * 200, CLng(NumericUpDown1.Value) \ 200)
        Else
            ToolStripStatusLabel2.Text = String.Format("{0}件／{1:#,##0}円", vol, vol * 200)
        End If
        ToolStripStatusLabel2.ToolTipText = ToolStripStatusLabel2.Text
    End Sub
    ''' <summary>
    ''' Adds one list row for a pattern mask and returns the row's number text. Columns are the
    ''' decoded numbers, the volume ("max" when 0) and a ■/□ bit strip.
    ''' </summary>
    Private Function AddNumberView(ByVal dv As ListView, ByVal number As UInt32, ByVal sel As Integer, ByVal vol As Integer, ByVal no As Integer) As String
        Dim x As Integer
        ' k receives the checked numbers in ascending order. Mask bit i maps to k(i), so sel must
        ' equal the current number of ticked boxes.
        Dim k(sel - 1) As Integer
        Dim li As ListViewItem
        Dim target As Long
        Dim num As Long
        Dim res As Long

        dv.BeginUpdate()
        dv.View = View.Details
        target = number
        num = number
        res = number
        ' With no = 0 the row is numbered by its position. The analysis progress handler uses this
        ' because it has no running number.
        If no = 0 Then
            li = dv.Items.Add(CStr(dv.Items.Count + 1))
        Else
            li = dv.Items.Add(CStr(no))
        End If

        li.Tag = number
        x = 0
        For y = 1 To 43
            If NumberBox(y - 1).Checked Then
                k(x) = y
                x += 1
            End If
        Next

        Dim s = ""
        ' Reads the mask from the lowest bit upward. With checked 3, 7, 12, 20 and mask 11 (binary
        ' 1011), bits 0, 1 and 3 give "03 07 20 ".
        For i = 1 To sel
            If target Mod 2 Then
                s &= String.Format("{0:00} ", k(i - 1))
            End If
            target >>= 1
        Next
        li.SubItems.Add(s)

        If vol = 0 Then
            li.SubItems.Add("max")
        Else
            li.SubItems.Add(vol)
        End If

        s = ""
        x = 0
        ' Same bit order as above, drawn as one mark per checked number. Mask 11 over 4 numbers
        ' gives ■■□■.
        For i = 1 To sel
            If res Mod 2 Then
                s &= "■"
            Else
                s &= "□"
            End If
            res >>= 1
            x += 1
        Next
        li.SubItems.Add(s)

        ' Greys rows whose number exceeds the budget's count of entries. Rows added with no = 0
        ' are never greyed, because the test becomes budget/200 < 0.
        If (NumericUpDown1.Value / 200) < no Then
            li.ForeColor = Color.Gray
            li.BackColor = Color.LightGray
        End If


        dv.EndUpdate()
        Return li.Text
    End Function
    ''' <summary>
    ''' Only the clicked column shows an arrow. The first click and every click on a ▼ column set ▲
    ''' and pass True to the sorter. Clicking a ▲ column sets ▼ and passes False.
    ''' </summary>
    Private Sub ListView_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        Dim lv As ListView = CType(sender, ListView)

        For Each ch As ColumnHeader In lv.Columns
            If Object.ReferenceEquals(lv.Columns(e.Column), ch) Then
                If ch.Text.EndsWith(" ▲") Then
                    ' Tag holds the plain header text saved in MainForm_Load, so arrows never pile
                    ' up on the caption.
                    ch.Text = ch.Tag & " ▼"
                    lv.ListViewItemSorter = New ListViewItemComparer(e.Column, False)
                Else
                    ch.Text = ch.Tag & " ▲"
                    lv.ListViewItemSorter = New ListViewItemComparer(e.Column, True)
                End If
                ch.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                ch.Text = ch.Tag
            End If
        Next
    End Sub

    Private Sub データパス指定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles データパス指定ToolStripMenuItem.Click
        FolderBrowserDialog1.SelectedPath = My.Settings.FilterPath
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            My.Settings.FilterPath = FolderBrowserDialog1.SelectedPath
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Falls back to a Data folder beside the executable when no path is stored. Otherwise it asks
    ''' for one, and it closes the form if the user still leaves it empty.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.FilterPath = "" Then
            If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\Data") Then
                My.Settings.FilterPath = My.Application.Info.DirectoryPath & "\Data"
                My.Settings.Save()
            Else
                データパス指定ToolStripMenuItem.PerformClick()
                If My.Settings.FilterPath = "" Then
                    MessageBox.Show("保存先設定をしてから使用してください。終了します。", "終了します。", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Close()
                End If
            End If
        End If
        ' Keeps each header's original caption in Tag for ListView_ColumnClick to rebuild from.
        For Each ch As ColumnHeader In ListView1.Columns
            If ch.Tag Is Nothing Then
                ch.Tag = ch.Text
            End If
        Next
        For x As Integer = 1 To 43
            NumberBox(x - 1) = New CheckBox
            ' The handler is attached only after each box exists. Number_CheckedChanged also
            ' returns early while NumberBox(0) is still Nothing, which covers calls from
            ' NumericUpDown_ValueChanged before this loop runs.
            AddHandler NumberBox(x - 1).CheckedChanged, AddressOf Me.Number_CheckedChanged
            NumberBox(x - 1).AutoSize = True
            NumberBox(x - 1).Text = Microsoft.VisualBasic.Right("0" & CStr(x), 2)
            Me.FlowLayoutPanel1.Controls.Add(NumberBox(x - 1))
        Next

        ' PrintDocument margins are in hundredths of an inch.
        Me.PrintDocument1.DefaultPageSettings.Landscape = True
        Me.PrintDocument1.DefaultPageSettings.Margins.Top = 66
        Me.PrintDocument1.DefaultPageSettings.Margins.Left = 154
        Me.PrintDocument1.DefaultPageSettings.Margins.Bottom = 4
        Me.PrintDocument1.DefaultPageSettings.Margins.Right = 4

    End Sub

    Private Sub GroupBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub
    ''' <summary>
    ''' Recounts ticked boxes and re-derives which step is available. At most one of Button10 (list
    ''' result), Button1 (analyse filter) and Button2 (create filter) ends up enabled, and each
    ''' needs more numbers ticked than NumericUpDown4. Each call also marks the session modified.
    ''' </summary>
    Private Sub Number_CheckedChanged(sender As System.Object, ByVal e As System.EventArgs)
        If Me.NumberBox(0) Is Nothing Then Exit Sub
        Dim filterFilePath As String
        Dim resultFilePath As String
        IsModified = True
        CheckedCount = 0
        For y = 1 To 43
            If NumberBox(y - 1).Checked Then
                CheckedCount += 1
            End If
        Next
        Label4.Text = CStr(CheckedCount)
        filterFilePath = String.Format("{0}\Data.{2}.{1}.{3}.{4}.MatrixFilter", My.Settings.FilterPath, CheckedCount, CInt(NumericUpDown4.Value), CInt(NumericUpDown2.Value), CInt(NumericUpDown3.Value))
        resultFilePath = String.Format("{0}\Data.{2}.{1}.{3}.{4}.MatrixResult", My.Settings.FilterPath, CheckedCount, CInt(NumericUpDown4.Value), CInt(NumericUpDown2.Value), CInt(NumericUpDown3.Value))
        Button1.Enabled = My.Computer.FileSystem.FileExists(filterFilePath)
        Button10.Enabled = My.Computer.FileSystem.FileExists(resultFilePath)
        ' A result file wins over a filter file. Button1 is offered only when the filter exists
        ' and no result does. Button2 is offered only when neither button is enabled.
        Button10.Enabled = Button10.Enabled And CheckedCount > CInt(NumericUpDown4.Value)
        Button1.Enabled = Button1.Enabled And CheckedCount > CInt(NumericUpDown4.Value) And Not Button10.Enabled
        Button2.Enabled = Not Button1.Enabled And CheckedCount > CInt(NumericUpDown4.Value) And Not Button10.Enabled
        パターン作成EToolStripMenuItem.Enabled = Button10.Enabled
        解析データ作成RToolStripMenuItem.Enabled = Button1.Enabled
        Matrixフィルター作成ToolStripMenuItem.Enabled = Button2.Enabled
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        パターン作成EToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        解析データ作成RToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs the analysis on the filter file for the current selection. Rows appear through
    ''' m_Progress while result collects the masks, and the collected list is then written to the
    ''' matching .MatrixResult file.
    ''' </summary>
    Private Sub 解析データ作成RToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 解析データ作成RToolStripMenuItem.Click
        Dim m As Matrix32
        Dim filterFilePath As String
        Dim selcount = CheckedCount
        ListView1.Items.Clear()
        filterFilePath = String.Format("{0}\Data.{2}.{1}.{3}.{4}.MatrixFilter", My.Settings.FilterPath, selcount, CInt(NumericUpDown4.Value), CInt(NumericUpDown2.Value), CInt(NumericUpDown3.Value))
        ' result must exist before the handlers are attached, because m_Progress appends to it.
        If result Is Nothing Then result = New List(Of UInt32)()
        m = New Matrix32(selcount, CInt(NumericUpDown4.Value), CInt(NumericUpDown2.Value), CInt(NumericUpDown3.Value))
        AddHandler m.Message, AddressOf m_Message
        AddHandler m.Progress, AddressOf m_Progress
        m.FixListFastWithFile(filterFilePath)
        filterFilePath = String.Format("{0}\Data.{2}.{1}.{3}.{4}.MatrixResult", My.Settings.FilterPath, selcount, CInt(NumericUpDown4.Value), CInt(NumericUpDown2.Value), CInt(NumericUpDown3.Value))
        ' Writes whatever result holds when FixListFastWithFile returns. Clearing it afterwards
        ' makes the next run start from an empty list.
        m.SaveToBinaryFile(result, filterFilePath)
        result = Nothing
        m = Nothing
        System.GC.Collect()
        ' Re-evaluates the buttons, so the new result file switches the UI to the listing step.
        Me.Number_CheckedChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' DoEvents repaints the status bar between reports from the long computation.
    ''' </summary>
    Sub m_Message(sender As Object, e As MessageEventArgs)
        ToolStripStatusLabel1.Text = e.Message
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Each reported pattern is shown, recorded for saving, and its row number goes to the status
    ''' bar.
    ''' </summary>
    Sub m_Progress(sender As Object, e As MessageEventArgs)
        Dim s = AddNumberView(ListView1, e.Number, CheckedCount, e.Volume, 0)
        result.Add(e.Number)
        ToolStripStatusLabel1.Text = s
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Keeps 1 ≤ NumericUpDown3 ≤ NumericUpDown2 ≤ NumericUpDown4. Lowering a Maximum below the
    ''' current Value makes WinForms lower the Value, which raises this handler again. File
    ''' availability is then re-checked, since all three values are part of the file names.
    ''' </summary>
    Private Sub NumericUpDown_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown4.ValueChanged, NumericUpDown3.ValueChanged, NumericUpDown2.ValueChanged
        NumericUpDown3.Minimum = 1
        NumericUpDown2.Minimum = 1
        NumericUpDown2.Maximum = NumericUpDown4.Value
        NumericUpDown3.Maximum = NumericUpDown2.Value
        Number_CheckedChanged(sender, e)
    End Sub
    Private Sub 終了ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Yes saves first and keeps the form open if the save left changes pending, for example after
    ''' a cancelled save dialog. No closes without saving, and Cancel stops the close.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If IsModified Then
            Select Case ModifiCheck()
                Case System.Windows.Forms.DialogResult.Yes
                    上書き保存ToolStripMenuItem.PerformClick()
                    If IsModified Then e.Cancel = True
                Case System.Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        AboutDialog.ShowDialog(Me)
    End Sub

    Private Sub すべて選択AToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles すべて選択AToolStripMenuItem.Click
        For Each li As ListViewItem In ListView1.Items
            li.Selected = True
        Next
    End Sub

    ''' <summary>
    ''' Copies selected rows as lines such as "No.3",03,07,20, turning the space-separated number
    ''' column into comma-separated values.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        Dim s As New System.Text.StringBuilder
        For Each li As ListViewItem In ListView1.Items
            If li.Selected Then
                s.AppendLine(String.Format("""No.{0}"",{1}", li.Text, li.SubItems(1).Text.Trim().Replace(" ", ",")))
            End If
        Next
        If s.Length > 0 Then My.Computer.Clipboard.SetText(s.ToString)
    End Sub
    ''' <summary>
    ''' Restores a session written by SaveFile. The binder limits the stream to Document, and the
    ''' data is GZip-compressed under the binary formatting.
    ''' </summary>
    Public Sub LoadFile(path As String)
        If My.Computer.FileSystem.FileExists(path) Then
            Dim session As Document
            Using s As New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim binaryFormatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                binaryFormatter.Binder = New DocumentBinder()
                Using gs = New System.IO.Compression.GZipStream(s, System.IO.Compression.CompressionMode.Decompress)
                    session = CType(binaryFormatter.Deserialize(gs), Document)
                End Using
            End Using
            For i As Integer = 0 To 42
                NumberBox(i).Checked = session.Checks(i)
            Next
            NumericUpDown1.Value = session.Nums(0)
            ' NumericUpDown4 is set before 2 and 3 because its ValueChanged raises their Maximum
            ' values. Setting 2 or 3 first could exceed the old Maximum and throw.
            NumericUpDown4.Value = session.Nums(3)
            NumericUpDown2.Value = session.Nums(1)
            NumericUpDown3.Value = session.Nums(2)
        Else
            Throw New Exception("ファイルがありません。")
        End If
    End Sub

    ''' <summary>
    ''' Writes the check flags and the four numeric settings as a GZip-compressed binary Document,
    ''' replacing any existing file.
    ''' </summary>
    Public Sub SaveFile(path As String)
        Dim session As New Document()
        For i As Integer = 0 To 42
            session.Checks(i) = NumberBox(i).Checked
        Next
        session.Nums(0) = NumericUpDown1.Value
        session.Nums(1) = NumericUpDown2.Value
        session.Nums(2) = NumericUpDown3.Value
        session.Nums(3) = NumericUpDown4.Value
        Using s As New System.IO.FileStream(path, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Dim binaryFormatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            Using gs = New System.IO.Compression.GZipStream(s, System.IO.Compression.CompressionMode.Compress)
                binaryFormatter.Serialize(gs, session)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' With no file name yet, it defers to 名前を付けて保存, which sets FileName and calls back here. A
    ''' cancelled dialog leaves IsModified True, and the callers test for that.
    ''' </summary>
    Private Sub 上書き保存ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 上書き保存ToolStripMenuItem.Click
        If FileName = "" Then
            名前を付けて保存ToolStripMenuItem.PerformClick()
            Exit Sub
        End If
        SaveFile(FileName)
        IsModified = False
    End Sub

    Private Sub 名前を付けて保存ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 名前を付けて保存ToolStripMenuItem.Click
        If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            FileName = SaveFileDialog1.FileName
            上書き保存ToolStripMenuItem.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Turns every listed pattern, selected or not, into a row of 43 flags and shows them through
    ''' PrintForm's report viewer. Here k holds zero-based indexes, so a mask bit sets the flag for
    ''' its number directly.
    ''' </summary>
    Private Sub 印刷ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 印刷ToolStripMenuItem.Click
        Dim target As UInt32

        Dim k(CheckedCount - 1) As Integer
        Dim x As Integer
        Dim dt As New System.Collections.BitArray(43)
        x = 0
        For y = 1 To 43
            If NumberBox(y - 1).Checked Then
                k(x) = y - 1
                x += 1
            End If
        Next

        PrintForm.LOTO6Pattern.Clear()
        For Each li As ListViewItem In ListView1.Items
            dt.SetAll(False)
            target = CType(li.Tag, UInt32)
            For i = 1 To CheckedCount
                If target Mod 2 Then
                    dt(k(i - 1)) = True
                End If
                target >>= 1
            Next
            PrintForm.LOTO6Pattern.AddPatternRow(dt(0), dt(1), dt(2), dt(3), dt(4), dt(5), dt(6), dt(7), dt(8), dt(9), dt(10), _
                                                 dt(11), dt(12), dt(13), dt(14), dt(15), dt(16), dt(17), dt(18), dt(19), dt(20), dt(21), dt(22), _
                                                 dt(23), dt(24), dt(25), dt(26), dt(27), dt(28), dt(29), dt(30), dt(31), dt(32), dt(33), dt(34), _
                                                 dt(35), dt(36), dt(37), dt(38), dt(39), dt(40), dt(41), dt(42))
        Next
        PrintForm.LOTO6Pattern.AcceptChanges()
        PrintForm.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        PrintForm.ShowDialog(Me)
    End Sub

    Private Sub 印刷プレビューToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 印刷プレビューToolStripMenuItem.Click
        PrintPreviewDialog1.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Clearing the boxes fires CheckedChanged, which sets IsModified. The flag is therefore reset
    ''' only after the loop.
    ''' </summary>
    Private Sub 新規作成ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 新規作成ToolStripMenuItem.Click
        If IsModified Then
            Select Case ModifiCheck()
                Case System.Windows.Forms.DialogResult.Yes
                    上書き保存ToolStripMenuItem.PerformClick()
                    If IsModified Then Exit Sub
                Case System.Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        End If
        For Each box In NumberBox
            box.Checked = False
        Next
        ListView1.Items.Clear()
        FileName = ""
        IsModified = False
    End Sub
    Private Function ModifiCheck() As DialogResult
        Return MessageBox.Show("選択状態が更新されています。この状態をファイルに保存しますか？", "更新の保存確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button3)
    End Function
    Private Sub 開くToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 開くToolStripMenuItem.Click
        If IsModified Then
            Select Case ModifiCheck()
                Case System.Windows.Forms.DialogResult.Yes
                    上書き保存ToolStripMenuItem.PerformClick()
                    If IsModified Then Exit Sub
                Case System.Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        End If
        ' LoadFile changes the boxes and raises IsModified, so it is cleared after loading. A
        ' missing file or a rejected stream throws out of this handler.
        If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            FileName = OpenFileDialog1.FileName
            LoadFile(FileName)
            IsModified = False
        End If
    End Sub

    ''' <summary>
    ''' In metric regions, margins are multiplied by 2.54 before the dialog opens. They are divided
    ''' back only when the dialog is not confirmed with OK.
    ''' </summary>
    Private Sub ページ設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ページ設定ToolStripMenuItem.Click
        If System.Globalization.RegionInfo.CurrentRegion.IsMetric Then
            PageSetupDialog1.PageSettings.Margins.Top = PageSetupDialog1.PageSettings.Margins.Top * 2.54
            PageSetupDialog1.PageSettings.Margins.Bottom = PageSetupDialog1.PageSettings.Margins.Bottom * 2.54
            PageSetupDialog1.PageSettings.Margins.Left = PageSetupDialog1.PageSettings.Margins.Left * 2.54
            PageSetupDialog1.PageSettings.Margins.Right = PageSetupDialog1.PageSettings.Margins.Right * 2.54
        End If
        If Not (PageSetupDialog1.ShowDialog(Me) = DialogResult.OK) AndAlso System.Globalization.RegionInfo.CurrentRegion.IsMetric Then
            PageSetupDialog1.PageSettings.Margins.Top = PageSetupDialog1.PageSettings.Margins.Top / 2.54
            PageSetupDialog1.PageSettings.Margins.Bottom = PageSetupDialog1.PageSettings.Margins.Bottom / 2.54
            PageSetupDialog1.PageSettings.Margins.Left = PageSetupDialog1.PageSettings.Margins.Left / 2.54
            PageSetupDialog1.PageSettings.Margins.Right = PageSetupDialog1.PageSettings.Margins.Right / 2.54
        End If
    End Sub

    ''' <summary>
    ''' Restarts printing at the first selected pattern. For real printer output, it looks for a
    ''' 323×634 paper size (hundredths of an inch) and warns or lets the user cancel when it is
    ''' missing or not chosen.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(sender As System.Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        PrintingPoint = 0
        Dim s As Drawing.Printing.PaperSize
        If e.PrintAction = Printing.PrintAction.PrintToPrinter Then
            For Each ps As Drawing.Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes
                If ps.Height = 634 And ps.Width = 323 Then
                    s = ps
                    Exit For
                End If
            Next
            If s Is Nothing Then
                MessageBox.Show("現在のプリンターには専用マークシートサイズが登録されていません。プレビューは可能ですが事前にこの用紙サイズを登録しておかないと正常に印刷出来ない場合があります。このソフトを一度終了し、プリンターの設定画面より「3.23in x 6.34in」の用紙サイズを追加してください。設定後はWindowsの再起動が必要です。", "プリンター用紙サイズ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (PrintDocument1.DefaultPageSettings.PaperSize.Width <> 323 Or PrintDocument1.DefaultPageSettings.PaperSize.Height <> 634) Then
                If MessageBox.Show("現在の用紙サイズでは正常に印刷出来ない場合があります。メニューの「ページ設定」より「3.23in x 6.34in」の用紙サイズを選択してください。このまま印刷を行いますか？", "プリンター用紙サイズ", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints up to five selected patterns per page side by side, each shifted right by five cell
    ''' columns. HasMorePages continues until every selected item is printed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim g As Graphics = e.Graphics
        ' All cell dimensions are divided by this 1.7 scale.
        Dim rate As Single = 1700 / 1000
        Dim cellWidth As Single = 14 / rate
        Dim cellHeight As Single = 19 / rate
        Dim cellPadWidth As Single = 5 / rate
        Dim cellPadHeight As Single = 24 / rate

        Dim X As Single = e.MarginBounds.Left
        Dim Y As Single = e.MarginBounds.Top
        Dim maxprint = PrintingPoint + 5
        Dim no As Integer()
        ReDim no(CheckedCount - 1)
        Dim dx As Single
        Dim dy As Single
        Dim t As UInt32
        Dim x2 As Integer = 0
        For idx = 1 To 43
            If NumberBox(idx - 1).Checked Then
                no(x2) = idx
                x2 += 1
            End If
        Next

        While ListView1.SelectedItems.Count > PrintingPoint And maxprint > PrintingPoint
            t = CUInt(ListView1.SelectedItems(PrintingPoint).Tag)

            For y2 As Integer = 1 To CheckedCount
                ' Numbers fill columns of ten. Number 23 gives column (22\10) = 2 and row (22 Mod
                ' 10) = 2, so it is offset by 2 column steps and 2 row steps from the item's
                ' origin.
                dx = X + ((no(y2 - 1) - 1) \ 10) * (cellHeight + cellPadWidth)
                dy = Y + ((no(y2 - 1) - 1) Mod 10) * (cellWidth + cellPadHeight)
                If t Mod 2 Then
                    ' In portrait, x and y are swapped so the same grid is drawn rotated.
                    If e.PageSettings.Landscape Then
                        g.FillRectangle(Brushes.Black, dx, dy, cellPadWidth, cellPadHeight)
                    Else
                        g.FillRectangle(Brushes.Black, dy, dx, cellPadHeight, cellPadWidth)
                    End If
                End If
                t >>= 1
            Next
            PrintingPoint += 1
            X = X + (cellHeight + cellPadWidth) * 5

        End While
        e.HasMorePages = ListView1.SelectedItems.Count > PrintingPoint
    End Sub

    ''' <summary>
    ''' Sends five rows with all 43 flags set to the report, producing a fully marked sheet for
    ''' checking print position.
    ''' </summary>
    Private Sub 印刷位置合わせ用PDF作成PToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 印刷位置合わせ用PDF作成PToolStripMenuItem.Click
        PrintForm.LOTO6Pattern.Clear()
        PrintForm.LOTO6Pattern.AddPatternRow(True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True)
        PrintForm.LOTO6Pattern.AddPatternRow(True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True)
        PrintForm.LOTO6Pattern.AddPatternRow(True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True)
        PrintForm.LOTO6Pattern.AddPatternRow(True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True)
        PrintForm.LOTO6Pattern.AddPatternRow(True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True)
        PrintForm.LOTO6Pattern.AcceptChanges()
        PrintForm.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        PrintForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' After a confirmation that defaults to No, it builds the bit-array filter for the current
    ''' selection and settings. The filter is saved only when one was produced, and the file check
    ''' then moves the UI on to analysis.
    ''' </summary>
    Private Sub Matrixフィルター作成ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Matrixフィルター作成ToolStripMenuItem.Click
        Dim m As Matrix32
        Dim mtx As BitArray()
        Dim answer = MessageBox.Show("解析に必要なフィルターファイルを生成します。これには複雑な演算処理が必要になりますので、選択した数字が多いほど生成に時間がかかります。十分なスピードのCPUや十分なメモリが搭載されていないと、場合によってはハングアップしますが、実行してもよろしいですか？", "Matrixフィルターファイルを生成します。", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        Dim selcount = CheckedCount
        Dim base As Integer
        Dim occer As Integer
        Dim match As Integer
        If answer = Windows.Forms.DialogResult.Yes Then
            base = CInt(NumericUpDown4.Value)
            occer = CInt(NumericUpDown2.Value)
            match = CInt(NumericUpDown3.Value)
            m = New Matrix32(selcount, base, occer, match)
            mtx = m.CreateMatrixBitArray()
            If mtx IsNot Nothing Then m.SaveToBinaryFile(mtx, String.Format("{0}\Data.{2}.{1}.{3}.{4}.MatrixFilter", My.Settings.FilterPath, selcount, base, occer, match))
            m = Nothing
            mtx = Nothing
            System.GC.Collect()
            Me.Number_CheckedChanged(Nothing, Nothing)
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Matrixフィルター作成ToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Re-checks file availability after the dialog closes, since the files in the data folder may
    ''' have changed.
    ''' </summary>
    Private Sub ファイル生成GToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ファイル生成GToolStripMenuItem.Click
        CreateForm.ShowDialog(Me)
        Me.Number_CheckedChanged(Nothing, Nothing)
    End Sub
End Class
