' Stand-in for Dundas.Charting.WinControl.Chart: a control that binds series to a DataTable, draws columns or bars
' with axis labels, strip lines, titles and legends, hit-tests its points, and renders to a JPEG off-screen too.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace Dundas.Charting.WinControl

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly PastelColors As Color() = {Color.SkyBlue, Color.LimeGreen, Color.MediumOrchid, Color.LightCoral,
            Color.SteelBlue, Color.Khaki, Color.LightSeaGreen, Color.Plum}
        Private _dataSource As Object
        Private _tips As ToolTip

        Public ReadOnly Property ChartAreas As NamedCollection(Of ChartArea)
        Public ReadOnly Property Series As NamedCollection(Of Series)
        Public ReadOnly Property Legends As NamedCollection(Of Legend)
        Public ReadOnly Property Titles As NamedCollection(Of Title)
        Public ReadOnly Property BorderSkin As New BorderSkin
        Public Property BorderLineColor As Color
        Public Property Palette As ChartColorPalette

        Public Sub New()
            ChartAreas = New NamedCollection(Of ChartArea)(Me, Function(a) a.Name, Function(n) New ChartArea With {.Name = n})
            Series = New NamedCollection(Of Series)(Me, Function(s) s.Name, Function(n) New Series With {.Name = n})
            Legends = New NamedCollection(Of Legend)(Me, Function(l) l.Name, Function(n) New Legend With {.Name = n})
            Titles = New NamedCollection(Of Title)(Me, Function(t) t.Name, Function(n) New Title With {.Name = n})
            Legends.Add("Default")
            BackColor = Color.White
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(300, 300)
            End Get
        End Property

        ''' <summary>A DataTable: every series with ValueMembersY gets one point per row, in row order, when next drawn.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Links the lists inside a newly added element to this chart, so their changes repaint it.</summary>
        Friend Sub Adopt(item As Object)
            If TypeOf item Is Series Then DirectCast(item, Series).Points.Chart = Me
            If TypeOf item Is Legend Then DirectCast(item, Legend).CustomItems.Chart = Me
            If TypeOf item Is ChartArea Then DirectCast(item, ChartArea).AxisY.StripLines.Chart = Me
        End Sub

        ''' <summary>
        ''' Only data points are reported here. The series and index come from the last drawn box
        ''' that contains (x, y), and anywhere else leaves Series as Nothing. The library's HitTest
        ''' also names legends, titles, axes and plot areas.
        ''' </summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            Dim result As New HitTestResult
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                For Each box In Render(g, ClientSize)
                    If box.Item3.Contains(x, y) Then
                        result.ChartElementType = ChartElementType.DataPoint
                        result.Series = box.Item1
                        result.PointIndex = box.Item2
                    End If
                Next
            End Using
            Return result
        End Function

        ''' <summary>Writes the chart, at its current size, to a file before returning; no window is needed.</summary>
        Public Sub SaveAsImage(fileName As String, format As ChartImageFormat)
            Using bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height)), g As Graphics = Graphics.FromImage(bmp)
                Render(g, bmp.Size)
                bmp.Save(fileName, ImageFormat.Jpeg)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Render(e.Graphics, ClientSize)
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            ' The program's handler sets the hovered point's ToolTip; show it.
            Dim hit As HitTestResult = HitTest(e.X, e.Y)
            Dim tip As String = If(hit.Series Is Nothing, "", hit.Series.Points(hit.PointIndex).ToolTip)
            If _tips Is Nothing Then _tips = New ToolTip
            If _tips.GetToolTip(Me) <> If(tip, "") Then
                _tips.SetToolTip(Me, tip)
                ' Shown at once: Mono shows a tip set while the mouse is already inside only after the next MouseEnter.
                If String.IsNullOrEmpty(tip) Then _tips.Hide(Me) Else _tips.Show(tip, Me, e.X + 12, e.Y + 20, 5000)
            End If
        End Sub

        ''' <summary>Reads the bound table into every series that names its members, when the table or members changed.</summary>
        Private Sub Bind()
            For Each s As Series In Series
                If String.IsNullOrEmpty(s.ValueMembersY) Then Continue For
                Dim members As String = s.ValueMemberX & "|" & s.ValueMembersY
                If s.BoundSource Is _dataSource AndAlso s.BoundMembers = members Then Continue For
                s.BoundSource = _dataSource
                s.BoundMembers = members
                s.Points.Clear()
                Dim table As DataTable = TryCast(_dataSource, DataTable)
                If table Is Nothing Then Continue For
                For Each row As DataRow In table.Rows
                    Dim p As New DataPoint
                    p.YValues = s.ValueMembersY.Split(","c).Select(Function(m) If(IsDBNull(row(m.Trim())), 0.0, CDbl(row(m.Trim())))).ToArray()
                    If Not String.IsNullOrEmpty(s.ValueMemberX) Then p.AxisLabel = row(s.ValueMemberX).ToString()
                    s.Points.Add(p)
                Next
            Next
        End Sub

        ''' <summary>Draws the whole chart into g and returns each drawn point's box (series, point index, rectangle).</summary>
        Private Function Render(g As Graphics, size As Size) As List(Of Tuple(Of Series, Integer, RectangleF))
            Bind()
            Dim boxes As New List(Of Tuple(Of Series, Integer, RectangleF))
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.Clear(BackColor)
            Dim area As New RectangleF(4, 4, size.Width - 9, size.Height - 9)
            If Not BorderLineColor.IsEmpty Then g.DrawRectangle(New Pen(BorderLineColor), area.X, area.Y, area.Width, area.Height)
            area.Inflate(-6, -6)

            Using bold As New Font(Font, FontStyle.Bold)
                For Each t As Title In Titles
                    Dim h As Single = g.MeasureString(t.Text, bold).Height
                    g.DrawString(t.Text, bold, Brushes.Black, New RectangleF(area.X, area.Y, area.Width, h), New StringFormat With {.Alignment = StringAlignment.Center})
                    area = New RectangleF(area.X, area.Y + h + 4, area.Width, area.Height - h - 4)
                Next
            End Using

            Dim shown As List(Of Series) = Series.Where(Function(s) s.Enabled).ToList()
            ' Every legend is drawn as one centred row stacked along the bottom of the chart, not
            ' placed by the legend's docking as in the library.
            For i As Integer = Legends.Count - 1 To 0 Step -1
                Dim items As New List(Of LegendItem)
                If i = 0 Then items.AddRange(shown.Where(Function(s) s.ShowInLegend).Select(Function(s) New LegendItem With {.Name = If(s.LegendText, s.Name), .Color = SeriesColor(s)}))
                items.AddRange(Legends(i).CustomItems)
                area.Height -= DrawLegend(g, Legends(i), items, area)
            Next

            If ChartAreas.Count = 0 OrElse Not ChartAreas(0).Visible Then Return boxes
            Dim ca As ChartArea = ChartAreas(0)
            Dim horizontal As Boolean = shown.Any(Function(s) s.Type = SeriesChartType.StackedBar)
            Dim n As Integer = If(shown.Count = 0, 0, shown.Max(Function(s) s.Points.Count))
            Dim labels As String() = Enumerable.Range(0, n).Select(Function(i) shown.Select(Function(s) If(i < s.Points.Count, s.Points(i).AxisLabel, Nothing)).FirstOrDefault(Function(l) l IsNot Nothing)).ToArray()
            Dim max As Double = ca.AxisY.Maximum
            If Double.IsNaN(max) Then max = Math.Max(1, shown.SelectMany(Function(s) s.Points).Select(Function(p) p.YValues(0)).DefaultIfEmpty(0).Max())
            Dim stepY As Double = NiceStep(max / 5)

            ' Room for the category labels (left of bars, under columns) and the value labels.
            Dim labelSize As Single = labels.Select(Function(l) g.MeasureString(If(l, ""), Font).Width).DefaultIfEmpty(0).Max() + 4
            ' Category labels are either horizontal or turned a full 90 degrees once FontAngle
            ' reaches 45, whereas the library turns them by the given angle.
            Dim vertical As Boolean = Not horizontal AndAlso ca.AxisX.LabelStyle.FontAngle >= 45
            Dim valueWidth As Single = g.MeasureString(max.ToString("0.##"), Font).Width + 4
            Dim plot As RectangleF
            If horizontal Then
                labelSize = Math.Min(labelSize, area.Width * 0.4F)
                plot = RectangleF.FromLTRB(area.Left + labelSize, area.Top + 4, area.Right - 10, area.Bottom - Font.Height - 4)
            Else
                labelSize = If(vertical, Math.Min(labelSize, area.Height * 0.45F), Font.Height + 4)
                plot = RectangleF.FromLTRB(area.Left + valueWidth, area.Top + Font.Height, area.Right - 4, area.Bottom - labelSize)
            End If
            If plot.Width < 10 OrElse plot.Height < 10 Then Return boxes
            g.FillRectangle(New SolidBrush(ca.BackColor), plot)

            ' Value axis: grid lines and labels, then the strip lines.
            Dim valueAt = Function(v As Double) As Single
                              Dim f As Single = CSng(Math.Min(v, max) / max)
                              Return If(horizontal, plot.Left + f * plot.Width, plot.Bottom - f * plot.Height)
                          End Function
            Using gridPen As New Pen(ca.AxisY.MajorGrid.LineColor)
                If ca.AxisY.MajorGrid.LineStyle = ChartDashStyle.Dash Then gridPen.DashStyle = DashStyle.Dash
                For v As Double = 0 To max + stepY / 1000 Step stepY
                    Dim p As Single = valueAt(v)
                    Dim text As String = v.ToString("0.##")
                    If horizontal Then
                        If ca.AxisY.MajorGrid.Enabled Then g.DrawLine(gridPen, p, plot.Top, p, plot.Bottom)
                        g.DrawString(text, Font, Brushes.Black, p - g.MeasureString(text, Font).Width / 2, plot.Bottom + 2)
                    Else
                        If ca.AxisY.MajorGrid.Enabled Then g.DrawLine(gridPen, plot.Left, p, plot.Right, p)
                        g.DrawString(text, Font, Brushes.Black, plot.Left - g.MeasureString(text, Font).Width - 2, p - Font.Height / 2)
                    End If
                Next
            End Using

            ' One slot per point index; the shown series sit side by side in it.
            Dim slot As Single = If(n = 0, 0, If(horizontal, plot.Height, plot.Width) / n)
            Dim barSize As Single = If(shown.Count = 0, 0, slot * 0.8F / shown.Count)
            For i As Integer = 0 To n - 1
                For k As Integer = 0 To shown.Count - 1
                    If i >= shown(k).Points.Count Then Continue For
                    Dim pt As DataPoint = shown(k).Points(i)
                    Dim across As Single = i * slot + slot * 0.1F + k * barSize
                    Dim r As RectangleF
                    If horizontal Then
                        Dim w As Single = valueAt(pt.YValues(0)) - plot.Left
                        r = New RectangleF(plot.Left, plot.Bottom - across - barSize, w, barSize)
                    Else
                        Dim top As Single = valueAt(pt.YValues(0))
                        r = New RectangleF(plot.Left + across, top, barSize, plot.Bottom - top)
                    End If
                    DrawPoint(g, shown(k), pt, r, If(pt.Color.IsEmpty, SeriesColor(shown(k)), pt.Color), horizontal)
                    boxes.Add(Tuple.Create(shown(k), i, r))
                Next
                DrawCategory(g, labels(i), i, slot, plot, labelSize, horizontal, vertical)
            Next

            ' Each strip line is drawn as a single 2-pixel line at IntervalOffset. The library's
            ' repetition by interval and its strip width are not applied here.
            For Each sl As StripLine In ca.AxisY.StripLines
                Dim p As Single = valueAt(sl.IntervalOffset)
                Using pen As New Pen(If(sl.BorderColor.IsEmpty, Color.Black, sl.BorderColor), 2)
                    If horizontal Then g.DrawLine(pen, p, plot.Top, p, plot.Bottom) Else g.DrawLine(pen, plot.Left, p, plot.Right, p)
                End Using
            Next
            g.DrawRectangle(Pens.Black, plot.X, plot.Y, plot.Width, plot.Height)
            Return boxes
        End Function

        Private Function SeriesColor(s As Series) As Color
            ' Palette is not read. A series without its own Color takes a fixed pastel colour by
            ' its position in Series, whereas the library picks from the chosen palette.
            Return If(s.Color.IsEmpty, PastelColors(Math.Max(0, Series.IndexOf(s)) Mod PastelColors.Length), s.Color)
        End Function

        Private Sub DrawPoint(g As Graphics, s As Series, pt As DataPoint, r As RectangleF, fill As Color, horizontal As Boolean)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using b As New SolidBrush(fill)
                g.FillRectangle(b, r)
            End Using
            ' Percent25 is the only hatch style drawn here, while the library draws every
            ' ChartHatchStyle.
            If pt.BackHatchStyle = ChartHatchStyle.Percent25 Then
                Using hb As New HatchBrush(HatchStyle.Percent25, If(pt.BackGradientEndColor.IsEmpty, Color.White, pt.BackGradientEndColor), Color.Transparent)
                    g.FillRectangle(hb, r)
                End Using
            End If
            Using pen As New Pen(If(s.BorderColor.IsEmpty, Color.DimGray, s.BorderColor), Math.Max(1, pt.BorderWidth))
                g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
            End Using
            If String.IsNullOrWhiteSpace(pt.Label) Then Return
            Dim sz As SizeF = g.MeasureString(pt.Label, Font)
            If horizontal Then
                g.DrawString(pt.Label, Font, Brushes.Black, r.Right + 2, r.Y + (r.Height - sz.Height) / 2)
            Else
                g.DrawString(pt.Label, Font, Brushes.Black, r.X + (r.Width - sz.Width) / 2, r.Y - sz.Height)
            End If
        End Sub

        Private Sub DrawCategory(g As Graphics, text As String, i As Integer, slot As Single, plot As RectangleF, room As Single, horizontal As Boolean, vertical As Boolean)
            If String.IsNullOrEmpty(text) Then Return
            Dim sf As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
            If horizontal Then
                sf.Alignment = StringAlignment.Far
                sf.LineAlignment = StringAlignment.Center
                g.DrawString(text, Font, Brushes.Black, New RectangleF(plot.Left - room, plot.Bottom - (i + 1) * slot, room - 2, slot), sf)
            ElseIf vertical Then
                Dim state As GraphicsState = g.Save()
                g.TranslateTransform(plot.Left + i * slot + (slot + Font.Height) / 2, plot.Bottom + 2)
                g.RotateTransform(90)
                g.DrawString(text, Font, Brushes.Black, New RectangleF(0, 0, room - 2, Font.Height + 2), sf)
                g.Restore(state)
            Else
                sf.Alignment = StringAlignment.Center
                g.DrawString(text, Font, Brushes.Black, New RectangleF(plot.Left + i * slot, plot.Bottom + 2, slot, room), sf)
            End If
        End Sub

        ''' <summary>Draws a legend's items in one row at the bottom of area and returns the height it took.</summary>
        Private Function DrawLegend(g As Graphics, lg As Legend, items As List(Of LegendItem), area As RectangleF) As Single
            If items.Count = 0 Then Return 0
            Dim titleH As Single = If(String.IsNullOrEmpty(lg.Title), 0, Font.Height + 2)
            Dim widths As Single() = items.Select(Function(it) g.MeasureString(If(it.Name, ""), Font).Width + 30).ToArray()
            Dim h As Single = titleH + Font.Height + 8
            Dim r As New RectangleF(area.Left + (area.Width - Math.Min(area.Width, widths.Sum())) / 2, area.Bottom - h, Math.Min(area.Width, widths.Sum()), h)
            g.FillRectangle(New SolidBrush(lg.BackColor), r)
            If Not lg.BorderColor.IsEmpty Then g.DrawRectangle(New Pen(lg.BorderColor), r.X, r.Y, r.Width, r.Height)
            If titleH > 0 Then g.DrawString(lg.Title, Font, Brushes.Black, r.X + 4, r.Y + 2)
            Dim x As Single = r.X + 4
            Dim y As Single = r.Y + titleH + 4
            For i As Integer = 0 To items.Count - 1
                If items(i).Style = LegendImageStyle.Line Then
                    g.DrawLine(New Pen(items(i).Color, 2), x, y + Font.Height / 2.0F, x + 18, y + Font.Height / 2.0F)
                ElseIf Not items(i).Color.IsEmpty Then
                    g.FillRectangle(New SolidBrush(items(i).Color), x + 4, y + 2, 10, Font.Height - 4)
                End If
                g.DrawString(items(i).Name, Font, Brushes.Black, x + 22, y)
                x += widths(i)
            Next
            Return h + 4
        End Function

        ''' <summary>1, 2 or 5 times a power of ten, at least raw.</summary>
        Private Shared Function NiceStep(raw As Double) As Double
            Dim p As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            For Each m As Double In {1, 2, 5, 10}
                If m * p >= raw Then Return m * p
            Next
            Return 10 * p
        End Function

    End Class

End Namespace
