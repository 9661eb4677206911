Public Class frmEvalMsgBox

    ''' <summary>
    ''' The notice text comes from msg1.rtf in the startup folder, and the box stays empty if
    ''' that file is missing. Focus goes to Button1, which is also the form's cancel button.
    ''' </summary>
    Private Sub frmEvalMsgBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = ActivationInst.MyProdInfo.ProductTitle
        If System.IO.File.Exists(Application.StartupPath & "\msg1.rtf") Then RichTextBox1.LoadFile(Application.StartupPath & "\msg1.rtf")
        Button1.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
