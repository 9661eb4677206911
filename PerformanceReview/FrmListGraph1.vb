''' <summary>
''' Builds a tree of every visible employee's reviews from the last two years and sends actions on a
''' selected review to chart, spreadsheet and appraisal routines. ShowList rebuilds the whole tree:
''' a header node, then one bold node per employee from DisplayEmployeeTrs, each holding one child
''' node per review row. The current user's role picks the employees: admins see all of them, and
''' others see themselves plus, for managers, the IDs from GetListEmployee. Every action handler
''' first calls isSelectTrans, so only a review node's ReviewID and Seq reach ShowGraph, ShowXLSSum,
''' EditingAppraisal or EditDocAppraisal.
''' </summary>
Public Class FrmListGraph1

    ''' <summary>
    ''' Lower bound on the review start year. ShowList sets it to today's year minus 2 before
    ''' DisplayEmployeeTrs reads it. The list therefore covers that whole year, the next year and
    ''' the current year, which is up to three calendar years.
    ''' </summary>
    Dim dtStartYear As Integer
    ''' <summary>
    ''' Keeps the two application events from gaining a second ShowList handler if Load runs again
    ''' on this instance.
    ''' </summary>
    Dim isFirstTime As Boolean = True
    Dim sMsgNotTrs As String = "Please select Employee transaction."

    Private Sub FrmListGraph1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If isFirstTime Then
            ' Both events rebuild the whole tree, so a date format change reaches every node's
            ' FormatDate.
            AddHandler My.Application.ChangeFormatDate, AddressOf ShowList
            AddHandler My.Application.RefreshList, AddressOf ShowList
        End If
        isFirstTime = False
        ShowList()
    End Sub
    Private Sub FrmListGraph1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler My.Application.ChangeFormatDate, AddressOf ShowList
        RemoveHandler My.Application.RefreshList, AddressOf ShowList
    End Sub
    ''' <summary>
    ''' Clears and rebuilds the tree from the database on each call, so any expand state or
    ''' selection is lost.
    ''' </summary>
    Sub ShowList()
        Me.Cursor = Cursors.WaitCursor

        '*** Display 2 last years transaction ****
        dtStartYear = Date.Today.Year - 2
        lblRemark.Text = "This screen displays the last two years transactions " & _
            "(from January " & dtStartYear & ")."

        tv.Nodes.Clear()
        ' The header row uses ID -1 and is not a MyAppraisalNodeList, so isSelectTrans rejects it.
        Dim root1 As New MyNodeEmpName("       Employee Name", -1, 1, False, "APR1")
        root1.BackColor = GlobalVariable.ColorGrid2
        root1.TextForeColor = Color.Black
        tv.Nodes.Add(root1)

        ' Non-admins always see their own reviews first, and managers then see those of the
        ' employees returned for their tree ID.
        If Not GlobalVariable.oUser.isAdmin Then
            DisplayEmployeeTrs(GlobalVariable.oUser.empTreeID)
            If GlobalVariable.oUser.isManager Then
                Dim sEmpID As String
                Dim arEmpID() As String
                ' The list comes back as IDs joined by ", ", so "12, 15" yields 12 and 15. A blank
                ' string skips the loop, and a non-numeric item makes Convert.ToInt32 throw.
                sEmpID = GetListEmployee(GlobalVariable.oUser.empTreeID)
                If sEmpID.Trim <> "" Then
                    arEmpID = Split(sEmpID, ", ")
                    For i As Integer = 0 To arEmpID.Length - 1
                        DisplayEmployeeTrs(Convert.ToInt32(arEmpID(i)))
                    Next
                End If

            End If
        Else
            Dim dt As New DataTable
            ' Admins get one employee node for each row of this table, read from its
            ' EmployeeTreeID column.
            GlobalVariable.oEmp.GetEmployeeList(-1, dt, 1)
            Dim aRow As DataRow
            For Each aRow In dt.Rows
                DisplayEmployeeTrs(aRow.Item("EmployeeTreeID"))
            Next
        End If
        Me.Cursor = Cursors.Default
        ' With the selection cleared, every action asks the user to pick a review first.
        tv.SelectedNode = Nothing
    End Sub
    ''' <summary>
    ''' Adds nothing, not even the reviews, when the full-name lookup for empTreeID fails.
    ''' </summary>
    Private Sub DisplayEmployeeTrs(ByVal empTreeID As Integer)
        Dim sName As String = ""
        If GlobalVariable.oEmp.GetEmployeeFullName(empTreeID, sName) Then
            Dim root2 As New MyNodeEmpName(sName, empTreeID, True, "APR1")
            root2.TextFont = New Font("Calibri", 10, FontStyle.Bold, GraphicsUnit.Point)
            root2.BackColor = GlobalVariable.ColorGrid1
            root2.Image = FrmImage.ImageListEmployee.Images(1)
            tv.Nodes.Add(root2)

            Dim dt As DataTable
            ' Filters on the year of ReviewPeriodStartDate only, so a review that starts in the
            ' bound year is kept whatever its end date.
            dt = GlobalVariable.oDoc.DataBase.GetDataTable("select * from ReviewInfo where employeeTreeID = " & empTreeID & " and Year(ReviewPeriodStartDate) >= " & dtStartYear)
            ' Peer counter, which restarts for each employee, so that employee's peer reviews read
            ' "PEER - 1", "PEER - 2" in row order.
            Dim i As Integer = 0
            Dim r As DataRow
            For Each r In dt.Rows
                Dim node As New MyAppraisalNodeList
                ' Category 1 rows are shown anonymously to users who are neither admin nor
                ' manager. Admins and managers see them anonymously too unless isShowPeerName is
                ' set. All other rows show ReviewerName.
                If r.Item("Category") = AppraisalCategory.Peer And Not (GlobalVariable.oUser.isAdmin Or GlobalVariable.oUser.isManager) Then
                    i += 1
                    node = New MyAppraisalNodeList(r.Item("ReviewerID"), "Reviewed by PEER - " & i, _
                                    r.Item("ReviewPeriodStartDate"), r.Item("ReviewPeriodEndDate"), GlobalVariable.oConfig.GetReviewStatus(r.Item("Status")))
                ElseIf r.Item("Category") = AppraisalCategory.Peer And Not GlobalVariable.isShowPeerName Then
                    i += 1
                    node = New MyAppraisalNodeList(r.Item("ReviewerID"), "Reviewed by PEER - " & i, _
                                    r.Item("ReviewPeriodStartDate"), r.Item("ReviewPeriodEndDate"), GlobalVariable.oConfig.GetReviewStatus(r.Item("Status")))
                Else
                    node = New MyAppraisalNodeList(r.Item("ReviewerID"), "Reviewed by " & r.Item("ReviewerName"), _
                                    r.Item("ReviewPeriodStartDate"), r.Item("ReviewPeriodEndDate"), GlobalVariable.oConfig.GetReviewStatus(r.Item("Status")))
                End If
                ' These two values are the only node data that the action handlers pass on.
                node.ReviewID = r.Item("ReviewID")
                node.Seq = r.Item("Seq")
                node.FormatDate = GlobalVariable.gstrFormatDate
                ' If a rating value can't be assigned, a database null for example, the exception
                ' is caught and the section shows 0.0.
                Try
                    node.Overall = r.Item("SummarySectionOverallRating")
                Catch ex As Exception
                    node.Overall = 0.0
                End Try
                Try
                    node.Competency = r.Item("ElementsSectionOverallRating")
                Catch ex As Exception
                    node.Competency = 0.0
                End Try
                Try
                    node.Goal = r.Item("GoalsSectionOverallRating")
                Catch ex As Exception
                    node.Goal = 0.0
                End Try

                root2.Nodes.Add(node)
            Next
        End If
    End Sub
    ''' <summary>
    ''' A double-click acts as Summary Graph and gets the same selection check.
    ''' </summary>
    Private Sub tv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tv.DoubleClick

        btnSummary_Click(Nothing, Nothing)
    End Sub
    Private Sub tv_ObjectClick(ByVal sender As Object, ByVal e As AltaVim.WinForms.ObjectClickEventArgs) Handles tv.ObjectClick
        ' Show takes screen coordinates, so the click point is converted from tree coordinates.
        Dim pt As Point = tv.PointToScreen(e.MouseArgs.Location)

        ' The appraisal menu opens only on a right-click while a review node is selected; other
        ' nodes get no menu.
        If TypeOf tv.SelectedNode Is MyAppraisalNodeList And e.MouseArgs.Button = MouseButtons.Right Then
            cmsAppraisalMenu.Show(pt)
        End If
    End Sub
    ''' <summary>
    ''' Shows the same message for no selection and for an employee or header node, and returns True
    ''' only for a review node.
    ''' </summary>
    Private Function isSelectTrans() As Boolean
        If tv.SelectedNode Is Nothing Then
            MsgBox(sMsgNotTrs, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Return False
        End If

        If Not TypeOf tv.SelectedNode Is MyAppraisalNodeList Then
            MsgBox(sMsgNotTrs, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' The three graph handlers differ only in the code they pass: 0 here, 1 for competency and 2
    ''' for factors.
    ''' </summary>
    Private Sub btnSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummary.Click, SummaryGraphToolStripMenuItem.Click
        If Not isSelectTrans() Then Exit Sub
        Dim node As MyAppraisalNodeList = tv.SelectedNode
        ShowGraph(0, node.ReviewID, node.Seq)
    End Sub
    Private Sub btnCompetency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompetency.Click, CompetencyGraphToolStripMenuItem.Click
        If Not isSelectTrans() Then Exit Sub
        Dim node As MyAppraisalNodeList = tv.SelectedNode
        ShowGraph(1, node.ReviewID, node.Seq)
    End Sub
    Private Sub btnFactors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFactors.Click, FactorGraphToolStripMenuItem.Click
        If Not isSelectTrans() Then Exit Sub
        Dim node As MyAppraisalNodeList = tv.SelectedNode
        ShowGraph(2, node.ReviewID, node.Seq)
    End Sub
    ''' <summary>
    ''' These cmsGraph items forward to the toolbar handlers, so they share the same check.
    ''' </summary>
    Private Sub SummaryGraphsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryGraphsToolStripMenuItem.Click
        btnSummary_Click(sender, e)
    End Sub

    Private Sub CompetencyGraphsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompetencyGraphsToolStripMenuItem.Click
        btnCompetency_Click(sender, e)
    End Sub

    Private Sub FactorsGraphsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactorsGraphsToolStripMenuItem.Click
        btnFactors_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The three summary items share ShowXLSSum: this one passes False with 1, Summary and Graph
    ''' passes True with 1, and Factor Result passes False with 2.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If Not isSelectTrans() Then Exit Sub
        Dim node As MyAppraisalNodeList = tv.SelectedNode
        ShowXLSSum(node.ReviewID, node.Seq, False, 1)
    End Sub

    Private Sub SummaryAndGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryAndGraphToolStripMenuItem.Click
        If Not isSelectTrans() Then Exit Sub
        Dim node As MyAppraisalNodeList = tv.SelectedNode
        ShowXLSSum(node.ReviewID, node.Seq, True, 1)
    End Sub

    Private Sub FactorResultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactorResultToolStripMenuItem.Click
        If Not isSelectTrans() Then Exit Sub
        Dim node As MyAppraisalNodeList = tv.SelectedNode
        ShowXLSSum(node.ReviewID, node.Seq, False, 2)
    End Sub

    ''' <summary>
    ''' This item carries the "Edit Appraisal" caption.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        If Not isSelectTrans() Then Exit Sub
        Dim node As MyAppraisalNodeList = tv.SelectedNode
        EditingAppraisal(node.ReviewID, node.Seq)
    End Sub

    ''' <summary>
    ''' View and edit differ only in the mode string passed to EditDocAppraisal.
    ''' </summary>
    Private Sub ViewReviewToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewReviewToolStripMenuItem1.Click
        If Not isSelectTrans() Then Exit Sub
        Dim node As MyAppraisalNodeList = tv.SelectedNode
        EditDocAppraisal(node.ReviewID, node.Seq, "VIEW")
    End Sub

    Private Sub EditDocumentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditDocumentToolStripMenuItem.Click
        If Not isSelectTrans() Then Exit Sub
        Dim node As MyAppraisalNodeList = tv.SelectedNode
        EditDocAppraisal(node.ReviewID, node.Seq, "EDIT")
    End Sub

    Private Sub DeleteReviewToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteReviewToolStripMenuItem1.Click
    End Sub

    ''' <summary>
    ''' Applies CollapseNodeAltaVim to every top-level node, the header and each employee, starting
    ''' from 0.
    ''' </summary>
    Private Sub CollapseToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollapseToolStripButton.Click
        For Each aNode As AltaVim.WinForms.NodeBase In tv.Nodes
            CollapseNodeAltaVim(aNode, 0)
        Next
    End Sub


    ''' <summary>
    ''' Mirrors collapse with ExpandNodeAltaVim over the same top-level nodes.
    ''' </summary>
    Private Sub ExpandToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandToolStripButton.Click
        For Each aNode As AltaVim.WinForms.NodeBase In tv.Nodes
            ExpandNodeAltaVim(aNode, 0)
        Next
    End Sub
End Class
