Public Class FrmMstLogAndGoalCategory
    ''' <summary>
    ''' Set before the form loads: "LOG" or "GOAL" picks the table, the title and the usage check;
    ''' any other value leaves the grid unbound in Load, and New and Edit treat every non-"LOG"
    ''' value as goal.
    ''' </summary>
    Public sType As String = "LOG"

    Private Sub FrmMstLogAndGoalCategory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If sType = "LOG" Then
            Me.Text = "Log Category"
            SetDgvSts(GlobalVariable.oConfig.TblLogCategory)
        ElseIf sType = "GOAL" Then
            Me.Text = "Goal Category"
            SetDgvSts(GlobalVariable.oConfig.TblGoalCategory)
        End If
    End Sub

    ''' <summary>
    ''' Binds the DataTable itself, so New, Edit and Remove change it through dgvSts.DataSource.
    ''' Sizing runs only when rows exist: column 1 takes the grid width left after column 0, less 3
    ''' pixels, and column 2 is hidden.
    ''' </summary>
    Private Sub SetDgvSts(ByVal dt As DataTable)
        dgvSts.DataSource = dt
        If dt.Rows.Count > 0 Then
            dgvSts.Columns(1).Width = dgvSts.Width - dgvSts.Columns(0).Width - 3
            dgvSts.Columns(2).Visible = False
        End If
    End Sub

    Private Sub btnNewStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewStatus.Click
        Dim sStatus As String = ""
        Dim sCaption As String = ""
        If sType = "LOG" Then
            sCaption = "New Log Category"
        Else
            sCaption = "New Goal Category"
        End If
        ' InputBox returns an empty string on Cancel, so a cancelled or blank entry adds nothing.
        sStatus = InputBox("Input new category :", sCaption)
        If sStatus.Trim <> "" Then
            Dim dt As DataTable = dgvSts.DataSource
            Dim newrow As DataRow = dt.NewRow
            ' Single quotes are doubled for the Select filter, so O'Neil becomes 'O''Neil'.
            Dim drow() As DataRow = dt.Select("desc ='" & sStatus.Trim.Replace("'", "''") & "'")
            If drow.Length > 0 Then
                MsgBox("The status is already exist in row " & drow(0).Item("Code"), pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If
            newrow("default") = False
            ' Codes stay numbered 1 to n in row order; with 3 rows the new one gets 4. This
            ' depends on Remove renumbering the rows after a removal.
            newrow("CODE") = dt.Rows.Count + 1
            newrow("DESC") = sStatus.Trim
            dt.Rows.Add(newrow)
        End If
    End Sub

    Private Sub btnRemoveFromList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveFromList.Click
        If dgvSts.SelectedRows.Count < 1 Then Exit Sub
        ' Keeps at least one category in the list.
        If dgvSts.Rows.Count = 1 Then
            MsgBox("Can not delete all category.", pMsgInfo, MsgBoxTitle)
            Exit Sub
        End If
        Dim dt As DataTable = dgvSts.DataSource
        ' The current grid row's bound item gives the table row, in whatever order the grid shows.
        Dim drow As DataRow = CType(dgvSts.CurrentRow.DataBoundItem, DataRowView).Row
        ' A default (built-in) category is never written by the save, so removing one would drop the last code instead.
        If drow("default") Then MsgBox("Can not delete a default category.", pMsgInfo, MsgBoxTitle) : Exit Sub
        Dim iCount As Integer = 0

        If sType = "LOG" Then
            ' A negative count means the check failed and ErrMessage explains it; a positive count
            ' means records still use this code.
            iCount = oEmpLog.CountRecByCategory(drow("CODE"))
            If iCount < 0 Then
                MsgBox("Fail to check Employee Log transaction." & vbCrLf & _
                             oEmpLog.ErrMessage, pMsgInfo, MsgBoxTitle)
                Exit Sub
            ElseIf iCount > 0 Then
                MsgBox("Can not delete category. There are transaction(s) that use this category.", pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If
        Else
            iCount = oEmpGoal.CountRecByCategory(drow("CODE"))
            If iCount < 0 Then
                MsgBox("Fail to check Employee Goal transaction." & vbCrLf & _
                             oEmpGoal.ErrMessage, pMsgInfo, MsgBoxTitle)
                Exit Sub
            ElseIf iCount > 0 Then
                MsgBox("Can not delete category. There are transaction(s) that use this category.", pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If
        End If

        ' The user is asked only after the usage check has passed.
        If MsgBox("Do you want to remove status '" & drow("Desc").ToString.Trim & "' ?", pMsgYesNo, MsgBoxTitle) = vbNo Then Exit Sub

        Dim i As Integer
        ' Renumbering runs before the removal, while the indexes still match. With codes 1 to 4
        ' and the row at index 1 (code 2) removed, codes 3 and 4 become 2 and 3.
        For i = dgvSts.CurrentRow.Index + 1 To dgvSts.RowCount - 1
            dt.Rows(i)("Code") += -1
        Next
        dt.Rows.Remove(drow)
    End Sub

    ''' <summary>
    ''' A failed save shows the error, but the form still closes.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If sType = "LOG" Then
            GlobalVariable.oConfig.TblLogCategory = dgvSts.DataSource
            If Not GlobalVariable.oConfig.SaveLogCategory Then
                MsgBox(GlobalVariable.oConfig.ErrMessage, pMsgInfo, MsgBoxTitle)
            End If
        ElseIf sType = "GOAL" Then
            GlobalVariable.oConfig.TblGoalCategory = dgvSts.DataSource
            If Not GlobalVariable.oConfig.SaveGoalCategory Then
                MsgBox(GlobalVariable.oConfig.ErrMessage, pMsgInfo, MsgBoxTitle)
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without calling either save method.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnEdit.Click
        If dgvSts.SelectedRows.Count < 1 Then Exit Sub
        Dim sStatus As String = ""
        Dim sCaption As String = ""

        If sType = "LOG" Then
            sCaption = "Edit Log Category"
        Else
            sCaption = "Edit Goal Category"
        End If
        ' Column 1 holds the description and is shown as the default text.
        sStatus = InputBox("Edit category :", sCaption, CStr(dgvSts.CurrentRow.Cells(1).Value))
        If sStatus.Trim <> "" Then
            Dim dt As DataTable = dgvSts.DataSource
            Dim drow As DataRow = CType(dgvSts.CurrentRow.DataBoundItem, DataRowView).Row
            ' Excluding the row's own code lets a row keep its own text or change only the spacing
            ' without being flagged as a duplicate.
            Dim drows() As DataRow = dt.Select("desc ='" & sStatus.Trim.Replace("'", "''") & "' and code <> " & drow("code"))
            If drows.Length > 0 Then
                MsgBox("The status is already exist in row " & drows(0).Item("Code"), pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If
            drow("desc") = sStatus.Trim
        End If
    End Sub
End Class
