''' <summary>
''' Logs a user on with user ID and password. OK puts the logged-on UserAuthorization into
''' GlobalVariable.oUser and returns DialogResult.OK; Cancel leaves oUser as it was.
''' </summary>
Public Class frmLogon

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtUserID.Text.Trim = "" Then
            MsgBox("User ID must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtUserID.Focus()
            Exit Sub
        End If

        ' A fresh object, so a failed logon does not touch the user already logged on.
        Dim oLogon As New CompPerformanceReview.UserAuthorization(GlobalVariable.gstrDBConfig, _
                                                                  GlobalVariable.gstrDBEmpTree, _
                                                                  GlobalVariable.gstrDBEmpPR)
        If Not oLogon.Logon(txtUserID.Text.Trim, txtPassword.Text) Then
            MsgBox("Fail logon." & vbCrLf & oLogon.errMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtPassword.Focus()
            txtPassword.SelectAll()
            Exit Sub
        End If

        GlobalVariable.oUser = oLogon
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
