''' <summary>
''' Registers itself in the application's message filter chain on construction, so it sees left
''' button messages for every window on the thread before they are dispatched; Dispose must be
''' called to unregister it.
''' </summary>
Public Class ApplicationLevelMouseEvents
    Implements IDisposable, IMessageFilter
    Public Event MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Event MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)

#Region "Fields"
    Private Const WM_LBUTTONUP As Integer = &H202
    Private Const WM_LBUTTONDOWN As Integer = &H201

    Private disposedValue As Boolean = False        ' To detect redundant calls
#End Region

#Region "Public Methods"
    Public Sub New()
        MyBase.New()
        Application.AddMessageFilter(Me)
    End Sub ' New

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        If m.Msg = WM_LBUTTONDOWN Then
            ' Coordinates come from Cursor.Position, so they are screen coordinates rather than
            ' relative to the clicked control; the message's own lParam is not read.
            Dim mouseEventArguments As MouseEventArgs = New MouseEventArgs(MouseButtons.Left, 1, Cursor.Position.X, Cursor.Position.Y, 0)
            RaiseEvent MouseDown(Me, mouseEventArguments)
        ElseIf m.Msg = WM_LBUTTONUP Then
            Dim mouseEventArguments As MouseEventArgs = New MouseEventArgs(MouseButtons.Left, 1, Cursor.Position.X, Cursor.Position.Y, 0)
            RaiseEvent MouseUp(Me, mouseEventArguments)
        End If

        Debug.WriteLine(m.Msg.ToString)
        ' Returning False lets every message continue to its target control, so subscribers
        ' observe clicks without consuming them.
        Return False
    End Function ' PreFilterMessage

#Region "IDisposable Support"
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Only the Dispose() path removes the filter; Dispose(False) just marks the object
                ' disposed.
                Application.RemoveMessageFilter(Me)
            End If
        End If
        Me.disposedValue = True
    End Sub ' Dispose

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub ' Dispose
#End Region

#End Region

End Class ' ApplicationLevelMouseEvents
