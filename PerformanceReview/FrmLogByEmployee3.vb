#Region "Imports"

Imports AltaVim.WinForms
Imports AltaVim.WinForms.Themes
Imports Crownwood.DotNetMagic.Common
Imports Crownwood.DotNetMagic.Controls
Imports System.Windows.Forms
Imports System.Drawing
Imports CompPerformanceReview
#End Region

''' <summary>
''' Lists work-log entries for one of four exclusive scopes, chosen by the pushed state of btnMy,
''' btnSub, btnOther and btnALL: the user's own entries, their subordinates', other staff's, or
''' everyone's. ShowListLog reads that state, the shared FromDate/ToDate pair and the status and
''' category combos, then fills lvList in My mode or builds employee nodes with log children in tv
''' otherwise. Every filter change, mode button and date edit funnels back into ShowListLog, so it
''' must run only after the combos and dates are set. Add, edit and delete go through FrmLogEntry,
''' whose SaveLog event calls back here to rebuild the right view and reselect the touched employee
''' or entry. Admin users who are not managers get a fixed all-employee tree from ShowListForAdmin
''' instead.
''' </summary>
Public Class FrmLogByEmployee3

#Region "Control Load form"

  ''' <summary>
  ''' Load can run more than once, so this flag keeps the ChangeFormatDate handler from being added
  ''' a second time.
  ''' </summary>
  Dim isFirstTime As Boolean = True
  Dim FromDate As Date
  Dim ToDate As Date
  ''' <summary>
  ''' Shared prompt shown whenever edit or delete is asked for with no log entry selected.
  ''' </summary>
  Dim sMsgNotTrs As String = "Please select Employee log transaction."
  Private Sub Form_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    RemoveHandler My.Application.ChangeFormatDate, AddressOf ShowList
  End Sub
  Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    ' Whenever ChangeFormatDate is raised, ShowList runs again, rebuilding the current view with
    ' the new format.
    If isFirstTime = True Then
      AddHandler My.Application.ChangeFormatDate, AddressOf ShowList
    End If

    isFirstTime = False

    tv.Dock = DockStyle.Fill
    lvList.Dock = DockStyle.Fill

    Panel2.Visible = False
    Panel2.Dock = DockStyle.Fill

    ' The toolbar images come from the shared menu image list and replace the ones set in the
    ' designer.
    With FrmImage.ImageListMenu

      NewLog.Image = .Images(0)
      EditLog.Image = .Images(1)
      RemoveLog.Image = .Images(2)

    End With


    ' The pickers default to the start of the current year through today; FromDate and ToDate then
    ' copy them so the first query has a range.
    dtTo.Value = DateTime.Today
    dtFrom.Value = Convert.ToDateTime(DateTime.Today.Year & "-01-01")
    dtTo.CustomFormat = gstrFormatDate
    dtFrom.CustomFormat = gstrFormatDate

    FromDate = dtFrom.Value
    ToDate = dtTo.Value

    btnMy.Pushed = True
    btnSub.Pushed = False

    ' Each fill ends by setting SelectedIndex, which raises SelectedIndexChanged and calls
    ' ShowListLog, so FromDate and ToDate must already be set here.
    FillCboStatus()
    FillCboCategory()
    cboPeriod.SelectedIndex = 0
    ShowList()

  End Sub

#End Region

#Region "Component"

#Region "ComboBox"

  ''' <summary>
  ''' Index 0 is "All"; the status table's rows follow in order, so row 0 sits at index 1.
  ''' DisplayLogPerEmployee and the list builders compare LogStatus with the combo index itself, so
  ''' index 1 selects LogStatus = 1.
  ''' </summary>
  Private Sub FillCboStatus()

    cboLogStatus.Items.Clear()
    cboLogStatus.Items.Add("All")

    For i As Integer = 0 To oConfig.TblLogStatus.Rows.Count - 1
      cboLogStatus.Items.Add(oConfig.TblLogStatus.Rows(i)("DESC"))
    Next

    cboLogStatus.SelectedIndex = 0

  End Sub

  ''' <summary>
  ''' Filled the same way as the status combo: "All" at 0, then the category rows, with the index
  ''' matched against the CategoryName column.
  ''' </summary>
  Private Sub FillCboCategory()

    cboCategory.Items.Clear()
    cboCategory.Items.Add("All")

    For i As Integer = 0 To oConfig.TblLogCategory.Rows.Count - 1
      cboCategory.Items.Add(oConfig.TblLogCategory.Rows(i)("DESC"))
    Next

    cboCategory.SelectedIndex = 0

  End Sub

#End Region

#Region "Button"

  ''' <summary>
  ''' Switches to the flat list of the user's own entries; Edit and Delete come back on the context
  ''' menu because a right click on an employee node may have hidden them.
  ''' </summary>
  Private Sub btnMy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMy.Click

    btnSub.Pushed = False
    btnMy.Pushed = True
    btnOther.Pushed = False
    btnALL.Pushed = False
    LogMnu.Items(0).Visible = True
    LogMnu.Items(2).Visible = True
    ShowListLog()

  End Sub

  ''' <summary>
  ''' Shows a tree of the user's subordinates, each with their entries filtered by period, status
  ''' and category.
  ''' </summary>
  Private Sub btnSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSub.Click

    btnMy.Pushed = False
    btnSub.Pushed = True
    btnOther.Pushed = False
    btnALL.Pushed = False
    ShowListLog()

  End Sub

  ''' <summary>
  ''' Index 4 ("custom") shows the date box and loads the stored range into it without reloading.
  ''' Index 3 ("all") leaves FromDate and ToDate unchanged, because the loaders skip the date range
  ''' for that index.
  ''' </summary>
  Private Sub cboPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriod.SelectedIndexChanged

    If cboPeriod.SelectedIndex = 4 Then

      dtFrom.Value = FromDate
      dtTo.Value = ToDate
      GroupBox1.Visible = True

    Else

      GroupBox1.Visible = False

      ' Each preset runs from January 1 of a start year to December 31 of this year: if today
      ' falls in year Y, index 2 gives Y-2 to Y, spanning three calendar years.
      If cboPeriod.SelectedIndex = 0 Then

        FromDate = Convert.ToDateTime(DateTime.Today.Year & "-01-01")
        ToDate = Convert.ToDateTime(DateTime.Today.Year & "-12-31")

      ElseIf cboPeriod.SelectedIndex = 1 Then

        FromDate = Convert.ToDateTime((DateTime.Today.Year - 1) & "-01-01")
        ToDate = Convert.ToDateTime(DateTime.Today.Year & "-12-31")

      ElseIf cboPeriod.SelectedIndex = 2 Then

        FromDate = Convert.ToDateTime((DateTime.Today.Year - 2) & "-01-01")
        ToDate = Convert.ToDateTime(DateTime.Today.Year & "-12-31")

      End If

      dtFrom.Value = FromDate
      dtTo.Value = ToDate

      ShowListLog()

    End If

  End Sub

  ''' <summary>
  ''' Commits the picker values to the shared range, then reloads; both pickers' ValueChanged
  ''' handlers route here through PerformClick.
  ''' </summary>
  Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

    FromDate = dtFrom.Value
    ToDate = dtTo.Value

    ShowListLog()

  End Sub

#End Region

#Region "event Treeview"

  ''' <summary>
  ''' After a collapse, selection moves up to the collapsed node's parent.
  ''' </summary>
  Private Sub tv_AfterCollapse(ByVal sender As Object, ByVal e As AltaVim.WinForms.TreeEventArgs) Handles tv.AfterCollapse

    tv.SelectedNode = e.Node.Parent

  End Sub

  ''' <summary>
  ''' Keeps only one branch open per level: expanding a node collapses its siblings. At the top
  ''' level this happens only while btnMy is pushed.
  ''' </summary>
  Private Sub tv_AfterExpand(ByVal sender As Object, ByVal e As AltaVim.WinForms.TreeEventArgs) Handles tv.AfterExpand

    If Not e.Node.Parent Is Nothing Then

      For i As Integer = 0 To e.Node.Parent.Nodes.Count - 1

        If Not (e.Node.Name = e.Node.Parent.Nodes(i).Name) Then

          e.Node.Parent.Nodes(i).Collapse()

        End If

      Next

    Else

      If btnMy.Pushed Then

        For i As Integer = 0 To tv.Nodes.Count - 1

          If Not (e.Node.Name = tv.Nodes(i).Name) Then

            tv.Nodes(i).Collapse()

          End If

        Next

      End If

    End If

    ' The expanded node becomes the selection that EditLog_Click, RemoveLog_Click and the context
    ' menu read.
    e.Node.Select()

  End Sub

#End Region

  ''' <summary>
  ''' A double click on any tree node runs the Edit path, which rejects employee nodes with a
  ''' prompt.
  ''' </summary>
  Private Sub tv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tv.DoubleClick

    EditLog_Click(sender, e)

  End Sub

#Region "Log Form"


  ''' <summary>
  ''' strMode is "NEW" or "EDIT"; a new entry passes -1 as the log ID, and tree-mode edits pass 0 as
  ''' the employee ID.
  ''' </summary>
  Private Sub ShowLogForm(ByVal strMode As String, ByVal iLogID As Integer, ByVal EmpTreeID As Integer)

    Dim oFrm As New FrmLogEntry

    Try

      ' SaveLog stays subscribed only while the modal dialog is open; ShowDialog blocks until it
      ' closes, so each save raised there rebuilds this window first.
      AddHandler oFrm.SaveLog, AddressOf SaveLog
      oFrm.sMode = strMode
      oFrm.EmployeeTreeID = EmpTreeID
      oFrm.LogID = iLogID
      oFrm.ShowDialog(Me)

    Catch ex As Exception

      MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)

    Finally

      RemoveHandler oFrm.SaveLog, AddressOf SaveLog
      oFrm.Dispose()

    End Try

    oFrm = Nothing

  End Sub

#End Region

#End Region

#Region "Show List"

  ''' <summary>
  ''' Re-runs the click handler of whichever mode button is pushed, falling through to All when none
  ''' is; only admins who are not managers take the admin tree instead.
  ''' </summary>
  Public Sub ShowList()

    Me.Cursor = Cursors.WaitCursor

    If oUser.isManager Or Not oUser.isAdmin Then

      If btnMy.Pushed = True Then

        btnMy_Click(Nothing, Nothing)

      ElseIf btnSub.Pushed = True Then

        btnSub_Click(Nothing, Nothing)

      ElseIf btnOther.Pushed = True Then

        btnOther_Click(Nothing, Nothing)

      Else

        btnALL_Click(Nothing, Nothing)

      End If


      ' Non-managers have no subordinate view, so its button is hidden and Other Log moves into
      ' its slot.
      If Not oUser.isManager Then
        btnSub.Visible = False
        btnOther.Location = btnSub.Location
      End If
    Else

      ShowListForAdmin()

    End If

    Me.Cursor = Cursors.Default

    ' In tree modes no node is left selected after a reload, so edit and delete prompt until the
    ' user picks one.
    If btnMy.Pushed = False Then
      tv.SelectedNode = Nothing
    End If
  End Sub

#Region "Show List For admin"

  ''' <summary>
  ''' Builds one tree of every employee returned by GetEmployeeList, with a header row first and
  ''' each employee's entries beneath their node.
  ''' </summary>
  Private Sub ShowListForAdmin()

    Me.Cursor = Cursors.WaitCursor

    Dim EmpTable As New DataTable
    Dim nodeEmp As MyNodeEmpName

    oEmp.GetEmployeeList(-1, EmpTable, 1)
    lvList.Visible = False
    tv.Visible = True
    tv.Nodes.Clear()

    btnSub.Visible = False
    btnALL.Visible = False
    btnOther.Visible = False

    ' btnMy turns into a disabled "ALL EMPLOYEE" caption, and clearing Pushed sends edit, delete
    ' and add through their tree paths.
    btnMy.Location = btnALL.Location
    btnMy.Enabled = False
    btnMy.Text = "ALL EMPLOYEE"
    btnMy.Width = 150
    btnMy.Pushed = False

    Dim tvt As DefaultTreeViewTheme

    tvt = New DefaultTreeViewTheme
    tvt.BorderColor = Color.FromArgb(191, 219, 255)
    tv.Theme = tvt

    ' The first root node is a header row with employee ID -1; it is a MyNodeEmpName too, so loops
    ' that cast every root node include it.
    nodeEmp = New MyNodeEmpName("       Employee Name", -1, 1, False, "LOG")
    nodeEmp.BackColor = ColorGrid2
    nodeEmp.TextForeColor = Color.Black
    tv.Nodes.Add(nodeEmp)

    ' Employees whose tree data cannot be read are skipped, and their logs are never loaded.
    For Each dr As DataRow In EmpTable.Rows

      Dim recEmp As New CompPerformanceReview.Employee.RecEmpTree
      Dim gstatus As Boolean

      gstatus = oEmp.GetEmployeeTreeData(CInt(dr("EmployeeTreeID")), recEmp)

      If gstatus Then

        nodeEmp = New MyNodeEmpName(recEmp.LastName.Trim & ", " & recEmp.FirstName, recEmp.EmployeeTreeId, True, "LOG")
        nodeEmp.TextFont = New Font("Calibri", 10, FontStyle.Bold)

        nodeEmp.BackColor = ColorGrid1
        nodeEmp.Image = FrmImage.ImageListEmployee.Images(1)

        tv.Nodes.Add(nodeEmp)
        DisplayLogPerEmployee(recEmp.EmployeeTreeId, nodeEmp)

      End If

    Next


    Me.Cursor = Cursors.Default

  End Sub

#End Region

#Region "Update Data List Per Employee"

  ''' <summary>
  ''' Central reload: reads which mode button is pushed and rebuilds either the list or the tree;
  ''' Panel2 is hidden first and shown again only when Other mode finds no rows.
  ''' </summary>
  Private Sub ShowListLog()
    ' An admin who is not a manager has only the all-employee tree: filters, saves and deletes rebuild it.
    If Not (oUser.isManager Or Not oUser.isAdmin) Then ShowListForAdmin() : Exit Sub

    Me.Cursor = Cursors.WaitCursor

    Dim tblLog As DataTable = Nothing
    Panel2.Visible = False

    ' My mode: index 3 ("all") loads every entry with no date range, any other index uses FromDate
    ' and ToDate.
    If btnMy.Pushed Then

      lvList.Items.Clear()
      lvList.Visible = True
      tv.Visible = False

      If cboPeriod.SelectedIndex <> 3 Then

        ShowByPeriodeListView()

      Else

        ShowListView()

      End If

    ElseIf btnSub.Pushed Then

      ' An employee node, or the parent employee of a selected log node, is remembered before the
      ' tree is cleared.
      Dim LastNode As NodeBase = Nothing

      If Not tv.SelectedNode Is Nothing Then

        LastNode = tv.SelectedNode

        If TypeOf LastNode Is MyGoalNodeList Then
          LastNode = LastNode.Parent
        End If

      End If

      tv.Nodes.Clear()
      My.Application.DoEvents()

      tv.Visible = True
      lvList.Visible = False

      Dim tvt As DefaultTreeViewTheme
      tvt = New DefaultTreeViewTheme
      tvt.BorderColor = Color.FromArgb(191, 219, 255)
      tv.Theme = tvt
      Dim nodeEmp As MyNodeEmpName

      nodeEmp = New MyNodeEmpName("       Employee Name", -1, 1, False, "LOG")
      nodeEmp.BackColor = ColorGrid2
      nodeEmp.TextForeColor = Color.Black
      tv.Nodes.Add(nodeEmp)

      ' GetListEmployee returns IDs joined by ", ", so the split must use the same separator; "12,
      ' 15" becomes two nodes, added in list order.
      Dim sListEmp As String = GetListEmployee(oUser.empTreeID)

      If Not sListEmp.Trim = "" Then


        ' An empty or blank list skips this block and leaves only the header node.
        Dim arrEmp As String() = Split(sListEmp, ", ")



        For i As Integer = 0 To arrEmp.Length - 1

          DisplayEmployeeLog(Convert.ToInt32(arrEmp(i)))

        Next

        If Not LastNode Is Nothing Then
          If TypeOf LastNode Is MyNodeEmpName Then

            tv.Invalidate()

          End If
        End If

      End If

    ElseIf btnOther.Pushed Then

      ' Subordinates and the user are joined into one ", " list, the comma added only when
      ' subordinates exist, so that GetDistinctEmployee can fill tblLog from it.
      Dim TotalEmp As String = GetListEmployee(oUser.empTreeID)
      TotalEmp = TotalEmp & (IIf(TotalEmp.Trim = "", "", ", ") & oUser.empTreeID)

      oEmpLog.GetDistinctEmployee(tblLog, TotalEmp)

      tv.Nodes.Clear()
      tv.Refresh()
      My.Application.DoEvents()

      tv.Visible = True
      lvList.Visible = False
      Dim nodeEmp As MyNodeEmpName

      nodeEmp = New MyNodeEmpName("       Employee Name", -1, 1, False, "LOG")
      nodeEmp.BackColor = ColorGrid2
      nodeEmp.TextForeColor = Color.Black
      tv.Nodes.Add(nodeEmp)

      ' With no rows the tree is hidden and the "no data" panel is shown in its place.
      If tblLog.Rows.Count > 0 Then

        ' The user's own ID is dropped from the result, so their entries never appear under Other
        ' Log.
        Dim rowDr() As DataRow = tblLog.Select("employeetreeID <> " & oUser.empTreeID)

        For Each dr As DataRow In rowDr

          DisplayEmployeeLog(CType(dr("EmployeeTreeID"), Long))

        Next

      Else

        tv.Visible = False
        Panel2.Visible = True

      End If

    Else

      ' All mode: header, then the user's own node, then the subordinates, then the employees
      ' returned by GetDistinctEmployee.
      Dim LastNode As NodeBase = Nothing

      If Not tv.SelectedNode Is Nothing Then

        LastNode = tv.SelectedNode

        If TypeOf LastNode Is MyGoalNodeList Then
          LastNode = LastNode.Parent
        End If

      End If

      tv.Nodes.Clear()
      My.Application.DoEvents()

      tv.Visible = True
      lvList.Visible = False

      Dim tvt As DefaultTreeViewTheme
      tvt = New DefaultTreeViewTheme
      tvt.BorderColor = Color.FromArgb(191, 219, 255)
      tv.Theme = tvt
      Dim nodeEmp As MyNodeEmpName

      nodeEmp = New MyNodeEmpName("       Employee Name", -1, 1, False, "LOG")
      nodeEmp.BackColor = ColorGrid2
      nodeEmp.TextForeColor = Color.Black
      tv.Nodes.Add(nodeEmp)

      ' The user's node uses the login name, while the other nodes use "Last, First" from the
      ' employee record.
      nodeEmp = New MyNodeEmpName(oUser.UserName, oUser.empTreeID, True, "LOG")
      nodeEmp.TextFont = New Font("Calibri", 10, FontStyle.Bold)

      nodeEmp.BackColor = ColorGrid1
      nodeEmp.Image = FrmImage.ImageListEmployee.Images(1)

      tv.Nodes.Add(nodeEmp)
      DisplayLogPerEmployee(oUser.empTreeID, nodeEmp)

      Dim sListEmp As String = GetListEmployee(oUser.empTreeID)

      If Not sListEmp.Trim = "" Then

        Dim arrEmp As String() = Split(sListEmp, ", ")

        For i As Integer = 0 To arrEmp.Length - 1

          DisplayEmployeeLog(Convert.ToInt32(arrEmp(i)))

        Next

      End If

      ' The user's ID is added to the subordinate list the same way as in Other mode, before
      ' GetDistinctEmployee is called.
      sListEmp = sListEmp & (IIf(sListEmp.Trim = "", "", ", ") & oUser.empTreeID)

      oEmpLog.GetDistinctEmployee(tblLog, sListEmp)

      If tblLog.Rows.Count > 0 Then

        Dim rowDr() As DataRow = tblLog.Select("employeetreeID <> " & oUser.empTreeID)

        For Each dr As DataRow In rowDr

          DisplayEmployeeLog(CType(dr("EmployeeTreeID"), Long))

        Next

      End If

    End If

    Me.Cursor = Cursors.Default

  End Sub

  ''' <summary>
  ''' Adds one root node for the employee and fills it with their entries; if GetEmployeeTreeData
  ''' returns False, no node is added.
  ''' </summary>
  Private Sub DisplayEmployeeLog(ByVal empID As Long)

    Dim recEmp As New CompPerformanceReview.Employee.RecEmpTree

    recEmp = Nothing

    If oEmp.GetEmployeeTreeData(CInt(empID), recEmp) Then

      Dim nodeEmp As MyNodeEmpName

      nodeEmp = New MyNodeEmpName(recEmp.LastName.Trim & ", " & recEmp.FirstName, recEmp.EmployeeTreeId, True, "LOG")
      nodeEmp.TextFont = New Font("Calibri", 10, FontStyle.Bold)

      nodeEmp.BackColor = ColorGrid1
      nodeEmp.Image = FrmImage.ImageListEmployee.Images(1)

      tv.Nodes.Add(nodeEmp)
      DisplayLogPerEmployee(recEmp.EmployeeTreeId, nodeEmp)

    End If

  End Sub

  ''' <summary>
  ''' Loads one employee's entries and adds a child node to pnode for each entry that passes the
  ''' filters.
  ''' </summary>
  Private Sub DisplayLogPerEmployee(ByVal empID As Long, ByVal pnode As NodeBase)

    Dim tblLog As DataTable = Nothing
    Dim Status As Boolean = False

    ' Index 3 ("all") calls the overload without dates; every other index, "custom" included, uses
    ' the shared range.
    If cboPeriod.SelectedIndex <> 3 Then
      Status = oEmpLog.GetListLog(CInt(empID), FromDate, ToDate, tblLog)
    Else
      Status = oEmpLog.GetListLog(CInt(empID), tblLog)
    End If

    If Status Then

      Dim Category As DataRow()
      ' Admins and Subordinate mode see entries of every LogGroup; other modes see only LogGroup
      ' 1.
      If oUser.isAdmin Or btnSub.Pushed Then

        If cboLogStatus.SelectedIndex > 0 And cboCategory.SelectedIndex = 0 Then

          ' Status 0 and category 0 both mean "All", so the four branches cover every combination;
          ' an index above 0 is used directly as the code.
          Category = tblLog.Select("LogStatus = " & cboLogStatus.SelectedIndex)

        ElseIf cboLogStatus.SelectedIndex = 0 And cboCategory.SelectedIndex > 0 Then

          Category = tblLog.Select("CategoryName = " & cboCategory.SelectedIndex)

        ElseIf cboLogStatus.SelectedIndex > 0 And cboCategory.SelectedIndex > 0 Then

          Category = tblLog.Select("LogStatus = " & cboLogStatus.SelectedIndex & " and CategoryName = " & cboCategory.SelectedIndex)

        Else

          Category = tblLog.Select()

        End If

      Else

        If cboLogStatus.SelectedIndex > 0 And cboCategory.SelectedIndex = 0 Then

          Category = tblLog.Select("LogGroup = 1 and LogStatus = " & cboLogStatus.SelectedIndex)

        ElseIf cboLogStatus.SelectedIndex = 0 And cboCategory.SelectedIndex > 0 Then

          Category = tblLog.Select("LogGroup = 1 and CategoryName = " & cboCategory.SelectedIndex)

        ElseIf cboLogStatus.SelectedIndex > 0 And cboCategory.SelectedIndex > 0 Then

          Category = tblLog.Select("LogGroup = 1 and LogStatus = " & cboLogStatus.SelectedIndex & " and CategoryName = " & cboCategory.SelectedIndex)

        Else

          Category = tblLog.Select("LogGroup = 1")

        End If

      End If

      For Each dr As DataRow In Category

        Dim nodeEvent As MyLogNodeList

        nodeEvent = New MyLogNodeList(CType(dr("LogEntryID"), Long), CType(dr("EventTitle"), String), _
                                        CType(dr("EventDate"), Date), oConfig.GetLogCategory(CInt(dr("CategoryName"))), _
                                        CType(dr("DiscussionDate"), Date), oConfig.GetLogStatus(CInt(dr("LogStatus"))))
        nodeEvent.FormatDate = gstrFormatDate

        ' The attachment count gives three labels: below zero "E", zero "No", above zero "Yes".
        Dim totAttachment As Integer = oEmpLog.TotalAttachment(CInt(dr("LogEntryID")))

        If totAttachment < 0 Then
          nodeEvent.Attachment = "E"
        ElseIf totAttachment = 0 Then
          nodeEvent.Attachment = "No"
        Else
          nodeEvent.Attachment = "Yes"
        End If

        pnode.Nodes.Add(nodeEvent)

      Next

    End If

  End Sub

  ''' <summary>
  ''' Fills the My list with every entry of the user in LogGroup 1 or 2, regardless of date; used
  ''' when the period is "all".
  ''' </summary>
  Private Sub ShowListView()

    Dim drs() As DataRow
    Dim tblLog As DataTable = Nothing

    oEmpLog.GetListLog(CInt(oUser.empTreeID), tblLog)

    lvList.Items.Clear()

    If cboLogStatus.SelectedIndex > 0 And cboCategory.SelectedIndex = 0 Then

      drs = tblLog.Select("(LogGroup=1 or LogGroup=2) and LogStatus = " & cboLogStatus.SelectedIndex)

    ElseIf cboLogStatus.SelectedIndex = 0 And cboCategory.SelectedIndex > 0 Then

      drs = tblLog.Select("(LogGroup=1 or LogGroup=2) and CategoryName = " & cboCategory.SelectedIndex)

    ElseIf cboLogStatus.SelectedIndex > 0 And cboCategory.SelectedIndex > 0 Then

      drs = tblLog.Select("(LogGroup=1 or LogGroup=2) and LogStatus = " & cboLogStatus.SelectedIndex & _
                                  " and CategoryName = " & cboCategory.SelectedIndex)
    Else

      drs = tblLog.Select("(LogGroup=1 or LogGroup=2)")

    End If

    For Each dr As DataRow In drs

      Dim item As New ListViewItem
      With item

        Dim LogAttach As String = ""
        ' Only -1 maps to "E"; zero is "No", and every other value falls to "Yes".
        Select Case oEmpLog.TotalAttachment(CInt(dr("LogEntryID")))

          Case -1
            LogAttach = "E"
          Case 0
            LogAttach = "No"
          Case Else
            LogAttach = "Yes"

        End Select

        ' The log ID goes into both keys: Name is searched by SaveLog's Items.Find and parsed by
        ' RemoveLog_Click, Tag is read by EditLog_Click.
        .Name = dr("LogEntryID")
        .Tag = dr("LogEntryID")
        .Text = dr("EventTitle")
        .SubItems.Add(Format(dr("EventDate"), gstrFormatDate))
        .SubItems.Add(oConfig.GetLogCategory(CInt(dr("CategoryName"))))
        .SubItems.Add(Format(dr("DiscussionDate"), gstrFormatDate))
        .SubItems.Add(oConfig.GetLogStatus(CInt(dr("LogStatus"))))
        .SubItems.Add(dr("EventText"))
        .SubItems.Add(LogAttach)

      End With
      lvList.Items.Add(item)

    Next

  End Sub

  ''' <summary>
  ''' Same list as ShowListView but bounded by FromDate and ToDate, then repainted and pumped so
  ''' rows show before the handler returns.
  ''' </summary>
  Private Sub ShowByPeriodeListView()

    Dim drs() As DataRow
    Dim tblLog As DataTable = Nothing
    lvList.Items.Clear()

    oEmpLog.GetListLog(CInt(oUser.empTreeID), FromDate, ToDate, tblLog)

    If cboLogStatus.SelectedIndex > 0 And cboCategory.SelectedIndex = 0 Then

      drs = tblLog.Select("(LogGroup=1 or LogGroup=2) and LogStatus = " & cboLogStatus.SelectedIndex)

    ElseIf cboLogStatus.SelectedIndex = 0 And cboCategory.SelectedIndex > 0 Then

      drs = tblLog.Select("(LogGroup=1 or LogGroup=2) and CategoryName = " & cboCategory.SelectedIndex)

    ElseIf cboLogStatus.SelectedIndex > 0 And cboCategory.SelectedIndex > 0 Then

      drs = tblLog.Select("(LogGroup=1 or LogGroup=2) and LogStatus = " & cboLogStatus.SelectedIndex & _
                          " and CategoryName = " & cboCategory.SelectedIndex)
    Else

      drs = tblLog.Select("(LogGroup=1 or LogGroup=2)")

    End If

    For Each dr As DataRow In drs

      Dim item As New ListViewItem
      Dim LogAttach As String = ""
      Select Case oEmpLog.TotalAttachment(CInt(dr("LogEntryID")))

        Case -1
          LogAttach = "E"
        Case 0
          LogAttach = "No"
        Case Else
          LogAttach = "Yes"

      End Select

      With item

        .Name = dr("LogEntryID")
        .Tag = dr("LogEntryID")
        .Text = dr("EventTitle")
        .SubItems.Add(Format(dr("EventDate"), gstrFormatDate))
        .SubItems.Add(oConfig.GetLogCategory(CInt(dr("CategoryName"))))
        .SubItems.Add(Format(dr("Discussiondate"), gstrFormatDate))
        .SubItems.Add(oConfig.GetLogStatus(CInt(dr("LogStatus"))))
        .SubItems.Add(dr("EventText"))
        .SubItems.Add(LogAttach)

      End With
      lvList.Items.Add(item)

    Next

    lvList.Refresh()
    My.Application.DoEvents()

  End Sub

#End Region

#End Region

#Region "Click Tree Obj"
  ''' <summary>
  ''' A left click on an employee node expands the current selection. A right click opens the log
  ''' menu at the click point, converted from tree to screen coordinates.
  ''' </summary>
  Private Sub tv_ObjectClick(ByVal sender As Object, ByVal e As AltaVim.WinForms.ObjectClickEventArgs) Handles tv.ObjectClick
    If e.MouseArgs.Button = Windows.Forms.MouseButtons.Left Then
      If TypeOf e.NodeObject.Node Is MyNodeEmpName Then

        tv.SelectedNode.Expand()

      End If

    ElseIf e.MouseArgs.Button = Windows.Forms.MouseButtons.Right Then

      If TypeOf e.NodeObject.Node Is MyNodeEmpName Then

        ' Items 0 and 2 are Edit and Delete; on an employee node only Add New Log stays, which
        ' then targets that employee.
        LogMnu.Items(0).Visible = False
        LogMnu.Items(2).Visible = False

      Else

        LogMnu.Items(0).Visible = True
        LogMnu.Items(2).Visible = True


      End If

      LogMnu.Invalidate()
      Dim ppoint As Point = tv.PointToScreen(e.MouseArgs.Location)
      LogMnu.Show(ppoint)

    End If

  End Sub
#End Region

#Region "Edit Log"

  ''' <summary>
  ''' My mode edits the selected list item; the tree modes need a log node, and an employee node is
  ''' expanded and the prompt shown instead.
  ''' </summary>
  Private Sub EditLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditLog.Click

    If btnMy.Pushed = True Then

      If lvList.SelectedItems.Count < 1 Then

        MsgBox(sMsgNotTrs, pMsgInfo, MsgBoxTitle)
        Exit Sub

      End If

      ' The list item's Tag carries the log ID, and the employee is always the current user.
      ShowLogForm("EDIT", CInt(lvList.SelectedItems(0).Tag), CInt(oUser.empTreeID))

    Else

      If tv.SelectedNode Is Nothing Then

        MsgBox(sMsgNotTrs, pMsgInfo, MsgBoxTitle)
        Exit Sub

      ElseIf TypeOf tv.SelectedNode Is MyNodeEmpName Then

        tv.SelectedNode.Expand()
        MsgBox(sMsgNotTrs, pMsgInfo, MsgBoxTitle)
        Exit Sub

      ElseIf TypeOf tv.SelectedNode Is MyLogNodeList Then

        Dim Node As MyLogNodeList
        Try

          Node = CType(tv.SelectedNode, MyLogNodeList)

        Catch ex As Exception

          MsgBox("Fail to access current node." & vbCrLf & ex.Message, , )
          Exit Sub

        End Try

        ' Tree edits pass 0 for the employee, so FrmLogEntry works from the log ID alone.
        ShowLogForm("EDIT", CInt(Node.ID), 0)

      End If

    End If

  End Sub
#End Region

#Region "Save Log"

  ''' <summary>
  ''' Raised by FrmLogEntry after a save; it picks the view that holds employee empTreeID and
  ''' reselects it.
  ''' </summary>
  Private Sub SaveLog(ByVal sMode As String, ByVal empTreeID As Integer, ByVal logID As Integer)

    btnALL.Pushed = False

    If empTreeID = oUser.empTreeID Then

      btnMy.Pushed = True
      btnSub.Pushed = False
      btnOther.Pushed = False

      ShowListLog()

      ' Items.Find matches the item Name set to the log ID, so a saved entry outside the current
      ' period or filters finds nothing and stays unselected.
      Dim item As ListViewItem() = Me.lvList.Items.Find(logID, False)

      If item.Length > 0 Then

        item(0).Selected = True

      End If

    Else
      ' The "ADMIN" account rebuilds the all-employee tree; any other user is sent to Subordinate
      ' mode if they manage the employee, otherwise to Other.
      If oUser.UserID = "ADMIN" Then

        ShowListForAdmin()

      Else

        If oEmp.isManager(oUser.empTreeID, empTreeID) Then

          btnMy.Pushed = False
          btnOther.Pushed = False
          btnSub.Pushed = True

        Else

          btnMy.Pushed = False
          btnSub.Pushed = False
          btnOther.Pushed = True

        End If

        ShowListLog()

      End If

      ' All branches are collapsed, then only the root node whose ID matches the saved employee is
      ' selected and expanded.
      tv.CollapseAll()

      For i As Integer = 0 To tv.Nodes.Count - 1

        Dim nodeEmp As MyNodeEmpName

        nodeEmp = CType(tv.Nodes(i), MyNodeEmpName)

        If nodeEmp.EmployeeTreeID = empTreeID Then

          nodeEmp.Select()
          nodeEmp.Expand()
          Exit For

        End If

      Next

    End If


  End Sub

#End Region

  ''' <summary>
  ''' In My mode the new entry belongs to the user; otherwise an employee is picked in the search
  ''' dialog, and cancelling it adds nothing.
  ''' </summary>
  Private Sub NewLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewLog.Click

    Dim EmpTreeID As Long

    If btnMy.Pushed Then

      EmpTreeID = oUser.empTreeID

    Else

      Dim frm As New FrmSearchEmployee
      frm.isDisplayAll = True

      If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
        frm.Dispose()
        frm = Nothing
        Exit Sub

      End If

      EmpTreeID = frm.EmployeeTreeID

      frm.Dispose()
      frm = Nothing

    End If

    ShowLogForm("NEW", -1, CInt(EmpTreeID))

  End Sub

#Region "Remove Log"
  Private Sub lvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvList.DoubleClick

    EditLog_Click(sender, e)

  End Sub

  Private Sub cboLogStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLogStatus.SelectedIndexChanged
    ShowListLog()
  End Sub

  Private Sub cboCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedIndexChanged
    ShowListLog()
  End Sub

  Private Sub EditLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditLogToolStripMenuItem.Click
    EditLog_Click(sender, e)
  End Sub

  ''' <summary>
  ''' In tree mode the target employee is the selected employee node, or the parent of a selected
  ''' log node; with neither selected, nothing opens.
  ''' </summary>
  Private Sub AddNewLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewLogToolStripMenuItem.Click

    If btnMy.Pushed Then

      NewLog_Click(sender, e)

    Else

      Dim empNow As MyNodeEmpName = Nothing

      If TypeOf tv.SelectedNode Is MyLogNodeList Then

        empNow = CType(tv.SelectedNode.Parent, MyNodeEmpName)

      ElseIf TypeOf tv.SelectedNode Is MyNodeEmpName Then

        empNow = CType(tv.SelectedNode, MyNodeEmpName)

      End If

      If Not empNow Is Nothing Then
        ShowLogForm("NEW", -1, empNow.EmployeeTreeID)
      End If

    End If

  End Sub

  Private Sub DeleteLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteLogToolStripMenuItem.Click
    RemoveLog_Click(sender, e)
  End Sub

  ''' <summary>
  ''' Finds the log to delete from the list or the tree, builds a confirmation text, and deletes
  ''' only on Yes; the second button is the default, so Enter answers No.
  ''' </summary>
  Private Sub RemoveLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveLog.Click

    Dim strText As String = ""
    Dim LogID As Long = -1
    Dim empNodeRemove As MyNodeEmpName = Nothing
    Dim LogNodeRemove As MyLogNodeList = Nothing
    Dim objLog As New CompPerformanceReview.EmpLog.recLog

    If btnMy.Pushed = True Then

      If lvList.SelectedItems.Count < 1 Then

        MsgBox(sMsgNotTrs, pMsgInfo, MsgBoxTitle)
        Exit Sub

      End If

      ' The list item's Name holds the log ID, and the record is fetched so the prompt can show
      ' its title, date and status.
      LogID = CType(lvList.SelectedItems(0).Name, Long)

      If Not oEmpLog.GetLog(CInt(LogID), objLog) Then

        MsgBox("Fail get Log transaction." & vbCrLf & oEmpLog.ErrMessage, pMsgInfo, MsgBoxTitle)
        Exit Sub

      End If
      Dim objEmpLog As New CompPerformanceReview.Employee.RecEmpTree

      objEmpLog = Nothing
      oEmp.GetEmployeeTreeData(objLog.LogEntryID, objEmpLog)

      strText = "Are you sure want to delete the log Titled '" & objLog.EventTitle & _
                "', dated " & Format(objLog.EventDate, "yyyy-MM-dd") & ", " & vbCrLf & "with status " & oConfig.GetLogStatus(objLog.LogStatus) & " ?"

    Else

      If tv.SelectedNode Is Nothing Then

        MsgBox(sMsgNotTrs, pMsgInfo, MsgBoxTitle)
        Exit Sub

      ElseIf TypeOf tv.SelectedNode Is MyLogNodeList Then

        Try

          LogNodeRemove = CType(tv.SelectedNode, MyLogNodeList)

        Catch ex As Exception

          MsgBox("Fail to access current node." & vbCrLf & ex.Message, , )
          Exit Sub

        End Try

        LogID = LogNodeRemove.ID

        empNodeRemove = CType(LogNodeRemove.Parent, MyNodeEmpName)

        strText = "Are you sure want to delete the log Titled '" & LogNodeRemove.Title & _
                  "', dated  " & Format(LogNodeRemove.oDate, gstrFormatDate) & ", " & vbCrLf & " with status " & _
                  LogNodeRemove.Status & " ?"

      Else
        MsgBox(sMsgNotTrs, pMsgInfo, MsgBoxTitle)
        Exit Sub
      End If

    End If

    If MsgBox(strText, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

      If Not oEmpLog.DeleteLog(CInt(LogID)) Then

        MsgBox("Fail delete log" & vbCrLf & oEmpLog.ErrMessage, pMsgInfo, MsgBoxTitle)
        Exit Sub

      End If

      ' In My mode only the deleted row is removed, with no reload; in tree mode the tree is
      ' rebuilt.
      If btnMy.Pushed = True Then

        lvList.Items.Remove(lvList.SelectedItems(0))
        lvList.Invalidate()

      Else

        ' After a tree delete the current view is rebuilt, and the removed entry's
        ' employee is found again by ID, selected and expanded.
        ShowList()

        For i As Integer = 0 To tv.Nodes.Count - 1

          Dim nodeEmp As MyNodeEmpName

          nodeEmp = CType(tv.Nodes(i), MyNodeEmpName)

          If nodeEmp.EmployeeTreeID = empNodeRemove.EmployeeTreeID Then

            nodeEmp.Select()
            nodeEmp.Expand()
            Exit For

          End If

        Next

        empNodeRemove = Nothing
        LogNodeRemove = Nothing

      End If

    End If

  End Sub

#End Region

  ''' <summary>
  ''' Any picker change acts like pressing Update List, committing both pickers to FromDate and
  ''' ToDate.
  ''' </summary>
  Private Sub dtFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
    btnSearch.PerformClick()
  End Sub

  Private Sub dtTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTo.ValueChanged
    btnSearch.PerformClick()
  End Sub

#Region "Other log"

  Private Sub btnOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOther.Click

    btnMy.Pushed = False
    btnSub.Pushed = False
    btnOther.Pushed = True
    btnALL.Pushed = False
    ShowListLog()

  End Sub

  Private Sub btnALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALL.Click

    btnMy.Pushed = False
    btnSub.Pushed = False
    btnOther.Pushed = False
    btnALL.Pushed = True

    ShowListLog()

  End Sub

#End Region

  ''' <summary>
  ''' Collapse and expand act only on the tree, so both do nothing in My mode; each root node is
  ''' passed with a starting value of 0.
  ''' </summary>
  Private Sub CollapseToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollapseToolStripButton.Click
    If btnMy.Pushed = False Then

      For Each node As AltaVim.WinForms.NodeBase In tv.Nodes
        CollapseNodeAltaVim(node, 0)
      Next
    End If

  End Sub

  Private Sub ExpandToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandToolStripButton.Click
    If btnMy.Pushed = False Then

      For Each node As AltaVim.WinForms.NodeBase In tv.Nodes
        ExpandNodeAltaVim(node, 0)
      Next
    End If

  End Sub

  ''' <summary>
  ''' A repaint after resizing makes the tree redraw at its new size.
  ''' </summary>
  Private Sub FrmLogByEmployee3_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
    If tv.Visible = True Then
      tv.Invalidate()
    End If
  End Sub

End Class
