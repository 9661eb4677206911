' Builds a report definition in RDL XML for a table of chosen columns and writes it straight to a
' caller's stream. AllFields fixes every field's position-based name, and SelectedFields picks the
' columns shown. Both must be set before WriteXml, and each selected name should also be in
' AllFields. WriteXml emits the data source, the data set and the table in that order, calling
' WriteRow once for the header and once for the detail row.
Imports System.Xml

''' <summary>
''' Writes the RDL report definition FrmListSummary1 shows: data set "MyData" with AllFields, and a table
''' with a header row and a detail row for SelectedFields.
''' </summary>
Public Class rdlGenerator
    Public Property AllFields As List(Of String)
    Public Property SelectedFields As List(Of String)

    Private Const Ns As String = "http://schemas.microsoft.com/sqlserver/reporting/2005/01/reportdefinition"
    ''' <summary>
    ''' Each column is this wide. The report Width in WriteXml repeats the 1.2 figure, so both must
    ''' change together.
    ''' </summary>
    Private Const ColumnWidth As String = "1.2in"

    ''' <summary>Field names are "F" and the field's position (column names may hold spaces).</summary>
    Private Function FieldName(ByVal field As String) As String
        ' IndexOf gives -1 for a name missing from AllFields, yielding "F-1", and a duplicate name
        ' maps to its first position. Example: AllFields {"Name","Dept"} gives F0 and F1.
        Return "F" & AllFields.IndexOf(field)
    End Function

    Public Sub WriteXml(ByVal stream As IO.Stream)
        ' CloseOutput False leaves the stream open for the caller to rewind and read after the
        ' writer is disposed.
        Dim settings As New XmlWriterSettings With {.Indent = True, .CloseOutput = False}
        Using w As XmlWriter = XmlWriter.Create(stream, settings)
            w.WriteStartElement("Report", Ns)
            w.WriteStartElement("DataSources")
            w.WriteStartElement("DataSource") : w.WriteAttributeString("Name", "DummyDataSource")
            w.WriteStartElement("ConnectionProperties")
            w.WriteElementString("DataProvider", "SQL") : w.WriteElementString("ConnectString", "")
            w.WriteEndElement() : w.WriteEndElement() : w.WriteEndElement()

            w.WriteStartElement("DataSets")
            w.WriteStartElement("DataSet") : w.WriteAttributeString("Name", "MyData")
            w.WriteStartElement("Fields")
            For Each field As String In AllFields
                w.WriteStartElement("Field") : w.WriteAttributeString("Name", FieldName(field))
                ' The real column name stays in DataField, so spaces in it never reach the Name
                ' attribute.
                w.WriteElementString("DataField", field)
                w.WriteEndElement()
            Next
            w.WriteEndElement()
            w.WriteStartElement("Query")
            w.WriteElementString("DataSourceName", "DummyDataSource") : w.WriteElementString("CommandText", "")
            w.WriteEndElement() : w.WriteEndElement() : w.WriteEndElement()

            w.WriteStartElement("Body")
            w.WriteStartElement("ReportItems")
            w.WriteStartElement("Table") : w.WriteAttributeString("Name", "Table1")
            w.WriteElementString("DataSetName", "MyData")
            w.WriteStartElement("TableColumns")
            For i As Integer = 1 To SelectedFields.Count
                w.WriteStartElement("TableColumn") : w.WriteElementString("Width", ColumnWidth) : w.WriteEndElement()
            Next
            w.WriteEndElement()
            w.WriteStartElement("Header") : WriteRow(w, True) : w.WriteEndElement()
            w.WriteStartElement("Details") : WriteRow(w, False) : w.WriteEndElement()
            w.WriteEndElement() : w.WriteEndElement()
            w.WriteElementString("Height", "2in")
            w.WriteEndElement()
            ' Invariant culture keeps the decimal point a dot; with two columns 1.2*2 is written
            ' "2.4in".
            w.WriteElementString("Width", (1.2 * SelectedFields.Count).ToString(Globalization.CultureInfo.InvariantCulture) & "in")
            w.WriteEndElement()
        End Using
    End Sub

    ''' <summary>One table row: the field names (header) or their values (detail).</summary>
    Private Sub WriteRow(ByVal w As XmlWriter, ByVal isHeader As Boolean)
        w.WriteStartElement("TableRows") : w.WriteStartElement("TableRow")
        w.WriteStartElement("TableCells")
        For Each field As String In SelectedFields
            w.WriteStartElement("TableCell") : w.WriteStartElement("ReportItems")
            ' Header boxes are named H plus the field name and detail boxes D, so the two rows
            ' never share a textbox name.
            w.WriteStartElement("Textbox") : w.WriteAttributeString("Name", If(isHeader, "H", "D") & FieldName(field))
            ' The header shows the real column name as literal text, while the detail cell is an
            ' expression reading the position-named field, for example =Fields!F1.Value.
            w.WriteElementString("Value", If(isHeader, field, "=Fields!" & FieldName(field) & ".Value"))
            If isHeader Then
                w.WriteStartElement("Style") : w.WriteElementString("FontWeight", "Bold") : w.WriteEndElement()
            End If
            w.WriteEndElement() : w.WriteEndElement() : w.WriteEndElement()
        Next
        w.WriteEndElement()
        w.WriteElementString("Height", "0.25in")
        w.WriteEndElement() : w.WriteEndElement()
    End Sub
End Class
