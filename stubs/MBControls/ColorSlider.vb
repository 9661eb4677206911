' Stands in for MB.Controls.ColorSlider: a small owner-drawn slider (bar, elapsed part, thumb) moved by
' mouse or keys; every change of Value raises ValueChanged.
Namespace MB.Controls
    Public Class ColorSlider
        Inherits Control

        Public Event ValueChanged As EventHandler
        Private _value As Integer
        Private _max As Integer = 100

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or
                     ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            Size = New Size(200, 30)
        End Sub

        Public Property Minimum As Integer

        ''' <summary>
        ''' Unlike the library's slider, Maximum and Minimum here take any value: neither setter
        ''' rejects a bound that crosses the other, and neither pulls a current Value that falls
        ''' outside the new range back inside it. The library's setters throw
        ''' ArgumentOutOfRangeException when the bounds cross and clamp Value, raising ValueChanged.
        ''' </summary>
        Public Property Maximum As Integer
            Get
                Return _max
            End Get
            Set(value As Integer)
                _max = value
                Invalidate()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                If value < Minimum OrElse value > Maximum Then Throw New ArgumentOutOfRangeException(NameOf(value))
                If value = _value Then Return
                _value = value
                Invalidate()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SmallChange As UInteger = 1
        Public Property LargeChange As UInteger = 5
        Public Property ThumbSize As Integer = 15
        Public Property BarInnerColor As Color = Color.DarkSlateBlue
        Public Property BarOuterColor As Color = Color.SkyBlue
        Public Property BarPenColor As Color = Color.Gainsboro
        Public Property ElapsedInnerColor As Color = Color.Chartreuse
        Public Property ElapsedOuterColor As Color = Color.DarkGreen
        Public Property ThumbInnerColor As Color = Color.LightCyan
        Public Property BorderRoundRectSize As Size
        Public Property ThumbRoundRectSize As Size

        Private Function ThumbX() As Integer
            Return CInt((Width - ThumbSize) * (_value - Minimum) / Math.Max(1, Maximum - Minimum))
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim h = Math.Max(4, Height \ 3)
            Dim bar As New Rectangle(ThumbSize \ 2, (Height - h) \ 2, Math.Max(1, Width - ThumbSize), h)
            Using b As New Drawing2D.LinearGradientBrush(bar, BarOuterColor, BarInnerColor, 90.0F)
                g.FillRectangle(b, bar)
            End Using
            Dim x = ThumbX()
            If x > 0 Then
                Using b As New Drawing2D.LinearGradientBrush(bar, ElapsedOuterColor, ElapsedInnerColor, 90.0F)
                    g.FillRectangle(b, bar.X, bar.Y, x, bar.Height)
                End Using
            End If
            Using p As New Pen(BarPenColor)
                g.DrawRectangle(p, bar)
                Dim thumb As New Rectangle(x, 0, ThumbSize - 1, Height - 1)
                Using b As New SolidBrush(ThumbInnerColor)
                    g.FillEllipse(b, thumb)
                End Using
                g.DrawEllipse(p, thumb)
            End Using
            If Focused Then ControlPaint.DrawFocusRectangle(g, ClientRectangle)
            MyBase.OnPaint(e)
        End Sub

        Private Sub SetFromX(x As Integer)
            Dim span = Math.Max(1, Width - ThumbSize)
            Dim v = Minimum + CInt(Math.Round((x - ThumbSize / 2) * (Maximum - Minimum) / span))
            Value = Math.Min(Maximum, Math.Max(Minimum, v))
        End Sub

        ' The value follows the pointer before MouseDown/MouseMove/MouseUp handlers run.
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            If e.Button = MouseButtons.Left Then SetFromX(e.X)
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then SetFromX(e.X)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down : Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            Dim v = _value
            Select Case e.KeyCode
                Case Keys.Left, Keys.Down : v -= CInt(SmallChange)
                Case Keys.Right, Keys.Up : v += CInt(SmallChange)
                Case Keys.PageDown : v -= CInt(LargeChange)
                Case Keys.PageUp : v += CInt(LargeChange)
                Case Keys.Home : v = Minimum
                Case Keys.End : v = Maximum
            End Select
            Value = Math.Min(Maximum, Math.Max(Minimum, v))
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            Invalidate()
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            Invalidate()
            MyBase.OnLostFocus(e)
        End Sub
    End Class
End Namespace
