Partial Public Class FrmEmployeeList
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    ''' <summary>
    ''' The filter combo is set to its first entry before the tree is built, and the
    ''' application-wide events are wired afterwards, so they only ever act on a tree that already
    ''' exists.
    ''' </summary>
    Private Sub FrmEmployeeList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cboStsRec.SelectedIndex = 0
        ShowEmployeeList()
        CutToolStripButton.Tag = ""

        ' Guarded so each application event gets one subscription; AddHandler does not check for
        ' an earlier one, so repeating these lines would make each event run its handler once per
        ' subscription.
        If isFirstLoad = True Then
            AddHandler My.Application.DisplayEmployeeGoal, AddressOf DisplayEmployeeGoal
            AddHandler My.Application.AddNewGoal, AddressOf AddingNewGoal
            AddHandler My.Application.ChangeGoal, AddressOf ChangeGoal
            AddHandler My.Application.AddNewAppraisal, AddressOf AddNewAppraisal
            AddHandler My.Application.DisplayLog, AddressOf DisplayLog
            AddHandler My.Application.ChangeBusinessName, AddressOf ChangeBusinessName
            ' Adding an employee updates only that node, while RefreshList rebuilds the whole
            ' tree.
            AddHandler My.Application.AddNewEmployee, AddressOf ShowEmployee
            AddHandler My.Application.RefreshList, AddressOf ShowEmployeeList
        End If

    End Sub

    Private Sub FrmEmployeeList_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler My.Application.DisplayEmployeeGoal, AddressOf DisplayEmployeeGoal
        RemoveHandler My.Application.AddNewGoal, AddressOf AddingNewGoal
        RemoveHandler My.Application.ChangeGoal, AddressOf ChangeGoal
        RemoveHandler My.Application.AddNewAppraisal, AddressOf AddNewAppraisal
        RemoveHandler My.Application.DisplayLog, AddressOf DisplayLog
        RemoveHandler My.Application.ChangeBusinessName, AddressOf ChangeBusinessName
        RemoveHandler My.Application.AddNewEmployee, AddressOf ShowEmployee
        RemoveHandler My.Application.RefreshList, AddressOf ShowEmployeeList
    End Sub

    ''' <summary>
    ''' Places the employee's node under the group whose node Tag equals GroupID, replacing any node
    ''' already shown for EmpTreeID; if the group node is not found nothing changes.
    ''' </summary>
    Private Sub ShowEmployee(ByVal GroupID As Long, ByVal EmpTreeID As Long)
        Dim bSts As Boolean
        Dim nodGroup As Crownwood.DotNetMagic.Controls.Node
        Dim nodEmployee As Crownwood.DotNetMagic.Controls.Node
        Dim recEmployee As CompPerformanceReview.Employee.RecEmpTree

        ' FindNode selects the node it finds, and the selection is how the group node is handed
        ' back.
        bSts = FindNode(CInt(GroupID), tvEmp.Nodes(0))
        ' FindNode looks below the root only; an employee added to the root group (New Activity) goes there.
        If Not bSts AndAlso tvEmp.Nodes(0).Tag = GroupID Then tvEmp.SelectedNode = tvEmp.Nodes(0) : bSts = True
        If bSts = True Then
            ' Captured now because FindEmpNode below moves the selection to the employee node.
            nodGroup = tvEmp.SelectedNode

            recEmployee = New CompPerformanceReview.Employee.RecEmpTree
            nodEmployee = New Crownwood.DotNetMagic.Controls.Node()


            ' Removing the old employee node first means a re-sent employee replaces its node
            ' instead of appearing twice.
            bSts = FindEmpNode(CInt(EmpTreeID), tvEmp.Nodes(0))
            If bSts = True Then
                nodEmployee = tvEmp.SelectedNode
                nodEmployee.Remove()
            End If

            GlobalVariable.oEmp.GetEmployeeTreeData(CInt(EmpTreeID), recEmployee)
            nodEmployee = New Crownwood.DotNetMagic.Controls.Node(recEmployee.LastName.Trim & ", " & recEmployee.FirstName)

            GlobalVariable.oEmp.GetEmployeeTreeData(CInt(EmpTreeID), recEmployee)
            ' Key "1" marks employee nodes; FindEmpNode matches on it and both finders stop
            ' descending at it.
            nodEmployee.Key = "1"
            nodEmployee.Tag = recEmployee.EmployeeTreeId
            nodEmployee.Image = FrmImage.ImageListEmployee.Images(1)

            ' Deleted employees stay in the tree, shown in red with a suffix, e.g. "Smith, Ann
            ' [DELETED]".
            If recEmployee.Deleted = True Then
                nodEmployee.ForeColor = Color.Red
                nodEmployee.Text &= " [DELETED]"
            End If
            nodGroup.Nodes.Add(nodEmployee)

            AddChildNodeLogEvent(nodEmployee)

        End If

    End Sub

    ''' <summary>
    ''' The old name is read from the root node before that node is overwritten, so the group record
    ''' can still be matched by its current name.
    ''' </summary>
    Private Sub ChangeBusinessName()

        GlobalVariable.oEmp.ChangeGroupName(tvEmp.Nodes(0).Text, GlobalVariable.oConfig.CompanyName)

        tvEmp.Nodes(0).Text = GlobalVariable.oConfig.CompanyName
    End Sub
    Private Sub DisplayEmployeeGoal()
        ShowEmployeeList()

    End Sub

    ''' <summary>
    ''' Adds one goal under the employee's goals branch and selects it; if the employee node is
    ''' missing or GetEmpGoal returns False the tree is unchanged.
    ''' </summary>
    Private Sub AddingNewGoal(ByVal EmployeeTreeID As Long, ByVal GoalID As Long)
        Dim nodEmpTree As New Crownwood.DotNetMagic.Controls.Node
        Dim nodGoal As Crownwood.DotNetMagic.Controls.Node
        Dim sStr As String
        Dim dtblGoal As DataTable
        Dim RowGoal As DataRow
        Dim bSts As Boolean

        bSts = FindEmpNode(EmployeeTreeID, tvEmp.Nodes(0))
        If bSts = True Then
            ' Goals are expected at child index 1 of an employee node, with appraisals at index 2
            ' as used in AddNewAppraisal.
            nodEmpTree = tvEmp.SelectedNode.Nodes(1)
            sStr = ""
            dtblGoal = New DataTable
            bSts = GlobalVariable.oEmpGoal.GetEmpGoal(GoalID, dtblGoal)
            If bSts = True Then
                ' Only the first row is used, so a True result from GetEmpGoal is taken to mean at
                ' least one row.
                RowGoal = dtblGoal.Rows(0)
                sStr = Format(RowGoal("reviewByDate"), gstrFormatDate) & " - " & RowGoal("GoalTitle")
                nodGoal = New Crownwood.DotNetMagic.Controls.Node(sStr)
                nodGoal.Tag = RowGoal("GoalID")
                ' Key "3" marks goal nodes, whose Tag holds the GoalID.
                nodGoal.Key = "3"
                nodEmpTree.Nodes.Add(nodGoal)
                tvEmp.SelectedNode = nodGoal
                RowGoal = Nothing
            End If
        End If

    End Sub


    ''' <summary>
    ''' Renames a goal node in place rather than re-adding it, so its position and children are
    ''' kept.
    ''' </summary>
    Private Sub ChangeGoal(ByVal EmployeeTreeID As Long, ByVal GoalID As Long)
        Dim nodEmpTree As New Crownwood.DotNetMagic.Controls.Node
        Dim bSts As Boolean
        Dim i As Integer

        Dim sStr As String
        Dim dtblGoal As DataTable
        Dim RowGoal As DataRow

        bSts = FindEmpNode(EmployeeTreeID, tvEmp.Nodes(0))
        If bSts = True Then
            nodEmpTree = tvEmp.SelectedNode.Nodes(1)
            For i = 0 To nodEmpTree.Nodes.Count - 1
                ' Tag is an Object compared with a Long, so the comparison is late-bound; every
                ' matching child is refreshed and the last match ends up selected.
                If nodEmpTree.Nodes(i).Tag = GoalID Then
                    sStr = ""
                    dtblGoal = New DataTable
                    bSts = GlobalVariable.oEmpGoal.GetEmpGoal(GoalID, dtblGoal)
                    If bSts = True Then
                        RowGoal = dtblGoal.Rows(0)
                        sStr = Format(RowGoal("reviewByDate"), gstrFormatDate) & " - " & RowGoal("GoalTitle")
                        nodEmpTree.Nodes(i).Text = sStr
                        tvEmp.SelectedNode = nodEmpTree.Nodes(i)
                        RowGoal = Nothing
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub AddNewAppraisal(ByVal EmployeeTreeID As Long, ByVal ReviewID As Long)
        Dim dtbl As DataTable
        Dim nodEmpTree As Crownwood.DotNetMagic.Controls.Node
        Dim bSts As Boolean
        Dim i As Integer

        Dim nodReview As Crownwood.DotNetMagic.Controls.Node
        Dim RowReview As DataRow

        Dim sArrayReview() As String
        Dim sID As String


        ' The rows are read before the tree is searched; each row for the review yields one node.
        dtbl = GlobalVariable.oDoc.DataBase.GetDataTable("select * from ReviewInfo where ReviewID = " & ReviewID)

        bSts = FindEmpNode(EmployeeTreeID, tvEmp.Nodes(0))
        If bSts = True Then
            nodEmpTree = tvEmp.SelectedNode.Nodes(2)
            ' bSts is reused here as a flag meaning the review is not already shown.
            bSts = True
            For i = 0 To nodEmpTree.Nodes.Count - 1
                sID = nodEmpTree.Nodes(i).Tag
                ' Appraisal tags have the form "ReviewID; seq", so the part before the semicolon
                ' is the ReviewID; e.g. tag "17; 2" gives "17", which matches ReviewID 17 and
                ' suppresses the add.
                sArrayReview = Split(sID, ";")
                If sArrayReview(0) = ReviewID Then bSts = False
            Next
            If bSts = True Then
                For Each RowReview In dtbl.Rows
                    nodReview = New Crownwood.DotNetMagic.Controls.Node
                    ' The date range comes from oDoc's start and end dates, not from the row; only
                    ' the reviewer name is taken per row.
                    nodReview.Text = Format(GlobalVariable.oDoc.StartDate, GlobalVariable.gstrFormatDate) & " - " & Format(GlobalVariable.oDoc.EndDate, GlobalVariable.gstrFormatDate) & ", reviewed by " & RowReview("ReviewerName")
                    nodReview.Tag = ReviewID & "; " & RowReview("seq")
                    ' Key "5" marks appraisal nodes; neither finder checks for it.
                    nodReview.Key = "5"
                    ' Added to the employee's Appraisal node found above: after the first row the selection is the new review node.
                    nodEmpTree.Nodes.Add(nodReview)
                    tvEmp.SelectedNode = nodReview
                Next
            End If
        End If

    End Sub


    ''' <summary>
    ''' Depth-first search for the employee node whose Tag equals employeeTreeId and whose Key is
    ''' "1"; on success it selects that node, which is how callers get it through
    ''' tvEmp.SelectedNode.
    ''' </summary>
    Private Function FindEmpNode(ByVal employeeTreeId As Integer, ByVal parentNode As Crownwood.DotNetMagic.Controls.Node) As Boolean
        ' Loop over each Node at this level
        Dim thisNode As Crownwood.DotNetMagic.Controls.Node
        Dim i As Integer

        For i = 0 To parentNode.Nodes.Count - 1
            thisNode = parentNode.Nodes(i)
            ' Is this the one?
            If thisNode.Tag = employeeTreeId And thisNode.Key = "1" Then
                thisNode.Select()
                Return True
            End If
            ' Ask subnotes
            If thisNode.Key <> "1" Then
                If FindEmpNode(employeeTreeId, thisNode) Then Return True
            End If
        Next
        ' Not found at this level or below, return false
        Return False
    End Function

    ''' <summary>
    ''' Same search as FindEmpNode but without the Key test, so the first node in depth-first order
    ''' whose Tag equals the value wins, whatever kind of node it is; ShowEmployee passes a group ID
    ''' here.
    ''' </summary>
    Private Function FindNode(ByVal employeeTreeId As Integer, ByVal parentNode As Crownwood.DotNetMagic.Controls.Node) As Boolean
        ' Loop over each Node at this level
        Dim thisNode As Crownwood.DotNetMagic.Controls.Node
        Dim i As Integer

        For i = 0 To parentNode.Nodes.Count - 1
            thisNode = parentNode.Nodes(i)
            ' Is this the one?
            If thisNode.Tag = employeeTreeId Then
                thisNode.Select()
                Return True
            End If
            ' Ask subnotes
            If thisNode.Key <> "1" Then
                If FindNode(employeeTreeId, thisNode) Then Return True
            End If
        Next
        ' Not found at this level or below, return false
        Return False
    End Function


End Class
