' Stand-in for Microsoft.Reporting.WinForms.ReportViewer (local reports only): keeps the report definition and
' data sources the program sets, and on RefreshReport shows the first data source's rows in a read-only grid.
Namespace Microsoft.Reporting.WinForms

    Public Class ReportViewer
        Inherits Panel

        Private ReadOnly _grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

        Public ReadOnly Property LocalReport As New LocalReport
        Public Property ShowExportButton As Boolean = True
        Public Property ShowPrintButton As Boolean = True

        Public Sub New()
            Controls.Add(_grid)
        End Sub

        Public Sub Reset()
            LocalReport.ReportEmbeddedResource = Nothing
            LocalReport.Definition = Nothing
            LocalReport.DataSources.Clear()
            _grid.DataSource = Nothing
        End Sub

        Public Sub RefreshReport()
            _grid.DataSource = LocalReport.DataSources.Select(Function(d) d.Value).FirstOrDefault()
        End Sub
    End Class

    Public Class LocalReport
        Public Property ReportEmbeddedResource As String
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        ''' <summary>The RDL last loaded; the grid does not lay it out.</summary>
        Friend Definition As String

        Public Sub LoadReportDefinition(definition As IO.Stream)
            definition.Position = 0
            Me.Definition = New IO.StreamReader(definition).ReadToEnd()
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

End Namespace
