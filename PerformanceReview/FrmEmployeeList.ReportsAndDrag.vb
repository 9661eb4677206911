Imports OleDb
Imports tern.ProblemDetection
Imports PerformanceReview.clsAppraisGraph
Imports Microsoft.VisualBasic

Partial Public Class FrmEmployeeList
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

#Region "Print Report"
    ''' <summary>
    ''' Each print handler reads the selected node's Tag as two semicolon-separated integers and
    ''' passes them on, so "12;3" gives 12 and 3. A tag without a second part fails at the index
    ''' inside the Try and is shown in a message box.
    ''' </summary>
    Private Sub EditDocumentToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditDocumentToolStripMenuItem.Click
        Dim stmp() As String = Split(tvEmp.SelectedNode.Tag.ToString, ";")
        Try
            ViewEditDocAppraisal(CInt(stmp(0)), CInt(stmp(1)), "EDIT")
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    ''' <summary>
    ''' ShowXLSSum gets True here and False from the two handlers below. Its last argument is 1
    ''' for both summaries and 2 for factor results.
    ''' </summary>
    Private Sub SummaryAndGraphToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SummaryAndGraphToolStripMenuItem.Click
        Dim s() As String = Split(tvEmp.SelectedNode.Tag.ToString, ";")
        Try
            ShowXLSSum(CInt(s(0)), CInt(s(1)), True, 1)
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    Private Sub SummaryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SummaryToolStripMenuItem.Click
        Dim s() As String = Split(tvEmp.SelectedNode.Tag.ToString, ";")
        Try
            ShowXLSSum(CInt(s(0)), CInt(s(1)), False, 1)
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    Private Sub FactorResultToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FactorResultToolStripMenuItem.Click
        Dim s() As String = Split(tvEmp.SelectedNode.Tag.ToString, ";")
        Try
            ShowXLSSum(CInt(s(0)), CInt(s(1)), False, 2)
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    ''' <summary>
    ''' The three graph handlers differ only in ShowGraph's first argument: 0 here, 1 for
    ''' competency and 2 for factor.
    ''' </summary>
    Private Sub SummaryGraphToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SummaryGraphToolStripMenuItem.Click
        Dim s() As String = Split(tvEmp.SelectedNode.Tag.ToString, ";")
        Try
            ShowGraph(0, CInt(s(0)), CInt(s(1)))
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    Private Sub CompetencyGraphToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompetencyGraphToolStripMenuItem.Click
        Dim s() As String = Split(tvEmp.SelectedNode.Tag.ToString, ";")
        Try
            ShowGraph(1, CInt(s(0)), CInt(s(1)))
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    Private Sub FactorGraphToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FactorGraphToolStripMenuItem.Click
        Dim s() As String = Split(tvEmp.SelectedNode.Tag.ToString, ";")
        Try
            ShowGraph(2, CInt(s(0)), CInt(s(1)))
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub
#End Region

#Region "New Tasks"
    ''' <summary>
    ''' Returns the tree ID chosen in the search dialog, or -1 when the dialog ends with
    ''' anything but OK, which every caller treats as a cancel.
    ''' </summary>
    Private Function SelectEmployee() As Integer
        Dim iID As Integer = -1
        Dim oSearch As New FrmSearchEmployee
        oSearch.isDisplayAll = True
        If oSearch.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
            oSearch = Nothing
            Return -1
        Else
            iID = CInt(oSearch.EmployeeTreeID)
            oSearch = Nothing
            Return iID
        End If
    End Function

    Private Sub NewAppraisal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewAppraisal.Click
        Dim iID As Integer = SelectEmployee()
        If iID = -1 Then Exit Sub
        ' The appraisal handler works from the tree's current selection, so nothing is done
        ' unless FindEmpNode reports the employee as found.
        If FindEmpNode(iID, tvEmp.Nodes(0)) = False Then Exit Sub
        MnuEmpNewAppraisal_Click(sender, e)
    End Sub

    Private Sub NewGoal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewGoal.Click
        Dim iID As Integer = SelectEmployee()
        If iID = -1 Then Exit Sub
        ' When found, the selection moves to the second child of the selected node. The goal
        ' entry is still created from the ID even if the node is not found.
        If FindEmpNode(iID, tvEmp.Nodes(0)) Then tvEmp.SelectedNode = tvEmp.SelectedNode.Nodes(1)
        NewGoalEntry(iID)
    End Sub

    Private Sub NewLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewLog.Click
        Dim iID As Integer = SelectEmployee()
        If iID = -1 Then Exit Sub
        ' As for goals, the log entry is made from the ID whether or not the node was found.
        If FindEmpNode(iID, tvEmp.Nodes(0)) Then tvEmp.SelectedNode = tvEmp.SelectedNode.Nodes(1)
        NewLogEntry(iID)
    End Sub

    ''' <summary>
    ''' Groups can only be added under a node with Key 0. With nothing selected, the root node
    ''' is selected first and becomes the parent.
    ''' </summary>
    Private Sub ToolStripBtnNewGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripBtnNewGroup.Click
        If tvEmp.SelectedNode Is Nothing Then
            tvEmp.SelectedNode = tvEmp.Nodes(0)
            AddGroupToolStripMenuItem_Click(Nothing, Nothing)
        ElseIf tvEmp.SelectedNode.Key = 0 Then
            AddGroupToolStripMenuItem_Click(Nothing, Nothing)
        Else
            MsgBox(String.Concat("You can not add group under ", tvEmp.SelectedNode.Text.Trim(), "."), pMsgInfo, MsgBoxTitle)
        End If
    End Sub

#End Region

#Region " Drag and Drop nodes event in Tree List "


    Private Sub tvEmp_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles tvEmp.QueryContinueDrag
        ' A drop only arms the timer when a node was captured. A trial copy never captures
        ' one, so its drops do nothing but show the notice, once the drag is over (under Mono a
        ' dialog shown while the drag runs takes the mouse, and the drag never ends).
        If e.Action = DragAction.Drop Then
            If ActivationInst.MyProdInfo.IsDemoVersion Then BeginInvoke(New MethodInvoker(Sub() Call New frmEvalMsgBox().ShowDialog()))
            If oNodeDrag Is Nothing Then Exit Sub
            TimerDragDrop.Enabled = True
        ElseIf e.Action = DragAction.Continue Then
            ' QueryContinueDrag keeps firing while the drag goes on. A trial copy skips capture.
            If ActivationInst.MyProdInfo.IsDemoVersion Then
                Return
            End If
            ' Only the first Continue sets the dragged node. Hovering later changes
            ' SelectedNode, and this check stops that from replacing it.
            If oNodeDrag Is Nothing Then oNodeDrag = tvEmp.SelectedNode
        ElseIf e.Action = DragAction.Cancel Then
            oNodeDrag = Nothing
        End If
    End Sub

    Private Sub tvEmp_NodeDragOver(ByVal tc As Crownwood.DotNetMagic.Controls.TreeControl, ByVal n As Crownwood.DotNetMagic.Controls.Node, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvEmp.NodeDragOver
        ' Selecting each hovered node shows the target, and whichever node is hovered last
        ' becomes the drop destination.
        tvEmp.SelectedNode = n
        oNodeDest = n
    End Sub

    Private Sub TimerDragDrop_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerDragDrop.Tick
        ' The timer is switched off first so that each drop is handled by a single tick.
        TimerDragDrop.Enabled = False
        Dim sMsg As String = ""
        ' Only nodes with Key "0" accept a drop. Otherwise the state is cleared and nothing is
        ' moved.
        If oNodeDest.Key <> "0" Then
            MsgBox("Must be move under GROUP.", pMsgInfo, MsgBoxTitle)
            Me.Cursor = Cursors.Default
            oNodeDrag = Nothing
            oNodeDest = Nothing
            Exit Sub
        End If
        tvEmp.SelectedNode = oNodeDest
        ' Nodes with Key "1" are worded as staff moves, and nodes with Key 0 are worded as
        ' group moves.
        If oNodeDrag.Key = "1" Then
            sMsg = String.Concat("Move ", oNodeDrag.Text, " under ", tvEmp.SelectedNode.Text.Trim(), " ?")
        ElseIf oNodeDrag.Key = 0 Then
            sMsg = String.Concat("Move group ", oNodeDrag.Text, " under ", tvEmp.SelectedNode.Text.Trim(), " ?")
        End If
        Me.Cursor = Cursors.Default
        If MsgBox(sMsg, pMsgYesNo, MsgBoxTitle) = MsgBoxResult.Yes Then
            ' Here both tags are read as single integers, unlike the two-part tags in the
            ' print handlers. After the parent changes, the whole tree is rebuilt and FindNode
            ' reselects the moved node by its tag.
            oEmp.ChangeParentNode(CInt(oNodeDrag.Tag()), CInt(tvEmp.SelectedNode.Tag))
            Threading.Thread.Sleep(100)
            ShowEmployeeList()
            FindNode(CInt(oNodeDrag.Tag()), tvEmp.Nodes(0))
        Else
            ' On No, the selection goes back to the dragged node, replacing the selection left
            ' by hovering.
            tvEmp.SelectedNode = oNodeDrag
        End If
        oNodeDrag = Nothing
        oNodeDest = Nothing
    End Sub


#End Region

End Class
