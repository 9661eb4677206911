''' <summary>
''' Sets the reviewers of employee EmployeeTreeID: managers and peers picked from the active
''' employees. It works on a copy of dtReviewer (columns employeeTreeID, FullName, JobTitle,
''' ReviewType) and writes the list back into the caller's table on OK; Cancel leaves it as it was.
''' </summary>
Public Class FrmMstEmployeeReviewer

    Public EmployeeTreeID As Integer
    Public GroupID As Integer
    Public dtReviewer As DataTable
    ''' <summary>
    ''' Working copy that Add and Remove edit and the grid shows. It is copied back only in
    ''' btnOK_Click.
    ''' </summary>
    Private dtList As DataTable

    Private Sub FrmMstEmployeeReviewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtEmp As DataTable = Nothing
        If Not GlobalVariable.oEmp.GetEmployeeList(-1, dtEmp, 1) Then
            MsgBox("Fail get employee ..!" & vbCrLf & GlobalVariable.oEmp.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        Else
            cboEmployee.DisplayMember = "FullName"
            cboEmployee.ValueMember = "employeeTreeID"
            cboEmployee.DataSource = dtEmp
            cboEmployee.SelectedIndex = -1
        End If

        ' Copying means closing without OK leaves the caller's table untouched. dtReviewer must be
        ' set, with the four columns named below, before the form loads.
        dtList = dtReviewer.Copy
        dgv.DataSource = dtList
        dgv.Columns("employeeTreeID").Visible = False
        dgv.Columns("FullName").HeaderText = "Reviewer"
        dgv.Columns("FullName").Width = 200
        dgv.Columns("JobTitle").HeaderText = "Job Title"
        dgv.Columns("ReviewType").HeaderText = "Type"
    End Sub

    Private Sub AddReviewer(ByVal sType As String)
        ' The combo starts with no selection, so no reviewer can be added until the user picks
        ' one.
        If cboEmployee.SelectedIndex < 0 Then
            MsgBox("Please select an employee.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        Dim id As Integer = CInt(cboEmployee.SelectedValue)
        ' EmployeeTreeID must be set before the form is shown, so the employee can't be added as
        ' his own reviewer.
        If id = EmployeeTreeID Then
            MsgBox("An employee can not be his own reviewer.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        ' The duplicate check is by ID across both types, so one person can't be both a MANAGER
        ' and a PEER.
        If dtList.Select("employeeTreeID = " & id).Length > 0 Then
            MsgBox("Appraiser is already exist in list. Choose another.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        Dim rec As CompPerformanceReview.Employee.RecEmpAdd = Nothing
        Dim r As DataRow = dtList.NewRow
        r("employeeTreeID") = id
        r("FullName") = cboEmployee.Text
        ' If the lookup of the additional record fails, the job title is left empty.
        r("JobTitle") = IIf(GlobalVariable.oEmp.GetEmployeeAdditionalRec(id, rec), rec.JobTitle, "")
        r("ReviewType") = sType
        dtList.Rows.Add(r)
    End Sub

    Private Sub btnAddManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddManager.Click
        AddReviewer("MANAGER")
    End Sub

    Private Sub btnAddPeer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPeer.Click
        AddReviewer("PEER")
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If dgv.CurrentRow Is Nothing Then Exit Sub
        ' Removing the bound DataRow takes it out of dtList itself, so the grid updates.
        dtList.Rows.Remove(CType(dgv.CurrentRow.DataBoundItem, DataRowView).Row)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The caller's table object is kept and refilled, so any reference to it sees the new
        ' list.
        dtReviewer.Rows.Clear()
        For Each r As DataRow In dtList.Rows
            dtReviewer.ImportRow(r)
        Next
        Me.Close()
    End Sub

End Class
