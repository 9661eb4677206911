Imports CompPerformanceReview.Employee
Imports CompPerformanceReview.EmpLog
Imports CompPerformanceReview.EmpGoal
Imports CompPerformanceReview.EmpDoc
Imports Crownwood.DotNetMagic.Docking
Imports Crownwood.DotNetMagic.Controls
Imports System.Drawing.Color


Partial Public Class FrmEmployeeList
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm


    ''' <summary>
    ''' Shows the staff tree in a DotNetMagic tree control and keeps it in step with the data layer
    ''' after edits. ShowEmployeeList clears and rebuilds the whole tree: it loads every tree row
    ''' once, then DisplayTreeEmployee walks it recursively from the root, and AddChildNodeLogEvent
    ''' hangs Log, Goals, Appraisal and Final Appraisal branches under each employee.
    ''' DisplayEmployee and DisplayLog patch a single node after an add or edit, and fall back to a
    ''' full rebuild when the node they need can't be found. Node.Key marks the node type: "0"
    ''' group, "1" employee, "3" goal, "4" log entry, "5" appraisal. Header nodes get no Key, and
    ''' right-click menus are chosen by these keys.
    ''' </summary>
    Private Sub DisplayEmployee(ByVal EmpTreeID As Long)
        Dim nodNew As New Node

        Dim RecEmpTree As New RecEmpTree
        If FindEmpNode(EmpTreeID, tvEmp.Nodes(0)) = True Then
            ' The found node is read from SelectedNode, so this branch relies on the find call
            ' leaving the match selected.
            nodNew = tvEmp.SelectedNode
            oEmp.GetEmployeeTreeData(EmpTreeID, RecEmpTree)
            nodNew.Text = RecEmpTree.LastName.Trim & ", " & RecEmpTree.FirstName
            If RecEmpTree.Deleted = True Then
                nodNew.Text &= " [DELETED]"
                nodNew.ForeColor = Color.Red
            Else
                nodNew.ForeColor = Color.Black
            End If
            ' Old Log/Goals/Appraisal branches are dropped and rebuilt from the database, so
            ' entries added or removed elsewhere show up and none are duplicated.
            nodNew.Nodes.Clear()
            My.Application.DoEvents()
            AddChildNodeLogEvent(nodNew)
            tvEmp.SelectedNode = nodNew
            nodNew.ExpandAll()
            My.Application.DoEvents()
        Else
            ' The employee is not in the tree yet, as after adding one, so it is attached under
            ' its parent group, looked up by PNodeID.
            oEmp.GetEmployeeTreeData(EmpTreeID, RecEmpTree)
            If FindNode(RecEmpTree.PNodeID, tvEmp.Nodes(0)) = True Then
                nodNew.Text = RecEmpTree.LastName.Trim & ", " & RecEmpTree.FirstName
                nodNew.Tag = RecEmpTree.EmployeeTreeId
                nodNew.Key = "1"
                nodNew.Image = FrmImage.ImageListEmployee.Images(1)
                AddChildNodeLogEvent(nodNew)
                ' This adds under SelectedNode, which is the parent group only if FindNode
                ' selected it on success.
                tvEmp.SelectedNode.Nodes.Add(nodNew)
                tvEmp.SelectedNode = nodNew
            Else
                ' If neither the employee nor its parent group is in the tree, the whole tree is
                ' rebuilt.
                ShowEmployeeList()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds or renames one log entry node under an employee. sAction "NEW" adds a node, and any
    ''' other value renames the existing node whose Tag equals LogID.
    ''' </summary>
    Private Sub DisplayLog(ByVal sAction As String, ByVal EmpTreeID As Long, ByVal LogID As Long)
        Dim nodNew As New Node
        Dim sCaption As String = ""

        If FindEmpNode(EmpTreeID, tvEmp.Nodes(0)) = True Then
            Dim recLog As New recLog
            oEmpLog.GetLog(LogID, recLog)
            ' A failed log read leaves an error text, and the tree is then rebuilt.
            If oEmpLog.ErrMessage.Trim <> "" Then
                ShowEmployeeList()
                Exit Sub
            End If

            sCaption = Format(recLog.EventDate, gstrFormatDate) & " - " & recLog.EventTitle
            If sAction = "NEW" Then
                nodNew.Text = sCaption
                nodNew.Tag = LogID
                nodNew.Key = "4"
                ' Nodes(0) is the "Log" header, because AddChildNodeLogEvent always adds it first
                ' under every employee.
                tvEmp.SelectedNode.Nodes(0).Nodes.Add(nodNew)
                tvEmp.SelectedNode = nodNew
            Else
                nodNew = tvEmp.SelectedNode.Nodes(0)
                For i As Integer = 0 To nodNew.Nodes.Count - 1
                    ' The log entry is matched by Tag, which holds the LogEntryID. If no node
                    ' matches, nothing is renamed and the selection stays on the employee.
                    If nodNew.Nodes(i).Tag = LogID Then
                        nodNew.Nodes(i).Text = sCaption
                        tvEmp.SelectedNode = nodNew.Nodes(i)
                    End If
                Next
            End If
        Else
            ShowEmployeeList()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from scratch and discards any expansion and selection state.
    ''' </summary>
    Public Sub ShowEmployeeList()
        tvEmp.Nodes.Clear()
        My.Application.DoEvents()
        Dim aRows() As DataRow
        Dim dt As DataTable = Nothing
        ' IIf turns the status combo into a flag: the first entry passes 1 and any other entry
        ' passes 0. An error is shown only when the call fails and also sets ErrMessage.
        If oEmp.GetEmployeeTree(dt, IIf(cboStsRec.SelectedIndex = 0, 1, 0)) = False Then
            If oEmp.ErrMessage.Trim <> "" Then
                MsgBox("Fail to get employee tree data ...!" & vbCrLf & oEmp.ErrMessage, MsgBoxStyle.Critical, MsgBoxTitle)
                Exit Sub
            End If
        End If
        ' The root group is the row whose pnodeID is 0. If there are several, only the first is
        ' used.
        aRows = dt.Select("pnodeID=0")
        If aRows.Length < 1 Then
            MsgBox("Root Employee tree not found ...!", MsgBoxStyle.Critical, MsgBoxTitle)
            Exit Sub
        End If
        Dim nodEmp As New Node(aRows(0)("GroupName"))
        nodEmp.Key = "0"
        nodEmp.Tag = aRows(0)("EmployeeTreeID")
        tvEmp.Nodes.Add(nodEmp)
        ' Children are found through the root's Tag, so Tag must hold EmployeeTreeID before this
        ' recursive call.
        DisplayTreeEmployee(dt, nodEmp)
        tvEmp.Expand()
        tvEmp.Invalidate()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Adds the direct children of pNode from the preloaded table, then recurses into each group,
    ''' so the whole tree comes from a single GetEmployeeTree call. The filter text is built from
    ''' pNode.Tag, which must be a numeric EmployeeTreeID.
    ''' </summary>
    Private Sub DisplayTreeEmployee(ByVal dt As DataTable, ByVal pNode As Node)

        Dim aRows() As DataRow
        Dim rowChild As DataRow

        Dim nodeGroupNew As Node
        Dim nodeEmployeeNew As Node
        With oConfig.Configuration
            ' EmployeeListOrder 1 lists a group's employees before its subgroups. Any other value
            ' lists subgroups first. In both cases siblings are sorted by NodeOrder.
            If .EmployeeListOrder = 1 Then
                aRows = dt.Select("pnodeID = " & pNode.Tag & " and NodeType='EMPLOYEE'", "NodeOrder asc")
                For Each rowChild In aRows
                    nodeEmployeeNew = New Node(rowChild("LastName").ToString().Trim() & ", " & rowChild("FirstName"))
                    nodeEmployeeNew.Key = "1"
                    nodeEmployeeNew.Tag = rowChild("EmployeeTreeID")
                    nodeEmployeeNew.Image = FrmImage.ImageListEmployee.Images(1)

                    If CBool(rowChild("DELETED")) = True Then
                        nodeEmployeeNew.ForeColor = Color.Red
                        nodeEmployeeNew.Text &= " [DELETED]"
                    End If
                    pNode.Nodes.Add(nodeEmployeeNew)
                    ' Each employee costs separate log, goal and review queries, so large trees
                    ' load more slowly.
                    AddChildNodeLogEvent(nodeEmployeeNew)
                Next

                aRows = dt.Select("pnodeID = " & pNode.Tag & " and NodeType='GROUP'", "NodeOrder asc")
                For Each rowChild In aRows
                    nodeGroupNew = New Node(rowChild("GroupName"))
                    nodeGroupNew.Key = "0"
                    nodeGroupNew.Tag = rowChild("EmployeeTreeID")
                    nodeGroupNew.Image = FrmImage.ImageListEmployee.Images(0)
                    If CBool(rowChild("DELETED")) = True Then
                        nodeGroupNew.ForeColor = Color.Red
                        nodeGroupNew.Text &= " [DELETED]"
                    End If
                    pNode.Nodes.Add(nodeGroupNew)
                    ' Depth-first recursion. The tree data must have no cycles in pnodeID, or this
                    ' never ends.
                    DisplayTreeEmployee(dt, nodeGroupNew)
                Next

            Else
                aRows = dt.Select("pnodeID = " & pNode.Tag & " and NodeType='GROUP'", "NodeOrder asc")
                For Each rowChild In aRows
                    nodeGroupNew = New Node(rowChild("GroupName"))
                    nodeGroupNew.Key = "0"
                    nodeGroupNew.Tag = rowChild("EmployeeTreeID")
                    nodeGroupNew.Image = FrmImage.ImageListEmployee.Images(0)
                    If CBool(rowChild("DELETED")) = True Then
                        nodeGroupNew.ForeColor = Color.Red
                        nodeGroupNew.Text &= " [DELETED]"
                    End If
                    pNode.Nodes.Add(nodeGroupNew)
                    DisplayTreeEmployee(dt, nodeGroupNew)
                Next

                aRows = dt.Select("pnodeID = " & pNode.Tag & " and NodeType='EMPLOYEE'", "NodeOrder asc")
                For Each rowChild In aRows
                    nodeEmployeeNew = New Node(rowChild("LastName").ToString().Trim() & ", " & rowChild("FirstName"))
                    nodeEmployeeNew.Key = "1"
                    nodeEmployeeNew.Tag = rowChild("EmployeeTreeID")
                    nodeEmployeeNew.Image = FrmImage.ImageListEmployee.Images(1)

                    If CBool(rowChild("DELETED")) = True Then
                        nodeEmployeeNew.ForeColor = Color.Red
                        nodeEmployeeNew.Text &= " [DELETED]"
                    End If
                    pNode.Nodes.Add(nodeEmployeeNew)
                    AddChildNodeLogEvent(nodeEmployeeNew)
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Builds four fixed headers under an employee node in this order: Log, Goals, Appraisal and
    ''' Final Appraisal. DisplayLog depends on this order. iNode.Tag must hold the employee's
    ''' EmployeeTreeID.
    ''' </summary>
    Private Sub AddChildNodeLogEvent(ByRef iNode As Node)
        Dim dt As DataTable = Nothing
        Dim tnodeLog As Node
        Dim tnodeGoal As Node
        Dim tnodeAppraisal As Node
        Dim sCaption As String = ""

        tnodeLog = New Node("Log")
        tnodeLog.Tag = "LOG"
        iNode.Nodes.Add(tnodeLog)

        ' dt is filled by the call and then reused for the goal list and the review query.
        oEmpLog.GetListLog(iNode.Tag, dt)
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                ' Log captions read "date - title", and each node's Tag holds LogEntryID, which
                ' DisplayLog later matches.
                sCaption = Format(dr("EventDate"), gstrFormatDate) & " - " & dr("EventTitle")
                Dim newNode As New Node(sCaption)
                newNode.Tag = dr("LogEntryID")
                newNode.Key = "4"
                tnodeLog.Nodes.Add(newNode)
            Next
        End If
        tnodeGoal = New Node("Goals")
        tnodeGoal.Tag = "GOAL"
        iNode.Nodes.Add(tnodeGoal)
        oEmpGoal.GetGoalList(iNode.Tag, dt)
        If dt.Rows.Count > 0 Then
            For Each drGoal As DataRow In dt.Rows
                sCaption = Format(drGoal("reviewByDate"), gstrFormatDate) & " - " & drGoal("GoalTitle")
                Dim newNode As New Node(sCaption)
                newNode.Tag = drGoal("GoalID")
                newNode.Key = "3"
                tnodeGoal.Nodes.Add(newNode)
            Next
        End If
        tnodeAppraisal = New Node("Appraisal")
        tnodeAppraisal.Tag = "APPRAISAL"
        iNode.Nodes.Add(tnodeAppraisal)

        ' One query loads every review for the employee. It is split below into drafts (isFinal
        ' FALSE) and finals (isFinal TRUE).
        dt = oDoc.DataBase.GetDataTable("select * from ReviewInfo where employeeTreeID = " & CLng(iNode.Tag))
        If oDoc.DataBase.ErrMessage = "" Then
            Dim aRows() As DataRow = Nothing
            aRows = dt.Select("isFinal=FALSE")
            ' li numbers anonymised peer reviewers in row order. Two peer drafts become "Peer - 1"
            ' and "Peer - 2".
            Dim li As Integer = 0
            For Each dr As DataRow In aRows

                sCaption = Format(dr("ReviewPeriodStartDate"), gstrFormatDate) & " - " & Format(dr("ReviewPeriodEndDate"), gstrFormatDate)

                ' The query returns only this employee's rows, so the second test holds when the
                ' node is the current user's own. Peer reviewers stay anonymous there even when
                ' isShowPeerName is True.
                If dr("Category") = AppraisalCategory.Peer AndAlso (isShowPeerName = False OrElse dr("EmployeeTreeID") = oUser.empTreeID) Then
                    li += 1
                    sCaption &= ", reviewed by Peer - " & li

                Else
                    sCaption &= ", reviewed by " & dr("ReviewerName")
                End If

                Dim newNode As New Node(sCaption)
                ' Tag joins ReviewID and seq as "ReviewID; seq". For example, review 12 with seq 3
                ' gives "12; 3".
                newNode.Tag = dr("ReviewID") & "; " & dr("seq")
                newNode.Key = "5"
                tnodeAppraisal.Nodes.Add(newNode)
            Next
        End If

        tnodeAppraisal = New Node("Final Appraisal")
        tnodeAppraisal.Tag = "APPRAISAL"
        iNode.Nodes.Add(tnodeAppraisal)
        ' This reuses the error state of the same review query, so finals are skipped whenever the
        ' drafts were.
        If oDoc.DataBase.ErrMessage.Trim = "" Then

            Dim aRows() As DataRow = Nothing
            aRows = dt.Select("isFinal=TRUE")
            ' Peer numbering starts again at 1 for final reviews.
            Dim li As Integer = 0
            For Each dr As DataRow In aRows
                sCaption = Format(dr("ReviewPeriodStartDate"), gstrFormatDate) & " - " & Format(dr("ReviewPeriodEndDate"), gstrFormatDate)
                ' For finals, peers are anonymised only when isShowPeerName is False, whoever's
                ' node this is.
                If dr("Category") = AppraisalCategory.Peer And Not isShowPeerName Then
                    li += 1
                    sCaption &= ", reviewed by Peer - " & li
                Else
                    sCaption &= ", reviewed by " & dr("ReviewerName")
                End If
                Dim newNode As New Node(sCaption)
                newNode.Tag = dr("ReviewID") & "; " & dr("seq")
                newNode.Key = "5"
                tnodeAppraisal.Nodes.Add(newNode)
            Next

        End If
    End Sub

    Private Sub tvEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tvEmp.Click
        ' Any click ends a pending drag by clearing the remembered source and destination nodes.
        oNodeDrag = Nothing : oNodeDest = Nothing
        Dim myMouseEventArgs As MouseEventArgs = CType(e, MouseEventArgs)
        If tvEmp.SelectedNode Is Nothing Then
            Exit Sub
        End If

        ' Right-click picks the node's context menu by node type. The menu is assigned before
        ' DotNetMagic shows it.
        If myMouseEventArgs.Button = Windows.Forms.MouseButtons.Right Then
            If tvEmp.SelectedNode Is tvEmp.Nodes(0) Then
                tvEmp.ContextMenuNode = cmsRenameBusiness
            ElseIf tvEmp.SelectedNode.Key = "1" Then
                tvEmp.ContextMenuNode = ContextMenuAction
            ElseIf tvEmp.SelectedNode.Key = "2" Then

            ElseIf tvEmp.SelectedNode.Key = "3" Then
                tvEmp.ContextMenuNode = ContextMenuGoal
            ElseIf tvEmp.SelectedNode.Key = "4" Then
                tvEmp.ContextMenuNode = ContextMenuLog
            ElseIf tvEmp.SelectedNode.Key = "0" Then
                Dim recNodeData As New RecEmpTree
                Dim li As Integer
                oEmp.GetEmployeeTreeData(tvEmp.SelectedNode.Tag, recNodeData)
                ' Deleted groups show only menu item 5. Active groups show items 0 to 4 and hide
                ' item 5.
                If recNodeData.Deleted = True Then
                    For li = 0 To 4
                        ContextMenuGroup.Items(li).Visible = False
                    Next
                    ContextMenuGroup.Items(5).Visible = True
                Else
                    ContextMenuGroup.Items(5).Visible = False
                    For li = 0 To 4
                        ContextMenuGroup.Items(li).Visible = True
                    Next
                End If
                tvEmp.ContextMenuNode = ContextMenuGroup
            ElseIf tvEmp.SelectedNode.Key = "5" Then
                tvEmp.ContextMenuNode = ContextMenuReview
            Else
                If tvEmp.SelectedNode.Text = "Goals" Then
                    tvEmp.ContextMenuNode = mnuEmptyGoal
                ElseIf tvEmp.SelectedNode.Text = "Log" Then
                    tvEmp.ContextMenuNode = mnuEmptyLog
                ElseIf tvEmp.SelectedNode.Text = "Appraisal" Then
                    tvEmp.ContextMenuNode = mnuEmptyAppraisal
                Else
                    tvEmp.ContextMenuNode = Nothing
                End If

            End If
        End If
    End Sub


    Private Sub ReviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReviewToolStripButton.Click
        If tvEmp.SelectedNode Is Nothing Then
            MsgBox("Choose employee first", MsgBoxStyle.Exclamation, MsgBoxTitle)
            Exit Sub
        End If
        If tvEmp.SelectedNode.Key <> "1" Then
            MsgBox("Click on Employee", MsgBoxStyle.Information, MsgBoxTitle)
            Exit Sub
        End If
        ' Only one appraisal screen may be open at a time, tracked by isInReviewScreen.
        If isInReviewScreen = True Then
            MsgBox("Performance Appraiser form is already active ..!", MsgBoxStyle.Critical, MsgBoxTitle)
            Exit Sub
        End If
        ShowNewAppraisal(tvEmp.SelectedNode.Tag, Me)
    End Sub

    ''' <summary>
    ''' Opens the employee dialog in add mode. EmployeeTreeID -1 marks a new record, and the target
    ''' group comes from the current selection.
    ''' </summary>
    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click

        Dim FrmEmployee As New FrmEmployee
        FrmEmployee.Text &= " (add new employee)"

        FrmEmployee.Method = "NEW"
        FrmEmployee.EmployeeTreeID = -1
        ' With no selection, group 1 is used. A group gives its own Tag and an employee gives its
        ' parent's Tag. A log, goal or appraisal entry gives its great-grandparent's Tag. Any other
        ' node uses its grandparent's Tag, which for a header under an employee is the group.
        If tvEmp.SelectedNode Is Nothing Then
            FrmEmployee.GroupID = 1
        ElseIf tvEmp.SelectedNode.Key = 0 Then
            FrmEmployee.GroupID = tvEmp.SelectedNode.Tag
        ElseIf tvEmp.SelectedNode.Key = 1 Then
            FrmEmployee.GroupID = tvEmp.SelectedNode.Parent.Tag
        ElseIf tvEmp.SelectedNode.Key = "3" OrElse tvEmp.SelectedNode.Key = "4" OrElse tvEmp.SelectedNode.Key = "5" Then
            FrmEmployee.GroupID = tvEmp.SelectedNode.Parent.Parent.Parent.Tag
        Else
            FrmEmployee.GroupID = tvEmp.SelectedNode.Parent.Parent.Tag
        End If

        FrmEmployee.ShowDialog(Me)

        ' On cancel the tree is left as it is. Otherwise the new employee is placed in the tree
        ' using the ID the dialog holds on close.
        If FrmEmployee.isCancel = True Then
            Exit Sub
        End If
        DisplayEmployee(FrmEmployee.EmployeeTreeID)
        FrmEmployee = Nothing
    End Sub

    Private Sub EditToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripButton.Click

        If tvEmp.SelectedNode Is Nothing Then
            MsgBox("Choose employee first", MsgBoxStyle.Exclamation, MsgBoxTitle)
            Exit Sub
        End If
        If tvEmp.SelectedNode.Key <> "1" Then
            MsgBox("Click on Employee", MsgBoxStyle.Information, MsgBoxTitle)
            Exit Sub
        End If
        Dim FrmEmployee As New FrmEmployee
        FrmEmployee.Method = "EDIT"
        FrmEmployee.EmployeeTreeID = tvEmp.SelectedNode.Tag
        FrmEmployee.GroupID = tvEmp.SelectedNode.Parent.Tag

        FrmEmployee.ShowDialog(Me)
        ' The node is refreshed whether or not the dialog was cancelled, since isCancel is not
        ' checked here.
        DisplayEmployee(FrmEmployee.EmployeeTreeID)
        FrmEmployee = Nothing
    End Sub
    Private Sub CollapseToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollapseToolStripButton.Click
        tvEmp.CollapseAll()
    End Sub
    ''' <summary>
    ''' Expands pnode fully. It recurses with i + 1 and stops once i is greater than 2.
    ''' </summary>
    Private Sub ExpandNode3(ByVal pnode As Node, ByVal i As Integer)

        If i > 2 Then Exit Sub

        Dim curnode As Node

        For Each curnode In pnode.Nodes
            pnode.ExpandAll()
            ExpandNode3(pnode, i + 1)
        Next

    End Sub
    Private Sub ExpandToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandToolStripButton.Click
        ' Starts from the root at depth 0.
        ExpandNode3(tvEmp.Nodes(0), 0)

    End Sub

End Class
