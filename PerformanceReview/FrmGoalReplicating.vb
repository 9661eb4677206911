Imports PerformanceReview.GlobalVariable

Public Class FrmGoalReplicating
    ''' <summary>
    ''' Only the OK handler sets this; callers read it after closing, since ShowDialog reports
    ''' Cancel either way.
    ''' </summary>
    Public isOK As Boolean = False
    ''' <summary>
    ''' Set before showing; Load uses it to preselect the employee.
    ''' </summary>
    Public employeeTreeID As Integer

    Private Sub FrmGoalReplicating_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        dtDueDate.CustomFormat = gstrFormatDate
        Dim tblEmployee As DataTable = New DataTable
        GlobalVariable.oEmp.GetEmployeeList(-1, tblEmployee, 1)

        ' SelectedValue is assigned after DataSource so it matches a bound row.
        With cboEmployee
            .ValueMember = "employeeTreeID"
            .DisplayMember = "FullName"
            .DataSource = tblEmployee
            .SelectedValue = employeeTreeID
        End With

    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Set before the shared close path runs.
        isOK = True
        btnCancel_Click(sender, e)
    End Sub
End Class
