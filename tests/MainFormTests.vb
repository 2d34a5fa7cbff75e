Imports System.IO
Imports Bravilix.Matrixer

''' <summary>
''' MainForm's jobs with 03 07 12 20 25 31 43 ticked, ベース個数 6, then 5 and 3, so the files are
''' Data.6.7.5.3.MatrixFilter and .MatrixResult in a folder of the test's own.
''' </summary>
Public Class MainFormTests
    ''' <summary>
    ''' The seven ticked numbers, in ascending order. Ticket bit i stands for the i-th of them: bit
    ''' 0 is 03 and bit 6 is 43.
    ''' </summary>
    Private ReadOnly Picked As Integer() = {3, 7, 12, 20, 25, 31, 43}

    Private Function Start(dir As String) As App.MainForm
        Dim f = StartMainForm(dir)
        SetCounts(f, 6, 5, 3)
        Tick(f, Picked)
        Return f
    End Function

    ''' <summary>
    ''' In pipeline order: Button2 writes the MatrixFilter, Button1 analyses and writes the
    ''' MatrixResult, and Button10 lists patterns from the result.
    ''' </summary>
    Private Shared Function Enabled(f As App.MainForm) As Boolean()
        Return {f.Button2.Enabled, f.Button1.Enabled, f.Button10.Enabled}
    End Function

    ''' <summary>
    ''' The file name is fixed to the counts Start sets, and the tickets are saved as a List(Of
    ''' UInt32), the type the analysis test reads back.
    ''' </summary>
    Private Shared Sub SaveResult(dir As String, ParamArray tickets() As UInt32)
        Dim m As New Matrix32(7, 6, 5, 3)
        m.SaveToBinaryFile(tickets.ToList(), Path.Combine(dir, "Data.6.7.5.3.MatrixResult"))
    End Sub

    Private Shared Sub ClickColumn(lv As ListView, column As Integer)
        ' OnColumnClick is protected, so it is invoked by reflection. This raises ColumnClick the
        ' way a header click would.
        GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lv, {New ColumnClickEventArgs(column)})
    End Sub

    <Fact>
    Sub TickingCountsAndEnablesTheStepTheFilesAllow()
        Dim dir = NewFolder()
        Dim f = StartMainForm(dir)
        Try
            SetCounts(f, 6, 5, 3)
            ' With only six ticked, none of the three steps is expected to be enabled.
            Tick(f, 3, 7, 12, 20, 25, 31)
            Assert.Equal("6", f.Label4.Text)
            Assert.Equal({False, False, False}, Enabled(f))
            Tick(f, 43)
            Assert.Equal("7", f.Label4.Text)
            ' A seventh tick enables only the first step, since no filter or result exists yet.
            Assert.Equal({True, False, False}, Enabled(f))
            ' The file is empty, so only the file's existence is tested here, not its content.
            File.WriteAllText(Path.Combine(dir, "Data.6.7.5.3.MatrixFilter"), "")
            f.NumericUpDown3.Value = 3
            ' Unticking and reticking 43 makes the form check the files again, since a new file
            ' alone does not change the buttons.
            NumberBox(f, 43).Checked = False
            NumberBox(f, 43).Checked = True
            Assert.Equal({False, True, False}, Enabled(f))
            Assert.True(f.解析データ作成RToolStripMenuItem.Enabled)
            SaveResult(dir, 1)
            NumberBox(f, 43).Checked = False
            NumberBox(f, 43).Checked = True
            ' Once a result exists, only the last step is expected to be enabled, even though the
            ' filter is still there.
            Assert.Equal({False, False, True}, Enabled(f))
            Assert.True(f.パターン作成EToolStripMenuItem.Enabled)
        Finally
            CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Sub MatrixFilterIsWrittenOnlyWhenAnsweredYes()
        Dim dir = NewFolder()
        Dim path = IO.Path.Combine(dir, "Data.6.7.5.3.MatrixFilter")
        Dim f = Start(dir)
        Try
            ' Answering No must leave no file; only Yes writes it.
            AnswerNext("No")
            f.Button2.PerformClick()
            Assert.False(File.Exists(path))
            AnswerNext("Yes")
            f.Button2.PerformClick()
            Dim written = CType(New Matrix32(7, 6, 5, 3).LoadFromBinaryFile(path), BitArray())
            ' The written filter must have as many rows as a freshly built one for the same
            ' counts.
            Assert.Equal(New Matrix32(7, 6, 5, 3).CreateMatrixBitArray().Length, written.Length)
            Assert.Equal({False, True, False}, Enabled(f))
        Finally
            CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Sub AnalysisListsTheTicketsAndSavesThem()
        Dim dir = NewFolder()
        Dim m As New Matrix32(7, 6, 5, 3)
        ' The test writes the filter itself, so the analysis has something to read.
        m.SaveToBinaryFile(m.CreateMatrixBitArray(), Path.Combine(dir, "Data.6.7.5.3.MatrixFilter"))
        Dim f = Start(dir)
        Try
            f.Button1.PerformClick()
            Dim saved = CType(m.LoadFromBinaryFile(Path.Combine(dir, "Data.6.7.5.3.MatrixResult")), List(Of UInt32))
            Assert.Equal(saved.Count, f.ListView1.Items.Count)
            ' Each row's Tag is expected to hold the ticket bits, in the same order as the saved
            ' result.
            Assert.Equal(saved, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(li) CUInt(li.Tag)))
            Dim first = f.ListView1.Items(0)
            Assert.Equal({"1", "03 07 12 20 25 31 ", "max", "■■■■■■□"}, first.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
            Assert.Equal({False, False, True}, Enabled(f))
        Finally
            CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Sub PatternListGreysWhatTheBudgetDoesNotBuyAndPricesIt()
        Dim dir = NewFolder()
        ' &H3F is bits 0 to 5 (03 07 12 20 25 31), &H7E is bits 1 to 6 (07 to 43), and &H5F is
        ' bits 0 to 4 plus 6 (03 07 12 20 25 43).
        SaveResult(dir, &H3FUI, &H7EUI, &H5FUI)
        Dim f = Start(dir)
        Try
            f.NumericUpDown1.Value = 2000
            f.Button10.PerformClick()
            ' At 200 yen a ticket, three cost 600, so a budget of 2000 buys all of them.
            Assert.Equal("3件／600円", f.ToolStripStatusLabel2.Text)
            f.NumericUpDown1.Value = 400
            f.Button10.PerformClick()
            ' A budget of 400 buys two tickets. All three would need 600, which is 200 over.
            Assert.Equal("2件／400円（3件中予算外が1件、全件買うと600円必要で、200円の予算オーバーです）", f.ToolStripStatusLabel2.Text)
            Dim items = f.ListView1.Items.Cast(Of ListViewItem).ToList()
            Assert.Equal({"1", "2", "3"}, items.Select(Function(li) li.Text))
            ' The third column holds 3, 2, 1 down the list. Only the last row, beyond the budget,
            ' is expected to be grey.
            Assert.Equal({"3", "2", "1"}, items.Select(Function(li) li.SubItems(2).Text))
            Assert.Equal({"07 12 20 25 31 43 ", "03 07 12 20 25 43 "}, items.Skip(1).Select(Function(li) li.SubItems(1).Text))
            Assert.Equal({False, False, True}, items.Select(Function(li) li.ForeColor = Drawing.Color.Gray))
        Finally
            CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Sub ColumnClickSortsAscendingThenDescending()
        Dim dir = NewFolder()
        SaveResult(dir, &H3FUI, &H7EUI, &H5FUI)
        Dim f = Start(dir)
        Try
            f.Button10.PerformClick()
            ' The first click on a column sorts it ascending and marks the header ▲; the second
            ' click reverses it to ▼.
            ClickColumn(f.ListView1, 2)
            Assert.Equal({"1", "2", "3"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(li) li.SubItems(2).Text))
            Assert.Equal("効率 ▲", f.ColumnHeader3.Text)
            ClickColumn(f.ListView1, 2)
            Assert.Equal({"3", "2", "1"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(li) li.SubItems(2).Text))
            Assert.Equal("効率 ▼", f.ColumnHeader3.Text)
            ' Sorting by the numbers text compares strings ascending, and the efficiency header
            ' loses its arrow.
            ClickColumn(f.ListView1, 1)
            Assert.Equal({"03 07 12 20 25 31 ", "03 07 12 20 25 43 ", "07 12 20 25 31 43 "}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(li) li.SubItems(1).Text))
            Assert.Equal("効率", f.ColumnHeader3.Text)
        Finally
            CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Sub SelectAllThenCopyPutsTheRowsOnTheClipboard()
        Dim dir = NewFolder()
        SaveResult(dir, &H3FUI, &H7EUI)
        Dim f = Start(dir)
        Try
            f.Button10.PerformClick()
            f.すべて選択AToolStripMenuItem.PerformClick()
            f.コピーToolStripMenuItem.PerformClick()
            Dim nl = Environment.NewLine
            ' Each row is the quoted "No.n" label followed by its zero-padded numbers,
            ' comma-separated and ended by Environment.NewLine.
            Assert.Equal("""No.1"",03,07,12,20,25,31" & nl & """No.2"",07,12,20,25,31,43" & nl, Clipboard.GetText())
        Finally
            CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Sub PrintPagePrintsTheSelectedRows()
        Dim dir = NewFolder()
        SaveResult(dir, &H3FUI, &H7EUI)
        Dim f = Start(dir)
        Try
            f.Button10.PerformClick()
            ' Prints to a preview with only the given row selected and returns the page as PNG.
            Dim page = Function(row As Integer) As Byte()
                           For Each li As ListViewItem In f.ListView1.Items
                               li.Selected = (li.Index = row)
                           Next
                           Dim preview As New Drawing.Printing.PreviewPrintController()
                           f.PrintDocument1.PrintController = preview
                           f.PrintDocument1.Print()
                           Using ms As New MemoryStream()
                               preview.GetPreviewPageInfo().Single().Image.Save(ms, Drawing.Imaging.ImageFormat.Png)
                               Return ms.ToArray()
                           End Using
                       End Function
            ' The second row alone marks 43 where the first marks 03, so the pages differ.
            Assert.NotEqual(page(0), page(1))
        Finally
            CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Sub SessionsSaveOpenAndPromptBeforeLosingChanges()
        Dim dir = NewFolder()
        ' The session is saved with 7, 7 and 4 and a budget of 1000, then opened over different
        ' counts and ticks.
        Dim session = Path.Combine(dir, "s.MatrixSession")
        Dim f = StartMainForm(dir)
        Try
            ' Saved with ベース個数 7 and 7 below it, opened with ベース個数 6 on screen.
            SetCounts(f, 7, 7, 4)
            f.NumericUpDown1.Value = 1000
            Tick(f, Picked)
            f.SaveFileDialog1.FileName = session
            AnswerNext("Save")
            f.名前を付けて保存ToolStripMenuItem.PerformClick()
            Assert.True(File.Exists(session))

            SetCounts(f, 6, 5, 3)
            NumberBox(f, 3).Checked = False
            Tick(f, 1)
            f.OpenFileDialog1.FileName = session
            ' The first box asks whether to save the changed ticks (answered No); the second is
            ' the open dialog.
            Dim prompt = AnswerNext("No")
            AnswerNext("Open")
            f.開くToolStripMenuItem.PerformClick()
            Assert.Equal("選択状態が更新されています。この状態をファイルに保存しますか？", prompt.Single())
            Assert.Equal(Picked, Enumerable.Range(1, 43).Where(Function(n) NumberBox(f, n).Checked))
            ' Opening is expected to restore the budget and all three counts along with the ticks.
            Assert.Equal({1000D, 7D, 7D, 4D}, {f.NumericUpDown1.Value, f.NumericUpDown4.Value, f.NumericUpDown2.Value, f.NumericUpDown3.Value})

            ' 新規作成 clears the ticks and the list and forgets the file name, keeping the counts.
            SaveResult(dir, 1)
            NumberBox(f, 1).Checked = True
            ' No declines saving the tick just made before 新規作成 clears everything.
            AnswerNext("No")
            f.新規作成ToolStripMenuItem.PerformClick()
            Assert.Empty(Enumerable.Range(1, 43).Where(Function(n) NumberBox(f, n).Checked))
            Assert.Empty(f.ListView1.Items)
            Assert.Equal({1000D, 7D, 7D, 4D}, {f.NumericUpDown1.Value, f.NumericUpDown4.Value, f.NumericUpDown2.Value, f.NumericUpDown3.Value})
            ' After 新規作成 no file name remains, so 上書き保存 is expected to open exactly one box, which
            ' Cancel dismisses.
            Dim asked = AnswerNext("Cancel")
            f.上書き保存ToolStripMenuItem.PerformClick()
            Assert.Single(asked)

            ' Closing with changes asks first; Cancel keeps the form open.
            NumberBox(f, 5).Checked = True
            AnswerNext("Cancel")
            f.Close()
            Assert.False(f.IsDisposed)
            Assert.True(f.Visible)
        Finally
            CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Sub DataPathIsSavedForTheNextStart()
        Dim chosen = NewFolder()
        ' The first run picks a folder and quits. The second run starts fresh and reports the
        ' FilterPath it started with, so equality shows that the choice was stored.
        RunProgram(AddressOf ChooseDataPathAndQuit, chosen)
        Assert.Equal(chosen, RunProgram(AddressOf NoteDataPathAndQuit))
    End Sub
End Class
