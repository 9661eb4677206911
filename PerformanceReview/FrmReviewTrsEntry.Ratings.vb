Option Strict Off
Option Explicit On
Imports CompPerformanceReview
Imports CompPerformanceReview.Employee
Imports System.IO
Imports Dundas.Charting.WinControl


Partial Public Class FrmReviewTrsEntry
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm


    Public Sub btnForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnForm.Click
        'Add Employee

        Me.SuspendLayout()

        'update at ReviewInfo
        With GlobalVariable.oDoc
            ' dtStart and dtEnd are assigned directly, while the last and next review dates are
            ' read from their pickers' Value, so the period bounds come from the form's own fields
            ' and not from controls.
            .EndDate = dtEnd
            .FormatDate = GlobalVariable.oConfig.FormatDate
            .LastReviewDate = dtLastReview.Value
            .NextReviewDate = dtNextReview.Value
            .Location = txtLocation.Text
            .ReviewerName = txtReviewer.Text
            .StartDate = dtStart
        End With

        'Insert to ReviewInfo_Employee

        Dim rec As New Employee.RecEmpAdd
        Dim empTree As New Employee.RecEmpTree

        ' The record built here plus the tree record below are handed together to SetEmployeeInfo;
        ' both carry the same CInt(idEmployee) so they describe the same employee.
        rec.department = txtDepartment.Text
        rec.division = txtDivision.Text
        rec.EmployeeTreeID = CInt(idEmployee)
        rec.JobCode = txtJobCode.Text
        rec.JobTitle = txtJobTitle.Text
        rec.LastReviewDate = dtLastReview.Value
        rec.NextReviewDate = dtNextReview.Value
        rec.PayFreq = cboPayFreq.Text
        rec.ReviewerTitle = txtReviewerTitle.Text
        ' The review form id is kept in lblFormName.Tag, so the label must have been tagged with a
        ' numeric value before this runs or CInt fails.
        rec.ReviewForm = CInt(lblFormName.Tag)
        ' CLng needs txtSalary to hold numeric text; blank or non-numeric text raises an exception
        ' here, before anything is passed to SetEmployeeInfo.
        rec.Salary = CLng(txtSalary.Text)
        rec.SalaryCur = cboCurr.Text
        rec.taxstatus = cboTaxStatus.Text
        rec.UDF1 = txtUDF1.Text
        rec.UDF2 = txtUDF2.Text
        rec.UDF3 = txtUDF3.Text
        rec.UDF4 = txtUDF4.Text

        empTree.EmployeeTreeId = CInt(idEmployee)
        empTree.FirstName = FirstName
        empTree.LastName = LastName
        ' The employee id comes from txtEmployee.Tag, not from the text shown in the box.
        empTree.EmployeeID = CStr(txtEmployee.Tag)

        GlobalVariable.oDoc.SetEmployeeInfo(empTree, rec)

        ' Pairs with SuspendLayout at the top; every path through this method reaches it.
        Me.ResumeLayout()

    End Sub

    Private Sub FrmReviewTrsEntry_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Raised on every close, whatever the reason, and the close is never cancelled here.
        RaiseEvent CloseReview()

    End Sub

    ''' <summary>
    ''' The dialog's three columns are filled from competency grid columns 1, 2 and 3, and only the
    ''' weight in dialog column 1 is copied back, matched by row index, so the dialog must keep rows
    ''' in the same order.
    ''' </summary>
    Private Sub btnAdjustWgtCompetency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdjustWgtCompetency.Click
        Dim frm As New FrmAdjustWeighting

        frm.Text = "Adjust Competency Weighting"
        frm.dgv.Columns(0).HeaderText = "Competency"
        ' Adding Count blank rows at once makes dialog row i line up with competency row i in the
        ' loops below.
        If dgCompetency.Rows.Count > 0 Then frm.dgv.Rows.Add(dgCompetency.Rows.Count)

        For i As Integer = 0 To dgCompetency.Rows.Count - 1
            frm.dgv.Rows(i).Cells(0).Value = dgCompetency.Rows(i).Cells(1).Value
            frm.dgv.Rows(i).Cells(1).Value = dgCompetency.Rows(i).Cells(2).Value
            frm.dgv.Rows(i).Cells(2).Value = dgCompetency.Rows(i).Cells(3).Value
        Next


        frm.ShowDialog(Me)

        ' If the dialog is closed without saving, the grid keeps its old weights.
        If frm.isSaved Then
            For i As Integer = 0 To dgCompetency.Rows.Count - 1
                dgCompetency.Rows(i).Cells(2).Value = frm.dgv.Rows(i).Cells(1).Value
            Next
        End If
        frm.Dispose()


    End Sub

    ''' <summary>
    ''' Rates the selected competency. The dialog edits dgCompetency directly, then the average of
    ''' all rated competencies is recomputed, shown, written to the summary, charted, and, if the
    ''' dialog returned OK, the review is saved.
    ''' </summary>
    Private Sub btnRateCompetency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRateCompetency.Click
        Dim AlreadyClosed As Boolean = False
        If dgCompetency.SelectedRows.Count < 1 Then
            Exit Sub
        End If
        Dim frm As New FrmCompetencyRating
        frm.oForm = GlobalVariable.oForm
        frm.dgv = dgCompetency
        ' SelectedRows(0) requires a selected row, which is checked at the top.
        frm.IRecNo = dgCompetency.SelectedRows(0).Index
        frm.FirstName = lblFirstName.Text
        frm.Gender = rec.Gender
        frm.dtRating = dtrating
        frm.oDoc = GlobalVariable.oDoc
        ' Lets the dialog refresh the comparison panel each time it moves to another record; the
        ' handler is detached after the dialog closes.
        AddHandler frm.ProcessOtherRecord, AddressOf DisplayOtherResult

        ' Called once before showing so the panel already holds the comparison for the first
        ' record.
        DisplayOtherResult(frm) ' first time to initiated

        ' Only an OK result sets the flag that triggers SaveReview at the end.
        If frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            AlreadyClosed = True
        End If


        'calculate overallrating
        Dim dblTotal As Double = 0.0F
        Dim rowRes As DataRow
        iRatedCompetency = 0


        ' Ratings of 0 or less count as unrated and are left out. For example ratings 3, 0 and 4
        ' give a total of 7 over 2 rated items, so the average is 3.5.
        For Each rowRes In dtcompetency.Rows
            If rowRes("RatingVal") > 0 Then
                dblTotal = dblTotal + rowRes("RatingVal")
                iRatedCompetency += 1
            End If
        Next


        ' When nothing is rated, the label and the summary keep their previous values.
        If iRatedCompetency > 0 Then
            OverallRatingCompetency = dblTotal / iRatedCompetency
            ' The text read back from frm.Label1 afterwards is used as the description of this
            ' average value.
            GlobalVariable.oForm.GetRatingText("VAL", OverallRatingCompetency, frm.Label1.Text)
            ' The Tag holds the caption prefix; an average of 3.5 is shown as "(3.50)" followed by
            ' its rating text.
            lblResultCompetency.Text = lblResultCompetency.Tag & " (" & Format(OverallRatingCompetency, "##0.00") & ") " & frm.Label1.Text

            '9 replace result text in dt summary and result 
            For Each rowRes In dtSummary.Rows

                ' Both the display text and the numeric value of the competency summary row are
                ' replaced, formatted to two decimals.
                If rowRes("sectionID") = 22 Then ' competency 22
                    rowRes("Rating") = Format(OverallRatingCompetency, "##0.00") & " - " & frm.Label1.Text
                    rowRes("RatingVal") = Format(OverallRatingCompetency, "##0.00")
                End If
            Next

        End If

        RemoveHandler frm.ProcessOtherRecord, AddressOf DisplayOtherResult
        frm.Dispose()
        frm = Nothing

        ' The chart is built only when the form contains section 30. An empty path means there
        ' were no rows or the chart failed, and then nothing is shown. The temporary image is
        ' deleted once it has been passed on.
        If GlobalVariable.oForm.isSectionExist(30) Then
            Dim s As String = CreateGraphCompetency()
            If s.Trim <> "" Then
                GlobalVariable.oDoc.DisplayGraphCompetency(s)
                File.Delete(s)
            End If
        End If
        GC.Collect()
        If AlreadyClosed Then
            RaiseEvent SaveReview(True)
        End If

    End Sub

    ''' <summary>
    ''' Fills the rating dialog's PnlOther with an earlier review for comparison. It is skipped when
    ''' the reviewed employee is the current user or cbOther is unchecked. Outside NEW mode the
    ''' current ReviewID and Seq are used.
    ''' </summary>
    Private Sub DisplayOtherResult(ByVal frm As FrmCompetencyRating)

        If GlobalVariable.oDoc.EmployeeTreeID = GlobalVariable.oUser.empTreeID Then
            Exit Sub
        End If

        'create reference result
        If cbOther.Checked = False Then
            Exit Sub
        End If

        Dim xFound As Byte = 0
        Dim xReviewID As Integer = 0
        Dim xSeq As Integer = 0

        If sMode <> "NEW" Then
            xFound = 1
            xReviewID = ReviewID
            xSeq = Seq
        Else
            xFound = 0
            ' In NEW mode the first reviewInfo row is used whose period start lies within
            ' iPeriodMth months either side of the document start. For example, with 6 it covers
            ' from 6 months before to 6 months after.
            Dim s As String = "select * from reviewInfo where  employeeTreeID = " & GlobalVariable.oDoc.EmployeeTreeID & _
                              " and  datediff('m', #" & Format(GlobalVariable.oDoc.StartDate, "yyyy-MM-dd") & "#, reviewPeriodStartDate) <= " & iPeriodMth & _
                              " and  datediff('m', #" & Format(GlobalVariable.oDoc.StartDate, "yyyy-MM-dd") & "#, reviewPeriodStartDate) >= -" & iPeriodMth
            Dim dt As DataTable = GlobalVariable.oDoc.DataBase.GetDataTable(s)
            If dt.Rows.Count > 0 Then
                xFound = 1
                xReviewID = CInt(dt.Rows(0).Item("ReviewID"))
                xSeq = CInt(dt.Rows(0).Item("Seq"))
            End If
            dt = Nothing
        End If


        ' Enlarges the dialog so the 300-high comparison panel fits.
        frm.Height = 780

        With frm.PnlOther
            .Width = frm.Width - 10
            .Width = frm.Width - 10
            .Height = 300
            .Name = "PnlOther"
            .AutoScroll = True

        End With
        ' When a review is found it is embedded as a borderless form; otherwise a blank sheet is
        ' shown.
        If xFound = 1 Then
            Try
                Dim frmDisplay As New FrmReviewResult
                With frmDisplay
                    .FormBorderStyle = FormBorderStyle.None
                    ' Mode 2 with selectedCompetency set to cell 0 of the selected competency row
                    ' narrows the result view to that competency.
                    .iMode = 2
                    .selectedCompetency = CInt(dgCompetency.SelectedRows(0).Cells(0).Value)
                    .ToolStrip1.Visible = False
                    .ShowInTaskbar = True

                    .ReviewID = xReviewID
                    .Seq = xSeq
                    ' A form must be non-top-level before it can be added as a child control of
                    ' the panel.
                    .TopLevel = False
                    .Dock = DockStyle.Fill
                    ' This method runs again each time ProcessOtherRecord fires, so the previously
                    ' embedded view is removed and only one is shown.
                    If frm.PnlOther.Controls.Count > 0 Then frm.PnlOther.Controls(0).Dispose()
                    My.Application.DoEvents()
                    frm.PnlOther.Controls.Add(frmDisplay)
                    frm.PnlOther.Refresh()
                    My.Application.DoEvents()

                End With
                frmDisplay.Show()
                ' The workbook view is locked while its zoom is changed to 85 percent and then
                ' released.
                frmDisplay.wbv.GetLock()

                frmDisplay.wbv.ActiveWorksheetWindowInfo.Zoom = CType(85, Short)
                frmDisplay.wbv.ReleaseLock()
                My.Application.DoEvents()
                ' Only the local reference is dropped; the form stays alive as a child of the
                ' panel.
                frmDisplay = Nothing
                GC.Collect()
            Catch ex As Exception
                MsgBox(ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            End Try

        Else


            'no reference
            Dim XbookView As New SpreadsheetGear.Windows.Forms.WorkbookView
            Dim xSheet As SpreadsheetGear.IWorksheet
            ' The sheet is edited under the view's lock, which is released before the view is
            ' docked and added to the panel.
            XbookView.GetLock()

            xSheet = XbookView.ActiveWorkbook.Sheets(0)

            Dim iRow As Integer = 1
            Dim iCol As Integer = 1

            ' Narrow spacer columns frame a 40-wide text column, the same layout the heading cells
            ' below sit in.
            xSheet.Cells(0, 0).ColumnWidth = 1
            xSheet.Cells(0, 1).ColumnWidth = 4
            xSheet.Cells(0, 2).ColumnWidth = 40
            xSheet.Cells(0, 3).ColumnWidth = 3

            xSheet.Cells(iRow, iCol + 3).Value = "Average"
            xSheet.Cells(iRow, iCol + 3).Font.Size = 9
            xSheet.Cells(iRow, iCol + 4).ColumnWidth = 3
            ' Row 3, column 4 shows cell 0 of the selected competency row under the "Average"
            ' heading.
            xSheet.Cells(iRow + 2, iCol + 3).Value = dgCompetency.SelectedRows(0).Cells(0).Value
            xSheet.Cells(iRow + 2, iCol + 3).Font.Size = 9
            xSheet.Cells(iRow + 2, iCol + 4).ColumnWidth = 3

            xSheet.WindowInfo.DisplayGridlines = False
            xSheet.WindowInfo.DisplayHeadings = False
            ' Gridlines, headings and tabs are hidden and the contents protected, so the sheet
            ' serves only as a read-only display.
            xSheet.ProtectContents = True


            XbookView.ActiveWorkbookWindowInfo.DisplayWorkbookTabs = False
            XbookView.ReleaseLock()
            XbookView.Dock = DockStyle.Fill
            If frm.PnlOther.Controls.Count > 0 Then frm.PnlOther.Controls(0).Dispose()
            frm.PnlOther.Controls.Add(XbookView)

        End If

    End Sub

    ''' <summary>
    ''' Draws an off-screen column chart of each competency's RatingVal, with red low and green high
    ''' limit lines, and saves it as a JPEG in a random temp file. It returns the path, or an empty
    ''' string when there are no rows or any step throws, since the exception is swallowed before
    ''' the path is set.
    ''' </summary>
    Private Function CreateGraphCompetency() As String
        Dim GraphVal As String = ""
        Try
            If dtcompetency.Rows.Count = 0 Then Return ""

            Using chart1 As New Dundas.Charting.WinControl.Chart
            With chart1
                ' Enlarges the chart to 1.5 times its default width and 1.25 times its default
                ' height.
                .Width = CInt(1.5 * .Width)
                .Height = CInt(1.25 * .Height)
                .ChartAreas.Add("Default")
                With .ChartAreas(0)
                    .Visible = True


                    .AxisX.Interval = 1
                    .AxisX.LabelsAutoFit = True


                    .AxisX.LabelStyle.TruncatedLabels = True
                    .AxisX.LabelStyle.FontAngle = 90

                    .AxisX.MajorGrid.Enabled = False
                    .AxisX.MinorGrid.Enabled = False

                    ' The Y axis tops out at the numeric value of the highest rating level.
                    .AxisY.Maximum = GlobalVariable.oForm.GetRatingNumeric(GlobalVariable.oForm.NumberOfRatingLevels)

                    .AxisY.MajorGrid.Enabled = False
                    .AxisY.MinorGrid.Enabled = False
                End With
                .Series.Add("Competencies")
                ' The hidden SeriesMax holds the maximum, LimitHigh and LimitLow only so the strip
                ' lines below can look up their Y values.
                .Series.Add("SeriesMax")
                With .Series("SeriesMax")
                    .Enabled = False
                    .Points.AddY(GlobalVariable.oForm.GetRatingNumeric(GlobalVariable.oForm.NumberOfRatingLevels))
                    .Points.AddY(GlobalVariable.oForm.LimitHigh)
                    .Points.AddY(GlobalVariable.oForm.LimitLow)

                End With

                .Series(0)("DrawingStyle") = "Emboss"
                With .Series(0)
                    .ShowInLegend = False
                    .Points.Clear()
                    .Type = SeriesChartType.Column
                    Dim i As Integer = -1
                    For Each row As DataRow In dtcompetency.Rows
                        i = i + 1
                        .Points.AddY(row("RatingVal"))
                        With .Points(i)
                            ' One colour per column from ArrColor. With more rows than colours,
                            ' the index error is caught and no chart is returned.
                            .Color = GlobalVariable.ArrColor(i)
                            .Label = CStr(row("RatingVal"))
                            .AxisLabel = CStr(row("Competency"))
                        End With
                    Next
                End With

                Dim strpLow As New Dundas.Charting.WinControl.StripLine
                strpLow.BorderColor = Color.Red
                ' With Interval 0, the strip is a single line drawn at IntervalOffset on the Y
                ' axis.
                strpLow.Interval = 0
                Dim dvp As New Dundas.Charting.WinControl.DataPoint
                dvp = chart1.Series("SeriesMax").Points.FindValue(GlobalVariable.oForm.LimitLow)
                strpLow.IntervalOffset = dvp.YValues(0)

                chart1.ChartAreas(0).AxisY.StripLines.Add(strpLow)
                dvp = chart1.Series("SeriesMax").Points.FindValue(GlobalVariable.oForm.LimitHigh)

                Dim strpHigh As New Dundas.Charting.WinControl.StripLine
                strpHigh.IntervalOffset = dvp.YValues(0)
                strpHigh.BorderColor = Color.Green

                chart1.ChartAreas(0).AxisY.StripLines.Add(strpHigh)

                Dim legend1 As New Dundas.Charting.WinControl.LegendItem
                With legend1
                    .Style = Dundas.Charting.WinControl.LegendImageStyle.Line
                    .Color = Color.Red
                    .Name = "Low"
                End With
                Dim legend2 As New Dundas.Charting.WinControl.LegendItem
                With legend2
                    .Style = Dundas.Charting.WinControl.LegendImageStyle.Line
                    .Color = Color.Green
                    .Name = "High"
                End With

                ' The default legend entries are replaced by two line items naming the red and
                ' green limits; the rating series itself is hidden from the legend.
                .Legends(0).CustomItems.Clear()
                .Legends(0).CustomItems.Add(legend1)
                .Legends(0).CustomItems.Add(legend2)
                ' GetRandomFileName adds no .jpg extension; the image is still written in JPEG
                ' format.
                GraphVal = Path.GetTempPath & Path.GetRandomFileName
                chart1.SaveAsImage(GraphVal, ChartImageFormat.Jpeg)

            End With
            End Using

        Catch ex As Exception

        End Try

        Return GraphVal
    End Function

    Private Sub dgCompetency_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCompetency.CellDoubleClick
        ' A double-click on any cell behaves like the rate button for the selected row.
        btnRateCompetency.PerformClick()

    End Sub

    ''' <summary>
    ''' Same flow as the competency weighting, but fills the dialog from goal columns 1, 2 and 4.
    ''' With no current goals, a message is shown instead.
    ''' </summary>
    Private Sub btnAdjustWgtGoal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdjustWgtGoal.Click
        If dgCurGoal.RowCount > 0 Then

            Dim frm As New FrmAdjustWeighting

            frm.Text = "Adjust Goal Weighting"
            frm.dgv.Columns(0).HeaderText = "Goal Title"
            frm.dgv.Rows.Add(dgCurGoal.Rows.Count)

            For i As Integer = 0 To dgCurGoal.Rows.Count - 1
                frm.dgv.Rows(i).Cells(0).Value = dgCurGoal.Rows(i).Cells(1).Value
                frm.dgv.Rows(i).Cells(1).Value = dgCurGoal.Rows(i).Cells(2).Value
                frm.dgv.Rows(i).Cells(2).Value = dgCurGoal.Rows(i).Cells(4).Value
            Next


            frm.ShowDialog(Me)

            If frm.isSaved Then
                For i As Integer = 0 To dgCurGoal.Rows.Count - 1
                    dgCurGoal.Rows(i).Cells(2).Value = frm.dgv.Rows(i).Cells(1).Value
                Next
            End If
            frm.Dispose()

        Else

            MsgBox("Current Goal is empty. You can add with click button 'Add Goal'", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        End If
    End Sub

    Private Sub btnRateEditGoal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRateEditGoal.Click
        ' Needs a selected goal; otherwise nothing happens.
        If dgCurGoal.SelectedRows.Count < 1 Then
            Exit Sub
        End If
        Dim frm As New FrmGoalRating

        ' The dialog can add a replicated goal or delete the current one through these handlers,
        ' which change the grids' tables while it is open.
        AddHandler frm.ReplicateGoal, AddressOf AddReplicateGoal
        AddHandler frm.DeleteCurrentGoal, AddressOf DeleteCurrentGoal
        frm.EmployeeTreeID = CInt(idEmployee) ' this used to initial the query for future goals (not to use with idemployee variable)
        frm.GoalID = CInt(dgCurGoal.SelectedRows(0).Cells(0).Value)
        frm.oForm = GlobalVariable.oForm
        ' The dialog gets the grid's own DataTable, so its edits and the average below act on the
        ' grid's rows.
        frm.dtCurGoal = dgCurGoal.DataSource
        frm.iRecno = dgCurGoal.SelectedRows(0).Cells(0).RowIndex
        frm.oDoc = GlobalVariable.oDoc
        frm.oConfig = GlobalVariable.oConfig

        frm.ShowDialog(Me)

        RemoveHandler frm.ReplicateGoal, AddressOf AddReplicateGoal
        RemoveHandler frm.DeleteCurrentGoal, AddressOf DeleteCurrentGoal

        'calculate overallrating
        Dim dblTotal As Double = 0.0F

        iRatedGoal = 0

        Dim rowRes As DataRow

        ' Same averaging rule as for competencies: only ratings above 0 count.
        For Each rowRes In frm.dtCurGoal.Rows
            If rowRes("RatingVal") > 0 Then

                dblTotal = dblTotal + rowRes("RatingVal")
                iRatedGoal += 1
            End If
        Next

        If iRatedGoal > 0 Then
            OverallRatingCurrentGoal = dblTotal / iRatedGoal
            GlobalVariable.oForm.GetRatingText("VAL", OverallRatingCurrentGoal, frm.Label1.Text)
            lblResultCurrentGoals.Text = lblResultCurrentGoals.Tag & " (" & Format(OverallRatingCurrentGoal, "###0.00") & ") " & frm.Label1.Text

            '9 replace result text in dt summary and result 
            For Each rowRes In dtSummary.Rows
                ' The current-goal summary row gets the average in the same "value - text" form.
                If rowRes("sectionID") = 24 Then ' competency 24 current goal
                    rowRes("Rating") = Format(OverallRatingCurrentGoal, "##0.00") & " - " & frm.Label1.Text
                    rowRes("RatingVal") = Format(OverallRatingCurrentGoal, "##0.00")
                End If
            Next
        End If
        frm.Dispose()
        frm = Nothing

        Exit Sub


    End Sub

    ''' <summary>
    ''' Removes the first row whose ID matches from the grid's bound table, which also updates the
    ''' grid; an unknown id leaves it unchanged.
    ''' </summary>
    Private Sub DeleteCurrentGoal(ByVal xGoalID As Integer)
        Dim dt As DataTable = dgCurGoal.DataSource
        Dim row() As DataRow

        row = dt.Select("ID=" & xGoalID)

        If row.Length > 0 Then
            dt.Rows.Remove(row(0))
        End If

    End Sub

    ''' <summary>
    ''' Loads the goal by id and exits if that fails. A due date within dtStart to dtEnd inclusive
    ''' adds the goal to current goals with an empty rating; any other date adds it to future goals.
    ''' </summary>
    Private Sub AddReplicateGoal(ByVal dtDue As DateTime, ByVal xGoalID As Integer)
        Dim rg As New CompPerformanceReview.EmpGoal(GlobalVariable.gstrDBPRTrans)
        Dim dtGoal As DataTable = Nothing
        If rg.GetEmpGoal(xGoalID, dtGoal) = False Then
            Exit Sub
        End If

        'Add row to dgCurGoal from dtCurGoal
        Dim drNew As DataRow
        Dim dt As DataTable


        ' The target grid is chosen from dtDue, while the stored DueDate is taken from the loaded
        ' goal's ReviewByDate.
        If dtDue >= dtStart And dtDue <= dtEnd Then
            dt = dgCurGoal.DataSource
            drNew = dt.NewRow
            With dtGoal.Rows(0)
                drNew.Item("ID") = .Item("GoalID")
                drNew.Item("Title") = .Item("GoalTitle")
                drNew.Item("Weight") = .Item("GoalWeight")
                ' A replicated current goal starts unrated, so it is not counted in the average
                ' until it is rated.
                drNew.Item("RatingVal") = 0
                drNew.Item("Rating") = ""
                drNew.Item("Result") = ""
                drNew.Item("Description") = .Item("GoalDescription")
                drNew.Item("Measurement") = .Item("GoalMeasurement")
                drNew.Item("DueDate") = .Item("ReviewByDate")
                drNew.Item("Category") = .Item("GoalCategory")
                dt.Rows.Add(drNew)

            End With

        Else
            'Add Row to dgFuture from dtFuture
            dt = dgFutureGoal.DataSource
            drNew = dt.NewRow
            With dtGoal.Rows(0)
                ' Future goals keep only their id, title, due date and weight.
                drNew.Item("ID") = .Item("GoalID")
                drNew.Item("Title") = .Item("GoalTitle")
                drNew.Item("DueDate") = .Item("ReviewByDate")

                drNew.Item("Weight") = .Item("GoalWeight")
                dt.Rows.Add(drNew)

            End With


        End If

    End Sub

    Private Sub dgCurGoal_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCurGoal.CellDoubleClick
        ' A double-click on a goal opens the same rate/edit dialog as the button.
        btnRateEditGoal.PerformClick()

    End Sub


End Class
