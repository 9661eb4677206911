Imports System.Windows.Forms
Imports AltaVim.WinForms
Imports CompPerformanceReview

''' <summary>
''' Shows the user's goals in one of four modes, chosen by which of btnMy, btnSub, btnOther or
''' btnALL is pushed: the user's own goals as rows of lvList, or employee rows in tv with their
''' goals as child rows. ShowListGoal is the central renderer; the mode buttons, the period, status
''' and category combos, the date search and the SaveGoal callback all set state and then call it.
''' FromDate and ToDate are the shared range that every loader reads, except when the period is
''' "all" (index 3). Edit, add and delete read the selection from lvList in My mode and from tv
''' otherwise. Users who are admins but not managers get a separate all-employee tree from
''' ShowListForAdmin.
''' </summary>
Public Class FrmGoalByEmployee3
    ''' <summary>
    ''' Active date range used by ShowByPeriodeListView and DisplayGoalPerEmployee. It changes only
    ''' in cboPeriod_SelectedIndexChanged (indices 0 to 2) and btnSearch_Click, so the values in the
    ''' pickers take effect only through a search.
    ''' </summary>
    Private FromDate As DateTime
    Private ToDate As DateTime
    ''' <summary>
    ''' Guards the AddHandler below so the ChangeFormatDate subscription is added once, even if Load
    ''' runs again.
    ''' </summary>
    Private isFirstTime As Boolean = True
    Private sMsgNotTrs As String = "Please select Employee goal transaction."

    Private Sub FrmGoalByEmployee3_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler My.Application.ChangeFormatDate, AddressOf ShowList
    End Sub

    Private Sub FrmGoalByEmployee3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If isFirstTime Then
            ' When the application changes its date format, ShowList runs again, so the list dates
            ' and the tree dates are formatted with the new gstrFormatDate.
            AddHandler My.Application.ChangeFormatDate, AddressOf ShowList
        End If
        isFirstTime = False
        tv.Dock = DockStyle.Fill
        lvList.Dock = DockStyle.Fill
        Panel2.Dock = DockStyle.Fill
        With FrmImage.ImageListMenu
            NewGoal.Image = .Images(0)
            EditGoal.Image = .Images(1)
            RemoveGoal.Image = .Images(2)
        End With
        dtTo.Value = Date.Today
        ' Builds the first day of the current year from the text Year & "-01-01"; the end picker
        ' stays on today.
        dtFrom.Value = Convert.ToDateTime(Date.Today.Year & "-01-01")
        dtTo.CustomFormat = gstrFormatDate
        dtFrom.CustomFormat = gstrFormatDate
        FromDate = dtFrom.Value
        ToDate = dtTo.Value
        ' The combos are filled before cboPeriod is set. Setting each combo's SelectedIndex fires
        ' its handler, which renders with the combo indices read by the filters, so the combos
        ' must be populated first.
        FillCboStatus()
        FillCboCategory()
        btnMy.Pushed = True
        btnSub.Pushed = False
        ' Setting index 0 fires cboPeriod_SelectedIndexChanged. That handler resets the range to
        ' the whole current year and renders, and ShowList then renders again through the role
        ' check.
        cboPeriod.SelectedIndex = 0
        ShowList()
    End Sub

    Private Sub cboCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedIndexChanged
        ShowListGoal()
    End Sub

    ''' <summary>
    ''' Re-renders according to role. Managers, and all users who are not admins, replay whichever
    ''' mode button is pushed, in the order My, Sub, Other, then All by default. Users who are
    ''' admins and not managers get ShowListForAdmin. Users who are not managers lose the
    ''' Subordinate button, and Others Goal moves into its slot.
    ''' </summary>
    Sub ShowList()
        Me.Cursor = Cursors.WaitCursor
        ' Or evaluates both flags, so this branch is skipped only when the user is an admin and
        ' not a manager.
        If oUser.isManager Or Not oUser.isAdmin Then
            If btnMy.Pushed Then
                Call btnMy_Click(Nothing, Nothing)
            ElseIf btnSub.Pushed Then
                Call btnSub_Click(Nothing, Nothing)
            ElseIf btnOther.Pushed Then
                btnOther_Click(Nothing, Nothing)
            Else
                Call btnALL_Click(Nothing, Nothing)
            End If
            If Not oUser.isManager Then
                btnSub.Visible = False
                btnOther.Location = btnSub.Location
            End If
        Else
            Call ShowListForAdmin()
        End If
        ' In the tree modes the selection is cleared after rebuilding, because the nodes it
        ' referred to were replaced.
        If Not btnMy.Pushed Then
            tv.SelectedNode = Nothing
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the all-employee tree. It loads every employee with GetEmployeeList(-1, tblEmp, 1),
    ''' switches to tv, hides the other mode buttons and turns btnMy into a disabled "ALL EMPLOYEE"
    ''' caption. Each employee whose tree data loads gets a root row with goal children; rows whose
    ''' lookup fails are skipped.
    ''' </summary>
    Private Sub ShowListForAdmin()
        'all list employee
        Dim tblEmp As New DataTable
        Me.Cursor = Cursors.WaitCursor
        Call oEmp.GetEmployeeList(-1, tblEmp, 1)
        Me.lvList.Visible = False
        Me.tv.Visible = True
        Me.tv.Nodes.Clear()
        Me.btnSub.Visible = False
        Me.btnALL.Visible = False
        Me.btnOther.Visible = False
        Me.btnMy.Location = Me.btnALL.Location
        Me.btnMy.Enabled = False
        Me.btnMy.Text = "ALL EMPLOYEE"
        Me.btnMy.Width = 150
        ' Unpushing btnMy matters: Edit, New and Remove choose between lvList and tv by
        ' btnMy.Pushed, so with it false they act on the tree.
        Me.btnMy.Pushed = False

        Dim themeTreeView As New AltaVim.WinForms.Themes.DefaultTreeViewTheme
        themeTreeView.BorderColor = System.Drawing.Color.FromArgb(191, 219, 255)
        Me.tv.Theme = themeTreeView

        Dim pNode As MyNodeEmpName
        ' Header row styled with ColorGrid2. It is also a MyNodeEmpName, so SaveGoal and
        ' RemoveGoal can cast every root row to that type when they search by EmployeeTreeID.
        pNode = New MyNodeEmpName("       Employee Name", -1, 1, False, "GOAL")
        pNode.BackColor = ColorGrid2
        pNode.TextForeColor = Color.Black
        tv.Nodes.Add(pNode)

        Dim recEmp As Employee.RecEmpTree
        Dim GoalList As DataRow
        Dim rslt As Boolean
        For Each GoalList In tblEmp.Rows
            recEmp = Nothing
            rslt = oEmp.GetEmployeeTreeData(GoalList("EmployeeTreeID"), recEmp)
            If rslt Then
                pNode = New MyNodeEmpName(recEmp.LastName.Trim & ", " & recEmp.FirstName, recEmp.EmployeeTreeId, True, "GOAL")
                pNode.TextFont = New Font("Calibri", 10, FontStyle.Bold)
                pNode.BackColor = ColorGrid1
                pNode.Image = FrmImage.ImageListEmployee.Images(1)
                tv.Nodes.Add(pNode)
                Call DisplayGoalPerEmployee(recEmp.EmployeeTreeId, pNode)
            End If
        Next
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Replaces the designer items with "All" plus each status description, in table row order.
    ''' DisplayGoalPerEmployee and the list loaders filter with "GoalStatus = SelectedIndex", so a
    ''' status filter matches only when the row at position i carries code i+1. For example, the
    ''' second description is index 2 and filters GoalStatus = 2.
    ''' </summary>
    Private Sub FillCboStatus()
        cboGoalStatus.Items.Clear()
        Dim tblStatus As DataTable = Nothing
        cboGoalStatus.Items.Add("All")
        For i As Integer = 0 To oConfig.TblGoalStatus.Rows.Count - 1
            cboGoalStatus.Items.Add(oConfig.TblGoalStatus.Rows(i).Item("DESC"))
        Next
        cboGoalStatus.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same layout for categories. "All" is index 0, and the category at table row i is filtered as
    ''' GoalCategory = i+1 in the tree views.
    ''' </summary>
    Private Sub FillCboCategory()
        cboCategory.Items.Clear()
        cboCategory.Items.Add("All")
        For i As Integer = 0 To oConfig.TblGoalCategory.Rows.Count - 1
            cboCategory.Items.Add(oConfig.TblGoalCategory.Rows(i).Item("DESC"))
        Next
        cboCategory.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Makes My mode exclusive and shows the Edit and Delete menu items again, which tv_ObjectClick
    ''' hides after a right-click on an employee row. It then renders lvList.
    ''' </summary>
    Private Sub btnMy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMy.Click
        btnSub.Pushed = False
        btnMy.Pushed = True
        btnOther.Pushed = False
        btnALL.Pushed = False
        Me.GoalMnu.Items(0).Visible = True
        Me.GoalMnu.Items(2).Visible = True
        Call ShowListGoal()
    End Sub

    ''' <summary>
    ''' Subordinate mode; the context-menu items are left as tv_ObjectClick last set them.
    ''' </summary>
    Private Sub btnSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSub.Click
        btnMy.Pushed = False
        btnSub.Pushed = True
        btnOther.Pushed = False
        btnALL.Pushed = False
        Call ShowListGoal()
    End Sub

    ''' <summary>
    ''' Period choices: 0 is the current year (January 1 to December 31 of the current year), 1
    ''' starts January 1 of the previous year, 2 starts January 1 two years back, 3 ("all") leaves
    ''' the range untouched because the loaders ignore dates for it, and 4 (custom) shows the
    ''' pickers with the last range and does not render until a search. For example, index 1 in year
    ''' Y gives Y-1-01-01 to Y-12-31.
    ''' </summary>
    Private Sub cboPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriod.SelectedIndexChanged
        If cboPeriod.SelectedIndex = 4 Then
            ' The pickers are loaded while GroupBox1 is still hidden. Their ValueChanged calls
            ' btnSearch.PerformClick, which raises Click only on a selectable (visible and
            ' enabled) button, so these assignments do not trigger a search.
            dtFrom.Value = FromDate
            dtTo.Value = ToDate
            GroupBox1.Visible = True
        Else
            GroupBox1.Visible = False
            If cboPeriod.SelectedIndex = 0 Then
                FromDate = Convert.ToDateTime(Date.Today.Year & "-01-01")
                ToDate = Convert.ToDateTime(Date.Today.Year & "-12-31")
            ElseIf cboPeriod.SelectedIndex = 1 Then
                FromDate = Convert.ToDateTime(Date.Today.Year - 1 & "-01-01")
                ToDate = Convert.ToDateTime(Date.Today.Year & "-12-31")
            ElseIf cboPeriod.SelectedIndex = 2 Then
                FromDate = Convert.ToDateTime(Date.Today.Year - 2 & "-01-01")
                ToDate = Convert.ToDateTime(Date.Today.Year & "-12-31")
            End If
            ' GroupBox1 is hidden here, so updating the pickers does not search; the explicit
            ' ShowListGoal below renders the new range.
            dtFrom.Value = FromDate
            dtTo.Value = ToDate
            ShowListGoal()
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the pushed button in the order My, Sub, Other, then All. My fills lvList from
    ''' the user's own goals. The other modes rebuild tv: a header row, then one root row per
    ''' employee with goal children from DisplayEmployeeGoal. Panel2, the "no data" notice, is
    ''' hidden first and shown again only when Others Goal finds no employees.
    ''' </summary>
    Private Sub ShowListGoal()
        Dim tbl As DataTable = Nothing
        ' An admin who is not a manager has only the all-employee tree: filters, saves and deletes rebuild it.
        If Not (oUser.isManager Or Not oUser.isAdmin) Then ShowListForAdmin() : Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Me.Panel2.Visible = False
        If btnMy.Pushed Then
            Me.lvList.Items.Clear()
            Me.lvList.Visible = True
            Me.tv.Visible = False
            ' DoEvents lets the visibility switch and the cleared control repaint before the data
            ' loads.
            My.Application.DoEvents()
            ' Index 3 is "all", which loads the user's goals without a date range.
            If cboPeriod.SelectedIndex <> 3 Then
                Call ShowByPeriodeListView()
            Else
                Call ShowListView()
            End If

        ElseIf btnSub.Pushed Then
            Dim pNode As AltaVim.WinForms.NodeBase = Nothing
            ' Notes the employee row that was selected before the tree is cleared; a selected goal
            ' row resolves to its parent.
            If tv.SelectedNode IsNot Nothing Then
                pNode = tv.SelectedNode
                If TypeOf pNode Is MyGoalNodeList Then pNode = pNode.Parent
            End If
            Me.tv.Nodes.Clear()
            Me.tv.Visible = True
            Me.lvList.Visible = False
            My.Application.DoEvents()

            Dim themeTreeView As New AltaVim.WinForms.Themes.DefaultTreeViewTheme
            themeTreeView.BorderColor = System.Drawing.Color.FromArgb(191, 219, 255)
            Me.tv.Theme = themeTreeView

            Dim pNodeEmpName As MyNodeEmpName
            pNodeEmpName = New MyNodeEmpName("       Employee Name", -1, 1, False, "GOAL")
            pNodeEmpName.BackColor = ColorGrid2
            pNodeEmpName.TextForeColor = Color.Black
            Me.tv.Nodes.Add(pNodeEmpName)

            ' GetListEmployee returns subordinate IDs as one string split on ", ". For example,
            ' "12, 15" yields 12 and 15. Convert.ToInt32 throws on any piece that is not an
            ' integer, and an empty or blank result adds no rows.
            Dim Res As String = GlobalFunctions.GetListEmployee(oUser.empTreeID)
            If Res.Trim <> "" Then
                Dim pEmp() As String = Split(Res, ", ")
                For i As Integer = 0 To pEmp.Length - 1
                    Call DisplayEmployeeGoal(Convert.ToInt32(pEmp(i)))
                Next
                If Not pNode Is Nothing Then
                    If TypeOf pNode Is MyNodeEmpName Then
                        tv.Invalidate()
                    End If
                End If
            End If
        ElseIf btnOther.Pushed Then
            Dim Res As String = GlobalFunctions.GetListEmployee(oUser.empTreeID)
            ' Appends the user's own ID, adding the separator only when subordinates exist: ""
            ' becomes "7", and "12, 15" becomes "12, 15, 7".
            Res = Res & IIf(Res.Trim = "", "", ", ") & oUser.empTreeID
            oEmpGoal.GetDistinctEmp(tbl, Res)
            Me.tv.Nodes.Clear()
            tv.Refresh()
            My.Application.DoEvents()
            Me.tv.Visible = True
            Me.lvList.Visible = False

            Dim pNodeEmpName As MyNodeEmpName
            pNodeEmpName = New MyNodeEmpName("       Employee Name", -1, 1, False, "GOAL")
            pNodeEmpName.BackColor = ColorGrid2
            pNodeEmpName.TextForeColor = Color.Black
            Me.tv.Nodes.Add(pNodeEmpName)

            If tbl.Rows.Count > 0 Then
                ' Rows for the user's own ID are removed from the distinct-employee result before
                ' display.
                Dim newEmp() As DataRow = tbl.Select("employeetreeID <> " & oUser.empTreeID)
                For Each f As DataRow In newEmp
                    Call DisplayEmployeeGoal(f("EmployeeTreeID"))
                Next
            Else
                ' With no rows, the tree is swapped for Panel2 and its "There is not any data."
                ' label.
                tv.Visible = False
                Panel2.Visible = True
            End If
        Else
            ' All mode: the user's own row comes first, then the subordinates, then the
            ' distinct-employee rows other than the user, using the same comma list as Others
            ' Goal.
            Dim pNode As AltaVim.WinForms.NodeBase = Nothing
            If tv.SelectedNode IsNot Nothing Then
                pNode = tv.SelectedNode
                If TypeOf pNode Is MyGoalNodeList Then pNode = pNode.Parent
            End If
            Me.tv.Nodes.Clear()
            Me.tv.Visible = True
            Me.lvList.Visible = False
            My.Application.DoEvents()
            Dim themeTreeView As New AltaVim.WinForms.Themes.DefaultTreeViewTheme
            themeTreeView.BorderColor = System.Drawing.Color.FromArgb(191, 219, 255)
            Me.tv.Theme = themeTreeView

            Dim pNodeEmpName As MyNodeEmpName
            pNodeEmpName = New MyNodeEmpName("       Employee Name", -1, 1, False, "GOAL")
            pNodeEmpName.BackColor = ColorGrid2
            pNodeEmpName.TextForeColor = Color.Black
            Me.tv.Nodes.Add(pNodeEmpName)

            DisplayEmployeeGoal(oUser.empTreeID)

            Dim Res As String = GlobalFunctions.GetListEmployee(oUser.empTreeID)
            If Res.Trim <> "" Then
                Dim pEmp() As String = Split(Res, ", ")
                For i As Integer = 0 To pEmp.Length - 1
                    Call DisplayEmployeeGoal(Convert.ToInt32(pEmp(i)))
                Next
            End If

            Res = Res & IIf(Res.Trim = "", "", ", ") & oUser.empTreeID
            oEmpGoal.GetDistinctEmp(tbl, Res)
            If tbl.Rows.Count > 0 Then
                Dim newEmp() As DataRow = tbl.Select("employeetreeID <> " & oUser.empTreeID)
                For Each f As DataRow In newEmp
                    Call DisplayEmployeeGoal(f("EmployeeTreeID"))
                Next
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds one root row for the employee, labelled with the trimmed last name, a comma and the
    ''' first name, and then fills its goals. If GetEmployeeTreeData fails, nothing is added.
    ''' </summary>
    Private Sub DisplayEmployeeGoal(ByVal EmpID As Long)
        Dim pNode As MyNodeEmpName
        Dim recEmp As Employee.RecEmpTree
        recEmp = Nothing
        If oEmp.GetEmployeeTreeData(EmpID, recEmp) Then
            pNode = New MyNodeEmpName(recEmp.LastName.Trim & ", " & recEmp.FirstName, recEmp.EmployeeTreeId, True, "GOAL")
            pNode.TextFont = New Font("Calibri", 10, FontStyle.Bold)
            pNode.BackColor = ColorGrid1
            pNode.Image = FrmImage.ImageListEmployee.Images(1)
            tv.Nodes.Add(pNode)
            Call DisplayGoalPerEmployee(recEmp.EmployeeTreeId, pNode)
        End If
    End Sub

    ''' <summary>
    ''' Loads one employee's goals, using the date range unless the period is "all". It filters by
    ''' status and category, each active only when its index is above 0, and adds a MyGoalNodeList
    ''' child per row. For example, status 2 with category "All" selects "GoalStatus = 2", and both
    ''' set selects "GoalStatus = 2 and GoalCategory = 3". A failed load leaves the row without
    ''' children.
    ''' </summary>
    Private Sub DisplayGoalPerEmployee(ByVal empID As Long, ByVal pnode As AltaVim.WinForms.NodeBase)
        Dim tblGoalList As DataTable = Nothing
        Dim rslt As Boolean = False
        If cboPeriod.SelectedIndex <> 3 Then
            rslt = oEmpGoal.GetGoalList(CInt(empID), FromDate, ToDate, tblGoalList)
        Else
            rslt = oEmpGoal.GetGoalList(CInt(empID), tblGoalList)
        End If
        Dim CatID As Int32
        Dim pGoal As MyGoalNodeList
        If rslt Then
            Dim pDtArr() As DataRow
            If cboGoalStatus.SelectedIndex > 0 And cboCategory.SelectedIndex = 0 Then
                pDtArr = tblGoalList.Select("GoalStatus = " & cboGoalStatus.SelectedIndex)
            ElseIf cboGoalStatus.SelectedIndex = 0 And cboCategory.SelectedIndex > 0 Then
                pDtArr = tblGoalList.Select("GoalCategory = " & cboCategory.SelectedIndex)
            ElseIf cboGoalStatus.SelectedIndex > 0 And cboCategory.SelectedIndex > 0 Then
                pDtArr = tblGoalList.Select("GoalStatus = " & cboGoalStatus.SelectedIndex & " and GoalCategory = " & cboCategory.SelectedIndex)
            Else
                pDtArr = tblGoalList.Select
            End If
            For Each rw As DataRow In pDtArr
                ' A blank or DBNull category reads as empty text and maps to 0 before the category
                ' description is looked up.
                CatID = IIf(rw("GoalCategory").ToString.Trim = "", 0, rw("GoalCategory"))
                pGoal = New MyGoalNodeList(rw("GoalID"), rw("GoalTitle"), rw("ReviewByDate"), _
                                           oConfig.GetGoalCategory(CatID), rw("GoalTarget"), _
                                           rw("GoalAchieve"), rw("GoalPct").ToString.Trim & "%", _
                                           oConfig.GetGoalStatus(rw("GoalStatus")))
                ' The node keeps the current global format so its date column matches the list
                ' view.
                pGoal.FormatDate = gstrFormatDate
                pnode.Nodes.Add(pGoal)

            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads every goal of the current user regardless of dates. Only the status filter applies
    ''' here; cboCategory is not read. The sub-items must follow the column collection order (Date,
    ''' Category, Target, Status, Description, Actual, Pct), not the on-screen order, which the
    ''' designer's DisplayIndex values rearrange.
    ''' </summary>
    Private Sub ShowListView()
        Dim tbl As DataTable = Nothing
        oEmpGoal.GetGoalList(CInt(oUser.empTreeID), tbl)
        Dim dtArr() As DataRow
        If cboGoalStatus.SelectedIndex = 0 Then
            dtArr = tbl.Select
        Else
            dtArr = tbl.Select("GoalStatus = " & cboGoalStatus.SelectedIndex)
        End If

        lvList.Items.Clear()
        Dim CatID As Int32
        For Each rw As DataRow In dtArr
            Dim itm As New ListViewItem
            CatID = IIf(rw("GoalCategory").ToString.Trim = "", 0, rw("GoalCategory"))
            With itm
                ' Name carries the goal ID so SaveGoal can reselect the row with Items.Find and
                ' RemoveGoal can read it; EditGoal reads Tag.
                .Name = rw("GoalID")
                .Tag = rw("GoalID")
                .Text = rw("GoalTitle")
                .SubItems.Add(Format(rw("ReviewByDate"), gstrFormatDate))
                .SubItems.Add(oConfig.GetGoalCategory(CatID))
                .SubItems.Add(rw("GoalTarget"))
                .SubItems.Add(oConfig.GetGoalStatus(rw("GoalStatus")))
                .SubItems.Add(rw("GoalDescription"))
                .SubItems.Add(rw("GoalAchieve"))
                .SubItems.Add(rw("GoalPct").ToString.Trim & "%")
            End With
            lvList.Items.Add(itm)
        Next
    End Sub

    ''' <summary>
    ''' Same as ShowListView but limited to the FromDate to ToDate range; the status filter applies
    ''' and the category filter does not.
    ''' </summary>
    Private Sub ShowByPeriodeListView()
        lvList.Items.Clear()
        Dim tbl As DataTable = Nothing
        oEmpGoal.GetGoalList(CInt(oUser.empTreeID), FromDate, ToDate, tbl)
        Dim dtArr() As DataRow
        If cboGoalStatus.SelectedIndex = 0 Then
            dtArr = tbl.Select
        Else
            dtArr = tbl.Select("GoalStatus = " & cboGoalStatus.SelectedIndex)
        End If

        Dim CatID As Int32
        For Each rw As DataRow In dtArr
            Dim itm As New ListViewItem
            CatID = IIf(rw("GoalCategory").ToString.Trim = "", 0, rw("GoalCategory"))
            With itm
                .Name = rw("GoalID")
                .Tag = rw("GoalID")
                .Text = rw("GoalTitle")
                .SubItems.Add(Format(rw("ReviewByDate"), gstrFormatDate))
                .SubItems.Add(oConfig.GetGoalCategory(CatID))
                .SubItems.Add(rw("GoalTarget"))
                .SubItems.Add(oConfig.GetGoalStatus(rw("GoalStatus")))
                .SubItems.Add(rw("GoalDescription"))
                .SubItems.Add(rw("GoalAchieve"))
                .SubItems.Add(rw("GoalPct").ToString.Trim & "%")
            End With
            lvList.Items.Add(itm)
        Next
    End Sub

    ''' <summary>
    ''' The only path that copies the picker values into the shared range before rendering.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        FromDate = dtFrom.Value
        ToDate = dtTo.Value
        ShowListGoal()
    End Sub

    ''' <summary>
    ''' Moves the selection up to the collapsed row's parent so the selection does not stay on a
    ''' hidden goal row.
    ''' </summary>
    Private Sub tv_AfterCollapse(ByVal sender As Object, ByVal e As AltaVim.WinForms.TreeEventArgs) Handles tv.AfterCollapse
        tv.SelectedNode = e.Node.Parent
    End Sub

    ''' <summary>
    ''' Accordion behaviour: expanding a row collapses its siblings, matched by Name, so a sibling
    ''' with the same Name stays open. At root level this happens only while btnMy is pushed. The
    ''' expanded row is then selected.
    ''' </summary>
    Private Sub tv_AfterExpand(ByVal sender As Object, ByVal e As AltaVim.WinForms.TreeEventArgs) Handles tv.AfterExpand
        If e.Node.Parent IsNot Nothing Then
            For i1 As Integer = 0 To e.Node.Parent.Nodes.Count - 1
                If e.Node.Name <> e.Node.Parent.Nodes(i1).Name Then
                    e.Node.Parent.Nodes(i1).Collapse()
                End If
            Next
        Else
            If btnMy.Pushed Then
                For i1 As Integer = 0 To tv.Nodes.Count - 1
                    If e.Node.Name <> tv.Nodes(i1).Name Then
                        tv.Nodes(i1).Collapse()
                    End If
                Next
            End If
        End If
        e.Node.Select()
    End Sub

    Private Sub tv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tv.Click
    End Sub

    Private Sub tv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tv.DoubleClick
        Call EditGoal_Click(sender, e)
    End Sub

    ''' <summary>
    ''' In My mode the goal belongs to the current user. In every other mode FrmSearchEmployee picks
    ''' the employee, and cancelling the dialog aborts. The new goal is opened with ID -1 in "NEW"
    ''' mode.
    ''' </summary>
    Private Sub NewGoal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewGoal.Click
        Dim EmpTreeID As Long
        If btnMy.Pushed Then
            EmpTreeID = oUser.empTreeID
        Else
            Dim FrmSearchEmp As New FrmSearchEmployee
            FrmSearchEmp.isDisplayAll = True
            If FrmSearchEmp.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                FrmSearchEmp.Dispose()
                FrmSearchEmp = Nothing
                Exit Sub
            End If
            EmpTreeID = FrmSearchEmp.EmployeeTreeID
            FrmSearchEmp.Dispose()
            FrmSearchEmp = Nothing
        End If
        Call ShowFormGoal(-1, "NEW", EmpTreeID)
    End Sub

    ''' <summary>
    ''' Opens FrmGoalEntry modally with its mode, employee and goal. Its SaveGoal event is routed to
    ''' this form's SaveGoal for the dialog's lifetime and detached in Finally, even when an
    ''' exception is reported in the Catch.
    ''' </summary>
    Private Sub ShowFormGoal(ByVal GoalID As Integer, ByVal strMode As String, ByVal EmpTreeID As Integer)
        Dim FrmGoal As New FrmGoalEntry
        Try
            AddHandler FrmGoal.SaveGoal, AddressOf SaveGoal
            FrmGoal.sMode = strMode
            FrmGoal.EmployeeTreeID = EmpTreeID
            FrmGoal.GoalID = GoalID
            FrmGoal.ShowDialog(Me)
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        Finally
            RemoveHandler FrmGoal.SaveGoal, AddressOf SaveGoal
        End Try
        FrmGoal.Dispose()
        FrmGoal = Nothing
    End Sub

    ''' <summary>
    ''' In My mode the goal ID comes from the selected list row's Tag. In tree modes, an employee
    ''' row is expanded and the user is prompted to choose a goal, and only a goal row opens the
    ''' editor.
    ''' </summary>
    Private Sub EditGoal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGoal.Click
        If btnMy.Pushed Then
            If lvList.SelectedItems.Count < 1 Then
                MsgBox(sMsgNotTrs, pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If
            Call ShowFormGoal(lvList.SelectedItems(0).Tag, "EDIT", oUser.empTreeID)
        Else
            If tv.SelectedNode Is Nothing Then
                MsgBox(sMsgNotTrs, pMsgInfo, MsgBoxTitle)
                Exit Sub
            ElseIf TypeOf tv.SelectedNode Is MyNodeEmpName Then
                tv.SelectedNode.Expand()
                MsgBox(sMsgNotTrs, pMsgInfo, MsgBoxTitle)
                Exit Sub
            ElseIf TypeOf tv.SelectedNode Is MyGoalNodeList Then
                Dim pNode As MyGoalNodeList
                Try
                    ' Assigning tv.SelectedNode to a MyGoalNodeList is a narrowing cast; the Try
                    ' reports a failed conversion instead of throwing.
                    pNode = tv.SelectedNode
                Catch ex As Exception
                    MsgBox("Fail to access current node." & vbCrLf & ex.Message)
                    Exit Sub
                End Try
                Call ShowFormGoal(pNode.ID, "EDIT", oUser.empTreeID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Called by FrmGoalEntry after a save; it picks the mode that shows the saved goal. For the
    ''' user's own goals it switches to My mode and reselects the row by key. For anyone else: the
    ''' ADMIN user gets the admin tree, a manager of that employee gets Subordinate mode, and
    ''' otherwise Others Goal is used. The tree is then collapsed, and the employee's root row is
    ''' selected and expanded.
    ''' </summary>
    Private Sub SaveGoal(ByVal sMode As String, ByVal empTreeID As Integer, ByVal GoalID As Integer)
        ' btnALL is unpushed first because ShowListGoal falls to the All branch when no other
        ' button is pushed.
        Me.btnALL.Pushed = False
        If empTreeID = oUser.empTreeID Then
            Me.btnMy.Pushed = True
            Me.btnSub.Pushed = False
            Me.btnOther.Pushed = False
            Me.ShowListGoal()
            ' Items.Find searches by Name, which ShowListView and ShowByPeriodeListView set to the
            ' goal ID.
            Dim arrLvItem() As ListViewItem = lvList.Items.Find(GoalID, False)
            If arrLvItem.Length > 0 Then arrLvItem(0).Selected = True
        Else
            If oUser.UserID = "ADMIN" Then
                Call ShowListForAdmin()
            ElseIf oEmp.isManager(oUser.empTreeID, empTreeID) Then
                Me.btnMy.Pushed = False
                Me.btnSub.Pushed = True
                Me.btnOther.Pushed = False
                Me.ShowListGoal()
            Else
                Me.btnMy.Pushed = False
                Me.btnSub.Pushed = False
                Me.btnOther.Pushed = True
                Me.ShowListGoal()
            End If

            tv.CollapseAll()
            Dim pNode As MyNodeEmpName
            For i As Integer = 0 To tv.Nodes.Count - 1
                ' Every root row, including the header, is a MyNodeEmpName, so the cast holds
                ' throughout the loop.
                pNode = tv.Nodes(i)
                If pNode.EmployeeTreeID = empTreeID Then
                    pNode.Select()
                    pNode.Expand()
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub lvList_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvList.ColumnClick

    End Sub

    Private Sub lvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvList.DoubleClick
        Call EditGoal_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Builds a confirmation message, then deletes by goal ID. In My mode the goal is re-read with
    ''' GetEmpGoal for its title and due date, and a missing record shows the "please select"
    ''' message. In tree modes only a goal row can be deleted, and the message names the parent
    ''' employee.
    ''' </summary>
    Private Sub RemoveGoal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveGoal.Click
        Dim Msg As String = ""
        Dim GoalID As Long = -1
        Dim tblGoal As DataTable = Nothing
        Dim nodeEmp As MyNodeEmpName = Nothing
        Dim nodeGoal As MyGoalNodeList = Nothing

        If btnMy.Pushed Then
            If lvList.SelectedItems.Count < 1 Then
                MsgBox(sMsgNotTrs, pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If
            GoalID = lvList.SelectedItems(0).Name
            Call oEmpGoal.GetEmpGoal(GoalID, tblGoal)
            If tblGoal.Rows.Count > 0 Then
                Dim recEmp As New Employee.RecEmpTree
                Call oEmp.GetEmployeeTreeData(tblGoal.Rows(0).Item("EmployeeTreeID"), recEmp)
                Msg = "Are you sure want to delete the goal Titled '" & tblGoal.Rows(0).Item("GoalTitle").ToString.Trim & "' with the Due Date of " & Format(tblGoal.Rows(0).Item("ReviewByDate"), "yyyy-MM-dd") & " ?"
            Else
                MsgBox(sMsgNotTrs, pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If

        Else
            If tv.SelectedNode Is Nothing Then
                MsgBox(sMsgNotTrs, pMsgInfo, MsgBoxTitle)
                Exit Sub
            ElseIf TypeOf tv.SelectedNode Is MyGoalNodeList Then
                Try
                    nodeGoal = tv.SelectedNode
                Catch ex As Exception
                    MsgBox("Fail to access current node." & vbCrLf & ex.Message)
                    Exit Sub
                End Try
                GoalID = nodeGoal.ID
                nodeEmp = nodeGoal.Parent
                Msg = "Are you sure want to delete the goal Titled '" & nodeGoal.Title _
                    & "' with the Due Date of " & Format(nodeGoal.oDate, gstrFormatDate) _
                    & " for " & nodeEmp.EmployeeFullName & " ?"
            Else
                MsgBox(sMsgNotTrs, pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If
        End If
        ' DefaultButton2 makes "No" the default answer. A failed delete shows oEmpGoal.ErrMessage
        ' and leaves the view unchanged.
        If MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            If Not oEmpGoal.DeleteEmpGoal(GoalID) Then
                MsgBox("Fail delete goal" & vbCrLf & oEmpGoal.ErrMessage, pMsgInfo, MsgBoxTitle)
                Exit Sub
            Else
                If btnMy.Pushed Then
                    lvList.Items.Remove(lvList.SelectedItems(0))
                    lvList.Invalidate()
                Else
                    ' After a tree deletion the current view is rebuilt, then it selects and
                    ' expands the employee's root row if that employee is listed there.
                    ShowList()
                    For i As Integer = 0 To tv.Nodes.Count - 1
                        Dim pNode As MyNodeEmpName = tv.Nodes(i)
                        If pNode.EmployeeTreeID = nodeEmp.EmployeeTreeID Then
                            pNode.Select()
                            pNode.Expand()
                            Exit For
                        End If
                    Next
                    nodeEmp = Nothing
                    nodeGoal = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub cboGoalStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGoalStatus.SelectedIndexChanged
        ShowListGoal()
    End Sub

    Private Sub EditGoalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGoalToolStripMenuItem.Click
        Call EditGoal_Click(sender, e)
    End Sub

    ''' <summary>
    ''' In My mode this follows NewGoal_Click. In tree modes the employee is taken from the selected
    ''' row, and a goal row resolves to its parent. With nothing suitable selected, nothing opens.
    ''' </summary>
    Private Sub AddNewGoalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewGoalToolStripMenuItem.Click
        If btnMy.Pushed Then
            NewGoal_Click(sender, e)
        Else
            Dim pNode As MyNodeEmpName = Nothing
            If TypeOf tv.SelectedNode Is MyGoalNodeList Then
                pNode = tv.SelectedNode.Parent
            ElseIf TypeOf tv.SelectedNode Is MyNodeEmpName Then
                pNode = tv.SelectedNode
            End If
            If Not pNode Is Nothing Then Call ShowFormGoal(-1, "NEW", pNode.EmployeeTreeID)
        End If
    End Sub

    Private Sub DeleteGoalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteGoalToolStripMenuItem.Click
        Call RemoveGoal_Click(sender, e)
    End Sub

    ''' <summary>
    ''' A left click on an employee row expands tv.SelectedNode. A right click hides Edit (item 0)
    ''' and Delete (item 2) on employee rows, leaving only Add, and shows all three on other rows.
    ''' The menu opens at the click point converted to screen coordinates.
    ''' </summary>
    Private Sub tv_ObjectClick(ByVal sender As Object, ByVal e As AltaVim.WinForms.ObjectClickEventArgs) Handles tv.ObjectClick
        If e.MouseArgs.Button = Windows.Forms.MouseButtons.Left Then
            If TypeOf e.NodeObject.Node Is MyNodeEmpName Then
                tv.SelectedNode.Expand()
            Else
            End If
        ElseIf e.MouseArgs.Button = Windows.Forms.MouseButtons.Right Then
            If TypeOf e.NodeObject.Node Is MyNodeEmpName Then
                GoalMnu.Items(0).Visible = False
                GoalMnu.Items(2).Visible = False
            Else
                GoalMnu.Items(0).Visible = True
                GoalMnu.Items(2).Visible = True
            End If
            GoalMnu.Invalidate()
            Dim pt As System.Drawing.Point = tv.PointToScreen(e.MouseArgs.Location)
            GoalMnu.Show(pt)
        End If
    End Sub

    ''' <summary>
    ''' While the custom group is visible, each picker change reruns the search through btnSearch.
    ''' </summary>
    Private Sub dtFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
        btnSearch.PerformClick()
    End Sub

    Private Sub dtTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTo.ValueChanged
        btnSearch.PerformClick()
    End Sub

    ''' <summary>
    ''' Makes Others Goal the only pushed mode and rebuilds the tree.
    ''' </summary>
    Private Sub btnOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOther.Click
        Me.btnMy.Pushed = False
        Me.btnSub.Pushed = False
        Me.btnOther.Pushed = True
        Me.btnALL.Pushed = False
        Me.ShowListGoal()
    End Sub

    ''' <summary>
    ''' Makes All the only pushed mode and rebuilds the tree.
    ''' </summary>
    Private Sub btnALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALL.Click
        Me.btnMy.Pushed = False
        Me.btnSub.Pushed = False
        Me.btnOther.Pushed = False
        Me.btnALL.Pushed = True
        Me.ShowListGoal()
    End Sub

    ''' <summary>
    ''' Does nothing in My mode; otherwise it hands each root row to
    ''' GlobalFunctions.CollapseNodeAltaVim.
    ''' </summary>
    Private Sub CollapseToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollapseToolStripButton.Click
        If btnMy.Pushed Then GoTo jmpExit
        For Each objTree As AltaVim.WinForms.NodeBase In tv.Nodes
            GlobalFunctions.CollapseNodeAltaVim(objTree, 0)
        Next
jmpExit:
    End Sub

    ''' <summary>
    ''' Does nothing in My mode; otherwise it hands each root row to
    ''' GlobalFunctions.ExpandNodeAltaVim.
    ''' </summary>
    Private Sub ExpandToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandToolStripButton.Click
        If btnMy.Pushed Then GoTo jmpExit
        For Each objTree As AltaVim.WinForms.NodeBase In tv.Nodes
            GlobalFunctions.ExpandNodeAltaVim(objTree, 0)
        Next
jmpExit:
    End Sub
End Class
