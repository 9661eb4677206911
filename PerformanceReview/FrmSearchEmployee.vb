Imports CompPerformanceReview

''' <summary>
''' Lets the caller pick an employee either from a tree of groups and staff or from a grid filtered
''' by group, department or division, chosen by the mode given to the constructor. Load fills the
''' controls for that mode, and later clicks write the choice into the public fields. OK and Next
''' both take the employee from the grid in grid mode or from the tree otherwise, look up the job
''' title and close with DialogResult OK.
''' Cancel clears the identifier and name.
''' </summary>
Public Class FrmSearchEmployee
    ''' <summary>
    ''' Holds -1 when nothing is chosen; Cancel and an empty search both reset it to this.
    ''' </summary>
    Public EmployeeTreeID As Long = -1
    Public EmployeeID As String = ""
    Public FullName As String = ""
    Public isDisplayAll As Boolean = False
    Public JobTitle As String = ""


    Private WillPerformSearch As Boolean = True
    ''' <summary>
    ''' Mode: 0 gives the filtered grid, and any other value (1 by default) gives the tree.
    ''' </summary>
    Private iType As Byte = 1


    Private Sub FrmSearchEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Tabs are never shown, so only the page picked by ShowTab below is reachable.
        TabControl1.HideTabsMode = Crownwood.DotNetMagic.Controls.HideTabsModes.HideAlways
        If iType = 0 Then
            Dim dt As DataTable = Nothing
            GlobalVariable.oEmp.GetGroupList(dt)
            With cboGroup
                ' Binding the group list can raise SelectedIndexChanged, which runs a search
                ' before the department and division lists are filled.
                .DataSource = dt.Copy
                .ValueMember = "GroupID"
                .DisplayMember = "GroupName"
            End With



            dt = Nothing
            GlobalVariable.oEmp.GetDistinctDepartment(dt)
            Dim dr As DataRow, dr2 As DataRow
            For Each dr In dt.Rows
                cboDept.Items.Add(dr("Department"))

            Next

            dt = Nothing
            GlobalVariable.oEmp.GetDistinctDivision(dt)
            For Each dr2 In dt.Rows
                cboDiv.Items.Add(dr2("Division"))
            Next

            ' Checking this runs SetScreenInput through the CheckedChanged handler, which enables
            ' only the group combo.
            rbGroup.Checked = True
        Else
            ShowEmployeeList()
        End If
        GlobalFunctions.ShowTab(TabControl1, iType)
    End Sub
    Public Sub ShowEmployeeList()
        Dim rowPrnt() As DataRow, pNode As Crownwood.DotNetMagic.Controls.Node = Nothing
        tv.Nodes.Clear()
        My.Application.DoEvents()
        Dim dt As DataTable = Nothing
        If Not GlobalVariable.oEmp.GetEmployeeTree(dt, 1) Then
            ' When the load fails with an empty error message, the code goes on to build the tree.
            If GlobalVariable.oEmp.ErrMessage.Trim <> "" Then
                MsgBox("Fail to get employee tree data ...!" & vbNewLine & GlobalVariable.oEmp.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                Return
            End If
        End If
        ' Admins and callers that set isDisplayAll get the whole tree from the row whose pnodeID
        ' is 0; other users see only the subtree under their own GroupID.
        If isDisplayAll Or GlobalVariable.oUser.isAdmin Then
            rowPrnt = dt.Select("pnodeID=0")
            If rowPrnt.Length < 1 Then
                MsgBox("Root Employee tree not found ...!", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                Return
            End If
            pNode = New Crownwood.DotNetMagic.Controls.Node(rowPrnt(0)("GroupName"))
            pNode.Key = rowPrnt(0)("EmployeeTreeID")
        Else
            rowPrnt = dt.Select("employeeTreeID = " & GlobalVariable.oUser.GroupID)
            If rowPrnt.Length < 1 Then
                Return
            End If
            pNode = New Crownwood.DotNetMagic.Controls.Node(rowPrnt(0)("GroupName"))
            pNode.Key = rowPrnt(0)("EmployeeTreeID")
            pNode.Tag = "GROUP"
            pNode.Image = ImageList1.Images(0)
        End If
        If pNode Is Nothing Then
            Return
        End If
        tv.Nodes.Add(pNode)
        DisplayTreeEmployee(dt, pNode)
        tv.Expand()
        tv.Invalidate()


        ' Selects the current user's own employee node if it lies in the subtree; otherwise the
        ' top node is selected.
        If Not FindEmpNode(GlobalVariable.oUser.empTreeID, tv.Nodes(0)) Then
            tv.SelectedNode = tv.Nodes(0)
        End If

        GC.Collect()

    End Sub
    ''' <summary>
    ''' Builds the subtree depth-first. Employees under pNode come first in NodeOrder, then each
    ''' child group in NodeOrder, and each group is filled in turn. For example, pNode.Key 5 gives
    ''' the filter "pnodeID = 5 and NodeType='EMPLOYEE'". The pnodeID links must form a tree for the
    ''' recursion to end.
    ''' </summary>
    Private Sub DisplayTreeEmployee(ByVal dt As DataTable, ByVal pNode As Crownwood.DotNetMagic.Controls.Node)
        Dim rowPrnt() As DataRow
        rowPrnt = dt.Select("pnodeID = " & pNode.Key & " and NodeType='EMPLOYEE'", "NodeOrder asc")
        For Each dr As DataRow In rowPrnt
            ' Node text is "LastName, FirstName", and btnOK_Click returns this text as FullName.
            Dim EmpNode As Crownwood.DotNetMagic.Controls.Node = New Crownwood.DotNetMagic.Controls.Node(dr("LastName").ToString.Trim & ", " & dr("FirstName"))
            EmpNode.Tag = "EMPLOYEE"
            EmpNode.Key = dr("EmployeeTreeID")
            EmpNode.Image = ImageList1.Images(1)
            pNode.Nodes.Add(EmpNode)
            ' Preselects the current user's own node while building.
            If dr("EmployeeTreeID") = GlobalVariable.oUser.empTreeID Then
                tv.SelectedNode = EmpNode
            End If
        Next

        rowPrnt = dt.Select("pnodeID = " & pNode.Key & " and NodeType='GROUP'", "NodeOrder asc")
        For Each drow2 As DataRow In rowPrnt
            Dim gNode As Crownwood.DotNetMagic.Controls.Node = New Crownwood.DotNetMagic.Controls.Node(drow2("GroupName"))
            gNode.Key = drow2("EmployeeTreeID")
            gNode.Tag = "GROUP"
            gNode.Image = ImageList1.Images(0)
            pNode.Nodes.Add(gNode)
            DisplayTreeEmployee(dt, gNode)
        Next

    End Sub


    Private Sub SetScreenInput()


        Try
            cboGroup.Enabled = rbGroup.Checked
            cboDept.Enabled = rbDept.Checked
            cboDiv.Enabled = rbDiv.Checked
            ' Exceptions raised while searching are reported in a message box rather than thrown.
            btnSearch.PerformClick()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub rbGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGroup.CheckedChanged
        SetScreenInput()
    End Sub

    Private Sub rbDept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDept.CheckedChanged
        SetScreenInput()
    End Sub

    Private Sub rbDiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDiv.CheckedChanged
        SetScreenInput()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        dgv.DataSource = Nothing
        dgv.Refresh()
        My.Application.DoEvents()
        Dim dt As DataTable = Nothing
        If rbGroup.Checked Then
            ' When no group is selected, -1 is passed as the group ID.
            GlobalVariable.oEmp.GetEmployeeList(IIf(cboGroup.SelectedValue Is Nothing, -1, cboGroup.SelectedValue), dt, 1)
        ElseIf rbDept.Checked Then
            GlobalVariable.oEmp.GetEmployeeByDept(cboDept.Text.Trim, dt)
        Else
            GlobalVariable.oEmp.GetEmployeeByDiv(cboDiv.Text.Trim, dt)
        End If

        If dt.Rows.Count > 0 Then
            dgv.DataSource = dt.Copy
            ' Column 0 holds the tree ID that dgv_CellClick reads, and column 2 the full name;
            ' columns 0, 3 and 4 are hidden.
            dgv.Columns(0).Visible = False
            dgv.Columns(3).Visible = False
            dgv.Columns(4).Visible = False

            dgv.CurrentCell = dgv.Rows(0).Cells(1)
            ' Records the first row as the choice. The handler ignores its arguments, so Nothing
            ' is enough here.
            dgv_CellClick(Nothing, Nothing)
        Else
            dgv.DataSource = Nothing
            EmployeeTreeID = -1
            FullName = ""
        End If
        dt = Nothing

    End Sub

    Private Sub dgv_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        If dgv.SelectedRows.Count < 1 Then
            Return
        End If
        ' With full-row selection, the selected row is the clicked row.
        EmployeeTreeID = dgv.SelectedRows(0).Cells(0).Value
        FullName = dgv.SelectedRows(0).Cells(2).Value
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        dgv_CellClick(sender, e)
        btnOK.PerformClick()
    End Sub

    ''' <summary>
    ''' Both buttons read the grid selection in grid mode and the tree selection otherwise, whichever
    ''' one raised the event. A group node, the root or no selection leaves the dialog open without
    ''' any message.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, btnOK2.Click
        If iType = 0 Then
            If EmployeeTreeID = -1 Then Return
        Else
            If tv.SelectedNode Is Nothing Then Return
            If tv.SelectedNode.Tag <> "EMPLOYEE" Then
                Return

            End If
            EmployeeTreeID = tv.SelectedNode.Key
            FullName = tv.SelectedNode.Text
        End If
        Dim rodEmp As CompPerformanceReview.Employee.RecEmpAdd
        ' If the lookup fails, JobTitle keeps its earlier value.
        If GlobalVariable.oEmp.GetEmployeeAdditionalRec(EmployeeTreeID, rodEmp) Then
            JobTitle = rodEmp.JobTitle
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without setting DialogResult, so a dialog shown with ShowDialog reports Cancel;
    ''' JobTitle is left as it was.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click, btnCancel2.Click
        EmployeeTreeID = -1
        FullName = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any change of filter reruns the search at once.
    ''' </summary>
    Private Sub cboGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGroup.SelectedIndexChanged
        btnSearch_Click(sender, e)
    End Sub

    Private Sub cboDept_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDept.SelectedIndexChanged
        btnSearch_Click(sender, e)
    End Sub

    Private Sub cboDiv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDiv.SelectedIndexChanged
        btnSearch_Click(sender, e)
    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' defaultType is narrowed to Byte, so a value outside 0 to 255 fails on this assignment.
    ''' </summary>
    Public Sub New(ByVal defaultType As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.iType = defaultType
    End Sub



    ''' <summary>
    ''' Goes through btnOK2, so double-clicking a group node does nothing.
    ''' </summary>
    Private Sub tv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tv.DoubleClick
        btnOK2.PerformClick()
    End Sub

    ''' <summary>
    ''' Searches depth-first and descends only into non-employee nodes. It selects the first
    ''' employee node whose Key matches and returns True; if no node matches, it returns False. For
    ''' example, with ID 12 under root &gt; Sales &gt; Team A, the search checks the root's
    ''' children, then Sales, then Team A, and stops at the first match.
    ''' </summary>
    Private Function FindEmpNode(ByVal employeeTreeId As Integer, ByVal parentNode As Crownwood.DotNetMagic.Controls.Node) As Boolean
        Dim childNode As Crownwood.DotNetMagic.Controls.Node
        For idx As Integer = 0 To parentNode.Nodes.Count - 1
            childNode = parentNode.Nodes(idx)
            If childNode.Key = employeeTreeId And childNode.Tag = "EMPLOYEE" Then
                childNode.Select()
                Return True
            Else
                If childNode.Tag <> "EMPLOYEE" Then
                    If FindEmpNode(employeeTreeId, childNode) Then
                        Return True
                    End If
                End If
            End If
        Next
        Return False
    End Function

End Class
