Imports System.IO
Imports AppMy = Bravilix.Matrixer.App.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ProgramTests
    <Fact>
    Sub StartShowsNumberBoxesAndTakesTheDataFolderBesideTheExe()
        ' StartMainForm("") leaves FilterPath empty, so the form takes the Data folder beside the
        ' exe. That folder must exist first.
        Directory.CreateDirectory(DataFolder())
        Dim f = StartMainForm("")
        Try
            ' One check box per number 1 to 43, each labelled with its number.
            Assert.Equal(43, f.FlowLayoutPanel1.Controls.OfType(Of CheckBox).Count())
            Assert.Equal("43", NumberBox(f, 43).Text)
            ' The stored path uses backslashes. They are turned into slashes and both sides are
            ' made full paths, so the comparison holds under Mono.
            Assert.Equal(Path.GetFullPath(DataFolder()), Path.GetFullPath(AppMy.MySettings.Default.FilterPath.Replace("\", "/")))
        Finally
            CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Sub StartWithNoFolderAsksForOneAndClosesWhenNoneIsGiven()
        ' With no Data folder, the start asks for a folder. Cancel is answered on that dialog, and
        ' the OK answer for the closing message is queued just before the click.
        If Directory.Exists(DataFolder()) Then Directory.Delete(DataFolder(), True)
        Dim message As List(Of String) = Nothing
        Dim dialog = AnswerNext("Cancel", Sub() message = AnswerNext("OK"))
        Dim f = StartMainForm("")
        Try
            Assert.Single(dialog)
            Assert.Equal({"保存先設定をしてから使用してください。終了します。"}, message)
            Assert.True(f.IsDisposed)
        Finally
            ' The form is already disposed, so only the pending timers are stopped and
            ' CloseMainForm is not called.
            StopAnswering()
        End Try
    End Sub

    <Fact>
    Sub HelpOpensAboutDialogWithTheVersion()
        Dim f = StartMainForm()
        Dim about = AppMy.MyProject.Forms.AboutDialog
        Dim version As String = Nothing
        Try
            ' The About dialog is opened from the menu, and its version label is read while it is
            ' shown.
            WhileShown(about, AddressOf f.バージョン情報ToolStripMenuItem.PerformClick, Sub() version = about.LabelVersion.Text)
            Assert.Contains(GetType(Bravilix.Matrixer.App.MainForm).Assembly.GetName().Version.ToString(), version)
        Finally
            CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Sub PreviewAndPrintShowsOneRowPerListedTicket()
        Dim dir = NewFolder()
        ' Checked numbers 03 07 12 20 25 31 43; ticket bits count from the lowest checked number.
        Dim tickets As New List(Of UInt32) From {&H3FUI, &H7EUI}
        Dim m As New Bravilix.Matrixer.Matrix32(7, 6, 5, 3)
        m.SaveToBinaryFile(tickets, Path.Combine(dir, "Data.6.7.5.3.MatrixResult"))
        Dim f = StartMainForm(dir)
        Dim pf = AppMy.MyProject.Forms.PrintForm
        Dim rows As New List(Of Integer())
        Try
            SetCounts(f, 6, 5, 3)
            Tick(f, 3, 7, 12, 20, 25, 31, 43)
            f.Button10.PerformClick()
            Assert.Equal(2, f.ListView1.Items.Count)
            WhileShown(pf, AddressOf f.印刷ToolStripMenuItem.PerformClick,
                       Sub()
                           For Each r As DataRow In pf.LOTO6Pattern.Rows
                               ' Each row has one Boolean column per number, so column n − 1 marks
                               ' number n.
                               rows.Add(Enumerable.Range(1, 43).Where(Function(n) CBool(r(n - 1))).ToArray())
                           Next
                       End Sub)
            Assert.Equal({New Integer() {3, 7, 12, 20, 25, 31}, New Integer() {7, 12, 20, 25, 31, 43}}, rows.ToArray())
        Finally
            CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Sub AlignmentSheetShowsFiveRowsWithEveryNumberMarked()
        Dim f = StartMainForm()
        Dim pf = AppMy.MyProject.Forms.PrintForm
        Dim marks As New List(Of Boolean)
        Dim rows = 0
        Try
            WhileShown(pf, AddressOf f.印刷位置合わせ用PDF作成PToolStripMenuItem.PerformClick,
                       Sub()
                           ' The alignment sheet is expected to be five rows with all 43 numbers
                           ' marked.
                           rows = pf.LOTO6Pattern.Rows.Count
                           marks.AddRange(pf.LOTO6Pattern.Rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray.Cast(Of Boolean)))
                       End Sub)
            Assert.Equal(5, rows)
            Assert.Equal(5 * 43, marks.Count)
            Assert.All(marks, Sub(m) Assert.True(m))
        Finally
            CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Sub LoweringACountPullsTheCountsBelowItDown()
        Dim f = StartMainForm()
        Try
            SetCounts(f, 6, 5, 3)
            ' Lowering the base to 4 pulls the count of 5 below it down to 4, while the 3 below
            ' that stays.
            f.NumericUpDown4.Value = 4
            Assert.Equal({4D, 4D, 3D}, {f.NumericUpDown4.Value, f.NumericUpDown2.Value, f.NumericUpDown3.Value})
            ' Lowering the middle count to 2 pulls the match count down to 2 as well.
            f.NumericUpDown2.Value = 2
            Assert.Equal({2D, 2D}, {f.NumericUpDown2.Value, f.NumericUpDown3.Value})
        Finally
            CloseMainForm(f)
        End Try
    End Sub
End Class
