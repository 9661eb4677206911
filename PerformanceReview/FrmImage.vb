''' <summary>
''' Empty here; its four image lists are built in InitializeComponent.
''' </summary>
Public Class FrmImage

End Class
