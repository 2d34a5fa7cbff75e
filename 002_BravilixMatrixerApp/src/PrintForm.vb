''' <summary>
''' Shows the rows of LOTO6Pattern, one ticket a row, through the Pattern report for preview and
''' printing. MainForm fills the table before each ShowDialog.
''' </summary>
Public Class PrintForm

    Private Sub PrintForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ReportViewer1.RefreshReport()
    End Sub

End Class
