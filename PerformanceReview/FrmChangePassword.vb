''' <summary>
''' Changes the password of the logged-on user through UserAuthorization.ChangePassword. With
''' isInitiateAdminPassword the old password is not asked: oldAdminPassword (ADMIN's stored
''' password) is used, and the caller logs on again as ADMIN with txtNew1.
''' </summary>
Public Class FrmChangePassword

    Public isInitiateAdminPassword As Boolean = False
    Public oldAdminPassword As String = ""

    Private Sub FrmChangePassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If isInitiateAdminPassword Then
            Me.Text = "Set Password for ADMIN"
            txtOld.Text = oldAdminPassword
            lblOld.Text = "Please set a new password for ADMIN."
            txtOld.Visible = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtNew1.Text.Trim = "" Then
            MsgBox("New Password must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtNew1.Focus()
            Exit Sub
        End If
        If txtNew1.Text.Trim <> txtNew2.Text.Trim Then
            MsgBox("New Password and Confirm New Password are not the same.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtNew2.Focus()
            txtNew2.SelectAll()
            Exit Sub
        End If

        ' ChangePassword refuses a wrong old password and a new one equal to the old one.
        If Not GlobalVariable.oUser.ChangePassword(txtOld.Text, txtNew1.Text) Then
            MsgBox("Fail to change password." & vbCrLf & GlobalVariable.oUser.errMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        MsgBox("Password has been changed.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
