Imports CompPerformanceReview
Imports PerformanceReview

''' <summary>
''' Results, graphs, lists and reports on appraisals saved the way review entry saves them: Ann and Bob,
''' each started by their manager Mary with Multi Reviewer (seq 0) and assessed by their peer Pete (seq 1); Mary's
''' review of Ann is final.
''' </summary>
Public Class ResultTests

    ''' <summary>Ratings per competency (form 24: Communication, Teamwork, Job Knowledge), two factor rates each.</summary>
    Private Shared ReadOnly AnnByMary = {{4, 4}, {3, 2}, {5, 5}}, AnnByPete = {{3, 3}, {4, 4}, {2, 2}}
    Private Shared ReadOnly BobByMary = {{2, 2}, {3, 3}, {4, 4}}, BobByPete = {{5, 5}, {4, 4}, {3, 3}}

    ''' <summary>Sets the factor rates, competency ratings and overall ratings as FrmCompetencyRating and the Summary tab do.</summary>
    Private Shared Sub Rate(ByVal rates(,) As Integer)
        Dim comp = oDoc.TblCompetency, fact = oDoc.TblFactorRating, total = 0.0
        fact.Rows.Clear()
        For i = 0 To comp.Rows.Count - 1
            comp.Rows(i)("RatingVal") = (oForm.GetRatingNumeric(rates(i, 0)) + oForm.GetRatingNumeric(rates(i, 1))) / 2
            total += comp.Rows(i)("RatingVal")
            For f = 0 To 1
                fact.Rows.Add(comp.Rows(i)("elementID"), f + 1, "", rates(i, f))
            Next
        Next
        oDoc.TblCompetency = comp : oDoc.TblFactorRating = fact
        oDoc.ElementsSectionOverallRating = Format(total / 3, "##0.00")
        oDoc.GoalsSectionOverallRating = "0"
        oDoc.SummarySectionOverallRating = Format(total / 3, "#00.00")
    End Sub

    ''' <summary>Mary starts a multi-reviewer appraisal of emp (FrmReviewTrs NEW → SaveReviewDoc), Pete assesses seq 1.</summary>
    Private Shared Function Review(ByVal emp As Integer, ByVal byMary(,) As Integer, ByVal byPete(,) As Integer, ByVal nextReview As Date) As Long
        Assert.True(oUser.Logon("mary", "pw"), oUser.errMsg)
        Assert.True(oForm.GetForm(24), oForm.ErrMessage)
        oDoc.NewDocReview(New SubSystems.TE.Tern, oForm)
        Dim rec As Employee.RecEmpTree, reviewers As DataTable = Nothing
        Assert.True(oEmp.GetEmployeeTreeData(emp, rec) AndAlso oEmp.GetReviewerTable(emp, reviewers))
        With oDoc
            .EmployeeTreeID = emp : .EmployeeName = rec.LastName & ", " & rec.FirstName : .ReviewName = rec.FirstName
            .ReviewerID = oUser.empTreeID : .ReviewerName = oUser.UserName : .ReviewFormName = oForm.FormName
            .JobTitle = "Clerk" : .Department = "Sales"
            .StartDate = New Date(Today.Year, 1, 1) : .EndDate = New Date(Today.Year, 12, 31) : .NextReviewDate = nextReview
            .ReviewDocument = .Tern.Data
            .TblReviewer = reviewers
        End With
        Rate(byMary)
        Assert.True(oDoc.SaveReviewDoc("mary", oUser.empTreeID, False, True, oEmp.isManager(oUser.empTreeID, emp), False, 12), oDoc.ErrMsg)
        Assert.True(oEmp.UpdateReviewDate(emp, Today, nextReview), oEmp.ErrMessage)
        Dim id = oDoc.ReviewID
        oDoc.ReleaseLockReviewDocument(id, 0) ' FrmReviewTrs closing

        Assert.True(oUser.Logon("pete", "pw"), oUser.errMsg)
        Assert.True(oDoc.GetReviewDoc(id, 1, "pete"), oDoc.ErrMsg)
        Rate(byPete)
        Assert.True(oDoc.SaveAssessment("pete"), oDoc.ErrMsg)
        oDoc.ReleaseLockReviewDocument(id, 1)
        Return id
    End Function

    ''' <summary>
    ''' The appraisals of the class summary on the data folder dir (a new one when empty), plus a goal and a log event
    ''' for Ann; returns Ann's and Bob's review ids. Mary is logged on at the end.
    ''' </summary>
    Public Shared Function Appraisals(Optional ByVal dir As String = Nothing) As Long()
        Program(dir)
        oUser = New UserAuthorization(gstrDBConfig, gstrDBEmpTree, gstrDBEmpPR)
        Assert.True(oUser.Logon("ADMIN", "0") OrElse dir IsNot Nothing, oUser.errMsg)
        Dim mary = Person("Mary", "Major", True, False, Today.AddMonths(6))
        Dim pete = Person("Pete", "Peer", False, False, Today.AddMonths(6))
        Dim ann = Person("Ann", "Ant", False, False, Today, "MANAGER", mary, "PEER", pete)
        Dim bob = Person("Bob", "Bee", False, False, Today, "MANAGER", mary, "PEER", pete)
        Dim annId = Review(ann, AnnByMary, AnnByPete, New Date(Today.Year + 1, 3, 15))
        Dim bobId = Review(bob, BobByMary, BobByPete, Today.AddDays(-10))
        ' Mary saves her review of Ann as final (FrmPreviewDocReview " Save as Final Document")
        Assert.True(oUser.Logon("mary", "pw"), oUser.errMsg)
        Assert.True(oDoc.GetReviewDoc(annId, 0, "mary"), oDoc.ErrMsg)
        Assert.True(oDoc.SaveDocument(True, oDoc.ReviewDocument), oDoc.ErrMsg)
        oDoc.ReleaseLockReviewDocument(annId, 0)
        Dim g As New EmpGoal.recGoal With {.GoalID = -1, .employeeTreeID = ann, .GoalTitle = "Answer calls within a day", .ReviewByDate = Today,
            .GoalWeight = "50", .GoalCategory = "1", .GoalDescription = "Every call", .GoalMeasurement = "days", .GoalStatus = 1}
        Assert.True(oEmpGoal.SaveEmpGoal(g), oEmpGoal.ErrMessage)
        Dim l As New EmpLog.recLog With {.LogEntryID = -1, .EmpTreeID = ann, .EventTitle = "Client praise", .CategoryName = "1",
            .EventDate = Today, .EventText = "Thanked by a client", .DiscussionDate = Today, .DiscussionText = "Talked it over",
            .LastModifiedByUserID = "mary", .LastModifiedDateTime = Now, .CreationDate = Now, .CreationUserID = "mary",
            .LogStatus = 1, .LogGroup = 1, .ActionPlan = "", .EmpComment = "", .MgrComment = ""}
        Assert.True(oEmpLog.SaveLog(l), oEmpLog.ErrMessage)
        Return {annId, bobId}
    End Function

    Private Shared Function ReadXls(ByVal file As String) As NPOI.SS.UserModel.IWorkbook
        Using fs = IO.File.OpenRead(file)
            Return New NPOI.HSSF.UserModel.HSSFWorkbook(fs)
        End Using
    End Function

    ''' <summary>Calls a chart's mouse handling at point i of series 0, as a user's hover or click there does.</summary>
    Private Shared Sub Mouse(ByVal chart As Dundas.Charting.WinControl.Chart, ByVal name As String, ByVal i As Integer)
        For x = 0 To chart.Width - 1 Step 3
            For y = 0 To chart.Height - 1 Step 3
                Dim hit = chart.HitTest(x, y)
                If hit.ChartElementType = Dundas.Charting.WinControl.ChartElementType.DataPoint AndAlso hit.Series Is chart.Series(0) AndAlso hit.PointIndex = i Then
                    chart.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(chart, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
                    Return
                End If
            Next
        Next
        Assert.True(False, "no point " & i)
    End Sub

    ''' <summary>Summary and Graph and Factor Result show each reviewer's ratings; Export is refused in evaluation and, past that check, writes an .xls that opens with the values.</summary>
    <Fact>
    Public Sub ResultSheetShowsTheRatingsAndExportsAsXls()
        Dim ids = Appraisals()
        LogOn("mary")
        Using f As New FrmReviewResult With {.ReviewID = ids(0), .isDisplayChart = True, .iMode = 1}
            f.Show()
            Dim grid = f.wbv.ActiveWorkbook.Sheets(1)
            Assert.Equal({"Competency", "Average", "Major, Mary", "PEER - 1"}, {grid.Cells(4, 1).Value, grid.Cells(4, 2).Value, grid.Cells(4, 5).Value, grid.Cells(4, 8).Value})
            Assert.Equal({"Teamwork", 3.25, 2.5, 4.0}, {grid.Cells(7, 1).Value, grid.Cells(7, 3).Value, grid.Cells(7, 6).Value, grid.Cells(7, 9).Value})
            Assert.Equal({"frmEvalMsgBox"}, Driving(Sub() f.ExportResult.PerformClick()))
            ' PrintToolStripButton_Click and ExportResult_Click past their evaluation checks
            Assert.Equal("PrintPreviewDialog", Driving(Sub() f.wbv.PrintPreview()).Last()) ' Mono says first when the machine has no printer
            Dim xls = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
            f.wbv.ActiveWorkbook.SaveAs(xls, SpreadsheetGear.FileFormat.Excel8)
            Dim row = ReadXls(xls).GetSheetAt(1).GetRow(7)
            Assert.Equal({"Teamwork", "3.25", "2.5", "4"}, {row.GetCell(1).StringCellValue, row.GetCell(3).NumericCellValue.ToString, row.GetCell(6).NumericCellValue.ToString, row.GetCell(9).NumericCellValue.ToString})
        End Using
        Using f As New FrmReviewResult With {.ReviewID = ids(0), .iMode = 2}
            f.Show()
            Dim sheet = f.wbv.ActiveWorkbook.Sheets(0)
            ' heading Communication on row 3, its factors from row 5; Average in column 4, reviewers in 6 and 8
            Assert.Equal({"Communication", 3.5, 4.0, 3.0}, {sheet.Cells(3, 1).Value, sheet.Cells(3, 4).Value, sheet.Cells(3, 6).Value, sheet.Cells(3, 8).Value})
            Assert.Equal({"Listens to others", 3.5, 4.0, 3.0}, {sheet.Cells(6, 2).Value, sheet.Cells(6, 4).Value, sheet.Cells(6, 6).Value, sheet.Cells(6, 8).Value})
        End Using
    End Sub

    ''' <summary>The Summary, Competency and Factors charts show bars for the ratings; hover and clicks drill down; print is refused in evaluation and the export, past that check, puts the chart into an RTF.</summary>
    <Fact>
    Public Sub ResultGraphsShowBarsAndDrillDown()
        Dim ids = Appraisals()
        LogOn("mary")
        Using f As New FrmReviewResultGraph("GRAPH") With {.ReviewID = ids(0)}
            f.Show()
            Application.DoEvents()
            Assert.Equal({3.83, 3.0}, f.ChartSum.Series("Series1").Points.Cast(Of Dundas.Charting.WinControl.DataPoint).Select(Function(p) p.YValues(0)))
            Mouse(f.ChartSum, "OnMouseMove", 1)
            Assert.Equal("Period " & Today.Year & "-01-01 - " & Today.Year & "-12-31", f.ChartSum.Series(0).Points(1).ToolTip)
            Mouse(f.ChartSum, "OnMouseDown", 1)
            Assert.Equal("TabPage2", f.TabControl1.SelectedTab.Name)
            Assert.Equal("PEER - 1", f.cboReviewer1.Text)
            Assert.Equal({3.0, 4.0, 2.0}, f.Chart1.Series(0).Points.Cast(Of Dundas.Charting.WinControl.DataPoint).Select(Function(p) p.YValues(0)))
            Mouse(f.Chart1, "OnMouseDown", 1)
            Assert.Equal("TabPage3", f.TabControl1.SelectedTab.Name)
            Assert.Equal("Teamwork", f.cboCompetency.Text)
            Assert.Equal({"Helps colleagues", "Shares information"}, f.Chart2.Series(0).Points.Cast(Of Dundas.Charting.WinControl.DataPoint).Select(Function(p) p.AxisLabel))
            Assert.Equal({4.0, 4.0}, f.Chart2.Series(0).Points.Cast(Of Dundas.Charting.WinControl.DataPoint).Select(Function(p) p.YValues(0)))
            Assert.Equal({"frmEvalMsgBox"}, Driving(Sub() f.PrintGraph.PerformClick()))
            ' PrintExportGraph("EXPORT") and ("PRINT") past the evaluation check
            Dim jpg = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".jpg"), rtf = Path.ChangeExtension(jpg, ".rtf")
            f.Chart2.SaveAsImage(jpg, Dundas.Charting.WinControl.ChartImageFormat.Jpeg)
            Using tern As New SubSystems.TE.Tern
                tern.TerInsertPictureFile(jpg, True, 2, True)
                tern.TerAppendText("Name : " & f.lblName.Text, -1, -1, True)
                tern.SaveTerFile(rtf)
                Assert.Equal("PrintPreviewDialog", Driving(Sub() tern.TerPrintPreviewDlg()).Last())
            End Using
            Dim text = File.ReadAllText(rtf)
            Assert.Contains("\pict", text)
            Assert.Contains("Name : Ant, Ann", text)
        End Using
        Using f As New FrmReviewResultGraph("SUM") With {.ReviewID = ids(1)}
            f.Show()
            Dim ws = f.wbv.ActiveWorkbook.Sheets(0)
            Assert.Equal({"Major, Mary", "PEER - 1", "Average"}, {ws.Cells(2, 3).Value, ws.Cells(2, 4).Value, ws.Cells(2, 5).Value})
            Assert.Equal({"Communication", 2.0, 5.0, 3.5}, {ws.Cells(4, 1).Value, ws.Cells(4, 3).Value, ws.Cells(4, 4).Value, ws.Cells(4, 5).Value})
            Assert.Equal(3.5, CDbl(f.dgvSum.Rows(0).Cells(4).Value))
            Assert.Equal({"False", "Major, Mary", "PEER - 1"}, {f.dgvSum.Columns(0).Visible.ToString, f.dgvSum.Columns(2).HeaderText, f.dgvSum.Columns(3).HeaderText})
        End Using
    End Sub

    ''' <summary>The graph, summary and final-document lists show the appraisals the user may see.</summary>
    <Fact>
    Public Sub AppraisalListsFollowTheUsersRights()
        Appraisals()
        Dim reviews = Function(tv As AltaVim.WinForms.ExtendedTreeView) tv.Nodes.Cast(Of MyNodeEmpName).Skip(1).Select(
            Function(n) n.EmployeeFullName & ":" & String.Join(",", n.Nodes.Cast(Of MyAppraisalNodeList).Select(Function(a) a.ReviewerName))).ToArray()
        LogOn("mary")
        Using f As New FrmListGraph1
            f.Show()
            Assert.Equal({"Major, Mary:", "Ant, Ann:Reviewed by Major, Mary,Reviewed by PEER - 1", "Bee, Bob:Reviewed by Major, Mary,Reviewed by PEER - 1"}, reviews(f.tv))
        End Using
        LogOn("ann")
        Using f As New FrmListSummary1
            f.Show()
            Assert.Equal({"Ant, Ann:Reviewed by Major, Mary,Reviewed by PEER - 1"}, reviews(f.tv))
        End Using
        LogOn("ADMIN")
        Using f As New FrmListFinalAppraisal
            f.Show()
            Assert.Equal({"Ant, Ann:Major, Mary", "Bee, Bob:", "Major, Mary:", "Peer, Pete:"}, reviews(f.tv))
        End Using
    End Sub

    ''' <summary>A final document viewed from Final Appraisal Doc is the one the admin's Unlock reopens, and its node stays FINAL.</summary>
    <Fact>
    Public Sub FinalDocumentViewedFromTheListIsTheOneUnlocked()
        Dim ids = Appraisals()
        LogOn("ADMIN")
        ' the admin looked at Bob's appraisal before (EditDocAppraisal loads it into oDoc)
        Assert.True(oDoc.GetReviewDoc(ids(1), 0, "ADMIN") AndAlso oDoc.ReleaseLockReviewDocument(ids(1), 0), oDoc.ErrMsg)
        Using f As New FrmListFinalAppraisal
            f.Show()
            Dim node = f.tv.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.OfType(Of MyAppraisalNodeList)).Single()
            f.tv.SelectedNode = node
            ' the preview's notice comes from its timer, which may tick once the preview is closed: wait for it
            Dim seen = Driving(Sub()
                                   f.ViewDocument.PerformClick()
                                   Dim until = Now.AddSeconds(1)
                                   Do While Now < until : Application.DoEvents() : Loop
                               End Sub)
            Assert.Contains("FrmPreviewDocReview", seen)
            Assert.Contains("This document cannot be edited because it has already been saved as Final Document.", seen)
            Assert.Equal("FINAL", node.Status)
            ' UnlockDocButton_Click
            Assert.True(oDoc.ReOpenFinalDocument(), oDoc.ErrMsg)
            Assert.False(CBool(oDoc.DataBase.ExecuteScalar("select isFinal from ReviewInfo where ReviewID = " & ids(0) & " and seq = 0")))
        End Using
    End Sub

    ''' <summary>The due-date list follows the next review dates the appraisals set.</summary>
    <Fact>
    Public Sub DueDatesFollowTheNextReviewDates()
        Appraisals()
        LogOn("mary")
        Using f As New FrmList1
            f.Show()
            Dim rows = f.lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(3).Text).ToArray()
            Assert.Equal({"Major, Mary|" & Format(Today.AddMonths(6), gstrFormatDate) & "|NO", "Ant, Ann|" & (Today.Year + 1) & "-03-15|NO",
                          "Bee, Bob|" & Format(Today.AddDays(-10), gstrFormatDate) & "|YES"}, rows)
            ' Mary edits Bob from the list: the edit is saved and he stays in his group
            Dim bob = f.lv.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Bee, Bob"), before, after As Employee.RecEmpTree
            Assert.True(oEmp.GetEmployeeTreeData(CInt(bob.Name), before))
            bob.Selected = True
            Dim dbl = GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Driving(Sub() dbl.Invoke(f.lv, {EventArgs.Empty}),
                    Sub(e)
                        CType(e, FrmEmployee).txtFirstName.Text = "Bobby"
                        CType(e, FrmEmployee).btnOK.PerformClick()
                    End Sub)
            Assert.True(oEmp.GetEmployeeTreeData(CInt(bob.Name), after))
            Assert.Equal("Bobby", after.FirstName)
            Assert.Equal(before.PNodeID, after.PNodeID)
        End Using
    End Sub

    ''' <summary>The planning calendar marks the month of each next review, COMPLETED for a manager review finished this year.</summary>
    <Fact>
    Public Sub PlanningCalendarMarksTheNextReviewMonth()
        Appraisals()
        LogOn("mary")
        Using f As New FrmCalAppraisal
            f.Show()
            Dim cal = CType(f.dgv.DataSource, DataTable)
            Assert.Equal("COMPLETED", cal.Rows(1)("MAR"))
            Assert.Equal("DUE", cal.Rows(2)(GetMonthName(Today.AddDays(-10).Month)))
            Assert.Equal(1, cal.Rows(2).ItemArray.Count(Function(v) v.Equals("DUE")))
        End Using
    End Sub

    ''' <summary>Employee → Reports lists the goals, log events, employee information and next review dates entered.</summary>
    <Fact>
    Public Sub ReportsListWhatWasEntered()
        Appraisals()
        LogOn("mary")
        Dim report = Function(type As String)
                         Using f As New FrmLogGoalReport With {.sType = type}
                             f.Show()
                             Return CType(f.dgv.DataSource, DataTable)
                         End Using
                     End Function
        Assert.Equal("Answer calls within a day", report("GOAL").Rows.Cast(Of DataRow).Single()("GoalTitle"))
        Assert.Equal("Client praise", report("EVENT").Rows.Cast(Of DataRow).Single()("EventTitle"))
        Dim info = report("EMPLOYEE").Select("FullName = 'Ant, Ann'").Single()
        Assert.Equal({"Clerk", "Major, Mary", Today.Year + 1 & "-03-15"}, {info("JobTitle"), info("ReviewerName"), info("NextReviewDate")})
        Assert.Equal(3, report("NEXT REVIEW").Rows.Count)
    End Sub

    ''' <summary>The competency chart FrmReviewTrsEntry draws for a form with section 30 reaches the appraisal document.</summary>
    <Fact>
    Public Sub CompetencyChartPictureReachesTheDocument()
        Program(admin:=True)
        Assert.True(oForm.GetForm(24), oForm.ErrMessage)
        Dim sections = oForm.FormSections
        sections.Rows.Add(30, "Competency Graph", "", "", "")
        oForm.FormSections = sections
        Using tern As New SubSystems.TE.Tern, entry As New FrmReviewTrsEntry
            oDoc = New clsDocReview(tern, oForm, gstrDBPRTrans)
            Assert.True(oDoc.GenerateBlankForm("My Company", oConfig), oDoc.ErrMsg)
            entry.dtcompetency = oDoc.TblCompetency
            entry.dtcompetency.Rows(0)("RatingVal") = 4
            Dim jpg = CStr(GetType(FrmReviewTrsEntry).GetMethod("CreateGraphCompetency", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(entry, Nothing))
            Assert.True(File.Exists(jpg))
            Assert.True(oDoc.DisplayGraphCompetency(jpg), oDoc.ErrMsg)
            Assert.Contains("\pict", tern.Data)
        End Using
    End Sub

End Class
