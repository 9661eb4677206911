Public Class FrmRevieweeList

    ''' <summary>
    ''' Zero means "use the logged-in user's tree node", which Load fills in. A negative value means
    ''' a new employee with no reviewees yet.
    ''' </summary>
    Public EmpTreeID As Long = 0

    Private Sub FrmRevieweeList_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim mNode As Crownwood.DotNetMagic.Controls.Node = Nothing
        If EmpTreeID = 0 Then EmpTreeID = GlobalVariable.oUser.empTreeID
        ' Only admins see the Save button, so other users can view the tick marks but never
        ' confirm a list.
        If Not GlobalVariable.oUser.isAdmin Then btnSaveList.Visible = False
        tv.Nodes.Clear()

        ' Lets pending UI messages run before the potentially slow tree load.
        My.Application.DoEvents()

        Dim dt As DataTable = Nothing
        If Not GlobalVariable.oEmp.GetEmployeeTree(dt, 1) Then
            If GlobalVariable.oEmp.ErrMessage.Trim <> "" Then
                MsgBox("Fail to get employee tree data ...!" & vbCrLf & GlobalVariable.oEmp.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
        End If

        ' The root is the row whose pnodeID is 0, and only the first such row is used.
        Dim mRow As DataRow() = dt.Select("pnodeID=0") ' ambil node root
        If mRow.Length < 1 Then
            MsgBox("Root Employee tree not found ...!", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        mNode = New Crownwood.DotNetMagic.Controls.Node(mRow(0)("GroupName"))
        ' The node Key holds EmployeeTreeID because DisplayTreeEmployee uses it to find the rows
        ' whose parent is this node.
        mNode.Key = mRow(0).Item("EmployeeTreeID")

        If mNode Is Nothing Then Exit Sub
        tv.Nodes.Add(mNode)

        DisplayTreeEmployee(dt, mNode)
        tv.Expand()
        tv.Invalidate()

        Dim mName As String = ""
        ' The title shows "New Employee" for a negative id. When the name lookup fails, it shows
        ' the id in brackets instead.
        If EmpTreeID < 0 Then
            mName = "New Employee"
        Else
            If Not GlobalVariable.oEmp.GetEmployeeFullName(EmpTreeID, mName) Then
                mName = "( " & EmpTreeID & ")"
            End If
        End If
        Me.Text = Me.Text & " - " & mName
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Builds the tree recursively from the flat table. Under each parent, employees are added
    ''' first and groups after, each in NodeOrder. Each group then recurses with itself as the
    ''' parent.
    ''' </summary>
    Private Sub DisplayTreeEmployee(ByVal dt As DataTable, ByVal pNode As Crownwood.DotNetMagic.Controls.Node)
        Dim mRow() As DataRow
        mRow = dt.Select("pnodeID = " & pNode.Key & " and NodeType='EMPLOYEE'", "NodeOrder asc")

        For Each r As DataRow In mRow
            Dim mNode As New Crownwood.DotNetMagic.Controls.Node(r("LastName").ToString.Trim & ", " & r("FirstName"))
            mNode.Tag = "EMPLOYEE"
            mNode.Key = r("EmployeeTreeID")
            mNode.Image = FrmImage.ImageListEmployee.Images(1)
            mNode.CheckStates = Crownwood.DotNetMagic.Controls.NodeCheckStates.TwoStateCheck
            ' An employee is ticked when isManager returns true for the pair (EmpTreeID, that
            ' employee). For a new employee every box starts unticked.
            If EmpTreeID < 0 Then
                mNode.CheckState = Crownwood.DotNetMagic.Controls.CheckState.Unchecked

            ElseIf GlobalVariable.oEmp.isManager(EmpTreeID, r("EmployeeTreeID")) Then
                mNode.CheckState = Crownwood.DotNetMagic.Controls.CheckState.Checked
            Else
                mNode.CheckState = Crownwood.DotNetMagic.Controls.CheckState.Unchecked
            End If
            pNode.Nodes.Add(mNode)
            ' The employee whose list is being edited is selected and has its checkbox removed, so
            ' it can never be ticked as its own reviewee.
            If r("EmployeeTreeID") = EmpTreeID Then
                tv.SelectedNode = mNode
                mNode.CheckStates = Crownwood.DotNetMagic.Controls.NodeCheckStates.None
            End If
        Next

        mRow = dt.Select("pnodeID = " & pNode.Key & " and NodeType='GROUP'", "NodeOrder asc")

        For Each r As DataRow In mRow
            ' Group nodes get no checkbox; only employee nodes can be ticked.
            Dim nNode As New Crownwood.DotNetMagic.Controls.Node(r("GroupName"))
            nNode.Key = r("EmployeeTreeID")
            nNode.Tag = "GROUP"
            nNode.Image = FrmImage.ImageListEmployee.Images(0)

            pNode.Nodes.Add(nNode)

            DisplayTreeEmployee(dt, nNode)
        Next

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' Close leaves DialogResult as None, so only Save hands back OK.
        Me.DialogResult = Windows.Forms.DialogResult.None
        Me.Close()
    End Sub

    Private Sub btnSaveList_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveList.Click
        ' Save only closes with OK. The tick marks stay on tv's nodes and are not written anywhere
        ' in this form.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
