Imports System.IO
Imports AppMy = Bravilix.Matrixer.App.My

Public Class CreateFormTests
    ''' <summary>
    ''' Counts strongly red pixels (red above 200, green and blue below 60) in what the screen shows
    ''' over the control. CopyFromScreen reads the screen and not the control's own drawing, so the
    ''' control must be shown, uncovered and painted, or the count reflects whatever lies on top of
    ''' it.
    ''' </summary>
    Private Shared Function RedPixels(c As Control) As Integer
        Using shot As New Drawing.Bitmap(c.Width, c.Height)
            Using g = Drawing.Graphics.FromImage(shot)
                g.CopyFromScreen(c.PointToScreen(Drawing.Point.Empty), Drawing.Point.Empty, c.Size)
            End Using
            Return (From x In Enumerable.Range(0, c.Width), y In Enumerable.Range(0, c.Height)
                    Let p = shot.GetPixel(x, y) Where p.R > 200 AndAlso p.G < 60 AndAlso p.B < 60).Count()
        End Using
    End Function

    <Fact>
    Sub FileGenerationWritesTheRangeAndChecksAFile()
        Dim dir = NewFolder()
        Dim f = StartMainForm(dir)
        Dim cf = AppMy.MyProject.Forms.CreateForm
        ' These are filled inside the Shown handler and asserted only after WhileShown returns and
        ' the dialog has closed.
        Dim status = "", written As String() = Nothing, red = 0
        Dim missing As List(Of String) = Nothing
        Try
            ' MainForm is set to 6, 3 and 3 with seven numbers ticked. So
            ' Data.6.7.3.3.MatrixFilter, which CreateForm writes below, is the filter MainForm
            ' itself looks for.
            SetCounts(f, 6, 3, 3)
            Tick(f, 3, 7, 12, 20, 25, 31, 43)
            WhileShown(cf, AddressOf f.ファイル生成GToolStripMenuItem.PerformClick,
                       Sub()
                           status = cf.ToolStripStatusLabel1.Text
                           ' Pool 7 only, 3 to 4 numbers drawn, 3 of them matched.
                           cf.NumericUpDown1.Value = 7
                           cf.NumericUpDown2.Value = 7
                           cf.NumericUpDown3.Value = 3
                           cf.NumericUpDown4.Value = 4
                           cf.NumericUpDown5.Value = 3
                           cf.NumericUpDown6.Value = 3
                           ' Both answers are queued before Button1 is clicked. Each timer clicks
                           ' the first open box that has its button, so Yes goes to the
                           ' confirmation and OK to the box that follows it.
                           AnswerNext("Yes")
                           AnswerNext("OK")
                           cf.Button1.PerformClick()
                           ' Names are sorted so that the comparison does not depend on the order
                           ' in which the directory lists them.
                           written = Directory.GetFiles(dir).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n).ToArray()
                           ' Pending paint messages are handled before the check, so that Panel1
                           ' is drawn on screen before RedPixels reads it.
                           Application.DoEvents()
                           cf.Button2.PerformClick()
                           red = RedPixels(cf.Panel1)
                           ' No file exists for a pool of 8, so the check is expected to report
                           ' ファイルがありません。 in a message box, and AnswerNext records that text.
                           cf.NumericUpDown1.Value = 8
                           missing = AnswerNext("OK")
                           cf.Button2.PerformClick()
                       End Sub)
            Assert.Equal("保存先：" & dir, status)
            Assert.Equal({"Data.6.7.3.3.MatrixFilter", "Data.6.7.4.3.MatrixFilter"}, written)
            Assert.True(red > 0)
            Assert.Equal({"ファイルがありません。"}, missing)
            ' The filter CreateForm wrote matches MainForm's counts and ticks, so MainForm is
            ' expected to enable its analysis button once the dialog has closed.
            Assert.True(f.Button1.Enabled)
        Finally
            CloseMainForm(f)
        End Try
    End Sub
End Class
