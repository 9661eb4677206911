' Drives the performance appraisal workflow end to end through the real forms and checks the
' results in ReviewInfo and its rating tables through Db. Program starts the application and
' creates Mary and Tom, whose ids the shared fields keep. Every test calls Program first. Started
' or Opened then produce a shown FrmReviewTrs and hand its entry form, and each dialog after it,
' to step actions in order. Pick, Choose, Leaves and AllControls reach grid cells, tree nodes and
' nested controls as a user would, and reflection reads the few private members the checks need.
' Each opened FrmReviewTrs is ended with Done, whose Close button clears ReviewInUseByUserID,
' before another user or window may use that review.
Imports CompPerformanceReview
Imports PerformanceReview

''' <summary>
''' Performance Appraisal: Mary (manager, admin) appraises Tom (her MANAGER reviewee) with Tom's self review,
''' through FrmReviewStep1, FrmReviewTrs with FrmReviewTrsEntry and their dialogs, driven by their own handlers.
''' </summary>
Public Class AppraisalTests

    ''' <summary>
    ''' Person ids of Mary and Tom, set anew by each Program call; expected ReviewerID values, goal
    ''' owners and the New Appraisal target are built from them.
    ''' </summary>
    Private Shared mary, tom As Integer

    ''' <summary>The program started with ADMIN logged on; Mary and Tom with logons.</summary>
    Private Shared Sub Program()
        TestProgram.Program(admin:=True)
        ' Tom gets reviewer type MANAGER with Mary as reviewer, which is why Step1's Next later
        ' lists SELF and MANAGER rows.
        mary = Person("Mary", "Boss", True, True, Today) : tom = Person("Tom", "Staff", False, False, Today, "MANAGER", mary)
    End Sub

    ''' <summary>Selects row i of a grid as a click on it does.</summary>
    Private Shared Sub Pick(ByVal g As DataGridView, ByVal i As Integer)
        Front(g)
        ' Only a visible cell can become CurrentCell, so the row's first visible cell is used; a
        ' row with no visible cell makes First throw.
        g.CurrentCell = g.Rows(i).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
    End Sub

    Private Shared Function Entry(ByVal trs As FrmReviewTrs) As FrmReviewTrsEntry
        ' frmEntry is a private instance field of FrmReviewTrs, so reflection reads it; the result
        ' is Nothing until ShowFocusEntry has created the entry form.
        Return CType(GetType(FrmReviewTrs).GetField("frmEntry", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(trs), FrmReviewTrsEntry)
    End Function

    ''' <summary>Closes FrmReviewTrs with its Close button (which releases the lock) and disposes its entry form.</summary>
    Private Shared Sub Done(ByVal trs As FrmReviewTrs)
        ' The entry form is taken before the Close click, so it can still be disposed once the
        ' window is gone.
        Dim en = Entry(trs)
        trs.btnClose.PerformClick()
        en.Dispose()
    End Sub

    Private Shared Function Db(ByVal sql As String) As DataTable
        ' Runs the query on the application's open database and returns all rows; callers index
        ' Rows(0), so an empty result throws instead of passing.
        Return oDoc.DataBase.GetDataTable(sql)
    End Function

    ''' <summary>
    ''' New Appraisal as Mary: FrmReviewStep1 with Include Self Review and Multi Reviewer (Next, then OK), then FrmReviewTrs in
    ''' NEW mode as FrmMainMenu.InputReview opens it, its entry form shown through ShowFocusEntry and handed to entrySteps.
    ''' </summary>
    Private Shared Function Started(ParamArray entrySteps() As Action(Of Form)) As FrmReviewTrs
        ' Mary is logged on because the new appraisal's reviewer is the logged-on user; the Seq 0
        ' row later carries her id and lock.
        LogOn("mary")
        Dim trs As FrmReviewTrs = Nothing
        ' InputPerformanceReview carries Step1's choices; the handler only builds FrmReviewTrs in
        ' NEW mode from them, as the main menu would, so the window can be driven here.
        Dim h As PerformanceReview.My.MyApplication.InputPerformanceReviewEventHandler =
            Sub(id As Long, s As Date, e As Date, self As Boolean, multi As Boolean, grp As Boolean, mth As Integer, dt As DataTable)
                trs = New FrmReviewTrs With {.idEmployee = id, .dtStart = s, .dtEnd = e, .sMode = "NEW", .isIncludeSelfReview = self,
                    .isMultiReviewer = multi, .isWillBeGrouped = grp, .iPeriodMth = mth, .dtReviewer = dt}
            End Sub
        ' The handler is attached only around ShowNewAppraisal and removed after it, so later
        ' raises of the shared event build no extra windows.
        AddHandler PerformanceReview.My.MyProject.Application.InputPerformanceReview, h
        ' A throwaway owner form is given to ShowNewAppraisal and disposed once the dialog steps
        ' have finished.
        Using owner As New Form
            Driving(Sub() GlobalFunctions.ShowNewAppraisal(tom, owner),
                    Sub(f)
                        Dim st = CType(f, FrmReviewStep1)
                        st.cbSelf.Checked = True : st.cbMulti.Checked = True
                        st.btnOK.PerformClick() ' Next: the reviewers from the employee's Reviewer rows
                        Assert.Equal({"SELF", "MANAGER"}, st.dtReviewer.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ReviewType"))))
                        ' The second OK confirms Step1. trs is set only by the handler, so if
                        ' Step1 refused, trs stays Nothing and trs.Show below throws.
                        st.btnOK.PerformClick()
                    End Sub)
        End Using
        RemoveHandler PerformanceReview.My.MyProject.Application.InputPerformanceReview, h
        ' The window is shown first, then ShowFocusEntry opens the entry form, and entrySteps
        ' drive it and the dialogs it opens, one step per form, in order.
        trs.Show()
        Driving(Sub() trs.ShowFocusEntry(), entrySteps)
        Return trs
    End Function

    ''' <summary>Saves the entry form as its OK does; with nothing rated the two questions are answered OK and Yes.</summary>
    Private Shared ReadOnly SaveUnrated As Action(Of Form)() = {Sub(f) Click(CType(f, FrmReviewTrsEntry).btnSave), Sub(m) m.Close(), Press("Yes")}

    ''' <summary>Opens review id/seq as the logged-on user through GlobalFunctions.EditingAppraisal and FrmMainMenu.EditAppraisal.</summary>
    Private Shared Function Opened(ByVal id As Long, ByVal seq As Byte, ParamArray entrySteps() As Action(Of Form)) As FrmReviewTrs
        ' mode stays empty unless EditingAppraisal raises EditAppraisal with the mode it grants.
        Dim mode = ""
        Dim h As PerformanceReview.My.MyApplication.EditAppraisalEventHandler = Sub(emp As Long, rid As Long, sq As Byte, m As String) mode = m
        AddHandler PerformanceReview.My.MyProject.Application.EditAppraisal, h
        Dim msgs = Driving(Sub() GlobalFunctions.EditingAppraisal(id, seq))
        RemoveHandler PerformanceReview.My.MyProject.Application.EditAppraisal, h
        ' An empty mode means access was refused, and the messages gathered during the call become
        ' the failure text.
        Assert.True(mode <> "", String.Join(" ", msgs))
        ' idEmployee is the logged-on user's empTreeID, not the reviewee; the entry form must
        ' still show the reviewed person from the review rows.
        Dim trs As New FrmReviewTrs With {.idEmployee = oUser.empTreeID, .ReviewID = id, .Seq = seq, .sMode = mode}
        trs.Show()
        Driving(Sub() trs.ShowFocusEntry(), entrySteps)
        Return trs
    End Function

    <Fact>
    Public Sub NewAppraisalWithSelfReviewIsSavedForManagerAndEmployee()
        Program()
        ' enabled records the entry form's state when the first step runs; added receives the
        ' ReviewID that AddNewAppraisal reports.
        Dim enabled = False, added As Long = 0
        AddHandler PerformanceReview.My.MyProject.Application.AddNewAppraisal, Sub(emp As Long, id As Long) added = id
        Dim trs = Started(Sub(f)
                              enabled = f.Enabled ' it was shown once already, then hidden for ShowDialog
                              CType(f, FrmReviewTrsEntry).txtEmpComment.Text = "Tom's own view."
                              ' The apostrophe in the grade must reach both ReviewInfo rows
                              ' unchanged, as the SalaryGrade check below requires.
                              CType(f, FrmReviewTrsEntry).txtSalaryGrade.Text = "B'2"
                              ' SaveUnrated's first step runs inside this step, so the fields are
                              ' filled before Save; its other two steps follow as separate steps
                              ' for the two questions.
                              SaveUnrated(0)(f)
                          End Sub, SaveUnrated(1), SaveUnrated(2))
        Assert.True(enabled)
        Assert.True(trs.ReviewID > 0)
        Assert.Equal(CLng(trs.ReviewID), added)
        Dim rows = Db("select Seq, ReviewerID, Category, ReviewInUseByUserID, ReviewDocument, Gender from ReviewInfo order by Seq")
        ' Seq 0 is Mary's review of Tom with Category 2, and Seq 1 is Tom's self review with
        ' Category 0. With Mary as id 5 and Tom as 6, the rows would read 0:5:2 and 1:6:0.
        Assert.Equal({"0:" & mary & ":2", "1:" & tom & ":0"}, rows.Rows.Cast(Of DataRow).Select(Function(r) r("Seq") & ":" & r("ReviewerID") & ":" & r("Category")))
        Assert.Equal("mary", rows.Rows(0)("ReviewInUseByUserID")) ' Mary's review stays open in FrmReviewTrs
        Assert.Contains("Staff, Tom", CStr(rows.Rows(0)("ReviewDocument")))
        Assert.Contains("Tom's own view.", CStr(rows.Rows(0)("ReviewDocument")))
        Assert.True(CBool(rows.Rows(0)("Gender"))) ' Tom is male
        Assert.Equal({"B'2", "B'2"}, Db("select SalaryGrade from ReviewInfo order by Seq").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        Done(trs)
        ' After Done the lock is an empty string, not Null, since the value is compared with "".
        Assert.Equal("", Db("select ReviewInUseByUserID from ReviewInfo where Seq = 0").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub OpenAppraisalIsLockedAndOthersAreRefused()
        Program()
        ' id is the new ReviewID while Mary's window stays open and holds the lock on Seq 0.
        Dim mine = Started(SaveUnrated), id = mine.ReviewID
        ' while Mary holds her review nobody else may open it; once she closes it, Tom still may not assess it
        LogOn("tom")
        ' EditingAppraisal and EditDocAppraisal in VIEW mode are each refused with exactly one
        ' message naming the lock holder, and neither refusal clears the lock.
        Assert.Contains("Record is in use by mary", Driving(Sub() GlobalFunctions.EditingAppraisal(id, 0)).Single())
        Assert.Contains("Record is in use by mary", Driving(Sub() GlobalFunctions.EditDocAppraisal(id, 0, "VIEW")).Single())
        Assert.Equal("mary", Db("select ReviewInUseByUserID from ReviewInfo where Seq = 0").Rows(0)(0))
        Done(mine)
        ' With the lock gone Tom is still refused, now because Seq 0 is Mary's review of him,
        ' which he may neither edit nor view.
        Assert.Equal({"You can not edit this appraisal."}, Driving(Sub() GlobalFunctions.EditingAppraisal(id, 0)))
        Assert.Equal({"You can not view this document."}, Driving(Sub() GlobalFunctions.EditDocAppraisal(id, 0, "VIEW")))
        ' Tom assesses his self review: the entry form shows him, not the user the window was opened for
        Dim seen As New List(Of String)
        ' Seq 1 is Tom's self review; the step records the entry form's first name and gender,
        ' then closes it without saving.
        Dim trs = Opened(id, 1, Sub(f)
                                    seen.Add(CType(f, FrmReviewTrsEntry).rec.FirstName & " " & CType(f, FrmReviewTrsEntry).rec.Gender)
                                    f.Close()
                                End Sub)
        Assert.Equal({"Tom True"}, seen)
        ' Opened received ASSESS from the EditAppraisal event, and opening took the Seq 1 lock for
        ' tom.
        Assert.Equal("ASSESS", trs.sMode)
        Assert.Equal("tom", Db("select ReviewInUseByUserID from ReviewInfo where Seq = 1").Rows(0)(0))
        Done(trs)
        Assert.Equal("", Db("select ReviewInUseByUserID from ReviewInfo where Seq = 1").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub AppraisalOpenedInTheMainWindowIsLeftThroughTheSectionButtons()
        Program()
        ' The appraisal is saved and then unlocked by Done, so the main window can open it again
        ' as Mary.
        Dim saved = Started(SaveUnrated), id = saved.ReviewID
        Done(saved)
        Using main As New FrmMainMenu
            Messages(Sub() main.Show())
            Dim panel = main.SplitContainer3.Panel2, strips = main.SplitContainer2.Panel2
            ' Employee then Performance Appraisal puts the appraisal list in the panel; its tool
            ' strip must be the only visible one in the strip area.
            Messages(Sub() main.btnEmployee.PerformClick())
            Messages(Sub() main.btnPerformanceAppraisal.PerformClick())
            Assert.Equal({"FrmAppraisalByEmployee4_toolstrip1"}, strips.Controls.Cast(Of Control)().Where(Function(c) c.Visible).Select(Function(c) c.Name))
            ' EditingAppraisal opens the review inside the main window's panel rather than as a
            ' separate window; the step closes the entry form that opens with it.
            Driving(Sub() GlobalFunctions.EditingAppraisal(id, 0), Sub(f) f.Close())
            Assert.Equal("FrmReviewTrs", panel.Controls(0).Name)
            ' No keeps the document; Yes closes it and shows the list again
            Assert.Equal({"Do you wish to close this performance appraisal document?"}, Answering(Sub() main.btnGoal.PerformClick(), "No"))
            Assert.Equal("FrmReviewTrs", panel.Controls(0).Name)
            Assert.Equal({"Do you wish to close this performance appraisal document?"}, Answering(Sub() main.btnPerformanceAppraisal.PerformClick(), "Yes"))
            Assert.Equal("FrmAppraisalByEmployee4", panel.Controls(0).Name)
            ' the panel still lays out: the goal list fills it
            Messages(Sub() main.btnGoal.PerformClick())
            ' After the appraisal has gone, the next section's control still fills the panel's
            ' whole client area.
            Assert.Equal(panel.ClientSize, panel.Controls(0).Size)
        End Using
    End Sub

    ''' <summary>Rates the selected competency in FrmCompetencyRating with its two sliders at a and b.</summary>
    Private Shared Function Sliders(ByVal a As Integer, ByVal b As Integer) As Action(Of Form)
        Return Sub(f)
                   Dim r = CType(f, FrmCompetencyRating)
                   ' Sliders are found by name anywhere under Panel2; index 0 throws if the form
                   ' built no slider of that name.
                   CType(r.Panel2.Controls.Find("Slider0", True)(0), MB.Controls.ColorSlider).Value = a
                   CType(r.Panel2.Controls.Find("Slider1", True)(0), MB.Controls.ColorSlider).Value = b
                   ' OK stores both values. The competency result is their average: 4 and 3 give
                   ' 3.5.
                   r.btnOK.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub CompetencyRatedWithSlidersReachesDocumentSummaryAndDatabase()
        Program()
        ' form 24 given the Competency Graph section (30), as the designer adds it
        Assert.True(New clsDatabase(gstrDBForms, "ADMIN", "", "").ExecuteNonQuery("insert into FormSections (FormID, SectionID, Sequence) values (24, 30, 8)"))
        ' The entry step selects the first competency and opens the rating dialog, which
        ' Sliders(4, 3) then drives, and it saves after the dialog closes.
        Dim trs = Started(Sub(f)
                              Dim en = CType(f, FrmReviewTrsEntry)
                              Pick(en.dgCompetency, 0)
                              Click(en.btnRateCompetency)
                              Click(en.btnSave)
                          End Sub, Sliders(4, 3))
        ' the average went into the Summary row of section 22, the document and, by the automatic save, the database
        Assert.Equal(3.5, CDbl(Entry(trs).dtSummary.Select("SectionID = 22")(0)("RatingVal")))
        Assert.Contains("Tom nearly always speaks clearly. He usually listens to others.", trs.Tern1.Data)
        Assert.True(trs.Tern1.TerGetControlId(0) >= 0) ' the competency chart, drawn by CreateGraphCompetency
        Dim el = Db("select Result, FactorRatings, EmpSupportText from ReviewRatings_Elements where Seq = 0 and ElementID = 1").Rows(0)
        Assert.Equal(3.5, CDbl(el("Result")))
        ' FactorRatings joins the slider values as digits in slider order, 4 then 3.
        Assert.Equal("43", el("FactorRatings"))
        ' The elements rating is stored as plain text "3.5", while the summary rating is padded to
        ' two integer digits and two decimals, so 1.75 becomes "01.75".
        Assert.Equal("3.5", CStr(Db("select ElementsSectionOverallRating from ReviewInfo where Seq = 0").Rows(0)(0)))
        Assert.Equal("01.75", CStr(Db("select SummarySectionOverallRating from ReviewInfo where Seq = 0").Rows(0)(0))) ' the form's 50% of 3.50, goals unrated
        Done(trs)
    End Sub

    <Fact>
    Public Sub CurrentGoalRatedKeepsItsCategoryAndReachesTheDocument()
        Program()
        ' GoalID -1 makes the save create a new goal; g.GoalID is read again below to fetch it. A
        ' review date of today places it in the current goals grid that the step picks from.
        Dim g As New EmpGoal.recGoal With {.GoalID = -1, .employeeTreeID = tom, .GoalTitle = "Close books faster", .ReviewByDate = Today,
            .GoalWeight = "50", .GoalCategory = "1", .GoalDescription = "In 5 days", .GoalMeasurement = "days", .GoalStatus = 1, .GoalTarget = 5, .GoalAchieve = 4, .GoalPct = 80}
        Assert.True(oEmpGoal.SaveEmpGoal(g), oEmpGoal.ErrMessage)
        Dim category = 0
        Dim trs = Started(Sub(f)
                              Dim en = CType(f, FrmReviewTrsEntry)
                              Pick(en.dgCurGoal, 0)
                              Click(en.btnRateEditGoal)
                              Click(en.btnSave)
                          End Sub,
                          Sub(f)
                              Dim r = CType(f, FrmGoalRating)
                              ' The category combo is read before anything changes, so the check
                              ' shows the dialog opened on the goal's own category, 1.
                              category = CInt(r.cboCategory.SelectedValue)
                              r.ColorSlider1.Value = 4
                              ' Setting Value does not raise MouseUp, so the private
                              ' ColorSlider1_MouseUp is invoked by reflection with no sender or
                              ' args, as a mouse release would run it.
                              GetType(FrmGoalRating).GetMethod("ColorSlider1_MouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(r, {Nothing, Nothing})
                              r.txtResult.Text = "Closed in 6 days on average."
                              r.btnCopyToForm.PerformClick()
                          End Sub)
        Assert.Equal(1, category)
        Dim saved As DataTable = Nothing
        Assert.True(oEmpGoal.GetEmpGoal(g.GoalID, saved), oEmpGoal.ErrMessage)
        ' Rating leaves the stored goal's category at 1.
        Assert.Equal("1", CStr(saved.Rows(0)("GoalCategory")))
        Assert.Contains("Closed in 6 days on average.", trs.Tern1.Data)
        ' Section 24's summary rating is the single goal's slider value, 4.
        Assert.Equal(4.0, CDbl(Entry(trs).dtSummary.Select("SectionID = 24")(0)("RatingVal")))
        Dim rg = Db("select GoalResults, GoalRating, GoalCategory from ReviewRatings_Goals where Seq = 0").Rows(0)
        Assert.Equal("Closed in 6 days on average.", rg("GoalResults"))
        Assert.Equal("1", CStr(rg("GoalCategory")))
        Done(trs)
    End Sub

    <Fact>
    Public Sub FutureGoalAndCoachingIdeaAreCopiedIntoTheDocument()
        Program()
        ' The review date three months ahead lists the goal under future goals; an empty
        ' description and measurement are accepted by SaveEmpGoal.
        Dim g As New EmpGoal.recGoal With {.GoalID = -1, .employeeTreeID = tom, .GoalTitle = "Learn the new ledger", .ReviewByDate = Today.AddMonths(3),
            .GoalWeight = "20", .GoalCategory = "2", .GoalDescription = "", .GoalMeasurement = "", .GoalStatus = 1}
        Assert.True(oEmpGoal.SaveEmpGoal(g), oEmpGoal.ErrMessage)
        Dim trs = Started(Sub(f)
                              Dim en = CType(f, FrmReviewTrsEntry)
                              Pick(en.dgFutureGoal, 0)
                              Click(en.btnToFormFutureGoal) ' form 24 has no Future Goals section: OK appends it at the end
                              Pick(en.dgDevPlan, 0)
                              Click(en.btnCoachingIdea)
                              en.tvCoach.SelectedNode = en.tvCoach.Nodes(0).Nodes(0).Nodes(1).Nodes(0) ' Speaks clearly ▸ When Improvement is needed ▸ first idea
                              Click(en.btnCopyToForm)
                              Click(en.btnSave)
                          End Sub, Press("OK"), SaveUnrated(1), SaveUnrated(2))
        Dim doc = CStr(Db("select ReviewDocument from ReviewInfo where Seq = 0").Rows(0)(0))
        Assert.Contains("Learn the new ledger", doc)
        Assert.Contains("Agree a plan with the manager to improve: speaks clearly", doc)
        Done(trs)
    End Sub

    <Fact>
    Public Sub SummaryIsWeightedCopiedSavedMadeFinalAndExported()
        Program()
        ' seen collects the example text offered for editing, then the refusal message, in that
        ' order.
        Dim seen = New List(Of String)
        Dim trs = Started(Sub(f)
                              Dim en = CType(f, FrmReviewTrsEntry)
                              Pick(en.dgCompetency, 0)
                              Click(en.btnRateCompetency)
                              Click(en.btnAdjustWeighting)
                              Click(en.btnCopyRating)
                              Click(en.btnSummaryExample)
                              en.txtReviewerComment.Text = "Keep it up."
                              Click(en.btnSave)
                          End Sub,
                          Sliders(4, 4),
                          Sub(w)
                              Dim sw = CType(w, FrmAdjustSectionWeighting)
                              ' 60 + 30 = 90, which OK refuses; after 60 + 40 = 100 it is
                              ' accepted.
                              sw.numPerformance.Value = 60 : sw.numGoal.Value = 30
                              sw.btnOK.PerformClick() ' refused: not 100
                              sw.numGoal.Value = 40
                              sw.btnOK.PerformClick()
                          End Sub,
                          Sub(m) m.Close(),
                          Sub(s)
                              Dim ex = CType(s, FrmSummaryExample)
                              ' Row 1 is the second example. Editing opens FrmEditSumExampleText,
                              ' and Cancel then closes the example list after the edited text has
                              ' been copied.
                              Pick(ex.dgList, 1)
                              ex.Button2.PerformClick() ' Edit Text Before Copying
                              ex.btnCancel.PerformClick()
                          End Sub,
                          Sub(e)
                              Dim ed = CType(e, FrmEditSumExampleText)
                              seen.Add(ed.txtSum.Text)
                              ' Whitespace alone counts as empty; the refusal message is read by
                              ' the last step.
                              ed.txtSum.Text = " "
                              ed.btnCopy.PerformClick() ' refused: empty
                              ed.txtSum.Text = "Tom sets the standard for his team."
                              ed.btnCopy.PerformClick()
                          End Sub,
                          Sub(m)
                              ' msgbox_text is a private field of the message form, read by
                              ' reflection to capture the text shown.
                              seen.Add(CStr(m.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m)))
                              m.Close()
                          End Sub)
        ' The first entry shows the example with the reviewee's name filled in, before it was
        ' replaced.
        Assert.Equal({"Tom sets the standard for his colleagues.", "Summary text must be filled."}, seen)
        ' Sliders(4, 4) give 4.00; weighted 60 this is 2.40, stored as "02.40".
        Dim info = Db("select SummarySectionOverallRating, ElementsSectionWeight, RevComment, ReviewDocument from ReviewInfo where Seq = 0").Rows(0)
        Assert.Equal("02.40", info("SummarySectionOverallRating")) ' 60% of 4.00, goals not rated
        Assert.Equal("60", info("ElementsSectionWeight"))
        Assert.Equal("Keep it up.", info("RevComment"))
        ' The document prints the overall rating with its label, here Needs Improvement for 2.40.
        Assert.Contains("2.40 Needs Improvement", CStr(info("ReviewDocument")))
        Assert.Contains("Tom sets the standard for his team.", CStr(info("ReviewDocument")))
        ' reopened, it keeps the weights saved with it, not the form's 50/50, and OK stores the same rating
        Dim id = CLng(Db("select ReviewID from ReviewInfo where Seq = 0").Rows(0)(0))
        Done(trs)
        trs = Opened(id, 0, Sub(f)
                                Dim en = CType(f, FrmReviewTrsEntry)
                                ' Reopened, the summary weights come from the saved review, 60 and
                                ' 40.
                                Assert.Equal({"60", "40"}, en.dtSummary.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Weight"))))
                                Click(en.btnSave)
                            End Sub)
        info = Db("select SummarySectionOverallRating, ElementsSectionWeight, GoalsSectionWeight from ReviewInfo where Seq = 0").Rows(0)
        ' Saving again with the stored weights reproduces "02.40" exactly.
        Assert.Equal({"02.40", "60", "40"}, info.ItemArray.Select(Function(v) CStr(v)))
        ' Export As writes the document as .rtf; Save as Final Document (confirmed) makes it final and closes
        Dim rtf = Path.Combine(Path.GetTempPath(), "apr-" & Guid.NewGuid().ToString("N") & ".rtf")
        Driving(Sub() trs.SaveToolStripButton.PerformClick(),
                Sub(d)
                    ' The save dialog's file name box is taken as the first editable drop-down
                    ' combo, and its Save button by text with the mnemonic ampersand removed.
                    AllControls(d).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = rtf
                    AllControls(d).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                End Sub)
        Assert.Contains("Tom sets the standard for his team.", File.ReadAllText(rtf))
        ' The entry form is fetched before Final closes the window, so it can still be disposed
        ' afterwards.
        Dim entryForm = Entry(trs)
        ' Final asks once and, after Yes, leaves the review final with status 2 and no lock.
        Assert.Equal({MsgMarkAsFinalDocument}, Driving(Sub() trs.FinalDocButton.PerformClick(), Press("Yes")))
        entryForm.Dispose()
        Dim fin = Db("select isFinal, status, ReviewInUseByUserID from ReviewInfo where Seq = 0").Rows(0)
        Assert.True(CBool(fin("isFinal")))
        Assert.Equal(2, CInt(fin("status")))
        Assert.Equal("", fin("ReviewInUseByUserID"))
    End Sub

    <Fact>
    Public Sub DocumentIsEditedSavedFinalReadOnlyAndUnlockedByAnAdmin()
        Program()
        Dim trs = Started(SaveUnrated), id = trs.ReviewID
        Done(trs)
        ' Edit Document locks the row; text typed into the editor is saved with the document
        Dim locked = ""
        ' EDIT opens FrmPreviewDocReview and takes the lock; the step reads the lock while the
        ' preview is open, then inserts text and Updates.
        Driving(Sub() GlobalFunctions.EditDocAppraisal(id, 0, "EDIT"),
                Sub(f)
                    Dim p = CType(f, FrmPreviewDocReview)
                    locked = CStr(Db("select ReviewInUseByUserID from ReviewInfo where Seq = 0").Rows(0)(0))
                    p.Tern1.InsertTerText("Reviewed with Tom on Friday.", True)
                    p.UpdateToolStripButton.PerformClick()
                End Sub)
        Assert.Equal("mary", locked)
        Assert.Contains("Reviewed with Tom on Friday.", CStr(Db("select ReviewDocument from ReviewInfo where Seq = 0").Rows(0)(0)))
        ' Print and Export show the evaluation notice; Save as Final Document (confirmed) marks it final
        Dim seen = Driving(Sub() GlobalFunctions.EditDocAppraisal(id, 0, "EDIT"),
                           Sub(f)
                               Dim p = CType(f, FrmPreviewDocReview)
                               p.PrintToolStripButton.PerformClick()
                               ' Print and Export each show an frmEvalMsgBox, which the next two
                               ' steps close.
                               p.SaveToolStripButton.PerformClick()
                               p.Tern1.InsertTerText("Signed off by Mary.", True)
                               ' The confirmation is answered by Press("Yes"); text inserted just
                               ' before is saved with the final document.
                               p.FinalDocButton.PerformClick()
                           End Sub, Sub(m) m.Close(), Sub(m) m.Close(), Press("Yes"))
        Assert.Equal({"FrmPreviewDocReview", "frmEvalMsgBox", "frmEvalMsgBox", MsgMarkAsFinalDocument}, seen)
        Assert.True(CBool(Db("select isFinal from ReviewInfo where Seq = 0").Rows(0)(0)))
        Assert.Contains("Signed off by Mary.", CStr(Db("select ReviewDocument from ReviewInfo where Seq = 0").Rows(0)(0)))
        ' a final document can't be edited; viewed it is read-only, and Mary (an admin) may unlock it
        Assert.Equal({"You can not edit final document."}, Driving(Sub() GlobalFunctions.EditDocAppraisal(id, 0, "EDIT")))
        ' view keeps the preview so the later step can act on it. state takes ReadOnlyMode,
        ' Update's Enabled and Unlock's Visible, then ReadOnlyMode again after unlocking.
        Dim view As FrmPreviewDocReview = Nothing, state As New List(Of Boolean)
        seen = Driving(Sub() GlobalFunctions.EditDocAppraisal(id, 0, "VIEW"),
                       Sub(f)
                           view = CType(f, FrmPreviewDocReview)
                           state.AddRange({view.Tern1.ReadOnlyMode, view.UpdateToolStripButton.Enabled, view.UnlockDocButton.Visible})
                       End Sub,
                       Sub(m)
                           m.Close()
                           ' The notice is modal over the preview, so the unlock is queued with
                           ' BeginInvoke to run once the notice has closed; its confirmation is
                           ' answered by Press("Yes").
                           view.BeginInvoke(Sub()
                                                view.UnlockDocButton.PerformClick()
                                                state.Add(view.Tern1.ReadOnlyMode)
                                                view.Close()
                                            End Sub)
                       End Sub, Press("Yes"))
        Assert.Equal({"FrmPreviewDocReview", "This document cannot be edited because it has already been saved as Final Document.", MsgOpenFinalDocument}, seen)
        ' Read-only, Update disabled and Unlock shown while final; editable after the unlock.
        Assert.Equal({True, False, True, False}, state)
        Dim row = Db("select isFinal, ReviewInUseByUserID from ReviewInfo where Seq = 0").Rows(0)
        ' Unlocking clears isFinal, and closing the view leaves no lock behind.
        Assert.False(CBool(row("isFinal")))
        Assert.Equal("", row("ReviewInUseByUserID"))
    End Sub

    <Fact>
    Public Sub AppraisalListsShowEachViewAndDeleteRemovesTheWholeReview()
        Program()
        Dim trs = Started(SaveUnrated), id = trs.ReviewID
        Done(trs)
        ' seqs gives every appraisal node's Seq, sorted and comma-joined: "0,1" for Tom's two
        ' reviews and "" when there are none.
        Dim seqs = Function(f As FrmAppraisalByEmployee4) String.Join(",", Leaves(f.tv.Nodes).Select(Function(n) n.Seq).OrderBy(Function(x) x))
        LogOn("tom")
        Using f As New FrmAppraisalByEmployee4
            f.Show()
            Assert.False(f.btnSub.Visible) ' not a manager: no staff view
            Assert.Equal("0,1", seqs(f)) ' For Me: his self review and his manager's review
        End Using
        LogOn("mary")
        Using f As New FrmAppraisalByEmployee4
            f.Show()
            Assert.Equal("", seqs(f)) ' For Me: nobody reviews Mary
            f.btnSub.PerformClick()
            Assert.Equal("0,1", seqs(f))
            f.btnALL.PerformClick()
            Assert.Equal("0,1", seqs(f))
            f.btnOther.PerformClick()
            Assert.Equal("", seqs(f)) ' Tom is staff, not "other"
            ' delete is refused outside My and Staff, then done from Staff after the warning
            f.btnALL.PerformClick()
            ' The first appraisal node in the All view; deleting from there is refused.
            Choose(f.tv, Leaves(f.tv.Nodes)(0))
            Assert.Equal({"You can not delete this review."}, Driving(Sub() f.RemoveAppraisal.PerformClick()))
            f.btnSub.PerformClick()
            ' From Staff, the Seq 0 node is chosen, and one delete removes the whole review, both
            ' Seqs, as the empty list after it shows.
            Choose(f.tv, Leaves(f.tv.Nodes).First(Function(n) n.Seq = 0))
            Dim asked = Driving(Sub() f.RemoveAppraisal.PerformClick(), Press("Yes"))
            ' StartsWith is used because the warning continues past this question.
            Assert.StartsWith("Do you want delete this review for Staff, Tom?", asked.Single())
            Assert.Equal("", seqs(f))
        End Using
        ' Each table is checked by ReviewID alone, so rows of every Seq must be gone.
        For Each t In {"ReviewInfo", "ReviewRatings_Elements", "ReviewRatings_Goals", "ReviewRatings_EleFact"}
            Assert.Equal(0, Db("select * from " & t & " where ReviewID = " & id).Rows.Count)
        Next
    End Sub

    ''' <summary>Selects an appraisal row as a click does, its employee and group rows expanded first (expanding selects them).</summary>
    Private Shared Sub Choose(ByVal tv As TreeView, ByVal leaf As TreeNode)
        ' Ancestors are collected root first, so each parent is expanded before its child.
        ' Expanding selects a node, so the leaf is selected last.
        Dim up As New List(Of TreeNode), p = leaf.Parent
        While p IsNot Nothing
            up.Insert(0, p) : p = p.Parent
        End While
        For Each n In up
            n.Expand()
        Next
        tv.SelectedNode = leaf
    End Sub

    Private Shared Function Leaves(ByVal nodes As TreeNodeCollection) As List(Of MyAppraisalNodeList)
        ' Depth-first with the parent before its children: only MyAppraisalNodeList nodes are
        ' kept, but the children of every node are searched, at any depth.
        Dim found As New List(Of MyAppraisalNodeList)
        For Each n As TreeNode In nodes
            If TypeOf n Is MyAppraisalNodeList Then found.Add(CType(n, MyAppraisalNodeList))
            found.AddRange(Leaves(n.Nodes))
        Next
        Return found
    End Function

    <Fact>
    Public Sub AdminCanNotStartOrOpenAnAppraisal()
        Program()
        Dim trs = Started(SaveUnrated), id = trs.ReviewID
        Done(trs)
        ' ADMIN is refused both starting a new appraisal and opening an existing one, with the
        ' same message.
        LogOn("ADMIN")
        Using owner As New Form
            Assert.Equal({MsgAdminCannotExecuteFunction}, Driving(Sub() GlobalFunctions.ShowNewAppraisal(tom, owner)))
        End Using
        Assert.Equal({MsgAdminCannotExecuteFunction}, Driving(Sub() GlobalFunctions.EditingAppraisal(id, 0)))
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        ' Yields each child control and then its descendants, depth-first, leaving out c itself;
        ' this is how controls nested inside the save dialog are found.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

End Class
