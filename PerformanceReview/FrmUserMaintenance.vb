' Lets a user list, search, create, edit and delete login accounts, each tied to an employee tree
' record. Load builds dtList, fills it from ListUser and binds it to the grid. Each user's
' employee tree ID is turned into an employee ID and name through GetEmployeeTreeData. The tab
' strip is hidden, so buttons switch between tab 0 (the list) and tab 1 (the editor) through
' ShowTab. The editor keeps the chosen employee tree ID in txtEmpID.Tag, which Save reads.
Option Explicit On

Imports CompPerformanceReview

Public Class FrmUserMaintenance

    ''' <summary>
    ''' The grid's data source. The column order matters because later code reaches grid cells by
    ''' index: 0 is UserID, 2 is FullName and 4 is the hidden EmployeeTreeID. Save also clones this
    ''' schema.
    ''' </summary>
    Private dtList As New DataTable
    ''' <summary>
    ''' Scratch record filled by GetEmployeeTreeData in the list load, Edit and txtEmpID_LostFocus.
    ''' Edit sets it back to Nothing when it is done.
    ''' </summary>
    Private rec As Employee.RecEmpTree = Nothing

    Private Sub FrmUserMaintenance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With dtList.Columns
            .Add(New DataColumn("UserID", Type.GetType("System.String")))
            .Add(New DataColumn("EmpID", Type.GetType("System.String")))
            .Add(New DataColumn("FullName", Type.GetType("System.String")))
            .Add(New DataColumn("Active", Type.GetType("System.Boolean")))
            .Add(New DataColumn("EmployeeTreeID", Type.GetType("System.Int32")))
        End With

        ' With the tabs always hidden, the user cannot click between the list and the editor.
        ' Navigation goes only through the buttons that call ShowTab.
        Me.TabControl1.HideTabsMode = Crownwood.DotNetMagic.Controls.HideTabsModes.HideAlways

        ShowListUser()
        GlobalFunctions.ShowTab(Me.TabControl1, 0)
    End Sub

    ''' <summary>
    ''' Passes an empty filter, while the name search passes a list of tree IDs. Rows are appended
    ''' to dtList without clearing it first, and this method is called only from Load.
    ''' </summary>
    Private Sub ShowListUser()
        Dim dt As DataTable = Nothing
        GlobalVariable.oUser.ListUser("", dt)

        Dim style As DataGridViewCellStyle
        For Each row As DataRow In dt.Rows
            Dim drow As DataRow = dtList.NewRow()
            drow("UserID") = row("UserID")
            drow("EmployeeTreeID") = row("EmployeeTreeID")

            ' If a user's employee tree record is not found, that user is skipped. The grid can
            ' then show fewer rows than ListUser returned.
            Dim lExist As Boolean = GlobalVariable.oEmp.GetEmployeeTreeData(CType(drow("EmployeeTreeID"), Integer), rec)
            If lExist Then
                drow("EmpID") = rec.EmployeeID
                drow("FullName") = rec.LastName.Trim() & ", " & rec.FirstName
                drow("Active") = row("Active")
                dtList.Rows.Add(drow)
            End If

        Next

        Me.dgv.DataSource = dtList

        style = New DataGridViewCellStyle

        ' Columns are generated in dtList order, so index 3 is the Active check box and index 4 is
        ' EmployeeTreeID, which is hidden.
        Me.dgv.Columns(0).HeaderText = "User ID"
        Me.dgv.Columns(0).Width = 150
        Me.dgv.Columns(1).HeaderText = "Employee ID"
        Me.dgv.Columns(2).HeaderText = "Full Name"
        Me.dgv.Columns(2).Width = 250
        Me.dgv.Columns(3).Width = 50
        Me.dgv.Columns(3).DefaultCellStyle = New DataGridViewCellStyle
        Me.dgv.Columns(4).Visible = False

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Matches employees by name, then lists only the users linked to those employees. Each early
    ''' exit leaves the grid as it was, because dtList is cleared only after every check passes.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim dtEmp As New DataTable
        Dim lsuccess As Boolean = GlobalVariable.oEmp.GetEmployeeList(txtFirstName.Text, txtLastName.Text, dtEmp)

        If Not lsuccess Then _
            MsgBox("Fail searching data." & vbCrLf & GlobalVariable.oEmp.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle) : Exit Sub

        Dim strIn As String = ""
        For Each dr As DataRow In dtEmp.Rows
            ' Builds a quoted, comma-separated ID list. For example, tree IDs 12 and 40 give
            ' "'12'" and then "'12', '40'", since the separator is added only once strIn is
            ' non-empty.
            strIn &= IIf(strIn.Trim = "", "", ", ") & "'" & dr.Item("EmployeeTreeID").ToString.Trim & "'"
        Next

        If strIn.Trim = "" Then _
            MsgBox("No employee with this name. Please try again.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle) : Exit Sub

        Dim dtUser As New DataTable
        lsuccess = GlobalVariable.oUser.ListUser(strIn, dtUser)

        If Not lsuccess Then
            MsgBox("Fail searching user registration data." & vbCrLf & GlobalVariable.oUser.errMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        If dtUser.Rows.Count = 0 Then _
            MsgBox("There is not user with this name", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle) : Exit Sub

        dtList.Rows.Clear()

        For Each dr As DataRow In dtUser.Rows
            Dim drow As DataRow = dtList.NewRow()
            drow.Item("UserID") = dr.Item("UserID")
            drow.Item("EmployeeTreeID") = dr.Item("EmployeeTreeID")
            drow.Item("Active") = dr.Item("active")

            Dim recEmp As New Employee.RecEmpTree
            lsuccess = GlobalVariable.oEmp.GetEmployeeTreeData(CType(drow.Item("employeeTreeID"), Integer), recEmp)
            If lsuccess Then
                drow.Item("EmpID") = recEmp.EmployeeID
                drow.Item("FullName") = recEmp.LastName.Trim & ", " & recEmp.FirstName
                dtList.Rows.Add(drow)
            End If

        Next

        Me.dgv.DataSource = dtList
        ' Stretches Full Name to fill the grid's remaining width, less a 5-pixel margin. Only the
        ' visible columns 0, 1 and 3 are subtracted.
        Me.dgv.Columns(2).Width = Me.dgv.Width - Me.dgv.Columns(0).Width - Me.dgv.Columns(1).Width - Me.dgv.Columns(3).Width - 5

    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Me.txtUserID.Text = ""
        Me.txtPassword.Text = ""
        Me.txtEmpID.Text = ""
        ' -1 marks that no employee has been chosen yet for a new user.
        Me.txtEmpID.Tag = -1
        Me.txtEmpName.Text = ""
        Me.cbActive.Checked = True
        Me.cbAdmin.Checked = False

        GlobalFunctions.ShowTab(Me.TabControl1, 1)
    End Sub

    ''' <summary>
    ''' Requires a selected row but loads the current row. GetUserInfo must return at least one row,
    ''' because Rows(0) is read directly. It uses its own UserAuthorization built from the database
    ''' settings rather than the shared oUser.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Me.dgv.SelectedRows.Count < 1 Then Exit Sub

        Dim oUser As New UserAuthorization(GlobalVariable.gstrDBConfig, GlobalVariable.gstrDBEmpTree, GlobalVariable.gstrDBEmpPR)
        Dim dt As DataTable = Nothing
        If oUser.GetUserInfo(Me.dgv.CurrentRow.Cells(0).Value, dt) = False Then _
            MsgBox("Fail getting user information. " & vbCrLf & oUser.errMsg) : Exit Sub

        Me.txtUserID.Text = dt.Rows(0).Item("UserID")
        ' The stored password is loaded into the editor, so saving without a change resubmits it.
        Me.txtPassword.Text = dt.Rows(0).Item("UserPWD")

        Me.txtEmpID.Tag = dt.Rows(0).Item("employeeTreeID")
        If Not GlobalVariable.oEmp.GetEmployeeTreeData(Me.txtEmpID.Tag, rec) Then _
            MsgBox("Fail searching data employee." & vbCrLf & GlobalVariable.oEmp.ErrMessage) : Exit Sub
        Me.txtEmpID.Text = rec.EmployeeID
        Me.txtEmpName.Text = rec.LastName.Trim & ", " & rec.FirstName
        Me.cbActive.Checked = dt.Rows(0).Item("Active")
        Me.cbAdmin.Checked = dt.Rows(0).Item("IsAdmin")

        rec = Nothing

        GlobalFunctions.ShowTab(Me.TabControl1, 1)
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' Double-click goes through Edit, so it applies the same selection check.
        Me.btnEdit.PerformClick()
    End Sub

    ''' <summary>
    ''' Checks run in this order: user ID, password, employee ID. Only the employee text is checked,
    ''' not the tree ID in Tag.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Me.txtUserID.Text.Trim = "" Then _
            MsgBox("User ID can not be blank.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle) : Exit Sub

        If Me.txtPassword.Text.Trim = "" Then _
            MsgBox("Password can not be blank.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle) : Exit Sub

        If Me.txtEmpID.Text.Trim = "" Then _
            MsgBox("Employee ID can not be blank.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle) : Exit Sub

        ' Clone copies dtList's columns without its rows. The two extra columns give SaveUser a
        ' single-row table holding everything entered.
        Dim dt As DataTable = dtList.Clone()
        dt.Columns.Add(New DataColumn("IsAdmin", Type.GetType("System.Boolean")))
        dt.Columns.Add(New DataColumn("Pwd", Type.GetType("System.String")))

        Dim drow As DataRow = dt.NewRow()
        drow.Item("UserID") = Me.txtUserID.Text.Trim
        ' EmpID receives the tree ID from Tag, not the employee ID shown in the text box. The
        ' EmployeeTreeID column is left unset.
        drow.Item("EmpID") = Me.txtEmpID.Tag
        drow.Item("FullName") = Me.txtEmpName.Text.Trim
        drow.Item("Active") = Me.cbActive.Checked
        drow.Item("IsAdmin") = Me.cbAdmin.Checked
        drow.Item("Pwd") = Me.txtPassword.Text.Trim
        dt.Rows.Add(drow)

        If Not GlobalVariable.oUser.SaveUser(dt) Then _
            MsgBox("Fail to save user information." & vbCrLf & GlobalVariable.oUser.errMsg) : Exit Sub

        ' On success the whole form closes instead of returning to the list.
        Me.btnClose.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the employee picker with isDisplayAll set. The tree ID is stored in Tag, and the
    ''' employee ID comes from a lookup whose result is not checked. The name comes from the
    ''' dialog's FullName.
    ''' </summary>
    Private Sub btnSearchEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchEmp.Click
        Dim dlg As New FrmSearchEmployee
        dlg.isDisplayAll = True
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Me.txtEmpID.Tag = dlg.EmployeeTreeID

            Dim emp As New Employee.RecEmpTree
            GlobalVariable.oEmp.GetEmployeeTreeData(dlg.EmployeeTreeID, emp)
            Me.txtEmpID.Text = emp.EmployeeID
            Me.txtEmpName.Text = dlg.FullName
        End If

        dlg.Dispose()
        dlg = Nothing
    End Sub

    ''' <summary>
    ''' Turns a typed employee ID into a tree ID, then into a record. Tag is updated only after both
    ''' lookups succeed, so a failure or an empty box leaves the earlier Tag in place.
    ''' </summary>
    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        If Me.txtEmpID.Text.Trim <> "" Then

            Dim EmpTreeID As Integer = 0
            If Not GlobalVariable.oEmp.GetEmployeeTreeID(Me.txtEmpID.Text, EmpTreeID) Then
                MsgBox("Fail get employee master data." & vbCrLf, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle) : Exit Sub
            End If

            If Not GlobalVariable.oEmp.GetEmployeeTreeData(EmpTreeID, rec) Then _
                MsgBox("Fail searching data employee." & vbCrLf & GlobalVariable.oEmp.ErrMessage) : Exit Sub

            Me.txtEmpName.Text = rec.LastName.Trim & ", " & rec.FirstName
            Me.txtEmpID.Tag = EmpTreeID
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub

        ' The confirmation shows the Full Name cell (index 2), while the delete uses the User ID
        ' cell (index 0). The form closes after a successful delete.
        If MsgBox("Delete " & Me.dgv.CurrentRow.Cells(2).Value & " ?", GlobalVariable.pMsgYesNo, GlobalVariable.MsgBoxTitle) = MsgBoxResult.Yes Then

            If Not GlobalVariable.oUser.DeleteUser(Me.dgv.CurrentRow.Cells(0).Value) Then _
                MsgBox("Fail to delete user." & vbCrLf & GlobalVariable.oUser.errMsg) : Exit Sub

            Me.btnClose.PerformClick()
        End If

    End Sub

    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click
        ' Returns to the list without reloading it, so any changes made in the editor are not
        ' shown there.
        GlobalFunctions.ShowTab(Me.TabControl1, 0)
    End Sub

End Class
