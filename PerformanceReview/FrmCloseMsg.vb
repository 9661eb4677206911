''' <summary>
''' Small tool window with a ten-step progress bar; it adds no code.
''' </summary>
Public Class FrmCloseMsg

End Class
