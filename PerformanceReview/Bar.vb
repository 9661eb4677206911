Imports System.Drawing.Drawing2D

''' <summary>
''' Shared painters for DataGridView CellPainting handlers; each public overload packs its arguments
''' into colour and percentage arrays and delegates to the private array-based PintaDegradado.
''' </summary>
Public Class Bar

    Public Shared Sub PintaDegradado(ByVal oColor As Color, ByVal e As DataGridViewCellPaintingEventArgs)
        Call PintaDegradado(oColor, e, -1)
    End Sub

    ''' <summary>
    ''' -1 becomes an empty percentage array, giving a full-cell gradient with no frame; any other
    ''' value draws a framed bar of that percentage.
    ''' </summary>
    Public Shared Sub PintaDegradado(ByVal oColor As Color, ByVal e As DataGridViewCellPaintingEventArgs, ByVal iPorcentaje As Integer)
        Dim aColores() As Color
        Dim aPorcentajes(), aPorvacio() As Integer

        aColores = New Color() {oColor}
        aPorcentajes = New Integer() {iPorcentaje}

        If iPorcentaje = -1 Then
            aPorvacio = New Integer() {}
            Call PintaDegradado(aColores, e, aPorvacio)
        Else
            Call PintaDegradado(aColores, e, aPorcentajes)
        End If
    End Sub

    ''' <summary>
    ''' Same as the three-argument overload, but the caller decides whether the cell value is
    ''' painted over the gradient.
    ''' </summary>
    Public Shared Sub PintaDegradado(ByVal oColor As Color, ByVal e As DataGridViewCellPaintingEventArgs, ByVal iPorcentaje As Integer, ByVal isDisplayContent As Boolean)
        Dim aColores() As Color
        Dim aPorcentajes(), aPorvacio() As Integer

        aColores = New Color() {oColor}
        aPorcentajes = New Integer() {iPorcentaje}

        If iPorcentaje = -1 Then
            aPorvacio = New Integer() {}
            Call PintaDegradado(aColores, e, aPorvacio, isDisplayContent)
        Else
            Call PintaDegradado(aColores, e, aPorcentajes, isDisplayContent)
        End If
    End Sub

    ''' <summary>
    ''' Always uses percentage mode plus a target marker; an iPorcentaje of zero or less draws only
    ''' the frame and the marker.
    ''' </summary>
    Public Shared Sub PintaDegradado(ByVal oColor As Color, ByVal e As DataGridViewCellPaintingEventArgs, ByVal iPorcentaje As Integer, ByVal iObjetivo As Integer, ByVal oColorObjetivo As Color)
        Dim aColores() As Color
        Dim aPorcentajes() As Integer

        aColores = New Color() {oColor, oColorObjetivo}
        aPorcentajes = New Integer() {iPorcentaje, iObjetivo}

        Call PintaDegradado(aColores, e, aPorcentajes)
    End Sub

    ''' <summary>
    ''' aColores(0) colours the bar and aColores(1) the marker. Element 0 of aPorcentajes is the bar
    ''' percentage and element 1 the target. Values above 100 are capped in the caller's array,
    ''' negatives are not, and zero or less draws no bar.
    ''' </summary>
    Private Shared Sub PintaDegradado(ByVal aColores() As Color, ByVal e As DataGridViewCellPaintingEventArgs, ByVal aPorcentajes() As Integer, Optional ByVal isDisplayContent As Boolean = True)
        Dim oRectangulo As Rectangle
        Dim oRectanguloTop, oRectanguloBottom, oRectanguloObjetivo As Rectangle
        Dim oBrushTop As LinearGradientBrush = Nothing
        Dim oBrushBotton As LinearGradientBrush = Nothing
        Dim oBrushObjetivo As LinearGradientBrush = Nothing
        Dim oColor As Color
        Dim iPorcentaje As Integer
        Dim isPercent As Boolean
        Dim oRectanguloPercentaje, oRectanguloTotal As Rectangle

        oColor = aColores(0)
        Try
            ' Works on the cell bounds shifted one pixel up and left, with the same size.
            oRectangulo = New Rectangle(e.CellBounds.X - 1, e.CellBounds.Y - 1, e.CellBounds.Width, e.CellBounds.Height)
            For i As Integer = 0 To aPorcentajes.Length - 1
                If aPorcentajes(i) > 100 Then
                    aPorcentajes(i) = 100
                End If
            Next

            oRectanguloPercentaje = New Rectangle
            iPorcentaje = 0
            isPercent = False

            If aPorcentajes.Length > 0 Then
                'Percent
                isPercent = True
                iPorcentaje = aPorcentajes(0)

                If (iPorcentaje > 0) Then
                    ' Width scales the inner track (width minus 7) and converts to Integer: a
                    ' 107-pixel cell at 50% gives 100 * 0.5 + 0.49 = 50.49, so 50 pixels. A
                    ' 24-pixel-high cell gives a top half (24 - 8) / 2 = 8 high.
                    oRectanguloTop = New Rectangle(oRectangulo.X + 4, oRectangulo.Y + 4, ((oRectangulo.Width - 7) * iPorcentaje * 0.01) + 0.49, (oRectangulo.Height - 8) / 2)

                    If oRectanguloTop.Width > oRectangulo.Width - 7 Then
                        oRectanguloTop.Width = oRectangulo.Width - 7
                    End If

                    ' The lower half starts one pixel above the top half's bottom so the two
                    ' overlap; at height 24 it starts at offset 11 and is 24 - 6 - 8 = 10 high.
                    oRectanguloBottom = New Rectangle(oRectangulo.X + 4, oRectanguloTop.Bottom - 1, oRectanguloTop.Width, oRectangulo.Height - 6 - oRectanguloTop.Height)
                    ' White backing over the whole inner track, so the part beyond the percentage
                    ' shows white.
                    oRectanguloTotal = New Rectangle(oRectangulo.X + 4, oRectangulo.Y + 4, oRectangulo.Width - 7, oRectangulo.Height - 7)

                    oBrushTop = New LinearGradientBrush(oRectanguloTop, Color.White, Color.FromArgb(180, oColor), LinearGradientMode.Vertical)
                    oBrushBotton = New LinearGradientBrush(oRectanguloBottom, oColor, Color.FromArgb(70, oColor), LinearGradientMode.Vertical)
                End If

                If aPorcentajes.Length > 1 Then
                    Dim iPorcentajeObjetivo, iTmpObjetivoX, iTmpObjetivoW As Integer

                    iPorcentajeObjetivo = aPorcentajes(1)
                    ' The marker ends at the target's place on the same scale, so 80% of a
                    ' 100-pixel track ends at offset 84. It reaches up to 20 pixels left of that
                    ' point, but never before the track start at offset 4.
                    iTmpObjetivoX = oRectangulo.X + 4 + Math.Round(((oRectangulo.Width - 7) * iPorcentajeObjetivo * 0.01) + 0.49)
                    iTmpObjetivoW = iTmpObjetivoX - 20
                    If iTmpObjetivoW < (oRectangulo.X + 4) Then
                        iTmpObjetivoW = oRectangulo.X + 4
                    End If
                    oRectanguloObjetivo = New Rectangle(iTmpObjetivoW, oRectangulo.Y + 2, iTmpObjetivoX - iTmpObjetivoW, oRectangulo.Height - 4)
                    ' Horizontal gradient from transparent to the marker colour, fading in toward
                    ' the target point.
                    If oRectanguloObjetivo.Width > 0 Then
                        oBrushObjetivo = New LinearGradientBrush(oRectanguloObjetivo, Color.FromArgb(0, aColores(1)), aColores(1), LinearGradientMode.Horizontal)
                    End If
                End If

                ' The frame sits one pixel outside the track on every side.
                oRectanguloPercentaje = New Rectangle(oRectangulo.X + 3, oRectangulo.Y + 3, oRectangulo.Width - 6, oRectangulo.Height - 6)
            Else
                ' Empty-array mode covers the whole cell; Height / 2 is a Double converted to
                ' Integer, so height 23 gives 11.5, rounded to the even 12.
                oRectanguloTop = New Rectangle(oRectangulo.X + 1, oRectangulo.Y + 1, oRectangulo.Width - 1, oRectangulo.Height / 2)
                oRectanguloBottom = New Rectangle(oRectangulo.X + 1, oRectanguloTop.Bottom - 1, oRectangulo.Width - 1, oRectangulo.Height - oRectanguloTop.Height)
                oRectanguloTotal = New Rectangle(oRectangulo.X + 1, oRectangulo.Y + 1, oRectangulo.Width - 1, oRectangulo.Height)
                oBrushTop = New LinearGradientBrush(oRectanguloTop, Color.White, Color.FromArgb(180, oColor), LinearGradientMode.Vertical)
                oBrushBotton = New LinearGradientBrush(oRectanguloBottom, oColor, Color.FromArgb(70, oColor), LinearGradientMode.Vertical)
            End If

            ' The background, including the selection colour, goes first so everything after draws
            ' over it.
            e.PaintBackground(e.CellBounds, True)

            'Borde Barra Percentaje
            If isPercent Then
                e.Graphics.DrawRectangle(Pens.DimGray, oRectanguloPercentaje)
            End If

            ' Nothing when the percentage was zero or less, leaving only the frame.
            If Not oBrushTop Is Nothing Then
                e.Graphics.FillRectangle(Brushes.White, oRectanguloTotal)
                e.Graphics.FillRectangle(oBrushTop, oRectanguloTop)
                e.Graphics.FillRectangle(oBrushBotton, oRectanguloBottom)
            End If

            If Not oBrushObjetivo Is Nothing Then
                e.Graphics.FillRectangle(oBrushObjetivo, oRectanguloObjetivo)
            End If

            ' Cell text and then borders go over the bar; setting Handled keeps the grid's default
            ' painting from overwriting it.
            If isDisplayContent Then
                e.PaintContent(oRectangulo) ' para mostrar los valores de las celdas
            End If
            e.Paint(oRectangulo, DataGridViewPaintParts.Border)
            e.Handled = True
        Catch ex As Exception
            ' An exception before Handled is set leaves the grid to paint the cell itself; the
            ' message goes only to debug output.
            Debug.Print(ex.Message)
        Finally
            ' Brushes hold GDI+ resources, so they are disposed whether painting succeeded or not.
            If Not oBrushTop Is Nothing Then
                oBrushTop.Dispose()
                oBrushTop = Nothing
            End If
            If Not oBrushBotton Is Nothing Then
                oBrushBotton.Dispose()
                oBrushBotton = Nothing
            End If
            If Not oBrushObjetivo Is Nothing Then
                oBrushObjetivo.Dispose()
                oBrushObjetivo = Nothing
            End If
        End Try
    End Sub
End Class
