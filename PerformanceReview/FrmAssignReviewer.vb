Imports CompPerformanceReview

Public Class FrmAssignReviewer : Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    ''' <summary>
    ''' Reviewer table owned by the caller and set before the form loads. Load copies its rows into
    ''' the list, and OK rebuilds it from the list using the columns employeeTreeID, FullName,
    ''' JobTitle and ReviewType.
    ''' </summary>
    Public dtReviewer As DataTable
    Public employeeTreeID As Long
    Public ReviewerID As Long
    ''' <summary>
    ''' When True (the default), or when the user is an admin, the tree starts at the root row whose
    ''' pnodeID is 0. Otherwise it starts at the user's own GroupID.
    ''' </summary>
    Public isDisplayAll As Boolean = True

    ''' <summary>
    ''' The tree is built first, then the reviewers already in dtReviewer are loaded into the list.
    ''' </summary>
    Private Sub FrmSearchEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowEmployeeList()
        DisplaySelectedReviewer()
    End Sub

    ''' <summary>
    ''' Reverses the item layout that DisplaySelectedReviewer and AddToList build: Name holds the
    ''' tree key, sub-item 0 the name, 1 the job title and 2 the review type.
    ''' </summary>
    Private Sub SaveAssign(ByVal litm As ListViewItem)
        Dim dr As DataRow = dtReviewer.NewRow()
        Dim empData As Employee.RecEmpAdd = Nothing

        dr("employeeTreeID") = litm.Name
        dr("FullName") = litm.SubItems(0).Text
        dr("ReviewType") = litm.SubItems(2).Text
        dr("JobTitle") = litm.SubItems(1).Text

        dtReviewer.Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Rewrites the whole table from the list in list order, so entries removed from the list are
    ''' also gone from the table. Cancel leaves the table as it was.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        dtReviewer.Rows.Clear()

        Dim litm As ListViewItem
        For Each litm In lv.Items
            SaveAssign(litm)
        Next

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Public Sub ShowEmployeeList()
        tv.Nodes.Clear()
        My.Application.DoEvents()

        Dim dRows() As DataRow
        Dim dt As DataTable = Nothing
        ' The error box and early exit happen only when GetEmployeeTree fails with a non-blank
        ' ErrMessage.
        If Not GlobalVariable.oEmp.GetEmployeeTree(dt, 1) Then
            If GlobalVariable.oEmp.ErrMessage.Trim <> "" Then
                MsgBox("Fail to get employee tree data ...!" & vbCrLf & _
                       GlobalVariable.oEmp.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
        End If

        Dim pn As Crownwood.DotNetMagic.Controls.Node
        If isDisplayAll Or (GlobalVariable.oUser.isAdmin = True) Then
            ' Only the first root row is used.
            dRows = dt.Select("pnodeID=0")
            If dRows.Length < 1 Then
                MsgBox("Root Employee tree not found ...!", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If

            pn = New Crownwood.DotNetMagic.Controls.Node(CStr(dRows(0).Item("GroupName")))
            pn.Key = dRows(0).Item("EmployeeTreeID")
        Else
            ' The limited view shows only the subtree under the user's group. If that group has no
            ' row, the tree stays empty.
            dRows = dt.Select("employeeTreeID = " & GlobalVariable.oUser.GroupID)
            If dRows.Length < 1 Then Exit Sub
            pn = New Crownwood.DotNetMagic.Controls.Node(CStr(dRows(0).Item("GroupName")))
            pn.Key = dRows(0).Item("EmployeeTreeID")
            pn.Tag = "GROUP"
            pn.Image = FrmImage.ImageListEmployee.Images.Item(ImageEmp.GROUP)
        End If

        If pn Is Nothing Then Exit Sub

        tv.Nodes.Add(pn)
        DisplayTreeEmployee(dt, pn)
        tv.Expand()
        tv.Invalidate()
        ' Selecting the root, which is a group, leaves AddToList doing nothing until the user
        ' picks an employee.
        tv.SelectedNode = tv.Nodes.Item(0)

        GC.Collect()

    End Sub
    ''' <summary>
    ''' Builds the tree depth-first. Under each node it adds the child groups in NodeOrder and
    ''' recurses into each one, then adds that node's employees as leaves tagged "E". For example,
    ''' if group 5 holds subgroup 7 and employee 9, then 7 and all of its subtree come before 9. The
    ''' key is concatenated into the filter, so it must be numeric.
    ''' </summary>
    Private Sub DisplayTreeEmployee(ByVal dt As DataTable, ByVal pNode As Crownwood.DotNetMagic.Controls.Node)

        Dim dRows() As DataRow = dt.Select("pnodeID = " & pNode.Key & " and NodeType='GROUP'", "NodeOrder asc")
        For Each dr As DataRow In dRows
            Dim nd As New Crownwood.DotNetMagic.Controls.Node(CStr(dr.Item("GroupName")))
            nd.Key = dr.Item("EmployeeTreeID")
            nd.Tag = "G"
            pNode.Nodes.Add(nd)
            DisplayTreeEmployee(dt, nd)
        Next
        dRows = dt.Select("pnodeID = " & pNode.Key & " and NodeType='EMPLOYEE'", "NodeOrder asc")
        For Each dr As DataRow In dRows
            ' Shown as "Last, First". AddToList copies this text, so it becomes FullName in the
            ' table.
            Dim nd As New Crownwood.DotNetMagic.Controls.Node(dr.Item("LastName").ToString.Trim & ", " & dr.Item("FirstName"))
            nd.Key = dr.Item("EmployeeTreeID")
            nd.Tag = "E"
            pNode.Nodes.Add(nd)

        Next

    End Sub

    Private Sub DisplaySelectedReviewer()
        For Each dr As DataRow In dtReviewer.Rows
            Dim litem As New ListViewItem(dr("FullName").ToString.Trim)
            ' The list uses the item Name as its key. AddToList looks up duplicates by it, and
            ' btnRemove compares it with the user's empTreeID.
            litem.Name = dr("employeeTreeID")
            litem.SubItems.Add(dr("JobTitle"))
            litem.SubItems.Add(dr("ReviewType"))
            lv.Items.Add(litem)
        Next
    End Sub

    ''' <summary>
    ''' Checking a parent pushes Checked down to its children, and unchecking pushes Unchecked down.
    ''' Tags guard against re-entry. "#" marks a parent while it is checking its children, so their
    ''' upward step leaves it alone. "*" marks a parent that was checked from below, so it does not
    ''' push down again. Both tags are then cleared to "", which overwrites a group's "G" or
    ''' "GROUP".
    ''' </summary>
    Private Sub tv_AfterCheck(ByVal tc As Crownwood.DotNetMagic.Controls.TreeControl, ByVal e As Crownwood.DotNetMagic.Controls.NodeEventArgs) Handles tv.AfterCheck
        If e.Node.Nodes.Count > 0 Then
            If e.Node.CheckState = Crownwood.DotNetMagic.Controls.CheckState.Checked Then
                If (e.Node.Tag <> "*") And (e.Node.Tag <> "#") Then
                    For Each nd As Crownwood.DotNetMagic.Controls.Node In e.Node.Nodes
                        e.Node.Tag = "#"
                        nd.CheckState = e.Node.CheckState
                    Next
                    e.Node.Tag = ""
                Else
                    e.Node.Tag = ""
                End If
            ElseIf e.Node.CheckState = Crownwood.DotNetMagic.Controls.CheckState.Unchecked Then
                For Each nd As Crownwood.DotNetMagic.Controls.Node In e.Node.Nodes
                    nd.CheckState = e.Node.CheckState
                Next
            End If
        End If

        If e.Node.CheckState = Crownwood.DotNetMagic.Controls.CheckState.Checked Then
            If e.Node.Parent IsNot Nothing Then
                ' The parent is checked only when CheckStates reports ManyChecked.
                If e.Node.Parent.CheckStates = Crownwood.DotNetMagic.Controls.NodeCheckStates.ManyChecked Then
                    If e.Node.Parent.Tag <> "#" Then
                        e.Node.Parent.Tag = "*"
                        e.Node.Parent.CheckState = Crownwood.DotNetMagic.Controls.CheckState.Checked
                    End If
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Only employee leaves can be added. If the extra-record lookup fails, the job title stays
    ''' blank. Find(key, True) matches item Names, so an employee already in the list under any
    ''' review type is rejected, and the item built above is thrown away.
    ''' </summary>
    Private Sub AddToList(ByVal addType As String)
        If tv.SelectedNode Is Nothing Then Exit Sub
        If tv.SelectedNode.Tag <> "E" Then Exit Sub

        Dim ed As Employee.RecEmpAdd = Nothing
        Dim jobtitle As String = ""

        If GlobalVariable.oEmp.GetEmployeeAdditionalRec(tv.SelectedNode.Key, ed) Then jobtitle = ed.JobTitle

        Dim litem As New ListViewItem(tv.SelectedNode.Text)
        litem.Name = tv.SelectedNode.Key
        litem.SubItems.Add(jobtitle)
        litem.SubItems.Add(addType)

        Dim sitem() As ListViewItem = lv.Items.Find(tv.SelectedNode.Key, True)
        If sitem.Length > 0 Then
            MsgBox("Appraiser is already exist in list. Choose another.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        lv.Items.Add(litem)

    End Sub

    Private Sub btnAddPeer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPeer.Click
        ' These type strings are saved as ReviewType.
        AddToList("PEER")
    End Sub

    Private Sub btnAddManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddManager.Click
        AddToList("MANAGER")
    End Sub

    ''' <summary>
    ''' Only the first selected item is used, since the list does not allow multi-select. "SELF"
    ''' rows and the current user's own entry cannot be removed.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If lv.SelectedItems.Count < 1 Then Exit Sub

        If lv.SelectedItems.Item(0).SubItems(2).Text = "SELF" Then
            MsgBox("Can not remove category 'SELF' Review.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        If lv.SelectedItems.Item(0).Name = GlobalVariable.oUser.empTreeID Then
            MsgBox("Can not remove your name from the list.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        lv.Items.Remove(lv.SelectedItems.Item(0))

    End Sub
End Class
