Imports System.Data
Imports OleDb
''' <summary>
''' Shows the review documents locked by one user and releases a chosen lock. The user ID kept in
''' lblUserName.Tag is the state every grid load reads: load seeds it from oUser, the picker
''' replaces it, and each change of user or release reloads the grid.
''' </summary>
Public Class FrmReleaseLock

    Private Sub FrmReleaseLock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        lblUserName.Tag = oUser.UserID
        lblUserName.Text = oUser.UserName

        DisplayListLockTransaction()

    End Sub

    Private Sub DisplayListLockTransaction()

        Dim oTable As New DataTable
        ' On failure the old rows stay shown and Unlock is disabled until a later load succeeds.
        If Not oDoc.ListLockedTransaction(lblUserName.Tag, oTable) Then
            MsgBox("Fail to search transaction." & vbNewLine & oDoc.ErrMsg, pMsgInfo, MsgBoxTitle)
            btnUnlock.Enabled = False

            Exit Sub
        End If

        dgv.DataSource = oTable
        btnUnlock.Enabled = True

    End Sub

    Private Sub btnUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUser.Click

        Dim oFrm As New FrmSearchUser
        If oFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            lblUserName.Tag = oFrm.UserID
            lblUserName.Text = oFrm.UserName

            DisplayListLockTransaction()
        End If

    End Sub

    Private Sub btnUnlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnlock.Click

        If dgv.SelectedRows.Count < 1 Then
            Exit Sub
        End If

        Dim RowIndex As Integer = -1
        Dim pRowIndex As Integer = -1
        With dgv.SelectedRows(0)
            ' The first two cells must hold the two keys the release call takes, in that order.
            RowIndex = .Cells(0).Value
            pRowIndex = .Cells(1).Value
        End With

        If Not oDoc.ReleaseLockReviewDocument(RowIndex, pRowIndex) Then
            MsgBox("Fail to release the transaction." & oDoc.ErrMsg, pMsgInfo, MsgBoxTitle)
            Exit Sub
        End If

        ' Reload so the grid reflects the release.
        DisplayListLockTransaction()

    End Sub
End Class
