' Stand-in for SpreadsheetGear.Windows.Forms.WorkbookView: a scrolling control that draws the active sheet's cells
' (values, fonts, fills, borders, merges, column widths, zoom) and its charts, and print-previews the same picture.
Imports System.Drawing.Printing

Namespace SpreadsheetGear.Windows.Forms

    Public Class WorkbookView
        Inherits ScrollableControl

        Private _locks As Integer

        Public ReadOnly Property ActiveWorkbook As New IWorkbook
        ''' <summary>
        ''' These flags are kept only: the view offers no designer, explorers or editing, whatever
        ''' they hold.
        ''' </summary>
        Public Property AllowWorkbookDesigner As Boolean
        Public Property AllowWorkbookExplorer As Boolean
        Public Property AllowEditCommands As Boolean
        Public Property AllowRangeExplorer As Boolean
        Public Property AllowShapeExplorer As Boolean
        ''' <summary>The designer's saved view state; kept, not read.</summary>
        Public Property WorkbookSetState As String

        Public Sub New()
            AutoScroll = True
            BackColor = Color.White
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public ReadOnly Property ActiveWorkbookWindowInfo As IWorkbookWindowInfo
            Get
                Return ActiveWorkbook.WindowInfo
            End Get
        End Property

        Public ReadOnly Property ActiveWorksheetWindowInfo As IWorksheetWindowInfo
            Get
                Return ActiveWorkbook.ActiveSheet.WindowInfo
            End Get
        End Property

        ''' <summary>Held while the program changes the workbook; the view redraws when the last lock is released.</summary>
        Public Sub GetLock()
            _locks += 1
        End Sub

        Public Sub ReleaseLock()
            ' The scroll extent is recomputed and the view repainted only here. Changes made
            ' outside a GetLock/ReleaseLock pair appear after the next release or repaint, whereas
            ' SpreadsheetGear's view updates itself.
            _locks = Math.Max(0, _locks - 1)
            If _locks > 0 Then Return
            Dim sheet As IWorksheet = ActiveWorkbook.ActiveSheet
            Dim zoom As Single = sheet.WindowInfo.Zoom / 100.0F
            Dim extent As Size = SheetExtent(sheet)
            AutoScrollMinSize = New Size(CInt(extent.Width * zoom), CInt(extent.Height * zoom))
            Invalidate()
        End Sub

        Public Sub PrintPreview()
            Using doc As New PrintDocument, dlg As New PrintPreviewDialog With {.Document = doc}
                ' This prints one page, unscaled and without zoom, from the margin's top-left
                ' corner. A larger sheet is clipped at the page edge instead of running on over
                ' further pages as in SpreadsheetGear.
                AddHandler doc.PrintPage, Sub(s, e) DrawSheet(e.Graphics, ActiveWorkbook.ActiveSheet, e.MarginBounds.Location)
                dlg.ShowDialog(Me)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim sheet As IWorksheet = ActiveWorkbook.ActiveSheet
            e.Graphics.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y)
            e.Graphics.ScaleTransform(sheet.WindowInfo.Zoom / 100.0F, sheet.WindowInfo.Zoom / 100.0F)
            DrawSheet(e.Graphics, sheet, Point.Empty)
            MyBase.OnPaint(e)
        End Sub

        ' Rows and columns drawn: those used plus one, with headings when shown.
        Private Shared Function SheetExtent(sheet As IWorksheet) As Size
            Dim cols As Integer = If(sheet.CellMap.Count = 0, 1, sheet.CellMap.Keys.Max(Function(p) p.X) + 2)
            Dim rows As Integer = If(sheet.CellMap.Count = 0, 1, sheet.CellMap.Keys.Max(Function(p) p.Y) + 2)
            Dim w As Integer = Enumerable.Range(0, cols).Sum(Function(c) sheet.ColumnPixels(c))
            Dim h As Integer = Enumerable.Range(0, rows).Sum(Function(r) sheet.RowPixels(r))
            For Each shape As IShape In sheet.Shapes.Items
                w = Math.Max(w, CInt(shape.Bounds.Right / 0.75F))
                h = Math.Max(h, CInt(shape.Bounds.Bottom / 0.75F))
            Next
            Dim head As Integer = If(sheet.WindowInfo.DisplayHeadings, 30, 0)
            Return New Size(w + head, h + head)
        End Function

        Private Sub DrawSheet(g As Graphics, sheet As IWorksheet, origin As Point)
            Dim extent As Size = SheetExtent(sheet)
            Dim head As Integer = If(sheet.WindowInfo.DisplayHeadings, 30, 0)
            Dim xs As New List(Of Integer) From {origin.X + head}
            Dim ys As New List(Of Integer) From {origin.Y + head}
            While xs.Last() < origin.X + extent.Width
                xs.Add(xs.Last() + sheet.ColumnPixels(xs.Count - 1))
            End While
            While ys.Last() < origin.Y + extent.Height
                ys.Add(ys.Last() + sheet.RowPixels(ys.Count - 1))
            End While
            Dim cellRect = Function(r As Integer, c As Integer, r2 As Integer, c2 As Integer) Rectangle.FromLTRB(xs(c), ys(r), xs(Math.Min(c2 + 1, xs.Count - 1)), ys(Math.Min(r2 + 1, ys.Count - 1)))

            If sheet.WindowInfo.DisplayHeadings Then
                For c As Integer = 0 To xs.Count - 2
                    If xs(c + 1) > xs(c) Then g.DrawString(ColumnName(c), Font, Brushes.Gray, xs(c) + 2, origin.Y + 2)
                Next
                For r As Integer = 0 To ys.Count - 2
                    g.DrawString((r + 1).ToString(), Font, Brushes.Gray, origin.X + 2, ys(r) + 2)
                Next
            End If
            If sheet.WindowInfo.DisplayGridlines Then
                For Each x As Integer In xs
                    g.DrawLine(Pens.Gainsboro, x, ys(0), x, ys.Last())
                Next
                For Each y As Integer In ys
                    g.DrawLine(Pens.Gainsboro, xs(0), y, xs.Last(), y)
                Next
            End If

            For Each kv In sheet.CellMap
                Dim p As Point = kv.Key, cell As Cell = kv.Value
                If p.X >= xs.Count - 1 OrElse p.Y >= ys.Count - 1 Then Continue For
                Dim r As Rectangle = cellRect(p.Y, p.X, p.Y, p.X)
                If Not cell.Fill.IsEmpty Then
                    Using b As New SolidBrush(cell.Fill)
                        g.FillRectangle(b, r)
                    End Using
                End If
                If cell.Border = LineStyle.Continuous Then g.DrawRectangle(Pens.Black, r)
                If cell.Value Is Nothing Then Continue For
                Dim merge As Rectangle = sheet.Merges.FirstOrDefault(Function(m) m.Contains(p))
                If Not merge.IsEmpty Then
                    If merge.Location <> p Then Continue For
                    r = cellRect(merge.Top, merge.Left, merge.Bottom - 1, merge.Right - 1)
                End If
                Dim numeric As Boolean = TypeOf cell.Value IsNot String AndAlso IsNumeric(cell.Value)
                ' No number formats exist here: numbers show with up to ten significant digits, so
                ' 1/3 reads 0.3333333333.
                Dim text As String = If(numeric, CDbl(cell.Value).ToString("G10"), Convert.ToString(cell.Value))
                Dim sf As New StringFormat With {.LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoWrap}
                sf.Alignment = If(cell.Align = HAlign.Center, StringAlignment.Center, If(numeric, StringAlignment.Far, StringAlignment.Near))
                Using f As New Font(Font.FontFamily, CSng(cell.Size), If(cell.Bold, FontStyle.Bold, FontStyle.Regular))
                    ' Text runs on into the next cells, as in a spreadsheet, unless centred or right-aligned.
                    If sf.Alignment = StringAlignment.Near Then r.Width = Math.Max(r.Width, CInt(g.MeasureString(text, f).Width) + 4)
                    g.DrawString(text, f, Brushes.Black, r, sf)
                End Using
            Next

            For Each shape As IShape In sheet.Shapes.Items
                Dim b As RectangleF = shape.Bounds
                DrawChart(g, shape.Chart, Rectangle.Round(New RectangleF(origin.X + head + b.X / 0.75F, origin.Y + head + b.Y / 0.75F, b.Width / 0.75F, b.Height / 0.75F)))
            Next
        End Sub

        Private Shared Function ColumnName(c As Integer) As String
            Return If(c >= 26, ColumnName(c \ 26 - 1), "") & ChrW(65 + c Mod 26)
        End Function

        ''' <summary>Clustered columns: one per series (source column) in each category (source row), legend below.</summary>
        Private Sub DrawChart(g As Graphics, chart As Charts.IChart, r As Rectangle)
            g.FillRectangle(Brushes.White, r)
            g.DrawRectangle(Pens.Gray, r)
            Dim src As IRange = chart.Source
            If src Is Nothing Then Return
            Dim value = Function(row As Integer, col As Integer) src.Item(row, col).Value
            Dim nSeries As Integer = src.Col2 - src.Col1, nCats As Integer = src.Row2 - src.Row1
            Dim top As Integer = r.Top + 8
            If chart.HasTitle Then
                Using f As New Font(Font.FontFamily, CSng(chart.ChartTitle.Font.Size), FontStyle.Bold)
                    g.DrawString(chart.ChartTitle.Text, f, Brushes.Black, New RectangleF(r.X, top, r.Width, f.Height), New StringFormat With {.Alignment = StringAlignment.Center})
                    top += f.Height + 4
                End Using
            End If
            Dim colors As Color() = {Color.RoyalBlue, Color.IndianRed, Color.OliveDrab, Color.MediumPurple, Color.Teal, Color.DarkOrange}
            ' The legend always sits at the bottom, whatever Legend.Position holds, and the legend
            ' and category labels use the control's Font, not Legend.Font.
            Dim legendH As Integer = Font.Height + 8
            Dim x As Integer = r.Left + 10
            For s As Integer = 1 To nSeries
                Using b As New SolidBrush(colors((s - 1) Mod colors.Length))
                    g.FillRectangle(b, x, r.Bottom - legendH + 4, 10, 10)
                End Using
                Dim name As String = Convert.ToString(value(0, s))
                g.DrawString(name, Font, Brushes.Black, x + 12, r.Bottom - legendH + 1)
                x += CInt(g.MeasureString(name, Font).Width) + 24
            Next
            Dim plot As Rectangle = Rectangle.FromLTRB(r.Left + 10, top, r.Right - 10, r.Bottom - legendH - Font.Height - 4)
            If nCats <= 0 OrElse nSeries <= 0 OrElse plot.Height <= 0 Then Return
            ' Bars scale to the largest value, with a floor of 1, and no value axis is drawn.
            ' Values 3 and 6 give half and full plot height; values 0.2 and 0.5 give a fifth and a
            ' half.
            Dim max As Double = 1
            For c As Integer = 1 To nCats
                For s As Integer = 1 To nSeries
                    If IsNumeric(value(c, s)) Then max = Math.Max(max, CDbl(value(c, s)))
                Next
            Next
            Dim slot As Single = plot.Width / CSng(nCats), bar As Single = slot * 0.8F / nSeries
            For c As Integer = 1 To nCats
                For s As Integer = 1 To nSeries
                    Dim v As Double = If(IsNumeric(value(c, s)), CDbl(value(c, s)), 0)
                    Dim h As Single = CSng(v / max * plot.Height)
                    Using b As New SolidBrush(colors((s - 1) Mod colors.Length))
                        g.FillRectangle(b, plot.Left + (c - 1) * slot + slot * 0.1F + (s - 1) * bar, plot.Bottom - h, bar, h)
                    End Using
                Next
                g.DrawString(Convert.ToString(value(c, 0)), Font, Brushes.Black, New RectangleF(plot.Left + (c - 1) * slot, plot.Bottom + 2, slot, Font.Height),
                             New StringFormat With {.Alignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap})
            Next
            g.DrawLine(Pens.Black, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
        End Sub

    End Class

End Namespace
