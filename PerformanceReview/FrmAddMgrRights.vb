''' <summary>
''' Adds manager rights (edition 72C7E): an unlock code issued by the vendor is checked with the
''' program's own clsUnlock, and the number it carries is added to the maximum-manager-rights entry
''' of CONFIGURATION.
''' </summary>
Public Class FrmAddMgrRights

    Private Sub FrmAddMgrRights_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblCurrent.Text = GetMaxManagerRights()
    End Sub

    ''' <summary>
    ''' Returns -1 when the entry can not be read.
    ''' </summary>
    Private Function GetMaxManagerRights() As Integer
        Dim sDesc As String = ""
        If Not GlobalVariable.oConfig.GetINIDesc("CONFIGURATION", enumINIConfigItem.enMaxManagerRights, sDesc) Then
            MsgBox("Fail read 'Max Manager Right' configuration." & vbCrLf & GlobalVariable.oConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Return -1
        End If
        Return CInt(Val(sDesc))
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sCode As String = txtCode.Text.Trim.ToUpper
        Dim iAdd As Integer = 0
        Dim oUnlock As New CompPerformanceReview.clsUnlock

        If sCode = "" Then
            MsgBox("Unlock Code must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtCode.Focus()
            Exit Sub
        End If
        If sCode.Length <> 6 OrElse Not oUnlock.Unclock_theCode(sCode, iAdd) Then
            MsgBox("Invalid Unlock Code." & vbCrLf & oUnlock.ErrMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtCode.Focus()
            txtCode.SelectAll()
            Exit Sub
        End If

        Dim iMax As Integer = GetMaxManagerRights()
        If iMax < 0 Then Exit Sub

        iMax += iAdd
        If Not GlobalVariable.oConfig.SaveINIConfig("CONFIGURATION", enumINIConfigItem.enMaxManagerRights, iMax.ToString) Then
            MsgBox("Fail update 'Max Manager Right' configuration." & vbCrLf & GlobalVariable.oConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        MsgBox(iAdd & " manager right(s) added. Maximum active manager is now " & iMax & ".", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
