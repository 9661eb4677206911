''' <summary>
''' Shows one of the four standard reports, chosen by sType (GOAL, EVENT, EMPLOYEE or NEXT REVIEW),
''' in the matching dsReport table, for the employees the user may see: every active employee for
''' an administrator, otherwise the user and, for a manager, the subordinates. Print shows a print
''' preview of the grid; it is blocked in the demo version like the other screens' printing.
''' </summary>
Public Class FrmLogGoalReport

    Public sType As String = "GOAL"
    Private iPrintRow As Integer

    Private Sub FrmLogGoalReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As New dsReport
        Dim tbl As DataTable
        Select Case sType
            Case "GOAL" : tbl = ds.dtGoalList : Me.Text = "Goals"
            Case "EVENT" : tbl = ds.dtEmpEvent : Me.Text = "Log Events"
            Case "EMPLOYEE" : tbl = ds.dtEmpInfo : Me.Text = "Employee Information"
            Case Else : tbl = ds.dtNextReview : Me.Text = "Next Review Date"
        End Select

        Dim dtEmp As DataTable = Nothing
        If Not GlobalVariable.oEmp.GetEmployeeList(-1, dtEmp, 1) Then
            MsgBox("Fail get employee ..!" & vbCrLf & GlobalVariable.oEmp.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        ' IDs the user may see, as ",3,7,12," for a whole-item match.
        Dim sAllowed As String = "," & GlobalVariable.oUser.empTreeID & ","
        If GlobalVariable.oUser.isManager Then sAllowed &= GetListEmployee(GlobalVariable.oUser.empTreeID).Replace(" ", "") & ","

        For Each emp As DataRow In dtEmp.Rows
            Dim id As Integer = emp("employeeTreeID")
            If GlobalVariable.oUser.isAdmin OrElse sAllowed.Contains("," & id & ",") Then AddRows(tbl, emp, id)
        Next

        dgv.DataSource = tbl
        dgv.Columns("employeeTreeID").Visible = False
    End Sub

    Private Function FormatDate(ByVal v As Object) As String
        If IsDBNull(v) OrElse Not IsDate(v) Then Return ""
        Return Format(CDate(v), GlobalVariable.gstrFormatDate)
    End Function

    Private Sub AddRows(ByVal tbl As DataTable, ByVal emp As DataRow, ByVal id As Integer)
        Dim dt As DataTable = Nothing
        Dim r As DataRow
        Select Case sType
            Case "GOAL"
                GlobalVariable.oEmpGoal.GetGoalList(id, dt)
                If dt Is Nothing Then Exit Sub
                For Each g As DataRow In dt.Rows
                    r = NewEmpRow(tbl, emp)
                    r("GoalTitle") = g("GoalTitle").ToString
                    r("Goaldate") = FormatDate(g("ReviewByDate"))
                    r("Category") = GlobalVariable.oConfig.GetGoalCategory(CInt(Val(g("GoalCategory").ToString)))
                    r("GoalWeight") = g("GoalWeight").ToString
                    r("GoalDescription") = g("GoalDescription").ToString
                    r("GoalMeasurement") = g("GoalMeasurement").ToString
                    tbl.Rows.Add(r)
                Next
            Case "EVENT"
                If Not GlobalVariable.oEmpLog.GetListLog(id, dt) Then Exit Sub
                For Each l As DataRow In dt.Rows
                    ' Like the user's own log view: an entry marked MANAGER ONLY (LogGroup 3) is not
                    ' shown to the employee it is about, unless he is an administrator.
                    If id = GlobalVariable.oUser.empTreeID AndAlso Not GlobalVariable.oUser.isAdmin _
                       AndAlso Val(l("LogGroup").ToString) = 3 Then Continue For
                    r = NewEmpRow(tbl, emp)
                    r("EventTitle") = l("EventTitle").ToString
                    r("EventDate") = FormatDate(l("EventDate"))
                    r("EventDesc") = l("EventText").ToString
                    r("DiscussDate") = FormatDate(l("DiscussionDate"))
                    r("DiscussDesc") = l("DiscussionText").ToString
                    tbl.Rows.Add(r)
                Next
            Case "EMPLOYEE"
                Dim rec As CompPerformanceReview.Employee.RecEmpAdd = Nothing
                Dim sFormName As String = ""
                If Not GlobalVariable.oEmp.GetEmployeeAdditionalRec(id, rec) Then Exit Sub
                GlobalVariable.oForm.GetFormName(rec.ReviewForm, sFormName)
                r = NewEmpRow(tbl, emp)
                r("BirthDate") = FormatDate(emp("DateOfBirth"))
                r("JobTitle") = rec.JobTitle
                r("JobCode") = rec.JobCode
                r("ReviewFormName") = sFormName
                r("Division") = rec.division
                r("Department") = rec.department
                ' The managers among the employee's reviewers, as FrmEmployee keeps them.
                Dim dtRev As DataTable = Nothing
                r("ReviewerName") = "" : r("ReviewerTitle") = ""
                If GlobalVariable.oEmp.GetReviewerTable(id, dtRev) Then
                    For Each rv As DataRow In dtRev.Select("ReviewType = 'MANAGER'")
                        r("ReviewerName") &= If(r("ReviewerName") = "", "", "; ") & rv("FullName")
                        r("ReviewerTitle") &= If(r("ReviewerTitle") = "", "", "; ") & rv("JobTitle")
                    Next
                End If
                r("PayFreq") = rec.PayFreq
                r("SalaryGrade") = rec.SalaryGrade
                r("Salary") = rec.Salary
                r("SalaryCur") = rec.SalaryCur
                r("TaxStatus") = rec.taxstatus
                r("LastReviewDate") = GlobalVariable.oEmp.GetLastReviewDate(id, GlobalVariable.gstrFormatDate)
                r("NextReviewDate") = GlobalVariable.oEmp.GetNextReviewDate(id, GlobalVariable.gstrFormatDate)
                r("UDF1") = rec.UDF1
                r("UDF2") = rec.UDF2
                r("UDF3") = rec.UDF3
                r("UDF4") = rec.UDF4
                tbl.Rows.Add(r)
            Case Else
                r = NewEmpRow(tbl, emp)
                r("NextReviewDate") = GlobalVariable.oEmp.GetNextReviewDate(id, GlobalVariable.gstrFormatDate)
                tbl.Rows.Add(r)
        End Select
    End Sub

    Private Function NewEmpRow(ByVal tbl As DataTable, ByVal emp As DataRow) As DataRow
        Dim r As DataRow = tbl.NewRow
        r("employeeTreeID") = emp("employeeTreeID").ToString
        r("employeeID") = emp("employeeID").ToString
        r("FullName") = emp("FullName").ToString
        Return r
    End Function

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If GlobalVariable.ActivationInst.MyProdInfo.IsDemoVersion Then
            Dim frmEvalMsg As New frmEvalMsgBox
            frmEvalMsg.ShowDialog()
            frmEvalMsg = Nothing
            Exit Sub
        End If
        Dim doc As New Printing.PrintDocument
        doc.DocumentName = Me.Text
        doc.DefaultPageSettings.Landscape = True
        AddHandler doc.PrintPage, AddressOf PrintPage
        iPrintRow = 0
        Dim dlg As New PrintPreviewDialog
        dlg.Document = doc
        dlg.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Prints the title, then the visible grid columns as a header line and one line per row, with
    ''' the column widths scaled to the page width; rows that do not fit go to the next page.
    ''' </summary>
    Private Sub PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Dim cols As New List(Of DataGridViewColumn)
        Dim totWidth As Integer = 0
        For Each c As DataGridViewColumn In dgv.Columns
            If c.Visible Then cols.Add(c) : totWidth += c.Width
        Next
        Dim scale As Single = e.MarginBounds.Width / Math.Max(totWidth, 1)
        Dim fnt As Font = dgv.Font
        Dim fntBold As New Font(fnt, FontStyle.Bold)
        Dim h As Single = fnt.GetHeight(e.Graphics) + 2
        Dim y As Single = e.MarginBounds.Top

        e.Graphics.DrawString(Me.Text, fntBold, Brushes.Black, e.MarginBounds.Left, y)
        y += h * 2
        Dim row As Integer = -1
        Do
            Dim x As Single = e.MarginBounds.Left
            For Each c As DataGridViewColumn In cols
                Dim s As String = If(row < 0, c.HeaderText, dgv.Rows(iPrintRow).Cells(c.Index).FormattedValue & "")
                e.Graphics.DrawString(s, If(row < 0, fntBold, fnt), Brushes.Black, New RectangleF(x, y, c.Width * scale - 4, h))
                x += c.Width * scale
            Next
            y += h
            If row >= 0 Then iPrintRow += 1
            row += 1
        Loop While iPrintRow < dgv.Rows.Count AndAlso y + h <= e.MarginBounds.Bottom
        e.HasMorePages = iPrintRow < dgv.Rows.Count
        ' The preview renders the document once more when it is printed, so start again.
        If Not e.HasMorePages Then iPrintRow = 0
    End Sub

End Class
