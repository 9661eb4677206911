Option Strict Off
''' <summary>
''' Form that lists final reviews as a tree. ShowList rebuilds it on every load and whenever the
''' application raises ChangeFormatDate. The tree holds a header row, then one bold node per
''' employee, and under each employee that employee's final reviews as MyAppraisalNodeList children.
''' </summary>
Public Class FrmListFinalAppraisal

    ''' <summary>
    ''' Set by ShowList to two years before the current year and read by DisplayEmployeeTrs in its
    ''' query, so ShowList must set it before any DisplayEmployeeTrs call. For example, in 2025 it
    ''' is 2023, so reviews whose period starts in 2023, 2024 or 2025 are listed.
    ''' </summary>
    Private dtStartYear As Integer
    ''' <summary>
    ''' Keeps later Load events from adding ShowList to ChangeFormatDate again, which would rebuild
    ''' the tree twice per event.
    ''' </summary>
    Private isFirstTime As Boolean = True
    Private sMsgNotTrs As String = "Please select Employee transaction."

    Private Sub FrmListGraph1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If isFirstTime Then
            ' Rebuilding on a date-format change makes each node take the new
            ' GlobalVariable.gstrFormatDate.
            AddHandler My.Application.ChangeFormatDate, AddressOf ShowList
            ViewDocument.Image = FrmImage.ImageListMenu.Images(3)
        End If
        isFirstTime = False
        ShowList()
    End Sub

    Private Sub FrmListFinalAppraisal_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler My.Application.ChangeFormatDate, AddressOf ShowList
    End Sub

    Public Sub ShowList()
        Me.Cursor = Cursors.WaitCursor
        dtStartYear = DateTime.Today.Year - 2
        lblRemark.Text = "This screen displays the last two years transactions (from January " & _
            dtStartYear & ")."

        ' Clearing first lets ShowList be called repeatedly without duplicating nodes.
        tv.Nodes.Clear()
        Dim oNode As New MyNodeEmpName("       Employee Name", -1, 1, False, APPRAISAL_TYPE.APR1.ToString)
        oNode.BackColor = GlobalVariable.ColorGrid2
        oNode.TextForeColor = Color.Black
        tv.Nodes.Add(oNode)

        ' A non-admin always gets their own node first. A manager then gets one node per ID from
        ' GetListEmployee, split on ", ". For example, "12, 15" adds employees 12 and 15. A blank
        ' list adds nothing, and a non-numeric entry makes Convert.ToInt32 throw.
        If Not GlobalVariable.oUser.isAdmin Then
            DisplayEmployeeTrs(GlobalVariable.oUser.empTreeID)

            If GlobalVariable.oUser.isManager Then
                Dim arr() As String
                Dim sList As String
                Dim i As Integer

                sList = GetListEmployee(GlobalVariable.oUser.empTreeID)
                If sList.Trim <> "" Then
                    arr = Split(sList, ", ")
                    For i = 0 To arr.Length - 1
                        DisplayEmployeeTrs(Convert.ToInt32(arr(i)))
                    Next
                End If
            End If
        Else
            ' Admins get every employee returned by GetEmployeeList with -1.
            Dim oIntDT As New DataTable
            GlobalVariable.oEmp.GetEmployeeList(-1, oIntDT)
            For Each row As DataRow In oIntDT.Rows
                DisplayEmployeeTrs(row("EmployeeTreeID"))
            Next
        End If

        Me.Cursor = Cursors.Default
        ' With no selection, viewing a document requires the user to pick a review first.
        tv.SelectedNode = Nothing
    End Sub

    Private Sub DisplayEmployeeTrs(ByVal empTreeID As Integer)
        Dim sLeaderName As String = ""
        Dim oE1 As MyAppraisalNodeList
        ' If the name lookup fails, the employee gets no node and none of their reviews are shown.
        If GlobalVariable.oEmp.GetEmployeeFullName(empTreeID, sLeaderName) Then
            Dim [oN] As New MyNodeEmpName(sLeaderName, empTreeID, True, "APR")
            [oN].TextFont = New Font("Calibri", 10, FontStyle.Bold, GraphicsUnit.Point)
            [oN].BackColor = GlobalVariable.ColorGrid1
            [oN].Image = FrmImage.ImageListEmployee.Images(1)
            tv.Nodes.Add([oN])

            Dim oDT As DataTable = _
                GlobalVariable.oDoc.DataBase.GetDataTable( _
                "select * from ReviewInfo where employeeTreeID = " & empTreeID & " and Year(ReviewPeriodStartDate) >= " & dtStartYear & " and isFinal = TRUE ")

            ' Numbers peer reviews per employee, restarting at 0 on each call, so labels run "PEER
            ' - 1", "PEER - 2" in row order. The reviewer's name is replaced only for users who
            ' are neither admin nor manager. Because And does not short-circuit, every operand is
            ' evaluated.
            Dim PV As Integer = 0
            For Each row As DataRow In oDT.Rows
                oE1 = New MyAppraisalNodeList()

                If CInt(row("Category")) = 1 And (Not GlobalVariable.oUser.isAdmin And Not GlobalVariable.oUser.isManager) Then
                    PV = PV + 1
                    oE1 = New MyAppraisalNodeList(row("ReviewerID"), "PEER - " & PV, row("ReviewPeriodStartDate"), row("ReviewPeriodEndDate"), GlobalVariable.oConfig.GetReviewStatus(row("Status")))

                Else
                    oE1 = New MyAppraisalNodeList(row("ReviewerID"), row("ReviewerName"), row("ReviewPeriodStartDate"), row("ReviewPeriodEndDate"), GlobalVariable.oConfig.GetReviewStatus(row("Status")))
                End If
                oE1.ReviewID = row("ReviewID")
                oE1.Seq = row("Seq")

                oE1.FormatDate = GlobalVariable.gstrFormatDate
                ' Each rating falls back to 0 when the cast throws, for example on a DBNull
                ' column.
                Try
                    oE1.Overall = CType(row("SummarySectionOverallRating"), Double)
                Catch ex As Exception
                    oE1.Overall = 0
                End Try

                Try
                    oE1.Competency = CType(row("ElementsSectionOverallRating"), Double)
                Catch ex As Exception
                    oE1.Competency = 0
                End Try

                Try
                    oE1.Goal = CType(row("GoalsSectionOverallRating"), Double)
                Catch ex As Exception
                    oE1.Goal = 0
                End Try

                [oN].Nodes.Add(oE1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking anywhere in the tree acts like the View Document button.
    ''' </summary>
    Private Sub tv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tv.DoubleClick
        ViewDocument_Click(Nothing, Nothing)
    End Sub

    Private Sub tv_ObjectClick(ByVal sender As Object, ByVal e As AltaVim.WinForms.ObjectClickEventArgs) Handles tv.ObjectClick

    End Sub

    Private Sub ShowGraph(ByVal itab As Integer, ByVal ReviewID As Integer, ByVal seq As Integer)
        Dim [oF] As FrmReviewResultGraph
        [oF] = New FrmReviewResultGraph("GRAPH", itab)
        Try
            [oF].ReviewID = ReviewID
            [oF].Seq = seq
            [oF].ShowDialog(Me)
        Catch ex As Exception
            MsgBox(ex.Message(), GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        End Try
        [oF] = Nothing
    End Sub


    Private Sub ViewDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewDocument.Click
        ShowEditDocument("VIEW")
    End Sub

    ''' <summary>
    ''' All three checks show the same message. The selection must be a review node, not the header
    ''' row or an employee node.
    ''' </summary>
    Private Sub ShowEditDocument(ByVal sMode As String)
        If tv.SelectedNode Is Nothing Then
            MsgBox(sMsgNotTrs, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        If tv.Nodes.Count = 0 Then
            MsgBox(sMsgNotTrs, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        If Not TypeOf tv.SelectedNode Is MyAppraisalNodeList Then
            MsgBox(sMsgNotTrs, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        Dim oNode As MyAppraisalNodeList
        oNode = CType(tv.SelectedNode, MyAppraisalNodeList)
        Dim oFrm As New FrmPreviewDocReview
        Try
            ' The admin's unlock in the preview and the status read below act on oDoc: load this review into it, as EditDocAppraisal does.
            If GlobalVariable.oDoc.GetReviewDoc(oNode.ReviewID, CByte(oNode.Seq), GlobalVariable.oUser.UserID) Then GlobalVariable.oDoc.ReleaseLockReviewDocument(oNode.ReviewID, CByte(oNode.Seq))
            oFrm.ReviewID = oNode.ReviewID
            oFrm.Seq = oNode.Seq
            oFrm.sMode = sMode
            oFrm.ShowDialog(Me)
            ' After the dialog closes, the node's status is compared, upper-cased, with the status
            ' text for GlobalVariable.oDoc.ReviewStatus. If they differ, the node takes that text.
            If oNode.Status.ToUpper <> GlobalVariable.oConfig.GetReviewStatus(GlobalVariable.oDoc.ReviewStatus) Then
                oNode.Status = GlobalVariable.oConfig.GetReviewStatus(GlobalVariable.oDoc.ReviewStatus)
            End If
        Catch ex As Exception
            MsgBox(ex.Message(), GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        End Try
        oFrm = Nothing
    End Sub

    ''' <summary>
    ''' Each top-level node is passed to CollapseNodeAltaVim with 0. The expand button does the same
    ''' with ExpandNodeAltaVim.
    ''' </summary>
    Private Sub CollapseToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollapseToolStripButton.Click
        For Each oNode As AltaVim.WinForms.NodeBase In tv.Nodes
            CollapseNodeAltaVim(oNode, 0)
        Next
    End Sub

    Private Sub ExpandToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandToolStripButton.Click
        For Each oNode As AltaVim.WinForms.NodeBase In tv.Nodes
            ExpandNodeAltaVim(oNode, 0)
        Next
    End Sub
End Class
