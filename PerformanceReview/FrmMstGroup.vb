''' <summary>
''' Adds (sMode NEW, under the group ReffNode), renames (EDIT) or removes (REMOVE, an empty group)
''' a group of the employee tree through Employee. isOK is True once the change is saved.
''' </summary>
Public Class FrmMstGroup

    Public sMode As String = "NEW"
    Public ReffNode As Integer
    Public isOK As Boolean = False

    Private Sub FrmMstGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case sMode
            Case "NEW"
                Me.Text = "New Group"
                lblOldGroup.Visible = False
                txtOldGroup.Visible = False
                lblGroup.Text = "Group Name"
                lblGroup.Top = lblOldGroup.Top
                txtGroup.Top = txtOldGroup.Top
            Case "EDIT"
                Me.Text = "Edit Group"
            Case "REMOVE"
                Me.Text = "Remove Group"
                lblGroup.Visible = False
                txtGroup.Visible = False
                btnOK.Text = "&Remove"
        End Select
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sNew As String = txtGroup.Text.Trim
        Dim sOld As String = txtOldGroup.Text.Trim

        If sMode <> "REMOVE" And sNew = "" Then
            MsgBox("Group Name must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtGroup.Focus()
            Exit Sub
        End If

        Select Case sMode
            Case "NEW"
                ' AddGroup refuses a name that any node already has.
                If Not GlobalVariable.oEmp.AddGroup(sNew, ReffNode, GlobalVariable.oUser.empTreeID) Then
                    MsgBox("Fail add group." & vbCrLf & GlobalVariable.oEmp.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                    Exit Sub
                End If
            Case "EDIT"
                If sNew = sOld Then Me.Close() : Exit Sub
                ' A change of case only is the same group; any other name must be free.
                If sNew.ToUpper <> sOld.ToUpper AndAlso GlobalVariable.oEmp.isGroupExist(sNew) Then
                    MsgBox("Group already exist ...!", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                    Exit Sub
                End If
                If Not GlobalVariable.oEmp.ChangeGroupName(sOld, sNew) Then
                    MsgBox("Fail rename group." & vbCrLf & GlobalVariable.oEmp.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                    Exit Sub
                End If
            Case "REMOVE"
                If Not GlobalVariable.oEmp.DeleteGroup(sOld) Then
                    MsgBox("Fail delete group." & vbCrLf & GlobalVariable.oEmp.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                    Exit Sub
                End If
        End Select

        isOK = True
        Me.Close()
    End Sub

End Class
