''' <summary>
''' Lists every review form with the number of employees assigned to it and lets the user tick
''' which ones are available for review (the ones FrmEmployee offers as Appraisal Criteria). OK
''' saves the changed flags through FormReviewDesigner.UpdateAvailability.
''' </summary>
Public Class FrmReviewFormAvail

    Private dt As DataTable

    Private Sub FrmReviewFormAvail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The employee counts are read over the open EmployeeDetail connection of oEmp.
        If Not GlobalVariable.oForm.GetFormAssignList(dt, GlobalVariable.oEmp.dbEmpDetail.Connection) Then
            MsgBox("Fail get list of review form." & vbCrLf & GlobalVariable.oForm.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        For Each r As DataRow In dt.Rows
            If IsDBNull(r("isAvailableForReview")) Then r("isAvailableForReview") = False
        Next
        ' From here on only the user's ticks show as Modified rows.
        dt.AcceptChanges()
        dgv.DataSource = dt
        dgv.Columns("FormID").Visible = False
        dgv.Columns("FormName").HeaderText = "Review Form"
        dgv.Columns("FormName").ReadOnly = True
        dgv.Columns("FormName").Width = 250
        dgv.Columns("TotEmp").HeaderText = "Employees"
        dgv.Columns("TotEmp").ReadOnly = True
        dgv.Columns("TotEmp").Width = 70
        dgv.Columns("isAvailableForReview").HeaderText = "Available"
        dgv.Columns("isAvailableForReview").Width = 60
    End Sub

    ''' <summary>
    ''' A form still assigned to employees must stay available, and at least one form must be
    ''' available; nothing is saved while either check fails.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If dt Is Nothing Then Me.Close() : Exit Sub
        dgv.EndEdit()
        Me.BindingContext(dt).EndCurrentEdit()

        If dt.Select("isAvailableForReview = TRUE").Length = 0 Then
            MsgBox("At least one review form must be available.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        For Each r As DataRow In dt.Rows
            If r.RowState = DataRowState.Modified AndAlso Not r("isAvailableForReview") AndAlso r("TotEmp") > 0 Then
                MsgBox("Review form '" & r("FormName") & "' is used by " & r("TotEmp") & " employee(s)." & vbCrLf & _
                       "It must stay available.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
        Next

        For Each r As DataRow In dt.Rows
            If r.RowState = DataRowState.Modified Then
                If Not GlobalVariable.oForm.UpdateAvailability(r("FormID"), r("isAvailableForReview")) Then
                    MsgBox("Fail update availability of review form '" & r("FormName") & "'." & vbCrLf & GlobalVariable.oForm.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                    Exit Sub
                End If
                r.AcceptChanges()
            End If
        Next
        Me.Close()
    End Sub

End Class
