''' <summary>
''' Finds users by name in two steps: GetEmployeeList returns the employees matching the text boxes,
''' then their EmployeeTreeIDs go to ListUser to fetch registered users. Each user is joined back to
''' its employee row for the full name and listed in dgv through dtList. Load creates the grid
''' columns and then runs a first search. OK copies the selected row's login and name into UserID
''' and UserName.
''' </summary>
Public Class FrmSearchUser

    Public UserID As String
    Public UserName As String

    ''' <summary>
    ''' Its columns are added once in Load and its rows are cleared on each search. The column order
    ''' fixes the cells 0 and 1 that btnOK reads.
    ''' </summary>
    Private dtList As New DataTable

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If dgv.SelectedRows.Count < 1 Then
            Exit Sub
        End If

        UserID = dgv.SelectedRows(0).Cells(0).Value
        UserName = dgv.SelectedRows(0).Cells(1).Value

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub SearchUser(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim dt As New DataTable
        Dim dt2 As DataTable
        Dim sEmployeeTreeID As String
        Dim row As DataRow, newRow As DataRow
        Dim empRow() As DataRow

        If Not GlobalVariable.oEmp.GetEmployeeList(txtFirstName.Text, txtLastName.Text, dt) Then
            MsgBox("Fail searching data." & vbCrLf & GlobalVariable.oEmp.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        sEmployeeTreeID = ""
        For Each row In dt.Rows
            ' Builds a quoted, comma-separated list: IDs 12 and 40 give '12', '40'.
            sEmployeeTreeID = sEmployeeTreeID & IIf(sEmployeeTreeID.Trim = "", "", ", ") & "'" & row("EmployeeTreeID").ToString.Trim & "'"
        Next

        dtList.Rows.Clear()
        If sEmployeeTreeID.Trim = "" Then
            MsgBox("No employee with this name. Please try again.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        dt2 = New DataTable
        If Not GlobalVariable.oUser.ListUser(sEmployeeTreeID, dt2) Then
            MsgBox("Fail searching user registration data." & vbCrLf & GlobalVariable.oUser.errMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        If dt2.Rows.Count = 0 Then
            MsgBox("There is not user with this name", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        dtList.Rows.Clear()
        For Each row In dt2.Rows
            newRow = dtList.NewRow
            newRow("User ID") = row("UserID")
            ' A user whose EmployeeTreeID has no employee row in dt is left out of the list.
            empRow = dt.Select("EmployeeTreeID = " & row("EmployeeTreeID"))
            If empRow.Length > 0 Then
                newRow("Full Name") = empRow(0)("FullName")
                dtList.Rows.Add(newRow)
            End If
        Next
        dgv.DataSource = dtList
        ' Stretches Full Name to fill the grid width left after User ID, less 5 pixels.
        dgv.Columns(1).Width = dgv.Width - dgv.Columns(0).Width - 5
    End Sub

    Private Sub FrmSearchUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtList.Columns.Add(New DataColumn("User ID", Type.GetType("System.String")))
        dtList.Columns.Add(New DataColumn("Full Name", Type.GetType("System.String")))

        ' Searches with the text boxes as they stand, which are empty on first load.
        SearchUser(Nothing, Nothing)
    End Sub

End Class
