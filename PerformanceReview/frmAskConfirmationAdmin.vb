''' <summary>
''' Lets a non-administrator go on with an administrator's job: OK only when the user ID and
''' password given log on as an administrator. GlobalVariable.oUser is not changed.
''' </summary>
Public Class frmAskConfirmationAdmin

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtUserID.Text.Trim = "" Then
            MsgBox("User ID must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtUserID.Focus()
            Exit Sub
        End If

        Dim oAdmin As New CompPerformanceReview.UserAuthorization(GlobalVariable.gstrDBConfig, _
                                                                  GlobalVariable.gstrDBEmpTree, _
                                                                  GlobalVariable.gstrDBEmpPR)
        If Not oAdmin.Logon(txtUserID.Text.Trim, txtPassword.Text) Then
            MsgBox("Fail verification administrator." & vbCrLf & oAdmin.errMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtPassword.Focus()
            txtPassword.SelectAll()
            Exit Sub
        End If
        If Not oAdmin.isAdmin Then
            MsgBox("User ID '" & txtUserID.Text.Trim & "' has no administrator right.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
