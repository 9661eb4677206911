''' <summary>
''' Asks for the title and file of a log entry attachment. isOK is True when both are filled and
''' the file exists.
''' </summary>
Public Class FrmAttachmentInfo

    ''' <summary>
    ''' Stays False unless btnOK_Click passes all three checks, so closing the form any other way
    ''' leaves it False.
    ''' </summary>
    Public isOK As Boolean = False

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "All Files (*.*)|*.*"
        dlg.FileName = txtSrc.Text.Trim
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtSrc.Text = dlg.FileName
            ' A title the user already typed is kept; only a blank title is filled from the file
            ' name, so report.pdf gives "report".
            If txtTitle.Text.Trim = "" Then txtTitle.Text = IO.Path.GetFileNameWithoutExtension(dlg.FileName)
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtTitle.Text.Trim = "" Then
            MsgBox("Attachment title must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtTitle.Focus()
            Exit Sub
        End If
        If txtSrc.Text.Trim = "" Then
            MsgBox("File must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtSrc.Focus()
            Exit Sub
        End If
        ' The existence check runs at OK time, so a file removed after browsing is still caught.
        If Not IO.File.Exists(txtSrc.Text.Trim) Then
            MsgBox("File " & txtSrc.Text.Trim & " Does Not Exist ..!", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtSrc.Focus()
            Exit Sub
        End If
        ' DialogResult is not set before Close, so isOK alone records success.
        isOK = True
        Me.Close()
    End Sub

End Class
