''' <summary>
''' Raises IMovedEvent when a vertical scroll finishes or a navigation key is pressed, so listeners
''' can react to a changed visible range.
''' </summary>
Public Class xListView
    Inherits System.Windows.Forms.ListView

#Region "Interface"

    Public Delegate Sub IMovedEventEventHandler()
    Public Enum ScrollBarActions
        SB_LINEUP = 0
        SB_LINEDOWN = 1
        SB_PAGEUP = 2
        SB_PAGEDOWN = 3
        SB_THUMBPOSITION = 4
        SB_THUMBTRACK = 5
        SB_TOP = 6
        SB_BOTTOM = 7
        SB_ENDSCROLL = 8
    End Enum ' ScrollbarActions

#End Region
#Region "Events"

    Public Event IMovedEvent As IMovedEventEventHandler
#End Region
#Region "Constants"

    Const WM_VSCROLL As Integer = &H115
#End Region
#Region "Methods"

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Const WM_VSCROLL = &H115

        Dim wParam As IntPtr = m.WParam
        Dim s As Integer = m.Msg

        ' Matching only SB_ENDSCROLL makes the event fire once when a scroll ends rather than for
        ' every line step or thumb movement; the control is invalidated first so it repaints.
        If s.Equals(WM_VSCROLL) And (wParam.ToInt32() = ScrollBarActions.SB_ENDSCROLL) Then
            Me.SuspendLayout()
            Me.Invalidate()
            Me.ResumeLayout()
            RaiseEvent IMovedEvent()
        End If

        ' Call the original WndProc. MUST CALL THE BASE CLASS AFTER YOUR VALIDATION 
        ' LOGIC SO WE DON'T HURT THE FUNCTIONALITY OF THE ORIGINAL WINDOW.
        MyBase.WndProc(m)
    End Sub ' WndProc

    Private Sub xListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            ' Home, End, Left and Right are not listed, so those keys raise nothing.
            Case Keys.PageDown, Keys.PageUp, Keys.Down, Keys.Up
                RaiseEvent IMovedEvent()
        End Select

    End Sub ' xListView_KeyDown

    Public Sub New()
        MyBase.New()

        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        ' Opaque skips the background erase, and with double buffering this reduces flicker during
        ' the repaint after scrolling.
        Me.SetStyle(ControlStyles.Opaque, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
    End Sub ' New
#End Region
End Class ' xListView
