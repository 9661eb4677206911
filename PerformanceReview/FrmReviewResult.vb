Imports CompPerformanceReview.Configuration
Imports SpreadsheetGear
Imports System.Drawing.Drawing2D
Imports SpreadsheetGear.Charts

''' <summary>
''' Loads a group review and its sibling reviews from the database, turns their ratings into
''' in-memory tables, and paints them into the form's workbook view as a colour-coded score grid.
''' DisplayReport runs on Load: it resolves the template form, builds dtEl (form elements),
''' dtCompetency (one row per rating) and dtSum (one row per element with a column per reviewer plus
''' an average), then hands the reviewer list to one of two layouts chosen by iMode.
''' DisplaySummaryCompetency draws the per-element summary with an optional chart, while
''' DisplayResultFactor fills dtFactor and breaks each element down by factor. Peer names are
''' replaced with numbered labels in every result that is drawn, and SetColor maps every score to a
''' cell colour using the template's limits. The public fields must be set before the form is shown,
''' because Load reads them.
''' </summary>
Public Class FrmReviewResult
    ''' <summary>
    ''' Review whose group is reported; the caller sets it before the form loads.
    ''' </summary>
    Public ReviewID As Int64
    Public Seq As Int64
    ''' <summary>
    ''' Read only by the summary layout, where it adds a column chart below the grid.
    ''' </summary>
    Public isDisplayChart As Boolean = False
    ''' <summary>
    ''' Selects the layout: 1 draws the competency summary and 2 the factor breakdown; any other
    ''' value builds the tables but draws nothing.
    ''' </summary>
    Public iMode As Integer = 1
    ''' <summary>
    ''' ElementID that limits the factor breakdown to one competency; -1 means every form element.
    ''' </summary>
    Public selectedCompetency As Integer = -1
    ''' <summary>
    ''' Form elements in template order, filled by DisplayReport and reused by DisplayResultFactor
    ''' to pick which competencies to draw.
    ''' </summary>
    Dim dtEl As New DataTable
    ''' <summary>
    ''' One row per reviewer and rated element; this is the lookup source for dtSum.
    ''' </summary>
    Dim dtCompetency As New DataTable
    ''' <summary>
    ''' Columns are ElementID, Competency, one REVIEWER-n column per reviewer row, then Average, so
    ''' reviewer columns sit at indexes 2 to Count-2 and column 2+j belongs to row j of the reviewer
    ''' list.
    ''' </summary>
    Dim dtSum As New DataTable
    ''' <summary>
    ''' Factor-level ratings, built only by DisplayResultFactor.
    ''' </summary>
    Dim dtFactor As New DataTable
    ''' <summary>
    ''' Copied from configuration; when true, zero or missing scores are left out of averages.
    ''' </summary>
    Dim isIgnoreZero As Boolean

    ''' <summary>
    ''' Set when the reviewed employee is the logged-in user; every other peer is then shown
    ''' anonymously, whatever the global setting.
    ''' </summary>
    Dim isForCurrentUser As Boolean = False

    Private Sub FrmReviewResult_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call DisplayReport()
    End Sub
    Public Sub DisplayReport()
        Dim iFormID As Integer
        Dim sSQL As String
        Dim dr As DataRow
        Dim i As Integer
        Dim j As Integer
        Dim dt, dtSub As DataTable
        Dim iGroupReviewID As Integer
        Dim dc As DataColumn
        Dim sCol As String
        Dim Average As Double
        Dim countValue As Integer
        Dim iValue As Double
        Dim drSel As DataRow()

        ' Resolves the review's template form, which supplies FormElements, the colour limits and
        ' ErrMessage used throughout the form.
        iFormID = GlobalVariable.oDoc.DataBase.ExecuteScalar("select top 1 ReviewFormID from ReviewInfo where reviewID = " & ReviewID)

        j = 0

        ' A failed template load stops the report, and the exception carries the loader's message.
        If Not GlobalVariable.oForm.GetForm(iFormID) Then
            Throw New Exception("Fail to load template form for this review." & vbNewLine & GlobalVariable.oForm.ErrMessage)
        End If

        GlobalVariable.oConfig.GetConfiguration()
        Me.isIgnoreZero = GlobalVariable.oConfig.Configuration.isIgnoreZero

        sSQL = ""
        ' The seq 0 row is the review's base row; its GroupReviewID ties together all the reviews
        ' drawn side by side, and Rows(0) requires that row to exist.
        dt = GlobalVariable.oDoc.DataBase.GetDataTable("Select * from ReviewInfo where ReviewID = " & ReviewID & " and seq = 0")
        iGroupReviewID = dt.Rows(0).Item("GroupReviewID")

        If dt.Rows(0).Item("EmployeeTreeID") = GlobalVariable.oUser.empTreeID Then
            isForCurrentUser = True
        End If

        ' dt becomes the reviewer list: one row per review and seq in the group, ordered by
        ' ReviewID then seq. That order fixes the reviewer column order in dtSum and in both
        ' layouts.
        dt = GlobalVariable.oDoc.DataBase.GetDataTable("select reviewerID, reviewerName, category, ReviewID, seq  from reviewInfo where (GroupReviewID = " & iGroupReviewID & ")" & " order by ReviewID, seq")

        Dim I_Av_Peer As Integer = 0
        ' Peers (category 1) other than the current user are relabelled PEER - 1, PEER - 2 and so
        ' on in list order when peer names are hidden or the review is about the current user.
        ' Only the in-memory rows change, and these are the names the headers show.
        For Each dr In dt.Rows
            If dr.Item("Category") = AppraisalCategory.Peer Then
                If (Not GlobalVariable.isShowPeerName And dr.Item("ReviewerID") <> GlobalVariable.oUser.empTreeID) Or (Me.isForCurrentUser And dr.Item("ReviewerID") <> GlobalVariable.oUser.empTreeID) Then
                    I_Av_Peer += 1
                    dr.Item("ReviewerName") = "PEER - " & I_Av_Peer
                End If
            End If
        Next

        ' dtEl mirrors FormElements, so element rows keep the template's order.
        Dim dc1 As DataColumnCollection = dtEl.Columns
        dc1.Add(New DataColumn("ElementID", Type.GetType("System.Int32")))
        dc1.Add(New DataColumn("Competency", Type.GetType("System.String")))
        dc1 = Nothing

        For Each drEl As DataRow In GlobalVariable.oForm.FormElements.Rows
            dr = dtEl.NewRow
            dr.Item("ElementID") = drEl.Item("ElementID")
            dr.Item("Competency") = drEl.Item("ElementName")
            dtEl.Rows.Add(dr)
        Next

        dc1 = dtCompetency.Columns
        dc1.Add(New DataColumn("ReviewerID", Type.GetType("System.Int32")))
        dc1.Add(New DataColumn("ReviewerName", Type.GetType("System.String")))
        dc1.Add(New DataColumn("ElementID", Type.GetType("System.Int32")))
        dc1.Add(New DataColumn("Competency", Type.GetType("System.String")))
        dc1.Add(New DataColumn("Result", Type.GetType("System.Double")))
        dc1.Add(New DataColumn("SeqScr", Type.GetType("System.Int32")))
        dc1.Add(New DataColumn("ReviewID", Type.GetType("System.Int32")))
        dc1.Add(New DataColumn("Seq", Type.GetType("System.Int32")))
        dc1 = Nothing

        dtSub = Nothing
        ' A left join, so every review in the group gives at least one row even without element
        ' ratings.
        sSQL = "select a.ReviewerID, a.ReviewerName, a.category, b.* from ReviewInfo a left join ReviewRatings_Elements b on b.ReviewID = a.ReviewID and b.Seq = a.Seq " & _
            " where a.GroupReviewID = " & iGroupReviewID
        dtSub = GlobalVariable.oDoc.DataBase.GetDataTable(sSQL)

        Dim Av_Count As Integer = 0
        For Each dr1 As DataRow In dtSub.Rows

            dr = dtCompetency.NewRow
            dr.Item("ReviewID") = dr1("ReviewID")
            dr.Item("Seq") = dr1("Seq")
            dr.Item("ReviewerID") = dr1.Item("ReviewerID")

            ' Peer relabelling here uses its own counter, restarted for this query, so labels
            ' follow this query's row order.
            If dr1.Item("Category") = AppraisalCategory.Peer Then
                If (Not GlobalVariable.isShowPeerName And dr1.Item("ReviewerID") <> GlobalVariable.oUser.empTreeID) Or (Me.isForCurrentUser And dr1.Item("ReviewerID") <> GlobalVariable.oUser.empTreeID) Then
                    Av_Count += 1
                    dr.Item("ReviewerName") = "PEER - " & Av_Count
                Else
                    dr.Item("ReviewerName") = dr1.Item("ReviewerName")
                End If
            Else
                dr.Item("ReviewerName") = dr1.Item("ReviewerName")
            End If

            If IsDBNull(dr1.Item("elementID")) Then Continue For
            dr.Item("elementID") = dr1.Item("elementID")
            dr.Item("Result") = dr1.Item("Result")
            ' sSQL is reused to carry the element name from the lookup into the Competency column;
            ' a failed lookup stores an error marker instead.
            If Not GlobalVariable.oConfig.GetElementName(dr1("elementID"), "STD", 2, sSQL) Then
                sSQL = " ** ERROR ** "
            End If
            dr.Item("competency") = sSQL
            Dim sckeSeq As Integer = -1
            ' SeqScr records the element's position in the template, or -1 when the template has
            ' no such element.
            For c As Integer = 0 To GlobalVariable.oForm.FormElements.Rows.Count - 1
                If GlobalVariable.oForm.FormElements.Rows(c).Item("elementID") = dr1.Item("elementID") Then
                    sckeSeq = c
                    Exit For
                End If
            Next
            dr.Item("SeqScr") = sckeSeq
            dtCompetency.Rows.Add(dr)
        Next

        Dim dcl As DataColumnCollection = dtSum.Columns
        dcl.Add(New DataColumn("ElementID", Type.GetType("System.Int32")))
        dcl.Add(New DataColumn("Competency", Type.GetType("System.String")))
        dcl = Nothing
        ' One Double column per reviewer row, defaulting to 0 so a reviewer with no rating for an
        ' element shows 0.
        For i = 0 To dt.Rows.Count - 1
            sCol = "REVIEWER-" & i.ToString
            dc = New DataColumn(sCol, Type.GetType("System.Double"))
            dc.DefaultValue = 0
            dtSum.Columns.Add(dc)
        Next i
        dtSum.Columns.Add("Average", Type.GetType("System.Double"))
        ' Each template element gets one dtSum row with every reviewer's score and the
        ' cross-reviewer average.
        For i = 0 To dtEl.Rows.Count - 1
            dr = dtSum.NewRow
            dr.Item("ElementID") = dtEl.Rows.Item(i).Item("elementID")
            dr.Item("Competency") = dtEl.Rows.Item(i).Item("Competency")
            dr.Item("Average") = 0
            Average = 0.0
            countValue = 0

            For j = 0 To dt.Rows.Count - 1
                ' The match uses reviewer, element, ReviewID and Seq, so one reviewer appearing in
                ' two reviews keeps separate columns.
                sSQL = "ReviewerID=" & dt.Rows(j).Item("reviewerID") & " and elementID=" & dtEl.Rows(i).Item("elementID") & " and ReviewID = " & dt.Rows(j).Item("ReviewID") & " and Seq = " & dt.Rows(j).Item("Seq")
                drSel = dtCompetency.Select(sSQL)
                If drSel.Length > 0 Then
                    ' Column 2+j is the REVIEWER-j column for reviewer row j.
                    dr.Item(2 + j) = drSel(0).Item("Result")
                    Average += drSel(0).Item("Result")
                    countValue += 1

                    ' A rated zero is taken back out of the count only when zeros are ignored and
                    ' the template loader reported no error.
                    If GlobalVariable.oForm.ErrMessage.Trim = "" Then
                        If drSel(0).Item("Result") = 0 Then
                            If Me.isIgnoreZero = True Then
                                countValue -= 1
                            End If
                        End If
                    End If
                Else
                    ' A missing rating counts as a zero in the denominator unless zeros are
                    ' ignored.
                    If Me.isIgnoreZero = False Then
                        countValue += 1
                    End If

                End If
            Next j

            ' Example with three reviewers scoring 4, 0 and nothing: with zeros ignored, Average 4
            ' over a count of 1 gives 4; otherwise the count is 3 and the result is 1.33. When
            ' nothing is counted and Average is 0, 0/0 gives NaN, which is stored as 0.
            iValue = Math.Round(Average / countValue, 2)
            dr.Item("Average") = IIf(Double.IsNaN(iValue), 0, iValue)
            dtSum.Rows.Add(dr)
        Next i

        ' dt, carrying the relabelled names, is passed on so the layouts label columns in the same
        ' order as dtSum.
        If Me.iMode = 1 Then
            Call DisplaySummaryCompetency(dt)
        ElseIf Me.iMode = 2 Then
            Call DisplayResultFactor(iGroupReviewID, dt)
        End If

    End Sub
    ''' <summary>
    ''' Maps a score to a cell colour: exactly 0 is white, up to LimitLow red, up to LimitHigh
    ''' yellow, above that green. With limits 2 and 3.5, for example, 1.8 is red, 3 yellow and 4
    ''' green.
    ''' </summary>
    Private Function SetColor(ByVal ival As Double) As System.Drawing.Color
        If ival = 0 Then
            Return Color.White
        ElseIf ival <= GlobalVariable.oForm.LimitLow Then
            Return Color.Red
        ElseIf ival <= GlobalVariable.oForm.LimitHigh Then
            Return Color.Yellow
        Else
            Return Color.Green
        End If

    End Function
    ''' <summary>
    ''' Draws the factor breakdown on the first sheet: each competency gets a bold heading row with
    ''' the per-reviewer scores and average from dtSum, then one row per factor with each reviewer's
    ''' factor rating and a factor average. Relies on dtEl, dtSum and the reviewer list built by
    ''' DisplayReport.
    ''' </summary>
    Private Sub DisplayResultFactor(ByVal iGroupID As Integer, ByVal dt As DataTable)
        Dim sSQL As String = ""
        Dim dtSub As DataTable
        Dim Tools As DataTable
        Dim iCalc As Integer
        Dim iReviewer As Integer
        Dim rw As SpreadsheetGear.IWorksheet
        Dim drEl, dri As DataRow
        Dim iCellStartColomn As Integer
        Dim iCellStartRow As Integer
        Dim sComp As String
        Dim i As Integer
        Dim iRowCompStart As Integer
        Dim drs As DataRow()
        Dim iColumnc As Integer
        Dim sc As String
        Dim sObj() As String
        Dim dr As DataRow
        Dim dv As DataView
        Dim iFact As Integer
        Dim iResult As Integer
        Dim ec(), ecr As DataRow
        Tools = New DataTable
        iReviewer = 0
        With dtFactor.Columns
            .Add(New DataColumn("ReviewID", Type.GetType("System.Int32")))
            .Add(New DataColumn("Seq", Type.GetType("System.Int32")))
            .Add(New DataColumn("ReviewerID", Type.GetType("System.Int32")))
            .Add(New DataColumn("ReviewerName", Type.GetType("System.String")))
            .Add(New DataColumn("ElementID", Type.GetType("System.Int32")))
            .Add(New DataColumn("Competency", Type.GetType("System.String")))
            .Add(New DataColumn("FactorID", Type.GetType("System.Int32")))
            .Add(New DataColumn("FactorName", Type.GetType("System.String")))
            .Add(New DataColumn("Result", Type.GetType("System.Int32")))
        End With

        ' ec holds the competencies to draw, either every element or only the selected one.
        If selectedCompetency = -1 Then
            ec = dtEl.Select
        Else
            ec = dtEl.Select("elementID = " & selectedCompetency)
        End If

        iCalc = -1

        ' For each chosen element, fetch every reviewer's factor ratings, ordered by factor so
        ' rows for the same factor are adjacent.
        For Each ecr In ec
            sSQL = "select a.ReviewerID, a.ReviewerName, a.category, b.elementID as elementID, c.* from (ReviewInfo a left join ReviewRatings_Elements b on b.ReviewID = a.ReviewID and b.Seq = a.Seq)" & _
                " left join ReviewRatings_eleFact c on  c.reviewID = b.reviewID and c.seq = b.seq and c.elementID=b.elementID " & _
                " where a.GroupReviewID = " & iGroupID & " and b.elementID = " & ecr.Item("elementID") & _
                " order by b.elementID, c.factorID"

            ' The name caches are reset per element; iFact and sc reuse the last factor name while
            ' consecutive rows share a FactorID.
            iFact = -1
            sComp = ""
            sc = ""
            iResult = 0
            dtSub = Nothing
            dtSub = GlobalVariable.oDoc.DataBase.GetDataTable(sSQL)
            Dim I_Av_peer As Integer = 0
            For Each drEl In dtSub.Rows
                dri = dtFactor.NewRow
                dri.Item("ReviewID") = drEl.Item("ReviewID")
                dri.Item("Seq") = drEl.Item("Seq")
                dri.Item("ReviewerID") = drEl.Item("ReviewerID")
                If drEl.Item("Category") = AppraisalCategory.Peer Then
                    If (Not GlobalVariable.isShowPeerName And drEl.Item("ReviewerID") <> GlobalVariable.oUser.empTreeID) Or (Me.isForCurrentUser And drEl.Item("ReviewerID") <> GlobalVariable.oUser.empTreeID) Then
                        I_Av_peer += 1
                        dri.Item("ReviewerName") = "PEER - " & I_Av_peer
                    Else
                        dri.Item("ReviewerName") = drEl.Item("ReviewerName")
                    End If
                Else
                    dri.Item("ReviewerName") = drEl.Item("ReviewerName")
                End If

                ' iCalc caches the element name lookup across rows of the same element.
                If drEl.Item("elementID") <> iCalc Then
                    iCalc = drEl.Item("elementID")
                    If Not GlobalVariable.oConfig.GetElementName(drEl.Item("elementID"), "STD", 2, sComp) Then
                        sComp = " ** ERROR ** "
                    End If
                End If
                dri.Item("elementID") = iCalc
                dri.Item("competency") = sComp
                ' An element rated without factors yields a null FactorID from the left join; it
                ' is stored with FactorID -1, an empty name and result 0, and is dropped later
                ' when factor rows are listed.
                If IsDBNull(drEl.Item("FactorID")) Then
                    iFact = -1
                    sc = ""
                    iResult = 0
                Else
                    If drEl.Item("factorID") <> iFact Then
                        iFact = drEl.Item("factorID")
                        If Not GlobalVariable.oConfig.GetFactorName(drEl.Item("elementID"), "STD", 2, drEl.Item("factorID"), sc) Then
                            sc = " *** ERROR ***"
                        End If
                    End If
                    iResult = drEl.Item("Result")
                End If
                dri.Item("FactorID") = iFact
                dri.Item("FactorName") = sc
                dri.Item("Result") = iResult

                ' Rows are kept only for the selected competency, or for all when none is
                ' selected.
                If Me.selectedCompetency = -1 Or _
                dri.Item("elementID") = Me.selectedCompetency Then
                    dtFactor.Rows.Add(dri)
                End If
            Next
        Next
        iCellStartRow = 1
        iCellStartColomn = 1
        iColumnc = iCellStartColomn

        ' All worksheet writes happen between GetLock and ReleaseLock on the view.
        Me.wbv.GetLock()
        rw = wbv.ActiveWorkbook.Sheets(0)
        ' Sheet layout: narrow margin columns 0 and 1, factor names in column 2 (C), Average in
        ' column 4, and reviewers from column 6 on every second column with a narrow spacer
        ' between.
        rw.Cells(0, 0).ColumnWidth = 1
        rw.Cells(0, 1).ColumnWidth = 4
        rw.Cells(0, 2).ColumnWidth = 40
        rw.Cells(0, 3).ColumnWidth = 3
        rw.Cells(iCellStartRow, 4).Value = "Average"
        rw.Cells(iCellStartRow, 4).Font.Size = 9
        rw.Cells(iCellStartRow, 5).ColumnWidth = 3
        rw.Cells(iCellStartRow, 5).Columns.AutoFit()
        iColumnc = iCellStartColomn + 5
        ' The bound matches dtSum's reviewer columns, so header i names reviewer row i-2. With
        ' three reviewers dtSum has six columns and the headers land in columns 6, 8 and 10.
        For i = 2 To Me.dtSum.Columns.Count - 2
            rw.Cells(iCellStartRow, iColumnc).Value = dt.Rows(i - 2).Item("ReviewerName")
            rw.Cells(iCellStartRow, iColumnc).Font.Size = 9
            rw.Cells(iCellStartRow, iColumnc + 1).ColumnWidth = 3
            rw.Cells(iCellStartRow, iColumnc, iCellStartRow, iColumnc).Columns.AutoFit()
            iColumnc += 2
        Next

        iCalc = -1
        iRowCompStart = iCellStartRow + 1

        Dim z As Integer = -1

        ' Each competency takes a heading row, a blank row, one row per factor, then a blank row;
        ' the first heading lands on row 3 and its factors start on row 5.
        For Each ecr1 As DataRow In ec
            z += 1
            iRowCompStart += 1
            rw.Cells(iRowCompStart, 1).Value = ecr1.Item("Competency")
            rw.Cells(iRowCompStart, 1).Font.Bold = True
            rw.Cells(iRowCompStart, 1).Font.Size = 9
            ' The heading scores come from dtSum, so they match the competency summary.
            drs = Me.dtSum.Select("elementID = " & ecr1.Item("elementID"))
            If drs.Length > 0 Then
                ' population of average figures
                rw.Cells(iRowCompStart, 4).Value = drs(0).Item("Average")
                rw.Cells(iRowCompStart, 4).Font.Size = 9
                rw.Cells(iRowCompStart, 4).Font.Bold = True
                rw.Cells(iRowCompStart, 4).HorizontalAlignment = SpreadsheetGear.HAlign.Center
                rw.Cells(iRowCompStart, 4).Interior.Color = SetColor(drs(0).Item("Average"))
                rw.Cells(iRowCompStart, 4).Borders.LineStyle = LineStyle.Continuous
            End If

            ' population of individual competency reviewer's average
            iColumnc = iCellStartColomn + 5
            ' Column i of the dtSum row is reviewer i-2's element score, written under that
            ' reviewer's header.
            For i = 2 To Me.dtSum.Columns.Count - 2
                rw.Cells(iRowCompStart, iColumnc).Value = drs(0).Item(i)
                rw.Cells(iRowCompStart, iColumnc).Font.Size = 9
                rw.Cells(iRowCompStart, iColumnc).Font.Bold = True
                rw.Cells(iRowCompStart, iColumnc).HorizontalAlignment = SpreadsheetGear.HAlign.Center
                rw.Cells(iRowCompStart, iColumnc).Interior.Color = SetColor(drs(0).Item(i))
                rw.Cells(iRowCompStart, iColumnc).Borders.LineStyle = LineStyle.Continuous
                iColumnc += 2
            Next

            iRowCompStart += 2
            ' DefaultView is shared, so its filter is reset for each competency before copying.
            dv = Me.dtFactor.DefaultView
            dv.RowStateFilter = DataViewRowState.CurrentRows
            dv.RowFilter = "elementID = " & ecr1.Item("elementID")
            ReDim sObj(1)
            sObj(0) = "FactorID"
            sObj(1) = "FactorName"
            Dim sn() As String = sObj
            ' Distinct FactorID and FactorName pairs for this element become the factor rows.
            Tools = dv.ToTable(True, sn)

            ' Rows with an empty name are the placeholders for ratings without factors and get no
            ' row.
            drs = Tools.Select("FactorName=''")
            If drs.Length > 0 Then
                For Each drr1 As DataRow In drs
                    Tools.Rows.Remove(drr1)
                Next
            End If

            For Each dr In Tools.Rows
                rw.Cells(iRowCompStart, 2).Value = dr.Item("FactorName")
                rw.Cells(iRowCompStart, 2).Borders.LineStyle = LineStyle.Continuous
                rw.Cells("C:C").Columns.AutoFit()
                iColumnc = iCellStartColomn + 5
                Dim l As Integer = 0
                Dim gg_a, iValue As Double
                gg_a = 0
                iValue = 0

                ' Reviewers are walked in the same order as the headers.
                For i = 0 To dt.Rows.Count - 1
                    iValue = 0
                    ' The lookup matches reviewer, element, factor, review and seq; with no match
                    ' the value stays 0.
                    drs = Me.dtFactor.Select("ReviewerID = " & dt.Rows.Item(i).Item("ReviewerID") & " and elementID = " & ecr1.Item("elementID") & " and FactorID = " & dr.Item("FactorID") & " and reviewID = " & dt.Rows(i).Item("ReviewID") & " and seq = " & dt.Rows(i).Item("Seq"))
                    If drs.Length > 0 Then
                        iValue = drs(0).Item("Result")
                    End If

                    ' Positive values always count toward the factor average; a zero or missing
                    ' value counts in the denominator only when zeros are not ignored. Example: 3,
                    ' 0 and 5 give 8/2 = 4 with zeros ignored and 8/3 = 2.67 otherwise.
                    If iValue > 0 Then
                        gg_a += iValue
                        l += 1
                    ElseIf Not isIgnoreZero Then
                        l += 1
                    End If
                    rw.Cells(iRowCompStart, iColumnc).Value = iValue
                    rw.Cells(iRowCompStart, iColumnc).Font.Size = 9
                    rw.Cells(iRowCompStart, iColumnc).Font.Bold = True
                    rw.Cells(iRowCompStart, iColumnc).HorizontalAlignment = SpreadsheetGear.HAlign.Center
                    rw.Cells(iRowCompStart, iColumnc).Interior.Color = SetColor(iValue)
                    rw.Cells(iRowCompStart, iColumnc).Borders.LineStyle = LineStyle.Continuous

                    iColumnc += 2
                Next i
                ' With nothing counted the average is set to 0 instead of dividing.
                If l = 0 Then
                    gg_a = 0
                Else
                    gg_a = Math.Round(gg_a / l, 2)
                End If
                rw.Cells(iRowCompStart, 4).Value = gg_a
                rw.Cells(iRowCompStart, 4).Font.Size = 9
                rw.Cells(iRowCompStart, 4).HorizontalAlignment = SpreadsheetGear.HAlign.Center
                rw.Cells(iRowCompStart, 4).Interior.Color = SetColor(gg_a)
                rw.Cells(iRowCompStart, 4).Borders.LineStyle = LineStyle.Continuous

                iRowCompStart += 1
            Next

            iRowCompStart += 1
        Next

        rw.WindowInfo.DisplayGridlines = False

        ' kill column and row headers and tabs
        rw.WindowInfo.DisplayHeadings = False
        ' Protection keeps the viewer read-only.
        rw.ProtectContents = True
        Me.wbv.ActiveWorkbookWindowInfo.DisplayWorkbookTabs = False

        Me.wbv.ReleaseLock()
        ' Docking to fill after drawing replaces the designer's fixed position and size.
        Me.wbv.Dock = DockStyle.Fill



    End Sub
    ''' <summary>
    ''' Draws the competency summary: dtSum is copied raw onto the first sheet as chart data, and a
    ''' second sheet gets the formatted grid, where each score takes three columns (colour swatch,
    ''' value, spacer), with the chart below it when requested.
    ''' </summary>
    Private Sub DisplaySummaryCompetency(ByVal dt As DataTable)
        Dim i As Integer = 0
        Dim ir As IRange
        Dim iprevClr, hxClr As Color
        Dim j As Integer
        Dim iCellStartColomn As Short
        Dim iCellStartRow As Integer
        Dim iRowData As Integer
        Dim iColomn As Integer
        Dim iCount As Integer
        Dim drSum As DataRow
        Dim xd As Double
        Dim intz As Integer
        Dim topLeft As Double
        Dim topRight As Double
        Dim topTop As SpreadsheetGear.IRange
        Dim rg As SpreadsheetGear.IRange
        Dim u As Integer

        Me.wbv.GetLock()

        Dim mWorksheet As IWorksheet
        Dim clr As Color
        mWorksheet = wbv.ActiveWorkbook.Sheets(0)
        ir = mWorksheet.Cells("A1")
        ' With no flags the column names go into row 0 and the data from row 1; the reviewer
        ' headers are then overwritten with the reviewer names.
        ir.CopyFromDataTable(dtSum, SpreadsheetGear.Data.SetDataFlags.None)
        For i = 0 To dt.Rows.Count - 1
            mWorksheet.Cells(0, 2 + i).Value = dt.Rows(i).Item("ReviewerName")
        Next
        mWorksheet.UsedRange.Columns.AutoFit()
        mWorksheet.WindowInfo.DisplayGridlines = False
        mWorksheet.ProtectContents = True
        ' topTop spans the header row and every data row across Competency, the reviewer columns
        ' and Average, skipping ElementID; it is the chart source.
        topTop = mWorksheet.Cells(0, 1, dtSum.Rows.Count, dtSum.Columns.Count - 1)

        ' room here for copy of table
        Me.wbv.ActiveWorkbook.Worksheets.Add()
        ' The formatted grid is drawn on the sheet at index 1.
        mWorksheet = wbv.ActiveWorkbook.Sheets(1)

        ' Title at row 2, headers at row 4, data from row 6; column 1 holds competency names.
        iCellStartRow = 2
        iCellStartColomn = 1

        mWorksheet.Cells(iCellStartRow, 0).ColumnWidth = 1
        rg = mWorksheet.Cells(iCellStartRow, iCellStartColomn)
        rg.Value = "Competency Summary"
        rg.Font.Size = 18
        rg.Font.Bold = True
        rg = Nothing
        iCellStartRow += 2
        iColomn = iCellStartColomn + 1
        mWorksheet.Cells(iCellStartRow, iCellStartColomn).Value = "Competency"
        mWorksheet.Cells(iCellStartRow, iCellStartColomn).Font.Size = 9
        mWorksheet.Cells(iCellStartRow, iCellStartColomn).ColumnWidth = 20
        mWorksheet.Cells(iCellStartRow, iColomn).Value = "Average"
        mWorksheet.Cells(iCellStartRow, iColomn).Font.Size = 9
        mWorksheet.Cells(iCellStartRow, iColomn + 2).ColumnWidth = 3
        mWorksheet.Cells(iCellStartRow, iColomn).ColumnWidth = 2
        mWorksheet.Cells(iCellStartRow, iColomn + 1).ColumnWidth = 10
        ' Each header spans the swatch and value columns of its three-column block.
        ir = mWorksheet.Cells(iCellStartRow, iColomn, iCellStartRow, iColomn + 1)
        ir.Merge()
        ir.HorizontalAlignment = HAlign.General
        ' Blocks advance by three columns: Average starts at column 2 and reviewer j-2 at column
        ' 5+3*(j-2).
        iColomn += 3
        For j = 2 To Me.dtSum.Columns.Count - 2
            mWorksheet.Cells(iCellStartRow, iColomn).Value = dt.Rows(j - 2).Item("ReviewerName")
            mWorksheet.Cells(iCellStartRow, iColomn).Font.Size = 9
            mWorksheet.Cells(iCellStartRow, iColomn + 2).ColumnWidth = 3
            mWorksheet.Cells(iCellStartRow, iColomn).ColumnWidth = 2
            mWorksheet.Cells(iCellStartRow, iColomn + 1).ColumnWidth = 10
            ir = mWorksheet.Cells(iCellStartRow, iColomn, iCellStartRow, iColomn + 1)
            ir.Merge()
            ir.HorizontalAlignment = HAlign.General
            iColomn += 3
        Next

        iRowData = iCellStartRow + 2
        iCount = 0
        iprevClr = Color.White
        hxClr = Color.White
        clr = Nothing

        For Each drSum In dtSum.Rows
            iCount += 1

            ' Row banding alternates between iprevClr for odd rows and hxClr for even rows.
            If iCount Mod 2 = 0 Then
                clr = hxClr
            Else
                clr = iprevClr
            End If
            mWorksheet.Cells(iRowData, iCellStartColomn).Value = drSum.Item("Competency")
            mWorksheet.Cells(iRowData, iCellStartColomn).Font.Size = 9
            mWorksheet.Cells(iRowData, iCellStartColomn).Interior.Color = clr
            ir = mWorksheet.Cells(iRowData, iCellStartColomn, iRowData, iCellStartColomn)
            ir.Borders.LineStyle = SpreadsheetGear.LineStyle.Continuous

            intz = iCellStartColomn + 1
            mWorksheet.Cells(iRowData, intz).Interior.Color = clr
            mWorksheet.Cells(iRowData, intz + 1).Interior.Color = clr
            mWorksheet.Cells(iRowData, intz + 1).Value = drSum.Item("Average")
            mWorksheet.Cells(iRowData, intz + 1).Font.Size = 9
            ' The swatch cell left of the value carries the score colour; the value cell keeps the
            ' band colour.
            mWorksheet.Cells(iRowData, intz).Interior.Color = SetColor(drSum.Item("Average"))
            ir = mWorksheet.Cells(iRowData, intz, iRowData, intz + 1)
            ir.Borders.LineStyle = SpreadsheetGear.LineStyle.Continuous
            intz += 3

            For j = 2 To Me.dtSum.Columns.Count - 2
                ' Reviewer values are read by column name, in the same order as the header loop.
                xd = drSum.Item(dtSum.Columns.Item(j).ColumnName)
                mWorksheet.Cells(iRowData, intz + 1).Value = xd
                mWorksheet.Cells(iRowData, intz + 1).Font.Size = 9
                ' The whole three-column block takes the band colour before the swatch is
                ' recoloured.
                For u = intz To intz + 2
                    mWorksheet.Cells(iRowData, u).Interior.Color = clr
                Next
                mWorksheet.Cells(iRowData, intz).Interior.Color = SetColor(xd)
                ir = mWorksheet.Cells(iRowData, intz, iRowData, intz + 1)
                ir.Borders.LineStyle = SpreadsheetGear.LineStyle.Continuous
                intz += 3
            Next
            iRowData += 1
        Next

        mWorksheet.WindowInfo.DisplayGridlines = False

        ' kill column and row headers and tabs
        mWorksheet.WindowInfo.DisplayHeadings = False
        mWorksheet.ProtectContents = True

        If Me.isDisplayChart = True Then
            'charting
            ' ***** Chart *****
            With mWorksheet.Shapes

                Dim ch As SpreadsheetGear.Charts.IChart


                ' Placement: left edge at column 1, top three rows below the grid, right edge at
                ' column dtSum.Rows.Count + 2, and 30 rows tall; topRight and bottomRight hold row
                ' positions, not column ones.
                topLeft = mWorksheet.WindowInfo.ColumnToPoints(iCellStartColomn)
                topRight = mWorksheet.WindowInfo.RowToPoints(iRowData + 3)
                Dim bottomLeft As Double
                Dim bottomRight As Double
                bottomLeft = mWorksheet.WindowInfo.ColumnToPoints(dtSum.Rows.Count + 2)
                bottomRight = mWorksheet.WindowInfo.RowToPoints(iRowData + 33)
                ch = .AddChart(topLeft, topRight, bottomLeft - topLeft, bottomRight - topRight).Chart
                With ch
                    ' The source is the raw table on the first sheet, read by columns.
                    .SetSourceData(topTop, RowCol.Columns)


                    .ChartType = SpreadsheetGear.Charts.ChartType.ColumnClustered

                    'add a title to the chart
                    .HasTitle = True
                    .ChartTitle.Text = "Competency Summary"
                    .ChartTitle.Font.Size = 12
                    .Legend.Position = SpreadsheetGear.Charts.LegendPosition.Bottom
                    .Legend.Font.Size = 12
                End With
            End With
        End If

        Me.wbv.ActiveWorkbookWindowInfo.DisplayWorkbookTabs = False

        Me.wbv.ReleaseLock()
        Me.wbv.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Export is blocked in the demo version, which shows frmEvalMsgBox instead.
    ''' </summary>
    Private Sub ExportResult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportResult.Click

        If GlobalVariable.ActivationInst.MyProdInfo.IsDemoVersion Then
            Dim frmEvalMsg As New frmEvalMsgBox
            frmEvalMsg.ShowDialog()
            frmEvalMsg = Nothing
        Else
            Dim s As String
            Dim saveFileDialog1 As New System.Windows.Forms.SaveFileDialog

            Dim theDialog As SaveFileDialog = saveFileDialog1
            With theDialog
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                .Filter = "XLS Files (*.XLS)|*.XLS|All Files (*.*)|*.*"
                .AddExtension = True
                .CheckPathExists = True
                .DefaultExt = "XLS"
                .FilterIndex = 0
                .Title = "Export Performance Review"
                If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    Try
                        s = .FileName
                        Me.wbv.GetLock()
                        ' Excel8 writes the Excel 97-2003 .xls format that the filter offers; the
                        ' lock is held for the save and released in Finally even when saving
                        ' fails.
                        wbv.ActiveWorkbook.SaveAs(s, SpreadsheetGear.FileFormat.Excel8)
                    Catch ex As Exception
                        MsgBox("Fail to export." & vbNewLine & ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                    Finally
                        Me.wbv.ReleaseLock()
                    End Try
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Printing goes through the view's print preview and is likewise blocked in the demo version.
    ''' </summary>
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintResult.Click

        If GlobalVariable.ActivationInst.MyProdInfo.IsDemoVersion Then
            Dim frmEvalMsg As New frmEvalMsgBox
            frmEvalMsg.ShowDialog()
            frmEvalMsg = Nothing
        Else
            Me.wbv.PrintPreview()
        End If
    End Sub
End Class
