Imports AltaVim.WinForms

''' <summary>
''' Builds a tree of appraisals whose top level depends on the user's role and on which filter
''' button is pushed, and sends toolbar and context-menu commands for the selected node to shared
''' dialogs and helpers. LoadForm runs on Load and again whenever the application raises its
''' date-format or refresh events, and it chooses between ShowList and ShowListForAdmin. ShowList
''' clears the tree and adds employee nodes. Each employee gets SELF, PEER and MANAGER group nodes
''' from DisplayListAppraisalPerEmployee, or, in the "other" view, a flat list of the user's own
''' reviews from DisplayListAppraisalFor. Command handlers read tv.SelectedNode and act on appraisal
''' leaves (MyAppraisalNodeList) or on employee and group nodes (MyNodeEmpName).
''' </summary>
Public Class FrmAppraisalByEmployee4
    ''' <summary>
    ''' Guards the one-time setup in LoadForm. LoadForm is entered again through ChangeFormatDate,
    ''' and without this flag each pass would add the application event handlers again, so one
    ''' refresh event would rebuild the tree several times.
    ''' </summary>
    Private isFirstTime As Boolean = True
    ''' <summary>
    ''' Shared message shown by every command handler when no usable node is selected.
    ''' </summary>
    Private sMsgNotTrs As String = "Please select Employee and transaction."
    ''' <summary>
    ''' Has the parameterless shape that the ChangeFormatDate and RefreshList application events
    ''' need, and reruns the whole load so the tree is rebuilt with the current date format and
    ''' data.
    ''' </summary>
    Private Sub ChangeFormatDate()
        LoadForm(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Chooses the list by role. A manager always gets ShowList, even if also an admin. A user who
    ''' is neither admin nor manager gets the staff button hidden and may lose the View Document
    ''' button. Everyone else is an admin without manager rights and gets ShowListForAdmin.
    ''' </summary>
    Private Sub LoadForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If isFirstTime Then
            With FrmImage.ImageListMenu
                Me.NewAppraisal.Image = .Images(0)
                Me.EditAppraisal.Image = .Images(1)
                Me.RemoveAppraisal.Image = .Images(2)
            End With

            ' Both application events rebuild this list, and AddNewAppraisal switches to the view
            ' that holds the employee who was just appraised.
            AddHandler My.Application.ChangeFormatDate, AddressOf ChangeFormatDate
            AddHandler My.Application.RefreshList, AddressOf ChangeFormatDate
            AddHandler My.Application.AddNewAppraisal, AddressOf DisplayAppraisal

        End If
        ' Set after the block so that the registration above happens only on the first call.
        isFirstTime = False


        If GlobalVariable.oUser.isManager Then
            Me.ShowList()
        ElseIf Not GlobalVariable.oUser.isAdmin Then
            Dim recConfig As CompPerformanceReview.Configuration.ConfigurationRecord
            recConfig = GlobalVariable.oConfig.Configuration
            ' Only the toolbar button is hidden; the View Document items in the context menus stay
            ' available.
            If recConfig.IsViewFormResult = False Then
                Me.ViewDocument.Visible = False
            End If
            Me.btnSub.Visible = False
            ' Moves "Appraisals For Other" into the slot of the hidden staff button so the button
            ' row has no gap.
            Me.btnOther.Location = btnSub.Location

            Me.ShowList()
        Else
            Me.ShowListForAdmin()

        End If
    End Sub
    ''' <summary>
    ''' Runs when a new appraisal is added. PerformClick raises the button's click handler, which
    ''' pushes that button and rebuilds the tree. For example, an appraisal for the user's own id
    ''' selects My, one for a person the user manages selects Staff, and any other selects Other.
    ''' </summary>
    Private Sub DisplayAppraisal(ByVal EmpTreeID As Long, ByVal ReviewID As Long)

        If EmpTreeID = GlobalVariable.oUser.empTreeID Then
            Me.btnMy.PerformClick()
        ElseIf GlobalVariable.oEmp.isManager(GlobalVariable.oUser.empTreeID, EmpTreeID) Then
            Me.btnSub.PerformClick()
        Else
            Me.btnOther.PerformClick()
        End If
    End Sub
    Private Sub ShowListForAdmin()
        'Hanya user admin yang menggunakan ini

        Cursor = Cursors.WaitCursor
        ' Filled by GetEmployeeList with one row per employee; each row's EmployeeTreeID is then
        ' looked up again for the name fields.
        Dim dt As New DataTable
        GlobalVariable.oEmp.GetEmployeeList(-1, dt, 1)
        ' Turns the filter row into a fixed label. btnMy is disabled and retitled, and the other
        ' filter buttons are hidden and unpushed, so no filter can be chosen in this view.
        btnSub.Visible = False
        btnMy.Enabled = False
        btnMy.Pushed = False
        btnMy.Text = "ALL EMPLOYEE"
        btnOther.Visible = False
        btnSub.Pushed = False
        btnOther.Pushed = False
        tv.Nodes.Clear()

        Dim nodeName As MyNodeEmpName
        ' Header row, added first so it stays at the top of the tree.
        nodeName = New MyNodeEmpName("       Reviewer Name", -1, 1, False, "APR1")
        nodeName.BackColor = GlobalVariable.ColorGrid2
        nodeName.TextForeColor = Color.Black
        tv.Nodes.Add(nodeName)

        For Each r As DataRow In dt.Rows
            Dim oEmp As New CompPerformanceReview.Employee.RecEmpTree
            Dim rtn As Boolean
            ' A row is skipped without a message when GetEmployeeTreeData returns False.
            rtn = GlobalVariable.oEmp.GetEmployeeTreeData(r.Item("EmployeeTreeID"), oEmp)
            If rtn Then
                nodeName = New MyNodeEmpName(oEmp.LastName.Trim & ", " & oEmp.FirstName, oEmp.EmployeeTreeId, False, "APR")
                nodeName.TextFont = New Font("Calibri", 10, FontStyle.Bold, GraphicsUnit.Point)
                nodeName.BackColor = GlobalVariable.ColorGrid1
                nodeName.Image = FrmImage.ImageListEmployee.Images(1)
                tv.Nodes.Add(nodeName)
                ' "ADMIN" has no special meaning in DisplayListAppraisalEmployeePerCategory, so
                ' peer names follow only the isShowPeerName setting.
                DisplayListAppraisalPerEmployee(oEmp.EmployeeTreeId, nodeName, "ADMIN")

            End If
        Next

        Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Public because it is also the refresh path after a delete. An admin who is not a manager is
    ''' redirected here as well, so callers need not check the role first.
    ''' </summary>
    Public Sub ShowList()
        Cursor = Cursors.WaitCursor
        If GlobalVariable.oUser.isAdmin And Not GlobalVariable.oUser.isManager Then
            ShowListForAdmin()
            Exit Sub
        End If
        Dim nodeName As MyNodeEmpName
        ' Replaces the theme object set up in the designer with a new one on each rebuild; only
        ' the border colour is set on the new object.
        Dim btree As New AltaVim.WinForms.Themes.DefaultTreeViewTheme()
        btree.BorderColor = Color.FromArgb(191, 219, 255)
        tv.Theme = btree

        ' Clearing, repainting and pumping messages shows the empty tree before the slower
        ' database work begins. Resetting SelectedNode stops commands from acting on a node from
        ' the previous list.
        tv.Nodes.Clear()
        tv.Refresh()
        My.Application.DoEvents()
        tv.SelectedNode = Nothing

        nodeName = New MyNodeEmpName("       Employee Name", -1, 1, False, "APR1")
        nodeName.BackColor = GlobalVariable.ColorGrid2
        nodeName.TextForeColor = Color.Black
        tv.Nodes.Add(nodeName)
        ' PushButton keeps at most one filter pushed, and the designer starts with btnMy pushed,
        ' so the first load shows the user's own appraisals. The final Else branch handles the All
        ' button, or no button pushed.
        If Me.btnMy.Pushed Then
            ' With no parent node, the three group nodes go straight to the root under the header,
            ' without an employee row.
            DisplayListAppraisalPerEmployee(GlobalVariable.oUser.empTreeID, Nothing, "MY")
        ElseIf Me.btnSub.Pushed Then
            Dim sArray As String
            ' The result is treated as employee ids joined by comma and space. For example, "12,
            ' 15" splits into "12" and "15". An empty or blank string adds no staff rows.
            sArray = GlobalFunctions.GetListEmployee(GlobalVariable.oUser.empTreeID)

            If sArray.Trim <> "" Then
                Dim sn() As String

                sn = Split(sArray, ", ")
                For i As Integer = 0 To sn.Length - 1
                    Dim oEmp As New CompPerformanceReview.Employee.RecEmpTree
                    Dim rtn As Boolean
                    rtn = GlobalVariable.oEmp.GetEmployeeTreeData(Convert.ToInt32(sn(i)), oEmp)
                    If rtn Then
                        nodeName = New MyNodeEmpName(oEmp.LastName.Trim & ", " & oEmp.FirstName, oEmp.EmployeeTreeId, False, "APR")
                        nodeName.TextFont = New Font("Calibri", 10, FontStyle.Bold, GraphicsUnit.Point)
                        nodeName.BackColor = GlobalVariable.ColorGrid1
                        nodeName.Image = FrmImage.ImageListEmployee.Images(1)
                        tv.Nodes.Add(nodeName)
                        DisplayListAppraisalPerEmployee(oEmp.EmployeeTreeId, nodeName, "SUB")
                    End If
                Next
            End If
        ElseIf Me.btnOther.Pushed Then
            Dim rowEmp() As DataRow
            Dim dtEmp As DataTable = Nothing

            Dim sArray As String = GlobalFunctions.GetListEmployee(GlobalVariable.oUser.empTreeID)
            ' dtEmp is passed in as Nothing and must come back filled, because Select on the next
            ' line is called on it.
            GlobalVariable.oDoc.GetDistinctReviewee(GlobalVariable.oUser.empTreeID, dtEmp, sArray)

            ' Removes the user's own row, so only other people appear in this view.
            rowEmp = dtEmp.Select("employeetreeID <> " & GlobalVariable.oUser.empTreeID)
            For Each r As DataRow In rowEmp
                Dim oEmp As New CompPerformanceReview.Employee.RecEmpTree
                Dim rtn As Boolean
                rtn = GlobalVariable.oEmp.GetEmployeeTreeData(r.Item("EmployeeTreeID"), oEmp)
                If rtn Then
                    ' These nodes are named "OTHER" and list only the reviews this user wrote,
                    ' with no self, peer or manager grouping.
                    nodeName = New MyNodeEmpName(oEmp.LastName.Trim & ", " & oEmp.FirstName, oEmp.EmployeeTreeId, True, "APR1")
                    nodeName.TextFont = New Font("Calibri", 10, FontStyle.Bold, GraphicsUnit.Point)
                    nodeName.BackColor = GlobalVariable.ColorGrid1
                    nodeName.Image = FrmImage.ImageListEmployee.Images(1)
                    nodeName.Name = "OTHER"
                    tv.Nodes.Add(nodeName)
                    DisplayListAppraisalFor(r.Item("EmployeeTreeID"), nodeName, "OTHER")
                End If
            Next

        Else
            ' All view: the user's own node, then the user's staff, then the other people this
            ' user has reviewed. This is the same content as the three single views, built one
            ' after another in one tree.
            Dim nodeName1 As MyNodeEmpName
            nodeName1 = New MyNodeEmpName(GlobalVariable.oUser.UserName, GlobalVariable.oUser.empTreeID, False, "APR1")
            nodeName1.TextFont = New Font("Calibri", 10, FontStyle.Bold, GraphicsUnit.Point)
            nodeName1.BackColor = GlobalVariable.ColorGrid1
            nodeName1.Image = FrmImage.ImageListEmployee.Images(1)
            tv.Nodes.Add(nodeName1)
            DisplayListAppraisalPerEmployee(GlobalVariable.oUser.empTreeID, nodeName1, "MY")

            Dim sArray As String
            sArray = GlobalFunctions.GetListEmployee(GlobalVariable.oUser.empTreeID)

            If sArray.Trim <> "" Then

                Dim sn() As String

                sn = Split(sArray, ", ")
                For i As Integer = 0 To sn.Length - 1
                    Dim oEmp As New CompPerformanceReview.Employee.RecEmpTree
                    Dim rtn As Boolean
                    rtn = GlobalVariable.oEmp.GetEmployeeTreeData(Convert.ToInt32(sn(i)), oEmp)
                    If rtn Then
                        nodeName = New MyNodeEmpName(oEmp.LastName.Trim & ", " & oEmp.FirstName, oEmp.EmployeeTreeId, False, "APR")
                        nodeName.TextFont = New Font("Calibri", 10, FontStyle.Bold, GraphicsUnit.Point)
                        nodeName.BackColor = GlobalVariable.ColorGrid1
                        nodeName.Image = FrmImage.ImageListEmployee.Images(1)
                        tv.Nodes.Add(nodeName)
                        DisplayListAppraisalPerEmployee(oEmp.EmployeeTreeId, nodeName, "SUB")
                    End If
                Next

            End If

            ' Reuses sArray, the staff list built above, in the same way as the Other branch.
            Dim dtEmp As DataTable = Nothing
            Dim rowEmp() As DataRow
            GlobalVariable.oDoc.GetDistinctReviewee(GlobalVariable.oUser.empTreeID, dtEmp, sArray)
            rowEmp = dtEmp.Select("employeetreeID <> " & GlobalVariable.oUser.empTreeID)
            For Each r As DataRow In rowEmp
                Dim oEmp As New CompPerformanceReview.Employee.RecEmpTree
                Dim rtn As Boolean
                rtn = GlobalVariable.oEmp.GetEmployeeTreeData(r.Item("EmployeeTreeID"), oEmp)
                If rtn Then
                    nodeName = New MyNodeEmpName(oEmp.LastName.Trim & ", " & oEmp.FirstName, oEmp.EmployeeTreeId, True, "APR1")
                    nodeName.TextFont = New Font("Calibri", 10, FontStyle.Bold, GraphicsUnit.Point)
                    nodeName.BackColor = GlobalVariable.ColorGrid1
                    nodeName.Image = FrmImage.ImageListEmployee.Images(1)
                    nodeName.Name = "OTHER"
                    tv.Nodes.Add(nodeName)
                    DisplayListAppraisalFor(r.Item("EmployeeTreeID"), nodeName, "OTHER")
                End If
            Next
        End If


        Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Adds one leaf per review of empID that the current user wrote. GetReviewDocList may return
    ''' rows by other reviewers, and the Select keeps only this user's. Nothing is added when the
    ''' call returns False.
    ''' </summary>
    Private Sub DisplayListAppraisalFor(ByVal empID As Long, ByVal pNode As AltaVim.WinForms.NodeBase, ByVal sType As String)
        Dim dt As DataTable = Nothing
        If GlobalVariable.oDoc.GetReviewDocList(empID, GlobalVariable.oUser.empTreeID, dt) Then
            Dim dr() As DataRow
            dr = dt.Select("ReviewerID = " & GlobalVariable.oUser.empTreeID)
            For Each r As DataRow In dr
                Dim nodeC As MyAppraisalNodeList
                ' The label always names the reviewer. GetReviewStatus turns the raw Status value
                ' into what the node shows.
                nodeC = New MyAppraisalNodeList(r.Item("ReviewerID"), "Reviewed by " & r.Item("ReviewerName"), r.Item("ReviewPeriodStartDate"), r.Item("ReviewPeriodEndDate"), GlobalVariable.oConfig.GetReviewStatus(r.Item("Status")))
                nodeC.ReviewID = r.Item("ReviewID")
                nodeC.Seq = r.Item("Seq")
                nodeC.FormatDate = GlobalVariable.gstrFormatDate

                ' If assigning a rating column throws, for example on an empty rating, 0 is
                ' stored. Each of the three ratings is handled on its own.
                Try
                    nodeC.Overall = r.Item("SummarySectionOverallRating")
                Catch ex As Exception
                    nodeC.Overall = 0
                End Try

                Try
                    nodeC.Competency = r.Item("ElementsSectionOverallRating")
                Catch ex As Exception
                    nodeC.Competency = 0
                End Try

                Try
                    nodeC.Goal = r.Item("GoalsSectionOverallRating")
                Catch ex As Exception
                    nodeC.Goal = 0
                End Try
                pNode.Nodes.Add(nodeC)

            Next
        End If

    End Sub
    ''' <summary>
    ''' Adds the leaves of one group: 0 for self, 1 for peer and 2 for manager, matching the calls
    ''' in DisplayListAppraisalPerEmployee. Rows are sorted by REVIEWID, and id counts every row in
    ''' that order. For example, peer reviews with ReviewIDs 40 and 35 become "PEER - 1" (35) and
    ''' "PEER - 2" (40).
    ''' </summary>
    Private Sub DisplayListAppraisalEmployeePerCategory(ByVal dt As DataTable, ByVal Category As Integer, _
        ByVal pNode As AltaVim.WinForms.NodeBase, ByVal stype As String)
        Dim ca() As DataRow
        Dim id As Integer = 0
        ca = dt.Select("CATEGORY = " & Category, "REVIEWID")
        For Each c As DataRow In ca
            id = id + 1
            ' Every branch below replaces this instance.
            Dim nodeC As New MyAppraisalNodeList
            ' In the user's own view, peer reviewers are always hidden behind a number, whatever
            ' isShowPeerName says.
            If (Category = AppraisalCategory.Peer) And (stype = "MY") Then
                nodeC = New MyAppraisalNodeList(c.Item("ReviewerID"), "Reviewed by PEER - " & id, c.Item("ReviewPeriodStartDate"), c.Item("ReviewPeriodEndDate"), GlobalVariable.oConfig.GetReviewStatus(c.Item("Status")))
            ElseIf (Category = AppraisalCategory.Peer) And (Not GlobalVariable.isShowPeerName) Then
                If c.Item("ReviewerID") <> GlobalVariable.oUser.empTreeID Then
                    nodeC = New MyAppraisalNodeList(c.Item("ReviewerID"), "Reviewed by PEER - " & id, c.Item("ReviewPeriodStartDate"), c.Item("ReviewPeriodEndDate"), GlobalVariable.oConfig.GetReviewStatus(c.Item("Status")))
                Else
                    nodeC = New MyAppraisalNodeList(c.Item("ReviewerID"), "Reviewed by " & c.Item("ReviewerName"), c.Item("ReviewPeriodStartDate"), c.Item("ReviewPeriodEndDate"), GlobalVariable.oConfig.GetReviewStatus(c.Item("Status")))
                End If
            Else
                nodeC = New MyAppraisalNodeList(c.Item("ReviewerID"), "Reviewed by " & c.Item("ReviewerName"), c.Item("ReviewPeriodStartDate"), c.Item("ReviewPeriodEndDate"), GlobalVariable.oConfig.GetReviewStatus(c.Item("Status")))
            End If
            ' ReviewID and Seq together identify the review; every edit, delete, view and graph
            ' command reads them from this node.
            nodeC.ReviewID = c.Item("ReviewID")
            nodeC.Seq = c.Item("Seq")
            nodeC.FormatDate = GlobalVariable.gstrFormatDate
            Try
                nodeC.Overall = c.Item("SummarySectionOverallRating")
            Catch ex As Exception
                nodeC.Overall = 0
            End Try

            Try
                nodeC.Competency = c.Item("ElementsSectionOverallRating")
            Catch ex As Exception
                nodeC.Competency = 0
            End Try

            Try
                nodeC.Goal = c.Item("GoalsSectionOverallRating")
            Catch ex As Exception
                nodeC.Goal = 0
            End Try
            pNode.Nodes.Add(nodeC)

        Next
    End Sub
    ''' <summary>
    ''' Runs one query per employee and always adds all three group nodes, even empty ones. The
    ''' group nodes get distinct names that tv_AfterExpand compares to collapse siblings.
    ''' </summary>
    Private Sub DisplayListAppraisalPerEmployee(ByVal empID As Long, ByVal pNode As AltaVim.WinForms.NodeBase, ByVal sTYpe As String)

        Dim dtReview As DataTable = Nothing
        Dim nodeName As MyNodeEmpName

        ' empID is a Long, so only a number is joined into the SQL text.
        dtReview = GlobalVariable.oDoc.DataBase.GetDataTable("select * from ReviewInfo where employeeTreeID = " & empID)

        nodeName = New MyNodeEmpName("SELF REVIEW", -1, True, "APR1")
        nodeName.Name = "SELF REVIEW"
        ' Set here so that New Appraisal, Add Log Event and Add New Goal on a group node target
        ' this employee rather than falling back to the current user.
        nodeName.EmployeeTreeID = empID

        nodeName.BackColor = Color.LightBlue
        ' A Nothing parent puts the group at the root, as in the My view.
        If pNode Is Nothing Then
            tv.Nodes.Add(nodeName)
        Else
            pNode.Nodes.Add(nodeName)
        End If
        DisplayListAppraisalEmployeePerCategory(dtReview, 0, nodeName, sTYpe)

        nodeName = New MyNodeEmpName("REVIEWED BY PEER", -1, True, "APR1")
        nodeName.Name = "PEER REVIEW"
        nodeName.EmployeeTreeID = empID
        nodeName.BackColor = Color.LightBlue
        If pNode Is Nothing Then
            tv.Nodes.Add(nodeName)
        Else
            pNode.Nodes.Add(nodeName)
        End If
        DisplayListAppraisalEmployeePerCategory(dtReview, 1, nodeName, sTYpe)

        nodeName = New MyNodeEmpName("REVIEWED BY MANAGER", -1, True, "APR1")
        nodeName.Name = "MANAGER REVIEW"
        nodeName.EmployeeTreeID = empID
        nodeName.BackColor = Color.LightBlue
        If pNode Is Nothing Then
            tv.Nodes.Add(nodeName)
        Else
            pNode.Nodes.Add(nodeName)
        End If
        DisplayListAppraisalEmployeePerCategory(dtReview, 2, nodeName, sTYpe)


    End Sub
    ''' <summary>
    ''' Gives the four filter buttons radio behaviour: 1 My, 2 Staff, 3 Other, 4 All. Any other
    ''' value unpushes all four, which ShowList handles like All.
    ''' </summary>
    Private Sub PushButton(ByVal iBtn As Integer)

        btnMy.Pushed = IIf(iBtn = 1, True, False)
        btnSub.Pushed = IIf(iBtn = 2, True, False)
        btnOther.Pushed = IIf(iBtn = 3, True, False)
        btnALL.Pushed = IIf(iBtn = 4, True, False)
    End Sub

    ''' <summary>
    ''' The button must be pushed before ShowList, because ShowList chooses the view by reading the
    ''' Pushed flags.
    ''' </summary>
    Private Sub btnMy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMy.Click
        PushButton(1)
        ShowList()
    End Sub

    Private Sub btnSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSub.Click
        PushButton(2)
        ShowList()
    End Sub

    ''' <summary>
    ''' Moves the selection to the collapsed node's parent so a hidden child does not stay selected.
    ''' For a root node, Parent is Nothing and is assigned as it is.
    ''' </summary>
    Private Sub tv_AfterCollapse(ByVal sender As Object, ByVal e As TreeEventArgs) Handles tv.AfterCollapse
        tv.SelectedNode = e.Node.Parent
    End Sub

    ''' <summary>
    ''' Accordion behaviour: expanding a node collapses its siblings whose Name differs. For
    ''' example, expanding PEER REVIEW collapses SELF REVIEW and MANAGER REVIEW. Employee nodes all
    ''' named "OTHER" do not collapse one another. At the root this happens only in the My view,
    ''' where the group nodes sit at the top level.
    ''' </summary>
    Private Sub tv_AfterExpand(ByVal sender As Object, ByVal e As TreeEventArgs) Handles tv.AfterExpand
        Dim i As Integer
        If e.Node.Parent Is Nothing = False Then
            For i = 0 To e.Node.Parent.Nodes.Count - 1
                If e.Node.Name <> e.Node.Parent.Nodes(i).Name Then
                    e.Node.Parent.Nodes(i).Collapse()
                End If
            Next
        Else    'if e.node.parent just for employee name
            If btnMy.Pushed Then

                For i = 0 To tv.Nodes.Count - 1
                    If e.Node.Name <> tv.Nodes(i).Name Then
                        tv.Nodes(i).Collapse()
                    End If
                Next
            End If
        End If
        ' Selecting the expanded node makes the toolbar commands act on it.
        e.Node.Select()
    End Sub

    ''' <summary>
    ''' Double-click opens the document in EDIT mode, by the same path as the Edit Document button.
    ''' </summary>
    Private Sub tv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tv.DoubleClick
        EditDocument_Click(Nothing, Nothing)
    End Sub

    Private Sub NewAppraisal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewAppraisal.Click
        ' Only the user id "ADMIN", in any letter case, is blocked here; other admin accounts
        ' continue.
        If GlobalVariable.oUser.UserID.ToUpper = "ADMIN" Then
            MsgBox(GlobalVariable.MsgAdminCannotExecuteFunction, CType(GlobalVariable.pMsgInfo, MsgBoxStyle), GlobalVariable.MsgBoxTitle)

            Exit Sub
        End If

        Dim newForm As FrmSearchEmployee
        Dim EmpID As Integer
        newForm = New FrmSearchEmployee
        newForm.isDisplayAll = True
        newForm.Text = "Search employee who will be reviewed"
        ' Any result other than OK, including closing the dialog, cancels without creating
        ' anything.
        If newForm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
            newForm = Nothing
            Exit Sub
        End If
        EmpID = newForm.EmployeeTreeID

        GlobalFunctions.ShowNewAppraisal(EmpID, Me)
    End Sub

    ''' <summary>
    ''' Shared by the toolbar button and both context menus. An employee or group node is expanded
    ''' so its appraisals become visible, and the user is asked to pick one.
    ''' </summary>
    Private Sub EditAppraisal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditAppraisal.Click, EditAppraisalToolStripMenuItem.Click, _
    ToolStripMenuItem3.Click
        If tv.SelectedNode Is Nothing Then
            MsgBox(sMsgNotTrs, CType(GlobalVariable.pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If



        If TypeOf (tv.SelectedNode) Is MyNodeEmpName Then

            tv.SelectedNode.Expand()
            MsgBox(sMsgNotTrs, CType(GlobalVariable.pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        If TypeOf (tv.SelectedNode) Is MyAppraisalNodeList Then

            Dim sMode As String = "VIEW"
            Dim sReviewerName As String = ""
            Dim nodeC As MyAppraisalNodeList
            Try
                ' The TypeOf check above ensures this narrowing conversion succeeds; the Try only
                ' reports an unexpected failure.
                nodeC = tv.SelectedNode
            Catch ex As Exception
                MsgBox("Fail to access current node." & vbNewLine & ex.Message)
                Exit Sub
            End Try
            GlobalFunctions.EditingAppraisal(nodeC.ReviewID, nodeC.Seq)
        End If

    End Sub

    ''' <summary>
    ''' Deleting is allowed only in the Staff and My views; Other and All refuse it. The selected
    ''' leaf's ReviewID and Seq are passed to DeleteDocReview, and the whole tree is rebuilt
    ''' afterwards.
    ''' </summary>
    Private Sub RemoveAppraisal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAppraisal.Click, DeleteReviewToolStripMenuItem1.Click, DeleteAppraisalToolStripMenuItem.Click
        If tv.SelectedNode Is Nothing Then
            MsgBox(sMsgNotTrs, CType(GlobalVariable.pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        If Not TypeOf (tv.SelectedNode) Is MyAppraisalNodeList Then
            MsgBox(sMsgNotTrs, CType(GlobalVariable.pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        Dim nodeR As MyNodeEmpName
        Dim nodeC As MyAppraisalNodeList
        nodeC = tv.SelectedNode
        Dim sEmpName, sMsg As String
        If Me.btnSub.Pushed Then
            ' In the Staff view the tree is employee → group → appraisal, so the grandparent of
            ' the leaf is the employee node whose name goes into the prompt.
            nodeR = tv.SelectedNode.Parent.Parent
            sEmpName = nodeR.EmployeeFullName
        ElseIf Me.btnMy.Pushed Then
            ' In the My view the groups sit at the root, with no employee node above them, so the
            ' user's own name is used.
            sEmpName = GlobalVariable.oUser.UserName
        Else
            MsgBox("You can not delete this review.", CType(GlobalVariable.pMsgInfo, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        sMsg = "Do you want delete this review for " & sEmpName & "? " & vbNewLine & _
            "It will delete other review that related with this review."
        ' The prompt warns that related reviews are deleted too; answering No leaves everything
        ' unchanged.
        If MsgBox(sMsg, CType(GlobalVariable.pMsgYesNo, MsgBoxStyle), GlobalVariable.MsgBoxTitle) = MsgBoxResult.No Then Exit Sub

        If Not GlobalVariable.oDoc.DeleteDocReview(nodeC.ReviewID, nodeC.Seq) Then

            MsgBox("Fail to delete review." & vbNewLine & GlobalVariable.oDoc.ErrMsg, CType(GlobalVariable.pMsgInfo, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
        End If
        ' The rebuild runs whether or not the delete succeeded.
        ShowList()
    End Sub

    ''' <summary>
    ''' Every "View Document" entry point opens the document in read-only VIEW mode; only the edit
    ''' paths pass "EDIT".
    ''' </summary>
    Private Sub Document(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocumentToolStripMenuItem.Click, ViewDocumentToolStripMenuItem.Click, ViewReviewToolStripMenuItem1.Click, ViewDocument.Click
        ShowEditDocument("VIEW")
    End Sub
    ''' <summary>
    ''' Opens the selected appraisal's document in sMode. Any node other than an appraisal leaf gets
    ''' the selection message.
    ''' </summary>
    Private Sub ShowEditDocument(ByVal sMode As String)
        If tv.SelectedNode Is Nothing Then
            MsgBox(sMsgNotTrs, CType(GlobalVariable.pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        If (tv.Nodes.Count = 0) Then
            MsgBox(sMsgNotTrs, CType(GlobalVariable.pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        If TypeOf (tv.SelectedNode) Is MyAppraisalNodeList Then

            Dim nodeC As MyAppraisalNodeList
            nodeC = tv.SelectedNode
            GlobalFunctions.EditDocAppraisal(nodeC.ReviewID, nodeC.Seq, sMode)
        Else
            MsgBox(sMsgNotTrs, CType(GlobalVariable.pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
    End Sub

    Private Sub btnOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOther.Click
        PushButton(3)
        ShowList()
    End Sub

    ''' <summary>
    ''' Opens FrmReviewResultGraph for the selected appraisal as a modal dialog; the constructor
    ''' takes "SUM" or "GRAPH". Errors from setting its properties or from the dialog are shown as a
    ''' message instead of reaching the caller.
    ''' </summary>
    Private Sub ShoSumGraph(ByVal sType As String)
        If tv.SelectedNode Is Nothing Then
            MsgBox(sMsgNotTrs, CType(GlobalVariable.pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        If Not TypeOf (tv.SelectedNode) Is MyAppraisalNodeList Then
            MsgBox(sMsgNotTrs, CType(GlobalVariable.pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        Dim nodeC As MyAppraisalNodeList
        nodeC = tv.SelectedNode
        Dim newform As New FrmReviewResultGraph(sType)
        Try
            newform.ReviewID = nodeC.ReviewID
            newform.Seq = nodeC.Seq
            newform.ShowDialog(Me)

        Catch ex As Exception
            MsgBox(ex.Message, CType(GlobalVariable.pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
        Finally
            newform = Nothing
        End Try
    End Sub
    Private Sub Summary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Summary.Click, SummaryToolStripMenuItem.Click
        ShoSumGraph("SUM")

    End Sub

    Private Sub Graph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Graph.Click, GraphToolStripMenuItem.Click
        ShoSumGraph("GRAPH")


    End Sub

    ''' <summary>
    ''' Reached from the menu shown for employee and group nodes. An id of -1, as on the header row,
    ''' falls back to the current user; any other node targets its own employee.
    ''' </summary>
    Private Sub NewAppraisalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewAppraisalToolStripMenuItem.Click
        Dim nodeClicked As MyNodeEmpName = tv.SelectedNode
        GlobalFunctions.ShowNewAppraisal(IIf(nodeClicked.EmployeeTreeID = -1, GlobalVariable.oUser.empTreeID, nodeClicked.EmployeeTreeID), Me)
    End Sub

    ''' <summary>
    ''' Clears the application's action menu items on every click, then on a right-click picks the
    ''' menu by the type of the selected node: new, log or goal for an employee or group node, and
    ''' the appraisal menu for a leaf.
    ''' </summary>
    Private Sub tv_ObjectClick(ByVal sender As Object, ByVal e As AltaVim.WinForms.ObjectClickEventArgs) Handles tv.ObjectClick
        ' Converts the tree-relative mouse position to screen coordinates, which
        ' ContextMenuStrip.Show expects.
        Dim Screenlocation As Point = tv.PointToScreen(e.MouseArgs.Location)
        My.Application.Raise_ClearActionMenuItem()
        If TypeOf (tv.SelectedNode) Is MyNodeEmpName Then
            If e.MouseArgs.Button = Windows.Forms.MouseButtons.Right Then
                cmsNewAppraisal.Show(Screenlocation)
            End If
        ElseIf TypeOf (tv.SelectedNode) Is MyAppraisalNodeList Then
            If e.MouseArgs.Button = Windows.Forms.MouseButtons.Right Then
                cmsAppraisalMenu.Show(Screenlocation)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Opens the log entry form in NEW mode; LogID -1 goes with that mode. Errors are shown as a
    ''' message.
    ''' </summary>
    Private Sub ShowNewLog(ByVal empTreeID As Integer)
        Dim newForm As New FrmLogEntry
        Try
            newForm.EmployeeTreeID = empTreeID
            newForm.sMode = "NEW"
            newForm.LogID = -1
            newForm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox(ex.Message, CType(GlobalVariable.pMsgInfo, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
        Finally
            newForm = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as ShowNewLog, for goals, with GoalID -1 in NEW mode.
    ''' </summary>
    Private Sub ShowNewGoal(ByVal empTreeID As Integer)
        Dim newForm As New FrmGoalEntry
        Try
            newForm.EmployeeTreeID = empTreeID
            newForm.sMode = "NEW"
            newForm.GoalID = -1
            newForm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox(ex.Message, CType(GlobalVariable.pMsgInfo, MsgBoxStyle), GlobalVariable.MsgBoxTitle)
        Finally
            newForm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same fallback as New Appraisal, with the test reversed: an id of -1 means the current user.
    ''' </summary>
    Private Sub AddLogEventToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddLogEventToolStripMenuItem.Click
        Dim nodeClicked As MyNodeEmpName = tv.SelectedNode
        ShowNewLog(IIf(nodeClicked.EmployeeTreeID <> -1, nodeClicked.EmployeeTreeID, GlobalVariable.oUser.empTreeID))
    End Sub

    Private Sub AddNewGoalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewGoalToolStripMenuItem.Click
        Dim nodeClicked As MyNodeEmpName = tv.SelectedNode
        ShowNewGoal(IIf(nodeClicked.EmployeeTreeID <> -1, nodeClicked.EmployeeTreeID, GlobalVariable.oUser.empTreeID))
    End Sub

    Private Sub EditDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditDocument.Click, EditDocumentToolStripMenuItem.Click
        ShowEditDocument("EDIT")
    End Sub

    ''' <summary>
    ''' The appraisal-menu graph items pass 0, 1 or 2 to ShowGraph, for Summary, Competency and
    ''' Factor. Unlike the toolbar commands, they return without a message when no appraisal is
    ''' selected.
    ''' </summary>
    Private Sub SummaryGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryGraphToolStripMenuItem.Click
        If tv.SelectedNode Is Nothing Then Exit Sub
        If Not TypeOf (tv.SelectedNode) Is MyAppraisalNodeList Then Exit Sub
        Dim nodeC As MyAppraisalNodeList
        nodeC = tv.SelectedNode

        GlobalFunctions.ShowGraph(0, nodeC.ReviewID, nodeC.Seq)
    End Sub

    Private Sub CompetencyGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompetencyGraphToolStripMenuItem.Click
        If tv.SelectedNode Is Nothing Then Exit Sub
        If Not TypeOf (tv.SelectedNode) Is MyAppraisalNodeList Then Exit Sub
        Dim nodeC As MyAppraisalNodeList
        nodeC = tv.SelectedNode

        GlobalFunctions.ShowGraph(1, nodeC.ReviewID, nodeC.Seq)
    End Sub

    Private Sub FactorGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactorGraphToolStripMenuItem.Click
        If tv.SelectedNode Is Nothing Then Exit Sub
        If Not TypeOf (tv.SelectedNode) Is MyAppraisalNodeList Then Exit Sub
        Dim nodeC As MyAppraisalNodeList
        nodeC = tv.SelectedNode

        GlobalFunctions.ShowGraph(2, nodeC.ReviewID, nodeC.Seq)
    End Sub
    ''' <summary>
    ''' The three summary items call ShowXLSSum: Summary and Graph passes True with 1, Summary
    ''' passes False with 1, and Factor Result passes False with 2.
    ''' </summary>
    Private Sub SummaryAndGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryAndGraphToolStripMenuItem.Click
        If tv.SelectedNode Is Nothing Then Exit Sub
        If Not TypeOf (tv.SelectedNode) Is MyAppraisalNodeList Then Exit Sub
        Dim nodeC As MyAppraisalNodeList
        nodeC = tv.SelectedNode

        GlobalFunctions.ShowXLSSum(nodeC.ReviewID, nodeC.Seq, True, 1)
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If tv.SelectedNode Is Nothing Then Exit Sub
        If Not TypeOf (tv.SelectedNode) Is MyAppraisalNodeList Then Exit Sub
        Dim nodeC As MyAppraisalNodeList
        nodeC = tv.SelectedNode

        GlobalFunctions.ShowXLSSum(nodeC.ReviewID, nodeC.Seq, False, 1)
    End Sub
    Private Sub FactorResultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactorResultToolStripMenuItem.Click
        If tv.SelectedNode Is Nothing Then Exit Sub
        If Not TypeOf (tv.SelectedNode) Is MyAppraisalNodeList Then Exit Sub
        Dim nodeC As MyAppraisalNodeList
        nodeC = tv.SelectedNode

        GlobalFunctions.ShowXLSSum(nodeC.ReviewID, nodeC.Seq, False, 2)
    End Sub

    ''' <summary>
    ''' Pushes the All button; ShowList then reaches its final branch, the combined own, staff and
    ''' other list.
    ''' </summary>
    Private Sub btnALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALL.Click
        PushButton(4)
        ShowList()
    End Sub

    ''' <summary>
    ''' Collapses each root node and its subtree through the shared helper; DoEvents lets the tree
    ''' repaint at once.
    ''' </summary>
    Private Sub CollapseToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollapseToolStripButton.Click
        For Each nd As AltaVim.WinForms.NodeBase In tv.Nodes
            GlobalFunctions.CollapseNodeAltaVim(nd, 0)
        Next
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Expands each root node through the shared helper, starting at level 0 as the collapse does.
    ''' </summary>
    Private Sub ExpandToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandToolStripButton.Click
        For Each nd As AltaVim.WinForms.NodeBase In tv.Nodes
            GlobalFunctions.ExpandNodeAltaVim(nd, 0)
        Next
    End Sub

    Private Sub FrmAppraisalByEmployee4_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        System.Diagnostics.Debug.WriteLine("Resized END in Appraisal List")
    End Sub

    Private Sub FrmAppraisalByEmployee4_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler My.Application.ChangeFormatDate, AddressOf ChangeFormatDate
        RemoveHandler My.Application.RefreshList, AddressOf ChangeFormatDate
        RemoveHandler My.Application.AddNewAppraisal, AddressOf DisplayAppraisal
    End Sub
End Class
