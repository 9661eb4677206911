' Tests run against a fresh data folder. Goals and log events are saved and then read back.
' Employees due for review are selected by a date window. Review form 24 is loaded with its parts.
' A blank review document keeps its section markers when its data is loaded into a second editor.
' Each test builds its own objects; the due-review test uses the shared oEmp set up by Program.
Imports CompPerformanceReview

''' <summary>Part 002's goals, logs, review forms and review document, on a data folder copied from template/.</summary>
Public Class Part002Tests

    <Fact>
    Public Sub SavedGoalAndLogReadBack()
        Dim dir = NewDataFolder()
        Dim goals As New EmpGoal(dir & "\PRTrans.kpd")
        ' GoalID -1 asks for a new record; the check after the save shows SaveEmpGoal writes the
        ' assigned id back into g, and the read-back uses that id.
        Dim g As New EmpGoal.recGoal With {.GoalID = -1, .employeeTreeID = 3, .GoalTitle = "Cut month-end close", .ReviewByDate = #3/31/2026#,
            .GoalWeight = "20", .GoalCategory = "PERFORMANCE", .GoalDescription = "Close the books in 5 days", .GoalMeasurement = "days",
            .GoalStatus = 1, .GoalTarget = 5, .GoalAchieve = 7, .GoalPct = 71.4}
        Assert.True(goals.SaveEmpGoal(g), goals.ErrMessage)
        Assert.True(g.GoalID > 0)
        Dim t As DataTable = Nothing
        Assert.True(goals.GetEmpGoal(g.GoalID, t), goals.ErrMessage)
        Assert.Equal("Cut month-end close", t.Rows(0)("GoalTitle"))
        ' Row values come back as Object, so they are converted before being compared with the
        ' date and the Double that were saved.
        Assert.Equal(#3/31/2026#, CDate(t.Rows(0)("ReviewByDate")))
        Assert.Equal(71.4, CDbl(t.Rows(0)("GoalPct")))

        Dim logs As New EmpLog(dir & "\PRTrans.kpd")
        Dim l As New EmpLog.recLog With {.LogEntryID = -1, .EmpTreeID = 3, .EventTitle = "Client praise", .CategoryName = "1",
            .EventDate = #2/10/2026#, .EventText = "Thanked by the client", .DiscussionDate = #2/12/2026#, .DiscussionText = "Talked it over",
            .LastModifiedByUserID = "ADMIN", .LastModifiedDateTime = #2/12/2026 14:30:00#, .CreationDate = #2/12/2026 14:30:00#,
            .CreationUserID = "ADMIN", .LogStatus = 1, .LogGroup = 2, .ActionPlan = "None", .EmpComment = "", .MgrComment = "Well done"}
        Assert.True(logs.SaveLog(l), logs.ErrMessage)
        Dim back As EmpLog.recLog
        ' GetLog fills back from the stored row, so this checks both a date-only field and the
        ' full time of CreationDate.
        Assert.True(logs.GetLog(l.LogEntryID, back), logs.ErrMessage)
        Assert.Equal("Client praise", back.EventTitle)
        Assert.Equal(#2/12/2026#, back.DiscussionDate)
        Assert.Equal(#2/12/2026 14:30:00#, back.CreationDate)
        Assert.Equal(2, back.LogGroup)
        Assert.Equal("Well done", back.MgrComment)
    End Sub

    <Fact>
    Public Sub EmployeesDueForReviewAreThoseWithinTheDays()
        Program(admin:=True)
        ' From 3/1/2026 with 30 days, the window ends 3/31. Ben's 2/1 is already past and Ann's
        ' 3/10 falls inside, so both are due, with Ben expected first. Cy's 6/1 falls outside.
        Dim soon = Person("Ann", "Soon", False, False, #3/10/2026#), late = Person("Ben", "Late", False, False, #2/1/2026#)
        Person("Cy", "Later", False, False, #6/1/2026#)
        Dim due As DataTable = Nothing
        Assert.True(oEmp.GetEmployeeDueReview(#3/1/2026#, 30, due), oEmp.ErrMessage)
        Assert.Equal({late, soon}, due.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("employeeTreeID"))))
    End Sub

    <Fact>
    Public Sub ReviewFormIsReadWithItsParts()
        Dim dir = NewDataFolder()
        Dim form As New FormReviewDesigner(dir & "\Forms.kpd", dir & "\PRConfig.kpd")
        Assert.True(form.GetForm(24), form.ErrMessage)
        Assert.Equal("Standard Review", form.FormName)
        Assert.Equal(3, form.FormElements.Rows.Count)
        Assert.Equal(6, form.FormFields.Rows.Count)
        Assert.Equal(7, form.FormSections.Rows.Count)
        Assert.Equal(5, form.FormRatings.Rows.Count)
        ' An id not in the template's Forms data makes GetForm return False.
        Assert.False(form.GetForm(999))
    End Sub

    <Fact>
    Public Sub BlankDocumentKeepsItsSectionFieldsThroughData()
        Dim dir = NewDataFolder()
        Dim form As New FormReviewDesigner(dir & "\Forms.kpd", dir & "\PRConfig.kpd")
        Assert.True(form.GetForm(24), form.ErrMessage)
        Using tern As New SubSystems.TE.Tern(), copy As New SubSystems.TE.Tern()
            Dim doc As New clsDocReview(tern, form, dir & "\PRTrans.kpd")
            Assert.True(doc.GenerateBlankForm("My Company", New Configuration(dir & "\PRConfig.kpd")), doc.ErrMsg)
            ' The copy is built only from tern's data, so the rereading below cannot rely on state
            ' held in the first editor.
            Assert.True(copy.InsertRtfBuf(tern.Data, 0, 0, True))
            Dim reread As New clsDocReview(copy, form, dir & "\PRTrans.kpd")
            For Each r As DataRow In form.FormSections.Rows
                Assert.True(reread.SectionIsExist("SECTION_" & r("SectionID")), "SECTION_" & r("SectionID"))
            Next
            ' A section id the form lacks must not be found, so the loop above passes only because
            ' those sections really exist.
            Assert.False(reread.SectionIsExist("SECTION_99"))
        End Using
    End Sub

End Class
