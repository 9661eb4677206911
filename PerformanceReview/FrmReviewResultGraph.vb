Imports System.IO
Imports SubSystems

''' <summary>
''' Shows the combined results of every review that shares a group with the review given in
''' ReviewID, for one employee. Load reads the ReviewInfo rows and their element and factor ratings
''' into in-memory tables, masking reviewer names where required, and binds the reviewer combos, the
''' summary chart and the raw grids to them. DisplayResultCompetency, DisplayResultFactor and
''' DisplayWSSummary each build a small grouped table from those tables and draw it, and the combo,
''' chart and grid handlers call them again as the selection changes. The mode string given to the
''' constructor decides which tabs and toolbar buttons are kept. The print and export handlers work
''' on the spreadsheet or on the chart of the current tab.
''' </summary>
Public Class FrmReviewResultGraph

    ''' <summary>
    ''' Must be set before the form is shown, because Load uses it to find the template form and the
    ''' review group.
    ''' </summary>
    Public ReviewID As Long
    Public Seq As Long
    ''' <summary>
    ''' During Load this first holds the seq 0 ReviewInfo row and is then replaced by the group's
    ''' reviewer list. The row order of that list sets the reviewer columns of the spreadsheet and
    ''' of the summary table.
    ''' </summary>
    Private dt As DataTable = Nothing
    ''' <summary>
    ''' One row per reviewer per rated element. SeqScr gives the element's position in the template
    ''' form.
    ''' </summary>
    Private dtCompetency As New DataTable
    ''' <summary>
    ''' Template competencies in form order. This table feeds the competency combo and sets the rows
    ''' of the summary sheet.
    ''' </summary>
    Private dtEl As New DataTable
    ''' <summary>
    ''' One row per reviewer, element and factor. An element with no factor ratings has a row with
    ''' factor ID -1, an empty factor name and result 0.
    ''' </summary>
    Private dtFactor As New DataTable
    ''' <summary>
    ''' One row per review in the group, holding the overall, competency and goal ratings. The
    ''' points of the summary chart follow its row order.
    ''' </summary>
    Private dtSumReview As New DataTable
    ''' <summary>
    ''' Holds "ALL", "SUM" or "GRAPH", set through the constructors, and decides which tabs and
    ''' toolbar buttons survive Load.
    ''' </summary>
    Private sType As String = "ALL"
    ''' <summary>
    ''' Index of the tab to open, counted among the tabs left after Load removes pages. The value -1
    ''' lets Load choose.
    ''' </summary>
    Private iShowTab As Integer = -1
    ''' <summary>
    ''' True when the reviewed employee is the signed-in user. In that case the name of every other
    ''' reviewer in the peer category is replaced by a peer number.
    ''' </summary>
    Private isForCurrentUser As Boolean = False
    ''' <summary>
    ''' Text control that composes the chart printout. Each PrintExportGraph call creates a new one
    ''' and drops it at the end.
    ''' </summary>
    Private _tern As SubSystems.TE.Tern

    Private Sub FrmReviewResultGraph_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub FrmReviewResultGraph_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The cursor goes back to default at the end of the Try block below, or in its Catch.
        Me.Cursor = Cursors.WaitCursor

        dgvCompetency.DataSource = Nothing
        dgvFactors.DataSource = Nothing

        Dim sSQL As String = ""
        ' The template form ID comes from the first ReviewInfo row for this review. The template
        ' must load, because later steps read its elements, limits and rating levels.
        Dim iFormID As Integer = oDoc.DataBase.ExecuteScalar("select top 1 ReviewFormID from ReviewInfo where reviewID = " & ReviewID)
        Dim groupReviewID As Integer = 0

        If Not (oForm.GetForm(iFormID)) Then Throw New Exception("Fail to load template form for this review." & vbCrLf & oForm.ErrMessage)

        'Get Review Information
        dt = oDoc.DataBase.GetDataTable("Select * from ReviewInfo where ReviewID = " & ReviewID & " and seq = 0")
        ' Expects a seq 0 row for the review. Its employee details fill the header labels, which
        ' are reused later in chart printouts.
        Dim dr As DataRow = dt.Rows(0)

        If dr("EmployeeTreeID") = oUser.empTreeID Then isForCurrentUser = True

        lblName.Text = dr("EmployeeName")
        lblDept.Text = dr("Department")
        lblJobTitle.Text = dr("JobTitle")
        lblPeriod.Text = Format(dr("ReviewPeriodStartDate"), gstrFormatDate) & " - " & Format(dr("ReviewPeriodEndDate"), gstrFormatDate)
        ' Every query below filters on this group ID, so all reviews in the group are shown
        ' together.
        groupReviewID = CInt(dr("GroupReviewID"))
        dr = Nothing


        ' The competency result column is Double so that averages keep their fractions.
        With dtCompetency.Columns
            .Add(New DataColumn("ReviewerID", System.Type.GetType("System.Int32")))
            .Add(New DataColumn("ReviewerName", System.Type.GetType("System.String")))
            .Add(New DataColumn("ElementID", System.Type.GetType("System.Int32")))
            .Add(New DataColumn("Competency", System.Type.GetType("System.String")))
            .Add(New DataColumn("Result", System.Type.GetType("System.Double")))
            .Add(New DataColumn("SeqScr", System.Type.GetType("System.Int32")))
            .Add(New DataColumn("ReviewID", System.Type.GetType("System.Int32")))
        End With


        ' Factor results are held as whole numbers.
        With dtFactor.Columns
            .Add(New DataColumn("ReviewerID", System.Type.GetType("System.Int32")))
            .Add(New DataColumn("ReviewerName", System.Type.GetType("System.String")))
            .Add(New DataColumn("ElementID", System.Type.GetType("System.Int32")))
            .Add(New DataColumn("Competency", System.Type.GetType("System.String")))
            .Add(New DataColumn("FactorID", System.Type.GetType("System.Int32")))
            .Add(New DataColumn("FactorName", System.Type.GetType("System.String")))
            .Add(New DataColumn("Result", System.Type.GetType("System.Int32")))
            .Add(New DataColumn("ReviewID", System.Type.GetType("System.Int32")))
        End With


        ' The Val columns drive the summary chart series. The Text columns are only shown in
        ' grids.
        With dtSumReview.Columns
            .Add(New DataColumn("ReviewerID", System.Type.GetType("System.Int32")))
            .Add(New DataColumn("ReviewerName", System.Type.GetType("System.String")))
            .Add(New DataColumn("ResultVal", System.Type.GetType("System.Double")))
            .Add(New DataColumn("ResultText", System.Type.GetType("System.String")))
            .Add(New DataColumn("CompetencyVal", System.Type.GetType("System.Double")))
            .Add(New DataColumn("CompetencyText", System.Type.GetType("System.String")))
            .Add(New DataColumn("GoalVal", System.Type.GetType("System.Double")))
            .Add(New DataColumn("GoalText", System.Type.GetType("System.String")))
            .Add(New DataColumn("ReviewID", System.Type.GetType("System.Int32")))
            .Add(New DataColumn("Seq", System.Type.GetType("System.Int32")))
        End With

        '---Populate Table Combobox---
        '-----------------------------
        dt = oDoc.DataBase.GetDataTable("select reviewerID, reviewerName, category, ReviewID from reviewInfo where (GroupReviewID = " & groupReviewID & ") order by ReviewID, seq")

        ' The peer counter follows query row order and starts again at zero for each table built
        ' below.
        Dim iPeer As Integer = 0

        For Each r As DataRow In dt.Rows
            ' Only rows in the peer category are masked, and never the signed-in user's own
            ' row. A row is masked when peer names are not to be shown, or when the user is the
            ' reviewed employee.
            If r("Category") = GlobalEnum.RatingCategory.Peer Then
                If (Not isShowPeerName And r("ReviewerID") <> oUser.empTreeID) _
                   Or _
                   (isForCurrentUser And r("ReviewerID") <> oUser.empTreeID) _
                   Then
                    'hide peer name by assigning Peer number
                    iPeer += 1
                    r("ReviewerName") = "PEER - " & iPeer
                End If
            End If
        Next


        '---Result Competency
        With cboReviewer
            ' Each combo gets its own copy so the three lists keep separate positions. Combos
            ' bound to one shared table would share a currency manager and move together.
            .DataSource = dt.Copy
            .ValueMember = "ReviewerID"
            .DisplayMember = "ReviewerName"
        End With


        '---Result Factor
        With cboReviewer1
            .DataSource = dt.Copy
            .ValueMember = "ReviewerID"
            .DisplayMember = "ReviewerName"
        End With

        With cboReviewer2
            .DataSource = dt.Copy
            .ValueMember = "ReviewerID"
            .DisplayMember = "ReviewerName"
        End With
        '-----------------------------


        '[START] Populate Data ----------------------------------------------------------------------------------
        sSQL = ""
        Dim dtTemp As DataTable = Nothing
        Dim dr2 As DataRow

        ' The left join keeps every review in the group and returns one row per review and rated
        ' element.
        sSQL = "select a.ReviewerID, a.ReviewerName, a.category, b.* from ReviewInfo a " & _
                  "left join ReviewRatings_Elements b on b.ReviewID = a.ReviewID and b.Seq = a.Seq  " & _
                  "where a.GroupReviewID = " & groupReviewID

        '---DataTable DataGridView
        '---Competency
        dtTemp = oDoc.DataBase.GetDataTable(sSQL)

        iPeer = 0
        For Each r As DataRow In dtTemp.Rows
            ' A review with no element ratings comes back from the left join with a null element.
            If IsDBNull(r("elementID")) Then Continue For

            dr2 = dtCompetency.NewRow
            dr2("ReviewID") = r("ReviewID")
            dr2("ReviewerID") = r("ReviewerID")

            If r("Category") = GlobalEnum.RatingCategory.Peer Then

                If (Not isShowPeerName And r("ReviewerID") <> oUser.empTreeID) _
                   Or _
                   (isForCurrentUser And r("ReviewerID") <> oUser.empTreeID) _
                   Then
                    'hide peer name by assigning Peer number
                    iPeer += 1
                    dr2("ReviewerName") = "PEER - " & iPeer
                Else
                    dr2("ReviewerName") = r("ReviewerName")
                End If

            Else

                dr2("ReviewerName") = r("ReviewerName")

            End If
            dr2("elementID") = r("elementID")
            dr2("Result") = r("Result")
            ' sSQL is reused here to receive the element name, since the query text is no longer
            ' needed.
            If Not oConfig.GetElementName(CInt(r("elementID")), "STD", 2, sSQL) Then sSQL = " ** ERROR ** "
            dr2("competency") = sSQL

            ' SeqScr becomes the element's index in the template's element list, or -1 when the
            ' template does not contain it. The competency chart sorts on this value.
            Dim iseq As Integer = -1
            For i As Integer = 0 To oForm.FormElements.Rows.Count - 1
                If oForm.FormElements.Rows(i)("elementID") = r("elementID") Then
                    iseq = i
                    Exit For
                End If
            Next
            dr2("SeqScr") = iseq
            dtCompetency.Rows.Add(dr2)

        Next


        '---Factor
        sSQL = "select a.ReviewerID, a.ReviewerName, a.category, b.elementID as elementID, c.* from (ReviewInfo a left join ReviewRatings_Elements b " & _
                      "on b.ReviewID = a.ReviewID and b.Seq = a.Seq)  " & _
                  "left join ReviewRatings_eleFact c on  c.reviewID = b.reviewID and c.seq = b.seq and c.elementID=b.elementID " & _
                  " where a.GroupReviewID = " & groupReviewID & " order by b.elementID, c.factorID"


        ' The last element and factor are cached so that names are looked up only when the ID
        ' changes. The query is ordered by element and then factor, so rows from different
        ' reviewers for the same pair arrive one after another.
        Dim iElementID As Integer = -1
        Dim iFactorID As Integer = -1
        Dim sElement As String = ""
        Dim sFactor As String = ""
        Dim iResult As Integer = 0

        dtTemp = Nothing
        dtTemp = oDoc.DataBase.GetDataTable(sSQL)

        iPeer = 0
        For Each r As DataRow In dtTemp.Rows
            ' A review with no element ratings comes back from the left join with a null element.
            If IsDBNull(r("elementID")) Then Continue For

            dr2 = dtFactor.NewRow
            dr2("ReviewID") = r("ReviewID")
            dr2("ReviewerID") = r("ReviewerID")


            If r("Category") = GlobalEnum.RatingCategory.Peer Then

                If (Not isShowPeerName And r("ReviewerID") <> oUser.empTreeID) _
                   Or _
                   (isForCurrentUser And r("ReviewerID") <> oUser.empTreeID) _
                   Then
                    'hide peer name by assigning Peer number
                    iPeer += 1
                    dr2("ReviewerName") = "PEER - " & iPeer
                Else
                    dr2("ReviewerName") = r("ReviewerName")
                End If

            Else

                dr2("ReviewerName") = r("ReviewerName")

            End If


            If r("elementID") <> iElementID Then
                iElementID = CInt(r("elementID"))
                iFactorID = -1
                If Not oConfig.GetElementName(CInt(r("elementID")), "STD", 2, sElement) Then sElement = " ** ERROR ** "
            End If
            dr2("elementID") = iElementID
            dr2("competency") = sElement


            ' An element with no factor ratings comes back from the left join with a null factor.
            ' It is stored as factor -1 with an empty name and result 0.
            If IsDBNull(r("FactorID")) Then
                iFactorID = -1
                sFactor = ""
                iResult = 0
            Else

                If r("factorID") <> iFactorID Then
                    iFactorID = CInt(r("factorID"))
                    If Not oConfig.GetFactorName(CInt(r("elementID")), "STD", 2, CStr(r("factorID")), sFactor) Then sFactor = " *** ERROR ***"

                End If
                ' The factor result is converted to a whole number to match the Int32 column.
                iResult = CInt(r("Result"))

            End If
            dr2("factorID") = iFactorID
            dr2("factorName") = sFactor
            dr2("Result") = iResult

            dtFactor.Rows.Add(dr2)

        Next

        '---Summary
        sSQL = "select ReviewID, Seq, ReviewerID, ReviewerName, category, SummarySectionOverallRating, SummarySectionOverallRatingText, " & _
                  "ElementsSectionOverallRating, ElementsSectionOverallRatingText, GoalsSectionOverallRating, GoalsSectionOverallRatingText  " & _
               "from ReviewInfo where GroupReviewID = " & groupReviewID & " order by ReviewID, seq"
        Dim dr3 As DataRow
        dtSumReview.Rows.Clear()
        dtTemp = oDoc.DataBase.GetDataTable(sSQL)

        iPeer = 0
        For Each r As DataRow In dtTemp.Rows
            dr3 = dtSumReview.NewRow
            dr3("ReviewerID") = r("ReviewerID")

            If r("Category") = GlobalEnum.RatingCategory.Peer Then
                If (Not isShowPeerName And r("ReviewerID") <> oUser.empTreeID) _
                   Or _
                   (isForCurrentUser And r("ReviewerID") <> oUser.empTreeID) _
                   Then
                    'hide peer name by assigning Peer number
                    iPeer += 1
                    dr3("ReviewerName") = "PEER - " & iPeer
                Else
                    dr3("ReviewerName") = r("ReviewerName")
                End If
            Else
                dr3("ReviewerName") = r("ReviewerName")
            End If

            dr3("ReviewID") = r("ReviewID")
            dr3("Seq") = r("Seq")
            dr3("ResultVal") = r("SummarySectionOverallRating")
            dr3("ResultText") = r("SummarySectionOverallRatingText")
            dr3("CompetencyVal") = r("ElementsSectionOverallRating")
            dr3("CompetencyText") = r("ElementsSectionOverallRatingText")
            ' A blank goals rating is stored as 0, so the Goal series always has a numeric value.
            If r("GoalsSectionOverallRating").ToString.Trim = "" Then
                dr3("GoalVal") = 0
            Else
                dr3("GoalVal") = r("GoalsSectionOverallRating")
            End If
            dr3("GoalText") = r("GoalsSectionOverallRatingText")
            dtSumReview.Rows.Add(dr3)
        Next
        '[END] Populate Data ----------------------------------------------------------------------------------


        dgvCompetency.DataSource = dtCompetency
        ' These grids sit on the Data tab, which Load removes from the tab control further down.
        dgvFactors.DataSource = dtFactor
        dgSummary.DataSource = dtSumReview

        '---Display Employee Info in Legend
        Dim oLeg As New Dundas.Charting.WinControl.Legend
        With oLeg
            .Alignment = StringAlignment.Near
            Dim oLegItem As New Dundas.Charting.WinControl.LegendItem
            .CustomItems.Add("", "Name      : " & lblName.Text.Trim)
            .CustomItems.Add("", "Job Title : " & lblJobTitle.Text.Trim)
            .CustomItems.Add("", "Period    : " & lblPeriod.Text.Trim)
            .Docking = Dundas.Charting.WinControl.LegendDocking.Bottom
            .EquallySpacedItems = True
            .TableStyle = Dundas.Charting.WinControl.LegendTableStyle.Auto
            .Title = "Employee Information"

        End With

        '---Summary Graph
        With ChartSum
            ' Each of the three series gets one point per dtSumReview row, labelled by reviewer
            ' name. Series1 plots the competency rating, Series2 the goal rating and Series3 the
            ' overall result.
            .DataSource = dtSumReview

            .Series("Series1").ValueMemberX = "ReviewerName"
            .Series("Series1").ValueMembersY = "CompetencyVal"
            .Series("Series2").ValueMemberX = "ReviewerName"
            .Series("Series2").ValueMembersY = "GoalVal"
            .Series("Series3").ValueMemberX = "ReviewerName"
            .Series("Series3").ValueMembersY = "ResultVal"

            .Series("Series1").LegendText = "Competency"
            .Series("Series2").LegendText = "Goal"
            .Series("Series3").LegendText = "Result"

            ' The Y axis ends at the numeric value of the template's highest rating level, the
            ' same maximum the other charts use.
            .ChartAreas(0).AxisY.Maximum = oForm.GetRatingNumeric(oForm.NumberOfRatingLevels)

        End With


        '---create datatable for ddl competency name
        Dim drEL As DataRow
        With dtEl.Columns
            .Add(New DataColumn("ElementID", System.Type.GetType("System.Int32")))
            .Add(New DataColumn("Competency", System.Type.GetType("System.String")))
        End With

        ' One combo entry per template element, in form order. The same list sets the rows of the
        ' summary sheet.
        For Each rw As DataRow In oForm.FormElements.Rows
            drEL = dtEl.NewRow
            drEL("ElementID") = rw("ElementID")
            drEL("Competency") = rw("ElementName")
            dtEl.Rows.Add(drEL)
        Next

        cboCompetency.DataSource = dtEl
        cboCompetency.DisplayMember = "Competency"
        cboCompetency.ValueMember = "ElementID"

        ' Draws the competency chart once, now that cboReviewer1 is bound, so the tab is ready
        ' when it is first opened.
        DisplayResultCompetency()

        ' The spreadsheet and the summary table are built only in the modes that keep their tabs.
        If sType = "ALL" Or sType = "SUM" Then
            DisplayWSSummary()
        End If

        Try
            ' The Data tab holding the raw grids is removed in every mode.
            TabControl1.TabPages.Remove(TabPage4)

            If sType <> "ALL" Then
                If sType = "SUM" Then
                    TabControl1.TabPages.Remove(TabPage1)
                    TabControl1.TabPages.Remove(TabPage2)
                    TabControl1.TabPages.Remove(TabPage3)
                    Me.Text = "Summary Result"
                    PrintGraph.Visible = False
                    ExportGraph.Visible = False

                    ' In SUM mode only the XLS and Summary Table tabs remain, so index 1 opens the
                    ' Summary Table.
                    If iShowTab = -1 Then iShowTab = 1 ' summary
                    ShowTab(TabControl1, iShowTab)
                ElseIf sType = "GRAPH" Then
                    ' In GRAPH mode only the Summary, Competency and Factors tabs remain.
                    TabControl1.TabPages.Remove(TabPage5)
                    TabControl1.TabPages.Remove(TabPage6)
                    Me.Text = "Summary Graph"
                    If iShowTab = -1 Then

                        ' dt now holds the group's reviewer list. With a single reviewer, the
                        ' Competency tab (index 1) opens instead of the Summary chart.
                        If dt.Rows.Count = 1 Then
                            iShowTab = 1
                        Else
                            iShowTab = 0
                        End If


                    End If
                    PrintResult.Visible = False
                    ExportResult.Visible = False
                    ShowTab(TabControl1, iShowTab)
                End If
            End If


            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Any error while arranging the tabs is reported, and then the window closes.
            MsgBox("Fail to display data." & vbCrLf & ex.Message)
            Me.Close()
        End Try



    End Sub

    ''' <summary>
    ''' Builds the colour-coded competency-by-reviewer sheet and fills dgvSum with the same figures.
    ''' Cells are zero-based. Reviewer names go on row index 2 starting at column index 3, and
    ''' competency names go in column index 1 starting at row index 4. Competency i and reviewer j
    ''' therefore meet at (4+i, 3+j), and the average sits in the column right after the last
    ''' reviewer.
    ''' </summary>
    Private Sub DisplayWSSummary()
        ' Reloads the configuration so that the ignore-zero setting is current before the averages
        ' are computed.
        Call oConfig.GetConfiguration()
        Dim bIsIgnoreZero As Boolean = oConfig.Configuration.isIgnoreZero

        Dim dtWS As New DataTable
        With dtWS.Columns
            .Add(New DataColumn("ElementID", System.Type.GetType("System.Int32")))
            .Add(New DataColumn("Competency", System.Type.GetType("System.String")))
        End With

        ' The worksheet is only touched while the view's lock is held. The lock is released once
        ' the last cell has been written.
        wbv.GetLock()

        Dim ws As SpreadsheetGear.IWorksheet = wbv.ActiveWorkbook.Sheets(0)

        Dim iCount As Integer = 0
        Dim dr As DataRow
        Dim drCol As DataColumn

        For iCount = 0 To dt.Rows.Count - 1
            Dim row As DataRow = dt.Rows(iCount)
            ws.Cells(2, 3 + iCount).Value = row("ReviewerName")
            ' Adds one Double column per reviewer, REVIEWER1, REVIEWER2 and so on in dt order,
            ' defaulting to 0 for unrated competencies. dtWS columns are therefore ElementID,
            ' Competency, the reviewers, then Average.
            drCol = New DataColumn("REVIEWER" & iCount + 1, System.Type.GetType("System.Double"))
            drCol.DefaultValue = 0
            dtWS.Columns.Add(drCol)
            row = Nothing
        Next

        dtWS.Columns.Add("Average", System.Type.GetType("System.Double"))
        ws.Cells(2, 3 + dt.Rows.Count).Value = "Average"

        Dim average As Double
        Dim totalResult As Double
        Dim cntResult As Integer

        ' For each competency the ratings are summed across reviewers. A zero rating drops out of
        ' the divisor when zeros are ignored, and a missing rating is added to it when they are
        ' not. Example: ratings 4, 0 and 3 plus one reviewer with no rating give total 7. With
        ' zeros ignored that is 7/2 = 3.5; otherwise it is 7/4 = 1.75.
        For iCount = 0 To dtEl.Rows.Count - 1
            dr = dtWS.NewRow
            dr("ElementID") = dtEl.Rows(iCount)("elementID")
            dr("Competency") = dtEl.Rows(iCount)("Competency")
            dr("Average") = 0

            ws.Cells(4 + iCount, 1).Value = dtEl.Rows(iCount)("Competency")

            totalResult = 0
            cntResult = 0
            Dim iRowSel As Integer = 0
            For iRowSel = 0 To dt.Rows.Count - 1

                Dim drSel() As DataRow
                ' Looks up this reviewer's rating of this competency. If several rows match, only
                ' the first one is used.
                drSel = dtCompetency.Select("ReviewerID=" & dt.Rows(iRowSel)("reviewerID") & " and ReviewID=" & dt.Rows(iRowSel)("ReviewID") & " and elementID=" & dtEl.Rows(iCount)("elementID"))
                If drSel.Length > 0 Then

                    ' Column 2 plus the reviewer index is the REVIEWER column added for this
                    ' reviewer above.
                    dr(2 + iRowSel) = drSel(0)("Result")
                    totalResult += drSel(0)("Result")
                    cntResult += 1

                    ws.Cells(4 + iCount, 3 + iRowSel).Value = drSel(0)("Result")
                    ws.Cells(4 + iCount, 3 + iRowSel).Interior.Pattern = SpreadsheetGear.Pattern.Solid

                    ' Cells are coloured only when the template reported no error. A zero rating
                    ' stays white.
                    If oForm.ErrMessage.Trim = "" Then
                        If drSel(0)("Result") = 0 Then
                            If bIsIgnoreZero Then cntResult -= 1
                            ws.Cells(4 + iCount, 3 + iRowSel).Interior.Color = System.Drawing.Color.White
                        ElseIf ws.Cells(4 + iCount, 3 + iRowSel).Value < oForm.LimitLow Then
                            ws.Cells(4 + iCount, 3 + iRowSel).Interior.Color = System.Drawing.Color.Red
                        ElseIf ws.Cells(4 + iCount, 3 + iRowSel).Value < oForm.LimitHigh Then
                            ws.Cells(4 + iCount, 3 + iRowSel).Interior.Color = System.Drawing.Color.Yellow
                        Else
                            ws.Cells(4 + iCount, 3 + iRowSel).Interior.Color = System.Drawing.Color.Green
                        End If
                    Else
                        ws.Cells(4 + iCount, 3 + iRowSel).Interior.Color = System.Drawing.Color.White
                    End If
                Else
                    ' A reviewer who gave no rating counts in the divisor only when zeros are not
                    ' ignored.
                    If Not bIsIgnoreZero Then cntResult += 1
                End If
            Next

            ' The average is rounded to three decimal places. When nothing was counted, 0/0
            ' produces NaN, which is replaced by 0.
            average = Math.Round(totalResult / cntResult, 3)
            If Double.IsNaN(average) Then average = 0

            dr("Average") = Math.Round(average, 4, MidpointRounding.AwayFromZero)
            dtWS.Rows.Add(dr)
            ' After the inner loop iRowSel equals the number of reviewers, so this cell is in the
            ' Average column.
            ws.Cells(4 + iCount, 3 + iRowSel).Value = average

            ' The average uses the same colour thresholds as the individual ratings, but without
            ' the template error check.
            If average = 0 Then
                If Not bIsIgnoreZero Then cntResult += 1
                ws.Cells(4 + iCount, 3 + iRowSel).Interior.Color = System.Drawing.Color.White
            ElseIf average < oForm.LimitLow Then
                ws.Cells(4 + iCount, 3 + iRowSel).Interior.Color = System.Drawing.Color.Red
            ElseIf average < oForm.LimitHigh Then
                ws.Cells(4 + iCount, 3 + iRowSel).Interior.Color = System.Drawing.Color.Yellow
            Else
                ws.Cells(4 + iCount, 3 + iRowSel).Interior.Color = System.Drawing.Color.Green
            End If

        Next
        ws.UsedRange.Columns.AutoFit()

        ws.WindowInfo.DisplayGridlines = False
        ws.WindowInfo.DisplayHeadings = False

        ' Makes the sheet read-only for the user before the lock is released.
        ws.ProtectContents = True
        wbv.ReleaseLock()

        ' Mono's grid rebuilds its columns when its handle is created (the tab's first showing), which would undo the settings below.
        Dim hGrid As IntPtr = dgvSum.Handle
        dgvSum.DataSource = dtWS
        ' ElementID is hidden and the competency name column is given a fixed width.
        dgvSum.Columns(0).Visible = False
        dgvSum.Columns(1).Width = 200
        ' The remaining width is shared by every column after the first two. Example: width 700
        ' with three reviewers gives six columns, so (700 - 190) / 4 = 127.5, which CInt rounds to
        ' 128.
        Dim iColWidth As Integer = CInt((dgvSum.Width - 190) / (dgvSum.Columns.Count - 2))
        For iCount = 0 To dgvSum.ColumnCount - 1
            dgvSum.Columns(iCount).SortMode = DataGridViewColumnSortMode.NotSortable
            If iCount > 1 And iCount < dgvSum.ColumnCount - 1 Then
                ' Reviewer columns take their headers from dt, showing names or peer labels
                ' instead of REVIEWERn. The Average column keeps its own header and width.
                dgvSum.Columns(iCount).HeaderText = dt.Rows(iCount - 2)("ReviewerName")
                dgvSum.Columns(iCount).Width = iColWidth
            End If
        Next


    End Sub

    ''' <summary>
    ''' Draws one bar per competency for the reviewer chosen in cboReviewer1, or for all reviewers
    ''' when the combo is blank. Rows are taken sorted by SeqScr, runs of rows with the same element
    ''' are merged into their average, and red and green lines are drawn at the low and high limits.
    ''' </summary>
    Private Sub DisplayResultCompetency()

        Dim dA() As DataRow
        Dim dtC As New DataTable
        With dtC.Columns
            .Add(New DataColumn("ElementID", System.Type.GetType("System.Int32")))
            .Add(New DataColumn("Competency", System.Type.GetType("System.String")))
            .Add(New DataColumn("Result", System.Type.GetType("System.Double")))
        End With

        Dim iCount As Integer

        If dtCompetency.Rows.Count = 0 Then Exit Sub
        ' Until the display member takes effect, the combo's text is the bound row object's type
        ' name, so nothing is drawn before binding is complete.
        If cboReviewer1.Text = "System.Data.DataRowView" Then Exit Sub 'list not bound yet
        If cboReviewer1.Text.Trim = "" Then
            dA = dtCompetency.Select("", "SeqScr")
        ElseIf cboReviewer1.SelectedIndex < 0 Then
            Exit Sub
        Else
            ' The combo index is also used as a row index into dtSumReview, so both must list the
            ' reviews in the same order. Matching on the review ID restricts a reviewer with
            ' several reviews in the group to the one selected.
            dA = dtCompetency.Select("ReviewerID=" & cboReviewer1.SelectedValue & " and ReviewID=" & dtSumReview.Rows(cboReviewer1.SelectedIndex)("reviewID"), "SeqScr")
        End If

        ' With no ratings to show, the chart area is hidden rather than drawn empty.
        If dA.Length = 0 Then
            Chart1.DataSource = Nothing
            Chart1.ChartAreas("Default").Visible = False
            Exit Sub
        End If

        Chart1.ChartAreas("Default").Visible = True

        Dim iElement As Integer = -1
        Dim dr As DataRow = dtC.NewRow
        dr("ElementID") = dA(0)("ElementID")
        dr("Competency") = dA(0)("Competency")
        dr("Result") = dA(0)("Result")
        Dim iCountElement As Integer = 1
        ' Rows for one element are adjacent after the sort, so each run is summed and then divided
        ' by its length. Example: A 4, A 2, B 3 becomes A 3 and B 3.
        For iCount = 1 To dA.Length - 1
            If dA(iCount)("elementID") <> dr("elementID") Then
                dr("Result") = Math.Round((dr("Result") / iCountElement), 4, MidpointRounding.AwayFromZero)
                dtC.Rows.Add(dr)
                dr = dtC.NewRow
                dr("ElementID") = dA(iCount)("ElementID")
                dr("Competency") = dA(iCount)("Competency")
                dr("Result") = dA(iCount)("Result")
                iCountElement = 1
            Else
                dr("Result") += dA(iCount)("Result")
                iCountElement += 1
            End If
        Next

        'last record
        dr("Result") = Math.Round((dr("Result") / iCountElement), 4, MidpointRounding.AwayFromZero)
        ' The loop closes a group only when the element changes, so the last group is averaged and
        ' added here.
        dtC.Rows.Add(dr)
        ' dtC : GroupBy ElementDescription ( sum every element result in every group and calculate average) 
        ' ------------------------------------------------------------------------


        ' -----Plot result competency graph--------------------------------------     
        With Chart1
            Dim oChartArea As Dundas.Charting.WinControl.ChartArea = .ChartAreas(0)

            oChartArea.Visible = True
            oChartArea.AxisX.Interval = 1
            oChartArea.AxisX.LabelsAutoFit = True
            oChartArea.AxisX.LabelStyle.TruncatedLabels = True
            oChartArea.AxisX.LabelStyle.FontAngle = 90
            oChartArea.AxisY.Maximum = oForm.GetRatingNumeric(oForm.NumberOfRatingLevels)
            oChartArea = Nothing

            ' SeriesMax is added only on the first call. It holds the maximum, the high limit and
            ' the low limit as hidden points, which the strip lines below read back.
            If .Series.Count < 2 Then
                .Series.Add("SeriesMax")
                Dim oSeriesMax As Dundas.Charting.WinControl.Series = .Series("SeriesMax")
                oSeriesMax.Enabled = False
                oSeriesMax.Points.AddY(oForm.GetRatingNumeric(oForm.NumberOfRatingLevels))
                oSeriesMax.Points.AddY(oForm.LimitHigh)
                oSeriesMax.Points.AddY(oForm.LimitLow)
                oSeriesMax = Nothing
            End If

            .Series(0)("DrawingStyle") = "Emboss"
            Dim oSeries As Dundas.Charting.WinControl.Series = .Series(0)
            oSeries.ShowInLegend = False
            ' Points are cleared so each call redraws from scratch as stacked bars.
            oSeries.Points.Clear()
            oSeries.Type = Dundas.Charting.WinControl.SeriesChartType.StackedBar

            For i As Integer = 0 To dtC.Rows.Count - 1

                oSeries.Points.AddY(dtC.Rows(i)("Result"))
                With oSeries.Points(i)
                    ' Each bar takes its colour from ArrColor by position.
                    .Color = ArrColor(i)
                    .Label = dtC.Rows(i)("Result")
                    .AxisLabel = dtC.Rows(i)("Competency")
                End With

            Next
            oSeries = Nothing

            Dim oSl As New Dundas.Charting.WinControl.StripLine
            oSl.BorderColor = System.Drawing.Color.Red
            oSl.Interval = 0
            Dim oDp As New Dundas.Charting.WinControl.DataPoint
            ' The red line's offset is the low limit, read back from SeriesMax. An interval of 0
            ' draws a single line at that offset instead of repeating it.
            oDp = .Series("SeriesMax").Points.FindValue(oForm.LimitLow)
            oSl.IntervalOffset = oDp.YValues(0)
            .ChartAreas(0).AxisY.StripLines.Add(oSl)

            oDp = .Series("SeriesMax").Points.FindValue(oForm.LimitHigh)
            Dim oSl2 As New Dundas.Charting.WinControl.StripLine
            ' The green line marks the high limit in the same way.
            oSl2.IntervalOffset = oDp.YValues(0)
            oSl2.BorderColor = System.Drawing.Color.Green
            .ChartAreas(0).AxisY.StripLines.Add(oSl2)

            Dim oLegItem As New Dundas.Charting.WinControl.LegendItem
            With oLegItem
                .Style = Dundas.Charting.WinControl.LegendImageStyle.Line
                .Color = Drawing.Color.Red
                .Name = "Low"
            End With

            Dim oLegItem2 As New Dundas.Charting.WinControl.LegendItem
            With oLegItem2
                .Style = Dundas.Charting.WinControl.LegendImageStyle.Line
                .Color = Drawing.Color.Green
                .Name = "High"
            End With

            ' The legend's custom items are cleared first, so repeated calls show just one Low and
            ' one High entry.
            .Legends(0).CustomItems.Clear()
            .Legends(0).CustomItems.Add(oLegItem)
            .Legends(0).CustomItems.Add(oLegItem2)

        End With

        '-----[End of Plot Competency Result Grahp]----------------------------------------------------------------------------------     

        DataGridView1.DataSource = dtC
    End Sub

    Private Sub cboReviewer1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReviewer1.SelectedValueChanged
        ' The selected value is an Int32 only once the value member is in effect. Earlier events
        ' carry the row object and are ignored.
        If cboReviewer1.SelectedValue IsNot Nothing AndAlso cboReviewer1.SelectedValue.GetType.ToString = "System.Int32" Then
            DisplayResultCompetency()
        End If
    End Sub

    Private Sub cboReviewer1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReviewer1.TextChanged
        ' Typing in the combo also redraws the chart, under the same guard as a selection change.
        If cboReviewer1.SelectedValue IsNot Nothing AndAlso cboReviewer1.SelectedValue.GetType.ToString = "System.Int32" Then
            DisplayResultCompetency()
        End If
    End Sub

    Private Sub TabControl1_SelectionChanged(ByVal sender As Crownwood.DotNetMagic.Controls.TabControl, ByVal oldPage As Crownwood.DotNetMagic.Controls.TabPage, ByVal newPage As Crownwood.DotNetMagic.Controls.TabPage) Handles TabControl1.SelectionChanged

        If newPage.Name = "TabPage2" Then
            ' Lets the newly selected tab paint before the competency chart is rebuilt.
            Me.Cursor = Cursors.Default
            Me.Invalidate()
            My.Application.DoEvents()
            DisplayResultCompetency()

        ElseIf newPage.Name = "TabPage3" Then

            ' The factor chart is rebuilt on every visit, from the current reviewer and
            ' competency.
            DisplayResultFactor()

        ElseIf newPage.Name = "TabPage5" Then
            ' The result Print and Export buttons act on the spreadsheet, so they are enabled on
            ' the XLS tab and disabled on the Summary Table.
            PrintResult.Enabled = True
            ExportResult.Enabled = True

        ElseIf newPage.Name = "TabPage6" Then
            PrintResult.Enabled = False
            ExportResult.Enabled = False
        End If
    End Sub


    Private Sub dgvSum_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSum.CellDoubleClick
        ' Only reviewer columns respond. The column index minus 2 is that reviewer's row in dt.
        If e.ColumnIndex < 2 Then Exit Sub

        ' Double-clicking the Average column points one row past the last reviewer, and the
        ' resulting exception is swallowed.
        Try
            cboReviewer1.SelectedValue = dt.Rows(e.ColumnIndex - 2)("ReviewerID")
            TabControl1.TabPages("Competency").Selected = True
            TabControl1.TabPages("Competency").[Select]()
            TabControl1.TabPages("Competency").Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvSum_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvSum.CellFormatting
        ' Skips the ElementID and Competency columns and leaves zeros uncoloured, using the same
        ' thresholds as the sheet.
        If e.ColumnIndex > 1 Then
            If dgvSum.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0 Then Exit Sub

            If dgvSum.Rows(e.RowIndex).Cells(e.ColumnIndex).Value < oForm.LimitLow Then
                dgvSum.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = System.Drawing.Color.Red
            ElseIf dgvSum.Rows(e.RowIndex).Cells(e.ColumnIndex).Value < oForm.LimitHigh Then
                dgvSum.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = System.Drawing.Color.Yellow
            Else
                dgvSum.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = System.Drawing.Color.Green
            End If
        End If
    End Sub

    Private Sub ChartSum_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChartSum.MouseMove
        ' Resets every competency bar in Series1, then highlights the one under the mouse. The
        ' hovered point gets a tooltip with its review period.
        Dim result As Dundas.Charting.WinControl.HitTestResult = ChartSum.HitTest(e.X, e.Y)

        For Each dp As Dundas.Charting.WinControl.DataPoint In ChartSum.Series(0).Points
            dp.BackGradientEndColor = System.Drawing.Color.Black
            dp.BackHatchStyle = Dundas.Charting.WinControl.ChartHatchStyle.None
            dp.BorderWidth = 1
        Next

        If result.ChartElementType = Dundas.Charting.WinControl.ChartElementType.DataPoint Then
            If result.Series.Name = ChartSum.Series(0).Name Then
                Me.Cursor = Cursors.Hand
                Dim dp As Dundas.Charting.WinControl.DataPoint = ChartSum.Series(0).Points(result.PointIndex)
                dp.BackGradientEndColor = System.Drawing.Color.White
                dp.BackHatchStyle = Dundas.Charting.WinControl.ChartHatchStyle.Percent25
                dp.BorderWidth = 2

                Dim dt As New DataTable
                Try
                    ' The point index equals the dtSumReview row because the chart is bound to
                    ' that table. The review's own row is read again on each move over a point,
                    ' and any failure leaves the tooltip empty.
                    Dim dr As DataRow = dtSumReview.Rows(result.PointIndex)
                    dt = oDoc.DataBase.GetDataTable("select * from ReviewInfo where reviewID = " & dr("ReviewID") & " and seq = " & dr("seq"))
                    If dt.Rows.Count > 0 Then
                        Dim drDP As DataRow = dt.Rows(0)
                        dp.ToolTip = "Period " & Format(drDP("ReviewPeriodStartdate"), gstrFormatDate) & " - " & Format(drDP("ReviewPeriodEndDate"), gstrFormatDate)
                        drDP = Nothing
                    End If
                Catch ex As Exception
                    dp.ToolTip = ""
                End Try
                dt = Nothing


            Else
                Me.Cursor = Cursors.Default
            End If
        Else
            Me.Cursor = Cursors.Default
        End If

        ChartSum.Invalidate()
    End Sub

    Private Sub ChartSum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChartSum.Click


    End Sub

    Private Sub ChartSum_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChartSum.MouseDown
        Dim result As Dundas.Charting.WinControl.HitTestResult = ChartSum.HitTest(e.X, e.Y)
        Me.Cursor = Cursors.Default

        If result.ChartElementType <> Dundas.Charting.WinControl.ChartElementType.DataPoint Then
            Exit Sub
        End If

        If result.Series.Name = ChartSum.Series(0).Name Then
            ' The point index selects the same position in cboReviewer1, whose change handler
            ' redraws the competency chart.
            cboReviewer1.SelectedIndex = result.PointIndex
            TabControl1.TabPages("Competency").Selected = True
            TabControl1.TabPages("Competency").[Select]()
            TabControl1.TabPages("Competency").Show()
            ' Runs the hover logic again so the highlight and cursor match the click.
            ChartSum_MouseMove(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Draws one bar per factor of the competency chosen in cboCompetency, for the reviewer in
    ''' cboReviewer2 or for all reviewers when that combo is blank. Rows sorted by FactorID are
    ''' merged into per-factor averages, and red and green lines mark the limits.
    ''' </summary>
    Private Sub DisplayResultFactor()
        Dim dtF As New DataTable
        Dim dA() As DataRow

        With dtF.Columns
            .Add(New DataColumn("FactorID", System.Type.GetType("System.Int32")))
            .Add(New DataColumn("FactorName", System.Type.GetType("System.String")))
            .Add(New DataColumn("Result", System.Type.GetType("System.Double")))
        End With

        Dim iReviewerID As Long = -1
        Dim iElemnetID As Long = -1

        ' Same guard as the competency chart: nothing is drawn before the combo has finished
        ' binding.
        If cboReviewer2.Text = "System.Data.DataRowView" Then Exit Sub 'list not bound yet
        If cboReviewer2.Text.Trim = "" Then
            iReviewerID = -1
        Else
            If cboReviewer2.SelectedValue Is Nothing OrElse cboReviewer2.SelectedValue.ToString = "System.Data.DataRowView" Then Exit Sub 'list not bound yet
            iReviewerID = CLng(cboReviewer2.SelectedValue)
        End If

        ' A bound competency selection is required. Without one the chart keeps its previous
        ' content.
        If cboCompetency.SelectedValue Is Nothing Then Exit Sub


        If cboCompetency.SelectedValue.ToString.Trim = "System.Data.DataRowView" _
           Or cboCompetency.Text.Trim = "" Then Exit Sub

        iElemnetID = CLng(cboCompetency.SelectedValue)
        If iReviewerID < 0 Then
            dA = dtFactor.Select("elementID = " & iElemnetID, "FactorID")
        Else

            ' As with the competency chart, the combo index is used as a row index into
            ' dtSumReview to pick the review ID.
            dA = dtFactor.Select("ReviewerID = " & iReviewerID & " and elementID = " & iElemnetID & " and ReviewID = " & dtSumReview.Rows(cboReviewer2.SelectedIndex)("ReviewID"), "FactorID")
        End If


        dtF.Rows.Clear()

        If dA.Length = 0 Then
            Chart2.DataSource = Nothing
            Chart2.ChartAreas("Default").Visible = False
            Exit Sub
        End If

        Dim iFactorID As Integer = -1
        Dim dr As DataRow = dtF.NewRow
        dr("FactorID") = dA(0)("FactorID")
        dr("FactorName") = dA(0)("FactorName")
        dr("Result") = dA(0)("Result")
        Dim iCountFactor As Integer = 1
        ' Consecutive rows with the same factor are summed and averaged. The Result column is
        ' Double, so the stored average keeps its fraction. Example: 3 and 4 averaged give 3.5.
        For iCount As Integer = 1 To dA.Length - 1
            If dA(iCount)("FactorID") <> dr("FactorID") Then
                'create new row
                dr("Result") = Math.Round((dr("Result") / iCountFactor), 4, MidpointRounding.AwayFromZero)
                dtF.Rows.Add(dr)
                dr = dtF.NewRow
                dr("FactorID") = dA(iCount)("FactorID")
                dr("FactorName") = dA(iCount)("FactorName")
                dr("Result") = dA(iCount)("Result")
                iCountFactor = 1
            Else
                dr("Result") += dA(iCount)("Result")
                iCountFactor += 1
            End If
        Next

        dr("Result") = Math.Round((dr("Result") / iCountFactor), 4, MidpointRounding.AwayFromZero)
        dtF.Rows.Add(dr)
        ' dtF: GroupBy FactorDescription ( sum every factor result in every group and calculate average) 
        ' ------------------------------------------------------------------------


        '-----Plot result factor graph--------------------------------------
        With Chart2
            ' Unlike the competency chart, all series are rebuilt on each call, so SeriesMax is
            ' recreated with the current limits.
            .Series.Clear()
            .ChartAreas("Default").Visible = True
            .Series.Add("Series1")
            .Series.Add("SeriesMax")

            .Series(1).Points.AddY(oForm.GetRatingNumeric(oForm.NumberOfRatingLevels))
            .Series(1).Points.AddY(oForm.LimitHigh)
            .Series(1).Points.AddY(oForm.LimitLow)
            .Series(1).Enabled = False

            .Series(0)("DrawingStyle") = "Emboss"
            .Series(0).ShowInLegend = False
            .Series(0).Points.Clear()

            .ChartAreas(0).AxisY.Maximum = oForm.GetRatingNumeric(oForm.NumberOfRatingLevels)

            For i As Integer = 0 To dtF.Rows.Count - 1
                With .Series(0)
                    .Points.AddY(dtF.Rows(i)("Result"))
                    With .Points(i)
                        .Color = ArrColor(i)
                        .Label = dtF.Rows(i)("Result")
                        .LegendText = dtF.Rows(i)("FactorName")
                        .AxisLabel = dtF.Rows(i)("FactorName")

                        ' Rows for elements without factors have blank names, so a single space is
                        ' used for both the axis label and the point label.
                        If dtF.Rows(i)("FactorName").ToString.Trim = "" Then
                            .AxisLabel = " "
                            .Label = " "
                        End If
                    End With
                End With

            Next

            Dim oSl As New Dundas.Charting.WinControl.StripLine
            oSl.BorderColor = Drawing.Color.Red
            oSl.Interval = 0
            Dim oDp As New Dundas.Charting.WinControl.DataPoint
            oDp = .Series(1).Points.FindValue(oForm.LimitLow)
            oSl.IntervalOffset = oDp.YValues(0)
            .ChartAreas(0).AxisY.StripLines.Add(oSl)

            oDp = .Series(1).Points.FindValue(oForm.LimitHigh)
            Dim oSl2 As New Dundas.Charting.WinControl.StripLine
            oSl2.IntervalOffset = oDp.YValues(0)
            oSl2.BorderColor = Drawing.Color.Green
            .ChartAreas(0).AxisY.StripLines.Add(oSl2)


            Dim oLegItem As New Dundas.Charting.WinControl.LegendItem
            With oLegItem
                .Style = Dundas.Charting.WinControl.LegendImageStyle.Line
                .Color = Drawing.Color.Red
                .Name = "Low"
            End With

            Dim oLegItem2 As New Dundas.Charting.WinControl.LegendItem
            With oLegItem2
                .Style = Dundas.Charting.WinControl.LegendImageStyle.Line
                .Color = Drawing.Color.Green
                .Name = "High"
            End With

            .Legends(0).CustomItems.Clear()
            .Legends(0).CustomItems.Add(oLegItem)
            .Legends(0).CustomItems.Add(oLegItem2)

            'plotting medium line  ----------
            Dim oSl3 As New Dundas.Charting.WinControl.StripLine
            oSl3.IntervalOffset = 3
            oSl3.BorderColor = Drawing.Color.Yellow
            .ChartAreas(0).AxisY.StripLines.Add(oSl3)


        End With
    End Sub
    Private Sub cboReviewer2_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReviewer2.SelectedValueChanged
        DisplayResultFactor()
    End Sub

    Private Sub cboReviewer2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReviewer2.TextChanged
        DisplayResultFactor()
    End Sub

    Private Sub cboCompetency_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCompetency.SelectedValueChanged
        DisplayResultFactor()
    End Sub

    ''' <summary>
    ''' Uses the default mode "ALL" with automatic tab choice.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' strType is "ALL", "SUM" or "GRAPH", and it sets which tabs and buttons Load keeps.
    ''' </summary>
    Public Sub New(ByVal strType As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        sType = strType

    End Sub
    ''' <summary>
    ''' showTab is the index of the tab to open, counted after Load has removed pages.
    ''' </summary>
    Public Sub New(ByVal strType As String, ByVal showTab As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        sType = strType
        iShowTab = showTab
    End Sub

    Private Sub Chart1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseDown
        Dim result As Dundas.Charting.WinControl.HitTestResult = Chart1.HitTest(e.X, e.Y)
        Me.Cursor = Cursors.Default

        If result.ChartElementType <> Dundas.Charting.WinControl.ChartElementType.DataPoint Then
            Exit Sub
        End If

        Dim drs() As DataRow

        ' Clicking a competency bar opens the Factors tab for the same reviewer and the clicked
        ' competency.
        If result.Series.Name = Chart1.Series(0).Name Then
            cboReviewer2.SelectedIndex = cboReviewer1.SelectedIndex
            ' The point index is the row of the drawn competency table shown in DataGridView1.
            ' When nothing matches, the element of the first competency row is used.
            drs = dtCompetency.Select("ElementID = " & CType(DataGridView1.DataSource, DataTable).Rows(result.PointIndex)("ElementID"))
            If drs.Length = 0 Then
                cboCompetency.SelectedValue = dtCompetency.Rows(0)("ElementID")
            Else
                cboCompetency.SelectedValue = drs(0)("ElementID")
            End If
            Chart1_MouseMove(sender, e)
            Me.Cursor = Cursors.Default
            ' Index 2 is the Factors tab in ALL and GRAPH modes, once the Data tab is gone.
            ShowTab(TabControl1, 2)
            Me.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Same highlight behaviour as on the summary chart, without a tooltip.
    ''' </summary>
    Private Sub Chart1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseMove
        Dim result As Dundas.Charting.WinControl.HitTestResult = Chart1.HitTest(e.X, e.Y)

        For Each dp As Dundas.Charting.WinControl.DataPoint In Chart1.Series(0).Points
            dp.BackGradientEndColor = Drawing.Color.Black
            dp.BackHatchStyle = Dundas.Charting.WinControl.ChartHatchStyle.None
            dp.BorderWidth = 1
        Next

        If result.ChartElementType = Dundas.Charting.WinControl.ChartElementType.DataPoint Then
            If result.Series.Name = Chart1.Series(0).Name Then
                Me.Cursor = Cursors.Hand
                Dim dp As Dundas.Charting.WinControl.DataPoint = Chart1.Series(0).Points(result.PointIndex)
                dp.BackGradientEndColor = Drawing.Color.White
                dp.BackHatchStyle = Dundas.Charting.WinControl.ChartHatchStyle.Percent25
                dp.BorderWidth = 2
            Else
                Me.Cursor = Cursors.Default
            End If
        Else
            Me.Cursor = Cursors.Default
        End If
        Chart1.Invalidate()
    End Sub

    Private Sub TabPage3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabPage3.MouseMove
        ' Clears the hand cursor left over from hovering a chart bar.
        Me.Cursor = Cursors.Default
    End Sub

    Private Function isAllowedToPrint() As Boolean
        ' The demo version shows its evaluation message and refuses every print and export.
        If ActivationInst.MyProdInfo.IsDemoVersion Then
            '---don't print in demo version---
            Dim fEvalMsg As New frmEvalMsgBox
            fEvalMsg.ShowDialog()
            fEvalMsg = Nothing
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub PrintResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintResult.Click
        If Not isAllowedToPrint() Then Exit Sub
        ' Print preview of the spreadsheet shown on the XLS tab.
        wbv.PrintPreview()
    End Sub

    Private Sub ExportResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportResult.Click
        If Not isAllowedToPrint() Then Exit Sub

        Dim oSaveDlg As New SaveFileDialog
        With oSaveDlg
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .Filter = "XLS Files (*.XLS)|*.XLS|All Files (*.*)|*.*"
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = "XLS"
            .FilterIndex = 0
            .Title = "Export Performance Review"

            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                Try
                    Dim sFileName As String = .FileName
                    ' Saves the workbook in Excel 97-2003 format while holding the view's lock.
                    ' The Finally block releases the lock whether or not the save succeeds.
                    wbv.GetLock()
                    wbv.ActiveWorkbook.SaveAs(sFileName, SpreadsheetGear.FileFormat.Excel8)
                Catch ex As Exception
                    MsgBox("Fail to export." & vbCrLf & ex.Message, pMsgInfo, MsgBoxTitle)
                Finally
                    wbv.ReleaseLock()
                End Try

            End If


        End With


    End Sub

    ''' <summary>
    ''' Saves the chart on the selected tab to a temporary JPEG and inserts it into a new text
    ''' document. Employee details, plus the reviewer and competency choices for the Competency and
    ''' Factors tabs, are added below it. The document is then previewed for printing or saved as
    ''' RTF.
    ''' </summary>
    Private Sub PrintExportGraph(ByVal sMode As String)
        If Not isAllowedToPrint() Then Exit Sub

        _tern = New SubSystems.TE.Tern

        ' The temporary image always uses the same name and is deleted before and after use.
        Dim sFilename As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\PR-RESULT.JPG"

        Try
            If File.Exists(sFilename) Then File.Delete(sFilename)

            ' Only the three chart tabs write an image.
            Dim StrTabPageName As String = TabControl1.SelectedTab.Name

            If StrTabPageName = "TabPage1" Then
                ChartSum.SaveAsImage(sFilename, Dundas.Charting.WinControl.ChartImageFormat.Jpeg)
            ElseIf StrTabPageName = "TabPage2" Then
                Chart1.SaveAsImage(sFilename, Dundas.Charting.WinControl.ChartImageFormat.Jpeg)
            ElseIf StrTabPageName = "TabPage3" Then
                Chart2.SaveAsImage(sFilename, Dundas.Charting.WinControl.ChartImageFormat.Jpeg)
            End If

            _tern.TerInsertPictureFile(sFilename, True, 2, True)

            _tern.TerAppendText(vbCrLf & vbCrLf, -1, -1, True)
            _tern.TerAppendText("Name : " & lblName.Text, -1, -1, True)
            _tern.TerAppendText("Job Title : " & lblJobTitle.Text, -1, -1, True)
            _tern.TerAppendText("Period : " & lblPeriod.Text, -1, -1, True)

            If TabControl1.SelectedTab.Name = "TabPage2" Then
                _tern.TerAppendText("Reviewer : " & cboReviewer1.Text, -1, -1, True)
            ElseIf TabControl1.SelectedTab.Name = "TabPage3" Then
                _tern.TerAppendText("Reviewer : " & cboReviewer2.Text, -1, -1, True)
                _tern.TerAppendText("Competency : " & cboCompetency.Text, -1, -1, True)
            End If

            If File.Exists(sFilename) Then File.Delete(sFilename)

            ' "PRINT" is matched after trimming and ignoring case. Any other mode exports.
            If sMode.Trim.ToUpper = "PRINT" Then
                _tern.TerPrintPreviewDlg()
            Else
                Dim oSaveDlg As New SaveFileDialog
                With oSaveDlg
                    .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    .Filter = "RTF Files (*.RTF)|*.RTF|All Files (*.*)|*.*"
                    .AddExtension = True
                    .CheckPathExists = True
                    .DefaultExt = "RTF"
                    .FilterIndex = 0
                    .Title = "Export Performance Review"

                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        Try
                            _tern.SaveTerFile(.FileName)

                        Catch ex As Exception
                            MsgBox("Fail to export." & vbCrLf & ex.Message, pMsgInfo, MsgBoxTitle)
                        End Try

                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        ' The text control is dropped after each print or export, so every call starts from an
        ' empty document.
        _tern = Nothing
    End Sub

    Private Sub PrintGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintGraph.Click
        PrintExportGraph("PRINT")
    End Sub

    Private Sub ExportGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportGraph.Click
        PrintExportGraph("EXPORT")
    End Sub
End Class
