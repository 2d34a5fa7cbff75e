' Stand-in for Microsoft.Reporting.WinForms, the ReportViewer control, which no registry here
' serves and Mono does not have. It does not lay out or print a report: it reads the data set name
' from the report definition and shows, in a grid, the rows of the data source supplied under that
' name, or a text that names the data source when none was supplied. Only the members that the
' program calls are here.
Imports System.Windows.Forms

Public Enum DisplayMode
    Normal = 0
    PrintLayout = 1
End Enum

Public Class ReportDataSource
    Public Property Name As String
    Public Property Value As Object
End Class

Public Class LocalReport
    Public Property ReportEmbeddedResource As String
    Public ReadOnly Property DataSources As New List(Of ReportDataSource)

    ''' <summary>
    ''' The name of the first DataSet that the report definition declares, read from the resource
    ''' of that name in whichever loaded assembly holds it.
    ''' </summary>
    Friend Function DataSetName() As String
        For Each asm In AppDomain.CurrentDomain.GetAssemblies()
            If asm.IsDynamic Then Continue For
            Using s = asm.GetManifestResourceStream(ReportEmbeddedResource)
                If s Is Nothing Then Continue For
                Dim doc As New System.Xml.XmlDocument()
                doc.Load(s)
                Return CType(doc.GetElementsByTagName("DataSet")(0), System.Xml.XmlElement).GetAttribute("Name")
            End Using
        Next
        Throw New System.IO.FileNotFoundException("The report definition '" & ReportEmbeddedResource & "' was not found.")
    End Function
End Class

Public Class ReportViewer
    Inherits UserControl

    Private ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
    Private ReadOnly ErrorText As New Label With {.Dock = DockStyle.Fill, .Visible = False}

    Public ReadOnly Property LocalReport As New LocalReport

    Public Sub New()
        Controls.Add(Grid)
        Controls.Add(ErrorText)
    End Sub

    ''' <summary>
    ''' A grid has no print layout, so the mode changes nothing here.
    ''' </summary>
    Public Sub SetDisplayMode(ByVal mode As DisplayMode)
    End Sub

    ''' <summary>
    ''' Shows the rows of the data source named by the report's first DataSet as they are now.
    ''' </summary>
    Public Sub RefreshReport()
        Dim name = LocalReport.DataSetName()
        Dim source = LocalReport.DataSources.Find(Function(d) d.Name = name)
        Grid.DataSource = Nothing
        If source Is Nothing Then
            ErrorText.Text = "No data source was supplied for the data set '" & name & "'."
        Else
            Grid.DataSource = source.Value
        End If
        ErrorText.Visible = source Is Nothing
        Grid.Visible = source IsNot Nothing
    End Sub
End Class
