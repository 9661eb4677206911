' Stand-in for SpreadsheetGear's Excel 97-2003 (.xls) writer: hands the workbook's sheets, values, formats, widths,
' merges and protection on to NPOI's HSSF. Embedded charts are not written (HSSF cannot create them).
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports SS = NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace SpreadsheetGear

    Friend Module SaveXls

        Sub Save(book As IWorkbook, fileName As String)
            Dim wb As New HSSFWorkbook()
            Dim styles As New Dictionary(Of String, ICellStyle)
            For Each sheet As IWorksheet In book.Worksheets
                Dim sh As ISheet = wb.CreateSheet(sheet.Name)
                For Each kv In sheet.Widths
                    sh.SetColumnWidth(kv.Key, CInt(Math.Min(255, kv.Value) * 256))
                Next
                For Each c As Integer In sheet.Hidden
                    sh.SetColumnHidden(c, True)
                Next
                For Each kv In sheet.CellMap
                    Dim row As IRow = If(sh.GetRow(kv.Key.Y), sh.CreateRow(kv.Key.Y))
                    Dim cell As ICell = row.CreateCell(kv.Key.X)
                    Dim v As Object = kv.Value.Value
                    ' NPOI stores a Date as its serial number, and no date format is set here, so
                    ' Excel shows these cells as plain numbers.
                    If TypeOf v Is String OrElse TypeOf v Is Char Then
                        cell.SetCellValue(CStr(v))
                    ElseIf TypeOf v Is Boolean Then
                        cell.SetCellValue(CBool(v))
                    ElseIf TypeOf v Is Date Then
                        cell.SetCellValue(CDate(v))
                    ElseIf v IsNot Nothing AndAlso IsNumeric(v) Then
                        cell.SetCellValue(CDbl(v))
                    ElseIf v IsNot Nothing Then
                        cell.SetCellValue(v.ToString())
                    End If
                    cell.CellStyle = StyleFor(wb, styles, kv.Value)
                Next
                For Each m As Rectangle In sheet.Merges
                    If m.Width * m.Height > 1 Then sh.AddMergedRegion(New CellRangeAddress(m.Top, m.Bottom - 1, m.Left, m.Right - 1))
                Next
                sh.DisplayGridlines = sheet.WindowInfo.DisplayGridlines
                sh.DisplayRowColHeadings = sheet.WindowInfo.DisplayHeadings
                If sheet.ProtectContents Then sh.ProtectSheet(sheet.Password)
            Next
            wb.SetActiveSheet(book.Worksheets.IndexOf(book.ActiveSheet))
            wb.SetSelectedTab(book.Worksheets.IndexOf(book.ActiveSheet))
            Using fs As New IO.FileStream(fileName, IO.FileMode.Create, IO.FileAccess.Write)
                wb.Write(fs)
            End Using
        End Sub

        ' One style per distinct format (an .xls file holds at most about 4000).
        Private Function StyleFor(wb As HSSFWorkbook, styles As Dictionary(Of String, ICellStyle), c As Cell) As ICellStyle
            ' Only these six properties reach the file. Font names, number formats, border weights
            ' and colours other than the fill are not written, whereas SpreadsheetGear saves every
            ' cell format.
            Dim key As String = String.Join("|", c.Bold, c.Size, c.Fill.ToArgb(), c.Align, c.Border, c.Locked)
            Dim style As ICellStyle = Nothing
            If styles.TryGetValue(key, style) Then Return style
            style = wb.CreateCellStyle()
            Dim font As SS.IFont = wb.CreateFont()
            font.IsBold = c.Bold
            font.FontHeightInPoints = c.Size
            style.SetFont(font)
            If Not c.Fill.IsEmpty Then
                style.FillForegroundColor = wb.GetCustomPalette().FindSimilarColor(c.Fill.R, c.Fill.G, c.Fill.B).Indexed
                style.FillPattern = FillPattern.SolidForeground
            End If
            If c.Align = HAlign.Center Then style.Alignment = SS.HorizontalAlignment.Center
            If c.Border = LineStyle.Continuous Then
                style.BorderTop = SS.BorderStyle.Thin
                style.BorderBottom = SS.BorderStyle.Thin
                style.BorderLeft = SS.BorderStyle.Thin
                style.BorderRight = SS.BorderStyle.Thin
            End If
            style.IsLocked = c.Locked
            styles(key) = style
            Return style
        End Function

    End Module

End Namespace
