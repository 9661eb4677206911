''' <summary>
''' Loads the employee tree table and builds a tree of group rows only. The root is the row with
''' pnodeID 0 when isDisplayAll is set or the user is an admin; otherwise it is the user's own
''' GroupID row. Each group's child groups are then added recursively beneath it. Callers set
''' isDisplayAll and ParentGroup before showing the form. After an OK result, SelectedGroup and
''' SelectedGroupName hold the chosen node's key and text; Cancel leaves them untouched, -1 and
''' Nothing by default.
''' </summary>
Public Class FrmSearchGroup

    ''' <summary>
    ''' -1 means no group has been chosen yet.
    ''' </summary>
    Public SelectedGroup As Int64 = -1
    Public SelectedGroupName As String
    Public isDisplayAll As Boolean = True
    ''' <summary>
    ''' Only its sign is tested: any positive value makes Load preselect the current user's own
    ''' node.
    ''' </summary>
    Public ParentGroup As Int64 = -1

    Private Sub FrmSearchGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rowTemp() As DataRow
        Dim dt As DataTable
        Dim pNode As Crownwood.DotNetMagic.Controls.Node = Nothing

        tv.Nodes.Clear()
        ' Lets pending window messages, such as repainting the emptied tree, run before the data
        ' call.
        My.Application.DoEvents()

        dt = Nothing
        If Not GlobalVariable.oEmp.GetEmployeeTree(dt, 1) Then
            If GlobalVariable.oEmp.ErrMessage.Trim <> "" Then
                MsgBox("Fail to get employee tree data ...!" & vbCrLf & GlobalVariable.oEmp.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
        End If

        ' Admins always get the whole hierarchy, whatever isDisplayAll says.
        If isDisplayAll Or GlobalVariable.oUser.isAdmin Then 'Display Whole Tree
            rowTemp = dt.Select("pnodeID=0")
            If rowTemp.Length < 1 Then
                MsgBox("Root Employee tree not found ...!", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If

            pNode = New Crownwood.DotNetMagic.Controls.Node(rowTemp(0)("GroupName"))
            pNode.Key = rowTemp(0)("EmployeeTreeID")
        Else
            'Top Level
            rowTemp = dt.Select("employeeTreeID = " & GlobalVariable.oUser.GroupID)
            If rowTemp.Length < 1 Then
                Exit Sub
            End If

            pNode = New Crownwood.DotNetMagic.Controls.Node(rowTemp(0)("GroupName"))
            pNode.Key = rowTemp(0)("EmployeeTreeID")
            ' Unlike the whole-tree root, this root gets the group Tag and image like its
            ' children.
            pNode.Tag = "GROUP"
            pNode.Image = FrmImage.ImageListEmployee.Images(0)
        End If

        If pNode Is Nothing Then
            Exit Sub
        End If

        tv.Nodes.Add(pNode)

        Call DisplayTreeGroup(dt, pNode)

        tv.Expand()
        tv.Invalidate()

        If ParentGroup > 0 Then
            ' FindGroup checks only descendants of the root. If the user's empTreeID is the root
            ' itself or is not in the tree, the root is selected instead.
            If Not FindGroup(GlobalVariable.oUser.empTreeID, tv.Nodes.Item(0)) Then
                tv.SelectedNode = tv.Nodes.Item(0)
            End If
        End If

        GC.Collect()
    End Sub

    Private Sub DisplayTreeGroup(ByVal dt As DataTable, ByVal pNode As Crownwood.DotNetMagic.Controls.Node)
        Dim rowTemp() As DataRow
        Dim row As DataRow
        Dim NewNode As Crownwood.DotNetMagic.Controls.Node

        ' Children are matched by the parent's Key and must be GROUP rows, so employee rows never
        ' appear. Sorting by NodeOrder fixes the sibling order.
        rowTemp = dt.Select("pnodeID = " & pNode.Key & " and NodeType='GROUP'", "NodeOrder asc")

        For Each row In rowTemp
            NewNode = New Crownwood.DotNetMagic.Controls.Node(row("GroupName"))
            NewNode.Key = row("EmployeeTreeID")
            NewNode.Tag = "GROUP"
            NewNode.Image = FrmImage.ImageListEmployee.Images(0)
            pNode.Nodes.Add(NewNode)

            ' Depth-first: each child's whole subtree is built before its next sibling.
            Call DisplayTreeGroup(dt, NewNode)
        Next
    End Sub

    ''' <summary>
    ''' Depth-first search that selects the first descendant whose Key equals GroupID and stops
    ''' there. The parentNode passed in is never compared itself.
    ''' </summary>
    Private Function FindGroup(ByVal GroupID As Integer, ByVal parentNode As Crownwood.DotNetMagic.Controls.Node) As Boolean
        Dim i As Integer
        Dim currentNode As Crownwood.DotNetMagic.Controls.Node

        For i = 0 To parentNode.Nodes.Count - 1
            currentNode = parentNode.Nodes.Item(i)
            If currentNode.Key = GroupID Then
                currentNode.Select()
                Return True
            End If

            If FindGroup(GroupID, currentNode) = True Then
                Return True
            End If
        Next

        Return False
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With nothing selected, Next does nothing and the dialog stays open.
        If tv.SelectedNode Is Nothing Then
            Exit Sub
        End If

        SelectedGroup = tv.SelectedNode.Key
        SelectedGroupName = tv.SelectedNode.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub tv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tv.DoubleClick
        ' Sends a double-click through the same selection check and result handling as Next.
        btnOK.PerformClick()
    End Sub

End Class
