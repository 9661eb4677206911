Imports CompPerformanceReview.Data
Imports CompPerformanceReview.Employee
Imports System.Threading

Partial Public Class FrmEmployeeList
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    ''' <summary>
    ''' Double-click routes to the same handler the context menu would run for the selected node's
    ''' Key. Key "2" is matched on purpose so that it does nothing.
    ''' </summary>
    Private Sub tvEmp_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvEmp.DoubleClick
        oNodeDrag = Nothing
        oNodeDest = Nothing
        If tvEmp.SelectedNode Is Nothing Then Exit Sub
        Select Case tvEmp.SelectedNode.Key
            ' Among Key "0" nodes, a Tag of 0 sends the node to the rename handler, and any other
            ' Tag opens the group editor.
            Case "0"
                If tvEmp.SelectedNode.Tag = 0 Then
                    RenameToolStripMenuItem_Click(Nothing, Nothing)
                Else
                    EditGroupMenuItem_Click(Nothing, Nothing)
                End If
            Case "1"
                EditToolStripButton_Click(sender, e)
            Case "2"

            Case "3"
                OpenGoalToolStripMenuItem_Click(sender, e)
            Case "4"
                OpenLogToolStripMenuItem_Click(sender, e)
            Case "5"
                EditAppraisalToolStripMenuItem_Click(sender, e)
        End Select
    End Sub

    Private Sub AddEmployeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddEmployeeToolStripMenuItem.Click
        NewToolStripButton_Click(sender, e)
    End Sub

    Private Sub DeleteEmployeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteEmployeeToolStripMenuItem.Click
        ' The confirmation defaults to No (DefaultButton2), so pressing Enter by accident keeps
        ' the employee.
        Dim yes As Boolean = MsgBox("Delete employee " & tvEmp.SelectedNode.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxTitle) = MsgBoxResult.Yes
        If Not yes Then Exit Sub
        oEmp.DeleteEmployee(CType(tvEmp.SelectedNode.Tag, Long))
        ' With filter 0 the node is taken out and its parent becomes the selection. Otherwise the
        ' node stays, and DisplayEmployee redraws it from the record, keyed by the same Tag.
        If cboStsRec.SelectedIndex = 0 Then
            Dim oNodeParent As Crownwood.DotNetMagic.Controls.Node
            Dim oNode As Crownwood.DotNetMagic.Controls.Node

            oNodeParent = tvEmp.SelectedNode.Parent
            oNode = tvEmp.SelectedNode
            ' The parent was captured before removal because the removed node can no longer be
            ' used to reach it.
            oNodeParent.Nodes.Remove(tvEmp.SelectedNode)
            tvEmp.SelectedNode = oNodeParent
        Else
            DisplayEmployee(CType(tvEmp.SelectedNode.Tag, Long))
        End If
    End Sub

    Private Sub OpenEmployeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenEmployeeToolStripMenuItem.Click
        EditToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The entry form is opened modally in NEW mode with LogID -1 and the owning employee's tree
    ''' id. Nothing in the tree is refreshed here afterwards.
    ''' </summary>
    Private Sub NewLogEntry(ByVal EmpTreeID As Integer)
        Dim oForm As New FrmLogEntry
        oForm.sMode = "NEW"
        oForm.EmployeeTreeID = EmpTreeID
        oForm.LogID = -1
        oForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The employee id comes from the selected node itself when that node is an employee (Key "1").
    ''' Otherwise it comes from the grandparent, so the selection must sit two levels below its
    ''' employee. For example, a log whose parent is a folder under employee Tag 12 yields 12.
    ''' </summary>
    Private Sub AddLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddLogToolStripMenuItem.Click
        Dim vEmpTreeID As Integer = 0
        If tvEmp.SelectedNode.Key = "1" Then
            vEmpTreeID = CInt(tvEmp.SelectedNode.Tag)
        Else
            vEmpTreeID = CInt(tvEmp.SelectedNode.Parent.Parent.Tag)
        End If
        NewLogEntry(vEmpTreeID)
    End Sub

    Private Sub NewGoalEntry(ByVal EmpTreeID As Integer)
        Dim oForm As New FrmGoalEntry
        oForm.sMode = "NEW"
        oForm.EmployeeTreeID = EmpTreeID
        oForm.GoalID = -1
        oForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The employee is found the same way as for a new log: the selected node when Key is "1",
    ''' otherwise the node two levels up.
    ''' </summary>
    Private Sub AddGoalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddGoalToolStripMenuItem.Click
        Dim vEmpTreeID As Integer
        If tvEmp.SelectedNode.Key = "1" Then
            vEmpTreeID = tvEmp.SelectedNode.Tag
        Else
            vEmpTreeID = tvEmp.SelectedNode.Parent.Parent.Tag
        End If
        NewGoalEntry(vEmpTreeID)
    End Sub

    Private Sub OpenGoalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenGoalToolStripMenuItem.Click
        Dim oForm As New FrmGoalEntry
        oForm.sMode = "EDIT"
        oForm.GoalID = tvEmp.SelectedNode.Tag
        oForm.ShowDialog(Me)
    End Sub

    Private Sub AddNewGoalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewGoalToolStripMenuItem.Click
        AddGoalToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The goal row is loaded first so the prompt can show its title, its due date as yyyy-MM-dd
    ''' and the employee's "Last, First" name. If the Tag matches no row, the handler quits without
    ''' any message.
    ''' </summary>
    Private Sub DeleteGoalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteGoalToolStripMenuItem.Click
        Dim tbl As DataTable = Nothing
        oEmpGoal.GetEmpGoal(tvEmp.SelectedNode.Tag, tbl)
        Dim sMsg As String = ""
        If tbl.Rows.Count > 0 Then
            Dim Emp As New CompPerformanceReview.Employee.RecEmpTree
            oEmp.GetEmployeeTreeData(CInt(tbl.Rows(0)!EmployeeTreeID), Emp)
            sMsg = "Are you sure want to delete the goal Titled '" & tbl.Rows(0)!GoalTitle.ToString.Trim() & "' with the Due Date of " _
                         & Format(tbl.Rows(0)!ReviewByDate, "yyyy-MM-dd") & " for " & Emp.LastName.Trim() & ", " & Emp.FirstName
        Else
            Exit Sub
        End If
        If MsgBox(sMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Nothing) = MsgBoxResult.Yes Then
            ' The delete uses the GoalID read from the loaded row, not the node Tag. On failure
            ' the node is left in place and the library's ErrMessage is shown.
            If oEmpGoal.DeleteEmpGoal(CInt(tbl.Rows(0)!GoalID)) = False Then
                MsgBox("Fail to delete this goal." & vbCrLf & oEmpGoal.ErrMessage, pMsgInfo, MsgBoxTitle)
            Else
                Dim oNodeParent As Crownwood.DotNetMagic.Controls.Node
                Dim oNode As Crownwood.DotNetMagic.Controls.Node

                oNodeParent = tvEmp.SelectedNode.Parent
                oNode = tvEmp.SelectedNode
                oNodeParent.Nodes.Remove(tvEmp.SelectedNode)
                tvEmp.SelectedNode = oNodeParent
            End If
        End If
    End Sub

    ''' <summary>
    ''' A new group is created under the selected node's Tag. After OK the whole tree is rebuilt
    ''' instead of inserting one node.
    ''' </summary>
    Private Sub AddGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddGroupToolStripMenuItem.Click
        Dim oForm As New FrmMstGroup
        oForm.sMode = "NEW"
        oForm.ReffNode = tvEmp.SelectedNode.Tag
        oForm.ShowDialog(Me)
        If oForm.isOK Then ShowEmployeeList()
    End Sub

    Private Sub EditGroupMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGroupMenuItem.Click
        ' The root node has no parent, and its details are not edited through this form.
        If tvEmp.SelectedNode.Parent Is Nothing Then
            MsgBox("Please select TOOLS SETUP to change the details of this node.", MsgBoxStyle.Critical, MsgBoxTitle)
            Exit Sub
        End If
        Dim oForm As New FrmMstGroup
        oForm.ReffNode = tvEmp.SelectedNode.Tag
        oForm.sMode = "EDIT"
        ' Both boxes start with the current name, so the form has the old name and an editable
        ' copy.
        oForm.txtOldGroup.Text = tvEmp.SelectedNode.Text
        oForm.txtGroup.Text = tvEmp.SelectedNode.Text
        oForm.ShowDialog(Me)
        If oForm.isOK Then ShowEmployeeList()
    End Sub

    Private Sub AddEmployeeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddEmployeeToolStripMenuItem1.Click
        NewToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Deletes a node's whole subtree depth-first and returns True only if every record was
    ''' deleted. It recurses only into group nodes (Key "0") that have children. For group G holding
    ''' employees A and B, the order is A, B, then G. If B fails, the loop stops, G is kept and B's
    ''' error is shown, but A stays deleted. A Nothing node returns False.
    ''' </summary>
    Private Function DeleteEmpTree(ByVal pnode As Crownwood.DotNetMagic.Controls.Node) As Boolean
        DeleteEmpTree = True
        If pnode Is Nothing Then Return False
        If pnode.Nodes.Count > 0 Then
            If pnode.Key = "0" Then
                For i As Integer = 0 To pnode.Nodes.Count - 1
                    DeleteEmpTree = DeleteEmpTree(pnode.Nodes(i))
                    If Not DeleteEmpTree Then Exit For
                Next
            End If
        End If
        If DeleteEmpTree Then
            ' The node's own record is deleted only after all its children succeeded. Groups and
            ' employees both go through DeleteEmployee with their Tag.
            If Not oEmp.DeleteEmployee(pnode.Tag) Then
                DeleteEmpTree = False
                MsgBox("Fail delete " & pnode.Text & "!" & vbCrLf & oEmp.ErrMessage, pMsgInfo, MsgBoxTitle)
            Else
                ' Under filter 1 each deleted node is redrawn in place. Under filter 0 the caller
                ' removes the subtree once at the end.
                If cboStsRec.SelectedIndex = 1 Then DisplayEmployee(pnode.Tag)
            End If
        End If
    End Function

    Private Sub DeleteGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteGroupToolStripMenuItem.Click
        ' A group with children is deleted here record by record. An empty group is deleted by the
        ' group form in REMOVE mode.
        If tvEmp.SelectedNode.Nodes.Count > 0 Then
            If MsgBox("Do you want to delete All group and person under group " & tvEmp.SelectedNode.Text, pMsgYesNo, MsgBoxTitle) = MsgBoxResult.Yes Then
                ' Remove all Employee under Selected group 
                Dim oNodeParent As Crownwood.DotNetMagic.Controls.Node
                Dim oNode As Crownwood.DotNetMagic.Controls.Node

                oNodeParent = tvEmp.SelectedNode.Parent
                oNode = tvEmp.SelectedNode
                If DeleteEmpTree(tvEmp.SelectedNode) Then
                    If cboStsRec.SelectedIndex = 0 Then
                        ' Under filter 0 the subtree leaves the tree only when DeleteEmpTree
                        ' reported full success. After a partial failure, the nodes of records
                        ' already deleted remain visible.
                        oNodeParent.Nodes.Remove(tvEmp.SelectedNode)
                        tvEmp.SelectedNode = oNodeParent
                    End If
                End If
            End If
        Else
            Dim oForm As New FrmMstGroup
            oForm.ReffNode = tvEmp.SelectedNode.Tag
            oForm.sMode = "REMOVE"
            oForm.txtOldGroup.Text = tvEmp.SelectedNode.Text
            oForm.ShowDialog(Me)
            If oForm.isOK Then
                Dim oNodeParent As Crownwood.DotNetMagic.Controls.Node
                Dim oNode As Crownwood.DotNetMagic.Controls.Node

                oNodeParent = tvEmp.SelectedNode.Parent
                oNode = tvEmp.SelectedNode
                If cboStsRec.SelectedIndex = 0 Then
                    oNodeParent.Nodes.Remove(tvEmp.SelectedNode)
                    tvEmp.SelectedNode = oNodeParent
                Else
                    ' Under the other filter the emptied group stays visible, marked red with a "
                    ' [DELETED]" suffix. Reactivating a group sets the colour back to black.
                    oNode.ForeColor = Color.Red
                    oNode.Text = oNode.Text & " [DELETED]"
                End If
            End If
        End If
    End Sub

    Private Sub CutToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripButton.Click
        'Check for Demo Version
        Dim prodInfo As BRADANOR_Product_Activation.clsActivation.ProdInfo = ActivationInst.MyProdInfo
        ' Cut and Paste both stop here in the demo version before touching the selection or the
        ' clipboard Tag.
        If prodInfo.IsDemoVersion Then
            Dim frmEvalMsg As New frmEvalMsgBox
            frmEvalMsg.ShowDialog()
            frmEvalMsg = Nothing
            Exit Sub
        End If

        If tvEmp.SelectedNode Is Nothing Then
            MsgBox("Select employee or unit first.", pMsgInfo, MsgBoxTitle)
            Exit Sub
        End If
        ' The root cannot be moved, because it has no parent.
        If tvEmp.SelectedNode.Parent Is Nothing Then
            MsgBox("Can not cut root node ...!", MsgBoxStyle.Critical, MsgBoxTitle)
            Exit Sub
        End If
        ' Example: a node with Tag 42 and Text "Smith, John" stores "42;Smith, John". Any later
        ' Cut overwrites this without a prompt.
        CutToolStripButton.Tag = tvEmp.SelectedNode.Tag & ";" & tvEmp.SelectedNode.Text
    End Sub

    Private Sub PasteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripButton.Click
        'Check for Demo Version
        Dim prodInfo As BRADANOR_Product_Activation.clsActivation.ProdInfo = ActivationInst.MyProdInfo
        If prodInfo.IsDemoVersion Then
            Dim frmEvalMsg As New frmEvalMsgBox
            frmEvalMsg.ShowDialog()
            frmEvalMsg = Nothing
            Exit Sub
        End If

        ' An empty clipboard makes Paste do nothing, so a Paste before any Cut, or after a
        ' completed move, is ignored.
        If CutToolStripButton.Tag.ToString.Trim = "" Then Exit Sub
        Dim sAData() As String = Split(CStr(CutToolStripButton.Tag), ";")
        ' Pasting onto the node that was cut is skipped silently, since a node cannot become its
        ' own parent.
        If tvEmp.SelectedNode Is Nothing Then Exit Sub
        If tvEmp.SelectedNode.Tag = sAData(0) Then Exit Sub

        ' Only group nodes (Key "0") can receive a moved item. The root counts as one, which is
        ' why PasteAtRoot reuses this handler.
        If tvEmp.SelectedNode.Key <> "0" Then
            MsgBox("Must be move under GROUP.", pMsgInfo, MsgBoxTitle)
            Exit Sub
        End If
        If MsgBox("Move " & sAData(1) & " to " & tvEmp.SelectedNode.Text & "?", _
                    MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            ' The parent link changes only in the data. The handler pauses 100 ms, rebuilds the
            ' whole tree from it, and then clears the clipboard so the same cut cannot be pasted
            ' twice.
            oEmp.ChangeParentNode(CInt(sAData(0)), tvEmp.SelectedNode.Tag)
            Threading.Thread.Sleep(100)
            ShowEmployeeList()
            CutToolStripButton.Tag = ""
        End If

    End Sub

    Private Sub AddNewLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewLogToolStripMenuItem.Click
        AddLogToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub OpenLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLogToolStripMenuItem.Click
        Dim oForm As New FrmLogEntry
        oForm.sMode = "EDIT"
        oForm.LogID = tvEmp.SelectedNode.Tag
        oForm.ShowDialog(Me)
    End Sub

    Private Sub ViewReviewToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewReviewToolStripMenuItem1.Click
        ' The Tag is split on ";". For example, "17;2" gives review 17, sequence 2. A malformed
        ' Tag or a failing open is caught and shown as a message, not raised.
        Dim sData() As String = Split(tvEmp.SelectedNode.Tag.ToString(), ";")
        Try
            ViewEditDocAppraisal(sData(0), sData(1), "VIEW")
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    Private Sub DeleteReviewToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteReviewToolStripMenuItem1.Click
        ' The text of the selection's grandparent (the employee) names the person in the prompt.
        ' The prompt warns that related reviews are deleted along with this one.
        Dim sMsg As String = tvEmp.SelectedNode.Parent.Parent.Text
        sMsg = "Do you want delete this review for " & sMsg & "? " & vbCrLf & "It will delete other review that related with this review."
        If MsgBox(sMsg, pMsgYesNo, MsgBoxTitle) = MsgBoxResult.No Then Exit Sub
        ' This split uses "; ", with a space. For example, "17; 2" gives "17" and "2".
        Dim saData() As String = Split(tvEmp.SelectedNode.Tag, "; ")
        If Not oDoc.DeleteDocReview(saData(0), saData(1)) Then
            MsgBox("Fail to delete review." & vbCrLf & oDoc.ErrMsg, pMsgInfo, MsgBoxTitle)
        Else
            ' Because related reviews may be gone too, the whole employee branch is redrawn, not
            ' just this node.
            DisplayEmployee(tvEmp.SelectedNode.Parent.Parent.Tag)
        End If
    End Sub

    Private Sub DeleteLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteLogToolStripMenuItem.Click

        ' The prompt joins the grandparent's text with the log's text. It defaults to No like the
        ' other deletes.
        Dim sMsg As String = "Delete log " & tvEmp.SelectedNode.Parent.Parent.Text & ", " & tvEmp.SelectedNode.Text & " ?"
        If MsgBox(sMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Nothing) = MsgBoxResult.Yes Then
            If oEmpLog.DeleteLog(tvEmp.SelectedNode.Tag) = False Then
                MsgBox("Fail to delete this log." & vbCrLf & oEmpLog.ErrMessage, pMsgInfo, MsgBoxTitle)
            Else
                Dim oNodeParent As Crownwood.DotNetMagic.Controls.Node
                Dim oNode As Crownwood.DotNetMagic.Controls.Node

                oNodeParent = tvEmp.SelectedNode.Parent
                oNode = tvEmp.SelectedNode
                oNodeParent.Nodes.Remove(tvEmp.SelectedNode)
                tvEmp.SelectedNode = oNodeParent
            End If
        End If

    End Sub

    Private Sub cboStsRec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStsRec.SelectedIndexChanged
        ' Changing the filter rebuilds the entire tree, so nodes marked red or removed earlier are
        ' redrawn to match the new filter.
        ShowEmployeeList()
    End Sub

    Private Sub ReactivateGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReactivateGroupToolStripMenuItem.Click
        ' On success, GetGroupName is given the group id and the node's Text. The node then goes
        ' back from the red "deleted" colour to black.
        If oEmp.ReactivateGroup(tvEmp.SelectedNode.Tag) = False Then
            MsgBox("Fail to reactivate group." & vbCrLf & oEmp.ErrMessage, pMsgInfo, MsgBoxTitle)
        Else
            oEmp.GetGroupName(tvEmp.SelectedNode.Tag, tvEmp.SelectedNode.Text)
            tvEmp.SelectedNode.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' This menu sits one level below the employee, so the employee id is the selection's parent
    ''' Tag, not its grandparent.
    ''' </summary>
    Private Sub AddNewGoalToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewGoalToolStripMenuItem1.Click
        NewGoalEntry(CInt(tvEmp.SelectedNode.Parent.Tag))
    End Sub

    Private Sub AddNewLogToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewLogToolStripMenuItem1.Click
        NewLogEntry(CInt(tvEmp.SelectedNode.Parent.Tag))
    End Sub

    ''' <summary>
    ''' The employee record is looked up from the parent's Tag. Its EmployeeTreeId is then passed to
    ''' the shared new-appraisal routine.
    ''' </summary>
    Private Sub AddNewAppraisalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewAppraisalToolStripMenuItem.Click
        Dim Emp As New CompPerformanceReview.Employee.RecEmpTree
        oEmp.GetEmployeeTreeData(CInt(tvEmp.SelectedNode.Parent.Tag), Emp)
        GlobalFunctions.ShowNewAppraisal(Emp.EmployeeTreeId, Me)
        Emp = Nothing
    End Sub

    Private Sub EditAppraisalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditAppraisalToolStripMenuItem.Click
        If tvEmp.SelectedNode Is Nothing Then Exit Sub
        Try

            ' The Tag is split on "; ". The sequence goes through Convert.ToByte, so it must be
            ' 0–255. For example, "17; 300" throws OverflowException, which the Catch shows as a
            ' message.
            Dim sData() As String = Split(tvEmp.SelectedNode.Tag, "; ")
            GlobalFunctions.EditingAppraisal(sData(0), Convert.ToByte(sData(1)))

        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Only the first root node is renamed. InputBox returns an empty string on Cancel, and that
    ''' case is skipped along with a name equal to the old one (ignoring case and outer spaces).
    ''' </summary>
    Private Sub RenameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameToolStripMenuItem.Click
        If tvEmp.SelectedNode Is Nothing Then Exit Sub
        If tvEmp.SelectedNode Is tvEmp.Nodes(0) Then
            Dim sOldName As String = tvEmp.Nodes(0).Text
            Dim sNewName As String = sOldName
            sNewName = InputBox("Input your new business name : ", "Change Business Name", sOldName)
            If Not sNewName.Trim.ToUpper = tvEmp.Nodes(0).Text.Trim.ToUpper AndAlso sNewName.Trim <> "" Then
                ' The configured company name is written first. If that reports no error, the root
                ' group is renamed in the data. If the group rename fails, the config value is set
                ' back so the two names stay equal.
                oConfig.CompanyName = sNewName
                If oConfig.ErrMessage.Trim = "" Then
                    If oEmp.ChangeGroupName(sOldName, sNewName) Then
                        tvEmp.Nodes(0).Text = sNewName
                    Else
                        oConfig.CompanyName = sOldName
                    End If
                End If
            End If
        Else
            MsgBox("Not Company Name.", pMsgInfo, MsgBoxTitle)
        End If
    End Sub

    ''' <summary>
    ''' This handler works the same as AddGroupToolStripMenuItem_Click: it creates the group under
    ''' the selected Tag and rebuilds the tree on OK.
    ''' </summary>
    Private Sub AddGroupToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddGroupToolStripMenuItem1.Click
        Dim oForm As New FrmMstGroup
        oForm.sMode = "NEW"
        oForm.ReffNode = tvEmp.SelectedNode.Tag
        oForm.ShowDialog(Me)
        If oForm.isOK Then ShowEmployeeList()
    End Sub

    Private Sub AddEmployeeToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddEmployeeToolStripMenuItem2.Click
        NewToolStripButton_Click(sender, e)
    End Sub

    Private Sub GroupCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupCut.Click
        CutToolStripButton_Click(sender, e)
    End Sub

    Private Sub GroupPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupPaste.Click
        PasteToolStripButton_Click(sender, e)
    End Sub

    Private Sub PasteAtRoot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteAtRoot.Click
        PasteToolStripButton_Click(sender, e)
    End Sub

    Private Sub employeeCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles employeeCut.Click
        CutToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Unlike AddNewAppraisal, the selection here is the employee node itself, so its own Tag is
    ''' used.
    ''' </summary>
    Private Sub MnuEmpNewAppraisal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEmpNewAppraisal.Click
        Dim Emp As New CompPerformanceReview.Employee.RecEmpTree
        oEmp.GetEmployeeTreeData(CInt(tvEmp.SelectedNode.Tag), Emp)
        GlobalFunctions.ShowNewAppraisal(Emp.EmployeeTreeId, Me)
    End Sub

    ''' <summary>
    ''' Moves the selected document node into the last child of its grandparent and keeps it
    ''' selected. The node is cloned and the clone added before the original is removed, so its text
    ''' and Tag survive the move.
    ''' </summary>
    Private Sub MoveFinalDoc()
        Dim oNodeTemp As Crownwood.DotNetMagic.Controls.Node
        Dim oNodeParent As Crownwood.DotNetMagic.Controls.Node

        oNodeParent = tvEmp.SelectedNode.Parent
        oNodeTemp = tvEmp.SelectedNode.Clone
        oNodeParent.Parent.LastNode.Nodes.Add(oNodeTemp)

        oNodeParent.Nodes.Remove(tvEmp.SelectedNode)
        tvEmp.SelectedNode = oNodeTemp
    End Sub

    ''' <summary>
    ''' The review is loaded for the current user, and the lock is released straight away. The final
    ''' flag is captured before the editor opens. If the document was not final before editing but
    ''' oDoc reports it final afterwards (False then True), its node is moved with MoveFinalDoc. A
    ''' load failure shows oDoc's message and opens nothing.
    ''' </summary>
    Private Sub ViewEditDocAppraisal(ByVal ReviewID As Integer, ByVal seq As Integer, ByVal sMode As String)
        Dim bStsReview As Boolean = False
        If Not oDoc.GetReviewDoc(CLng(ReviewID), CByte(seq), oUser.UserID) Then
            MsgBox(oDoc.ErrMsg, pMsgInfo, MsgBoxTitle)
        Else
            oDoc.ReleaseLockReviewDocument(CLng(ReviewID), CByte(seq))
            bStsReview = oDoc.isFinalDoc

            GlobalFunctions.EditDocAppraisal(ReviewID, seq, sMode)

            If Not bStsReview And oDoc.isFinalDoc Then
                MoveFinalDoc()
            End If
        End If
    End Sub
End Class
