Imports CompPerformanceReview
Imports PerformanceReview

''' <summary>
''' Results, graphs, lists and reports (jobs 51–56) on appraisals saved the way review entry saves them: Ann and Bob,
''' each started by their manager Mary with Multi Reviewer (seq 0) and assessed by their peer Pete (seq 1); Mary's
''' review of Ann is final.
''' </summary>
Public Class ResultTests

    ''' <summary>Ratings per competency (form 24: Communication, Teamwork, Job Knowledge), two factor rates each.</summary>
    Private Shared ReadOnly AnnByMary = {{4, 4}, {3, 2}, {5, 5}}, AnnByPete = {{3, 3}, {4, 4}, {2, 2}}
    Private Shared ReadOnly BobByMary = {{2, 2}, {3, 3}, {4, 4}}, BobByPete = {{5, 5}, {4, 4}, {3, 3}}

    ''' <summary>The objects set the way SetApplicationObject sets them, on the data folder dir (a new one when empty).</summary>
    Private Shared Sub Program(Optional ByVal dir As String = Nothing)
        Dim bin = Path.GetDirectoryName(GetType(ResultTests).Assembly.Location), fresh = dir Is Nothing
        If fresh Then
            dir = Path.Combine(Path.GetTempPath(), "prres-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(dir)
            For Each f In Directory.GetFiles(Path.Combine(bin, "template"))
                File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
            Next
        End If
        gstrDBConfig = dir & "\PRConfig.kpd" : gstrDBForms = dir & "\Forms.kpd" : gstrDBEmpTree = dir & "\EmployeeList.kpd"
        gstrDBEmpPR = dir & "\EmployeeDetail.kpd" : gstrDBPRTrans = dir & "\PRTrans.kpd"
        oConfig = New Configuration(gstrDBConfig)
        oEmpGoal = New EmpGoal(gstrDBPRTrans)
        oEmp = New Employee(gstrDBEmpTree, gstrDBEmpPR, gstrDBConfig)
        oEmpLog = New EmpLog(gstrDBPRTrans)
        oForm = New FormReviewDesigner(gstrDBForms, gstrDBConfig)
        oDoc = New clsDocReview(New SubSystems.TE.Tern, oForm, gstrDBPRTrans)
        oDoc.dbConfigPath = gstrDBConfig
        Assert.True(oConfig.GetConfiguration(), oConfig.ErrMessage)
        gstrFormatDate = oConfig.Configuration.FormatDate
        pMsgInfo = MsgBoxStyle.OkOnly + MsgBoxStyle.Information
        ActivationInst = New BRADANOR_Product_Activation.clsActivation(bin, "NPSettings_PR.ini")
        ActivationInst.InitializeProductInfo(Nothing)
        oUser = New UserAuthorization(gstrDBConfig, gstrDBEmpTree, gstrDBEmpPR)
        Assert.True(oUser.Logon("ADMIN", "0") OrElse Not fresh, oUser.errMsg)
    End Sub

    ''' <summary>An employee with a logon (password pw1) as FrmEmployee saves one; returns the tree id.</summary>
    Private Shared Function Person(ByVal first As String, ByVal last As String, ByVal manager As Boolean, ByVal nextReview As Date, ParamArray reviewers() As Object) As Integer
        Dim tree As New Employee.RecEmpTree With {.EmployeeTreeId = -1, .EmployeeID = first.Substring(0, 1) & "-1", .FirstName = first, .LastName = last,
            .Email = "", .DateOfBirth = #5/6/1985#, .Gender = False, .PNodeID = 1, .NodeType = "Employee"}
        Dim add As New Employee.RecEmpAdd With {.ReviewForm = 24, .JobTitle = If(manager, "Team Lead", "Clerk"), .JobCode = "J1", .SalaryGrade = "",
            .SalaryCur = "", .PayFreq = "", .taxstatus = "", .department = "Sales", .division = "", .LastReviewDate = #1/1/1900#,
            .NextReviewDate = nextReview, .UDF1 = "", .UDF2 = "", .UDF3 = "", .UDF4 = "", .ReviewerTitle = ""}
        Dim rv = oDoc.TblReviewer.Clone
        For i = 0 To reviewers.Length - 1 Step 2
            rv.Rows.Add(reviewers(i + 1), "", "", reviewers(i))
        Next
        Assert.True(oEmp.SaveEmployee(tree, add, rv), oEmp.ErrMessage)
        Dim u As New DataTable
        For Each c In {"OldID", "UserID", "Pwd", "EmpID", "Active", "IsAdmin"} : u.Columns.Add(c) : Next
        u.Rows.Add("-1", first.ToLower, "pw1", tree.EmployeeTreeId, True, False)
        Assert.True(oUser.SaveUser(u), oUser.errMsg)
        If manager Then Assert.True(oUser.SaveUserConfiguration(2, "1", "MANAGER", first.ToLower), oUser.errMsg)
        Return tree.EmployeeTreeId
    End Function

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
        Assert.True(oUser.Logon("mary", "pw1"), oUser.errMsg)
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

        Assert.True(oUser.Logon("pete", "pw1"), oUser.errMsg)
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
        Dim mary = Person("Mary", "Major", True, Today.AddMonths(6))
        Dim pete = Person("Pete", "Peer", False, Today.AddMonths(6))
        Dim ann = Person("Ann", "Ant", False, Today, "MANAGER", mary, "PEER", pete)
        Dim bob = Person("Bob", "Bee", False, Today, "MANAGER", mary, "PEER", pete)
        Dim annId = Review(ann, AnnByMary, AnnByPete, New Date(Today.Year + 1, 3, 15))
        Dim bobId = Review(bob, BobByMary, BobByPete, Today.AddDays(-10))
        ' Mary saves her review of Ann as final (FrmPreviewDocReview " Save as Final Document")
        Assert.True(oUser.Logon("mary", "pw1"), oUser.errMsg)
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

End Class
