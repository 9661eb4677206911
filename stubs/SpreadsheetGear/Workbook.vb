' Stand-in for SpreadsheetGear's workbook model (IWorkbook, IWorksheet, IRange and what hangs off them): sheets of
' cells with values and formats, merges, column widths, protection and embedded charts; .xls saving is in SaveXls.vb.
Namespace SpreadsheetGear

    Public Enum FileFormat
        Excel8
    End Enum
    ' Values chosen so the code's CType(2, HAlign) and CType(6, LineStyle) mean what the same layout elsewhere names.
    Public Enum HAlign
        General = 2
        Center = 3
    End Enum
    Public Enum LineStyle
        Continuous = 6
    End Enum
    Public Enum Pattern
        Solid = 1
    End Enum

    ''' <summary>One cell's value and format (a cell that was never touched has the defaults).</summary>
    Friend Class Cell
        Public Value As Object
        Public Bold As Boolean
        Public Size As Double = 10
        Public Fill As Color
        Public Align As HAlign = HAlign.General
        Public Border As LineStyle
        Public Locked As Boolean = True
    End Class

    Public Class IWorkbook
        Public ReadOnly Property Worksheets As New IWorksheets(Me)
        Public ReadOnly Property WindowInfo As New IWorkbookWindowInfo
        Friend Property ActiveSheet As IWorksheet

        Friend Sub New()
            Worksheets.Add()
        End Sub

        Public ReadOnly Property Sheets As IWorksheets
            Get
                Return Worksheets
            End Get
        End Property

        ''' <summary>
        ''' The format argument is ignored, and an .xls file is always written through SaveXls
        ''' whatever the file name's extension.
        ''' </summary>
        Public Sub SaveAs(fileName As String, format As FileFormat)
            SaveXls.Save(Me, fileName)
        End Sub
    End Class

    Public Class IWorkbookWindowInfo
        ''' <summary>
        ''' This setting is kept only: the view draws no sheet tabs and SaveXls does not write it,
        ''' whereas SpreadsheetGear shows or hides the tabs.
        ''' </summary>
        Public Property DisplayWorkbookTabs As Boolean = True
    End Class

    Public Class IWorksheets
        Inherits System.Collections.ObjectModel.Collection(Of IWorksheet)
        Private ReadOnly _book As IWorkbook

        Friend Sub New(book As IWorkbook)
            _book = book
        End Sub

        ''' <summary>Adds a sheet at the end and makes it the active one.</summary>
        Public Overloads Function Add() As IWorksheet
            Dim sheet As New IWorksheet(_book) With {.Name = "Sheet" & (Count + 1)}
            Add(sheet)
            _book.ActiveSheet = sheet
            Return sheet
        End Function
    End Class

    Public Class IWorksheet
        Friend ReadOnly CellMap As New Dictionary(Of Point, Cell)
        Friend ReadOnly Widths As New Dictionary(Of Integer, Double)
        Friend ReadOnly Hidden As New HashSet(Of Integer)
        Friend ReadOnly Merges As New List(Of Rectangle)
        Friend Password As String = ""

        Public ReadOnly Property Workbook As IWorkbook
        Public Property Name As String
        Public Property ProtectContents As Boolean
        Public ReadOnly Property WindowInfo As IWorksheetWindowInfo
        Public ReadOnly Property Shapes As New IShapes
        Public ReadOnly Property Cells As IRange

        Friend Sub New(book As IWorkbook)
            Workbook = book
            WindowInfo = New IWorksheetWindowInfo(Me)
            Cells = New IRange(Me, 0, 0, IRange.MaxRow, IRange.MaxCol)
        End Sub

        ''' <summary>The smallest range holding every cell written to.</summary>
        Public ReadOnly Property UsedRange As IRange
            Get
                If CellMap.Count = 0 Then Return New IRange(Me, 0, 0, 0, 0)
                Return New IRange(Me, CellMap.Keys.Min(Function(p) p.Y), CellMap.Keys.Min(Function(p) p.X), CellMap.Keys.Max(Function(p) p.Y), CellMap.Keys.Max(Function(p) p.X))
            End Get
        End Property

        Public Sub Protect(password As String)
            Me.Password = password
            ProtectContents = True
        End Sub

        Public Sub SaveAs(fileName As String, format As FileFormat)
            Workbook.SaveAs(fileName, format)
        End Sub

        ' Sizes in pixels, as the view draws them: Excel's character-width units and a row as tall as its largest font.
        Friend Function ColumnPixels(col As Integer) As Integer
            If Hidden.Contains(col) Then Return 0
            Dim w As Double
            If Not Widths.TryGetValue(col, w) Then w = 8.43
            Return CInt(w * 7 + 5)
        End Function

        Friend Function RowPixels(row As Integer) As Integer
            Dim biggest As Double = CellMap.Where(Function(kv) kv.Key.Y = row).Select(Function(kv) kv.Value.Size).DefaultIfEmpty(10).Max()
            Return CInt(Math.Max(20, biggest * 1.8))
        End Function
    End Class

    Public Class IWorksheetWindowInfo
        Private ReadOnly _sheet As IWorksheet
        Public Property DisplayGridlines As Boolean = True
        Public Property DisplayHeadings As Boolean = True
        Public Property Zoom As Integer = 100

        Friend Sub New(sheet As IWorksheet)
            _sheet = sheet
        End Sub

        ''' <summary>Distance in points from the sheet's left edge to the column's left edge.</summary>
        Public Function ColumnToPoints(column As Double) As Double
            ' CInt rounds the column to a whole number (2.5 gives 2, 3.5 gives 4) instead of
            ' taking a fraction of a column as SpreadsheetGear does. With default widths, column 2
            ' gives 128 px × 0.75 = 96 points.
            Return Enumerable.Range(0, CInt(column)).Sum(Function(c) _sheet.ColumnPixels(c)) * 0.75
        End Function

        Public Function RowToPoints(row As Double) As Double
            Return Enumerable.Range(0, CInt(row)).Sum(Function(r) _sheet.RowPixels(r)) * 0.75
        End Function
    End Class

    ''' <summary>A rectangle of cells (zero-based rows and columns); the indexers address cells relative to its top-left.</summary>
    Public Class IRange
        Friend Const MaxRow As Integer = 65535, MaxCol As Integer = 255
        Friend ReadOnly Sheet As IWorksheet
        Friend ReadOnly Row1, Col1, Row2, Col2 As Integer

        Friend Sub New(sheet As IWorksheet, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            Me.Sheet = sheet
            Me.Row1 = row1 : Me.Col1 = col1 : Me.Row2 = row2 : Me.Col2 = col2
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As IRange
            Get
                Return New IRange(Sheet, Row1 + row, Col1 + column, Row1 + row, Col1 + column)
            End Get
        End Property

        Default Public ReadOnly Property Item(row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer) As IRange
            Get
                Return New IRange(Sheet, Me.Row1 + row1, Me.Col1 + col1, Me.Row1 + row2, Me.Col1 + col2)
            End Get
        End Property

        ''' <summary>An address such as "A1", "A1:C3" or "C:C".</summary>
        Default Public ReadOnly Property Item(address As String) As IRange
            Get
                ' Only plain addresses such as A1, B2:D5, C:C or 3:3 are parsed. SpreadsheetGear
                ' also accepts absolute ($) references, sheet-qualified references and defined
                ' names.
                Dim parts() As String = address.ToUpperInvariant().Split(":"c)
                Dim a As Point = ParseCell(parts(0), False)
                Dim b As Point = ParseCell(parts(parts.Length - 1), True)
                Return New IRange(Sheet, Row1 + a.Y, Col1 + a.X, Row1 + b.Y, Col1 + b.X)
            End Get
        End Property

        ' "C" alone is a whole column, "3" alone a whole row.
        Private Shared Function ParseCell(text As String, last As Boolean) As Point
            Dim letters As String = New String(text.TakeWhile(AddressOf Char.IsLetter).ToArray())
            Dim digits As String = text.Substring(letters.Length)
            Dim col As Integer = If(letters = "", If(last, MaxCol, 0), letters.Aggregate(0, Function(n, ch) n * 26 + AscW(ch) - 64) - 1)
            Dim row As Integer = If(digits = "", If(last, MaxRow, 0), CInt(digits) - 1)
            Return New Point(col, row)
        End Function

        ''' <summary>Runs action on every cell of the range; on a whole row, column or sheet only on cells that exist.</summary>
        Friend Sub ForEachCell(action As Action(Of Cell))
            ' Above 10000 cells, only cells already written get the value or format, so cells
            ' written later keep the defaults. In SpreadsheetGear, a whole row or column keeps its
            ' format for cells written afterwards.
            If CLng(Row2 - Row1 + 1) * (Col2 - Col1 + 1) > 10000 Then
                For Each kv In Sheet.CellMap.Where(Function(x) Contains(x.Key)).ToList()
                    action(kv.Value)
                Next
                Return
            End If
            For r As Integer = Row1 To Row2
                For c As Integer = Col1 To Col2
                    Dim cell As Cell = Nothing
                    If Not Sheet.CellMap.TryGetValue(New Point(c, r), cell) Then
                        cell = New Cell
                        Sheet.CellMap(New Point(c, r)) = cell
                    End If
                    action(cell)
                Next
            Next
        End Sub

        Friend ReadOnly Property FirstCell As Cell
            Get
                Dim cell As Cell = Nothing
                Return If(Sheet.CellMap.TryGetValue(New Point(Col1, Row1), cell), cell, New Cell)
            End Get
        End Property

        Private Function Contains(p As Point) As Boolean
            Return p.X >= Col1 AndAlso p.X <= Col2 AndAlso p.Y >= Row1 AndAlso p.Y <= Row2
        End Function

        Public Property Value As Object
            Get
                Return FirstCell.Value
            End Get
            Set(value As Object)
                ForEachCell(Sub(c) c.Value = value)
            End Set
        End Property

        Public ReadOnly Property Font As IFont
            Get
                Return New IFont(Me)
            End Get
        End Property

        Public ReadOnly Property Interior As IInterior
            Get
                Return New IInterior(Me)
            End Get
        End Property

        Public ReadOnly Property Borders As IBorders
            Get
                Return New IBorders(Me)
            End Get
        End Property

        Public Property HorizontalAlignment As HAlign
            Get
                Return FirstCell.Align
            End Get
            Set(value As HAlign)
                ForEachCell(Sub(c) c.Align = value)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return FirstCell.Locked
            End Get
            Set(value As Boolean)
                ForEachCell(Sub(c) c.Locked = value)
            End Set
        End Property

        ''' <summary>Width of the range's columns in characters.</summary>
        Public Property ColumnWidth As Double
            Get
                Return If(Sheet.Widths.ContainsKey(Col1), Sheet.Widths(Col1), 8.43)
            End Get
            Set(value As Double)
                For c As Integer = Col1 To Col2
                    Sheet.Widths(c) = value
                Next
            End Set
        End Property

        Public ReadOnly Property Columns As IRange
            Get
                Return New IRange(Sheet, 0, Col1, MaxRow, Col2)
            End Get
        End Property

        ''' <summary>
        ''' This always acts on columns Col1 to Col2, even for a range of whole rows, which
        ''' SpreadsheetGear would hide as rows.
        ''' </summary>
        Public Property Hidden As Boolean
            Get
                Return Sheet.Hidden.Contains(Col1)
            End Get
            Set(value As Boolean)
                For c As Integer = Col1 To Col2
                    If value Then Sheet.Hidden.Add(c) Else Sheet.Hidden.Remove(c)
                Next
            End Set
        End Property

        ''' <summary>Widens each column of the range to its longest text.</summary>
        Public Sub AutoFit()
            ' The width is estimated from the character count, not measured: 10 characters at size
            ' 10 give 10 × 1 + 1 = 11, and at size 12 they give 13. SpreadsheetGear measures the
            ' text as drawn in its font.
            For c As Integer = Col1 To Col2
                Dim col As Integer = c
                Dim cells = Sheet.CellMap.Where(Function(kv) kv.Key.X = col AndAlso Contains(kv.Key) AndAlso kv.Value.Value IsNot Nothing).Select(Function(kv) kv.Value)
                If cells.Any() Then Sheet.Widths(c) = cells.Max(Function(x) Convert.ToString(x.Value).Length * x.Size / 10 + 1)
            Next
        End Sub

        Public Property MergeCells As Boolean
            Get
                Return Sheet.Merges.Any(Function(m) m.Contains(Col1, Row1))
            End Get
            Set(value As Boolean)
                ' Setting False does nothing, so existing merges stay; SpreadsheetGear unmerges
                ' the range.
                If value Then Merge()
            End Set
        End Property

        Public Sub Merge()
            Sheet.Merges.Add(Rectangle.FromLTRB(Col1, Row1, Col2 + 1, Row2 + 1))
        End Sub

        ''' <summary>Writes the column names in the first row and the rows of the table below them.</summary>
        Public Sub CopyFromDataTable(table As DataTable, flags As Data.SetDataFlags)
            For c As Integer = 0 To table.Columns.Count - 1
                Item(0, c).Value = table.Columns(c).ColumnName
                For r As Integer = 0 To table.Rows.Count - 1
                    Item(r + 1, c).Value = If(IsDBNull(table.Rows(r)(c)), Nothing, table.Rows(r)(c))
                Next
            Next
        End Sub
    End Class

    Public Class IFont
        Private ReadOnly _range As IRange
        Private _size As Double = 10

        Friend Sub New(Optional range As IRange = Nothing)
            _range = range
        End Sub

        Public Property Bold As Boolean
            Get
                ' With no range (chart title and legend fonts), Bold is not stored and always
                ' reads False, while Size is kept in _size; SpreadsheetGear keeps both.
                Return _range IsNot Nothing AndAlso _range.FirstCell.Bold
            End Get
            Set(value As Boolean)
                _range?.ForEachCell(Sub(c) c.Bold = value)
            End Set
        End Property

        Public Property Size As Double
            Get
                Return If(_range Is Nothing, _size, _range.FirstCell.Size)
            End Get
            Set(value As Double)
                _size = value
                _range?.ForEachCell(Sub(c) c.Size = value)
            End Set
        End Property
    End Class

    Public Class IInterior
        Private ReadOnly _range As IRange

        Friend Sub New(range As IRange)
            _range = range
        End Sub

        Public Property Color As Color
            Get
                Return _range.FirstCell.Fill
            End Get
            Set(value As Color)
                _range.ForEachCell(Sub(c) c.Fill = value)
            End Set
        End Property

        ''' <summary>Fills are always solid here.</summary>
        Public Property Pattern As Pattern = Pattern.Solid
    End Class

    Public Class IBorders
        Private ReadOnly _range As IRange

        Friend Sub New(range As IRange)
            _range = range
        End Sub

        Public Property LineStyle As LineStyle
            Get
                Return _range.FirstCell.Border
            End Get
            Set(value As LineStyle)
                _range.ForEachCell(Sub(c) c.Border = value)
            End Set
        End Property
    End Class

    Public Class IShapes
        Friend ReadOnly Items As New List(Of IShape)

        ''' <summary>Places a chart; position and size in points.</summary>
        Public Function AddChart(left As Double, top As Double, width As Double, height As Double) As IShape
            Dim shape As New IShape With {.Bounds = New RectangleF(CSng(left), CSng(top), CSng(width), CSng(height))}
            Items.Add(shape)
            Return shape
        End Function
    End Class

    Public Class IShape
        Friend Bounds As RectangleF
        Public ReadOnly Property Chart As New Charts.IChart
    End Class

End Namespace

Namespace SpreadsheetGear.Data
    Public Enum SetDataFlags
        None
    End Enum
End Namespace

Namespace SpreadsheetGear.Charts
    Public Enum RowCol
        Columns
    End Enum
    Public Enum ChartType
        ColumnClustered
    End Enum
    Public Enum LegendPosition
        Bottom
    End Enum

    ''' <summary>A clustered column chart: the source's first row names the series, its first column the categories.</summary>
    Public Class IChart
        Friend Source As IRange
        Public Property ChartType As ChartType
        Public Property HasTitle As Boolean
        Public ReadOnly Property ChartTitle As New IChartTitle
        Public ReadOnly Property Legend As New ILegend

        Public Sub SetSourceData(source As IRange, plotBy As RowCol)
            Me.Source = source
        End Sub
    End Class

    Public Class IChartTitle
        Public Property Text As String
        Public ReadOnly Property Font As New IFont
    End Class

    Public Class ILegend
        Public Property Position As LegendPosition
        Public ReadOnly Property Font As New IFont
    End Class
End Namespace
