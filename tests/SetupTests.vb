' Drives the setup dialogs by setting their controls and clicking their buttons, then checks what
' was stored by reading it back. Readback goes through a new Configuration object, which reads the
' file again, or through the shared oConfig, oForm and oEmp objects. Each test calls Program()
' first so the globals point at a fresh data folder. Prompts raised by a click are captured by
' Answering, which returns their texts in order; when it is given a second argument, that text is
' entered into the input prompt the click opens. The events raised on the application object are
' counted only while the test's handlers are attached.
Imports CompPerformanceReview
Imports PerformanceReview

''' <summary>Tools → Setup: the setup dialogs driven through their own handlers, on a data folder copied from template/.</summary>
Public Class SetupTests

    <Fact>
    Public Sub SystemConfigurationSavesAndTellsTheOtherScreens()
        ' Program() prepares the data folder and the globals read below, such as oConfig and
        ' gstrDBConfig.
        Program()
        ' Collects event names in firing order; the assert after the dialog expects name, date and
        ' list exactly once each and in that order.
        Dim raised As New List(Of String)
        Dim app = PerformanceReview.My.MyProject.Application
        ' The delegates are kept in variables so the same instances can be removed in Finally; a
        ' lambda written again inside RemoveHandler would be a new delegate and would leave these
        ' handlers attached for later tests.
        Dim onName As PerformanceReview.My.MyApplication.ChangeBusinessNameEventHandler = Sub() raised.Add("name")
        Dim onDate As PerformanceReview.My.MyApplication.ChangeFormatDateEventHandler = Sub() raised.Add("date")
        Dim onList As PerformanceReview.My.MyApplication.RefreshListEventHandler = Sub() raised.Add("list")
        AddHandler app.ChangeBusinessName, onName
        AddHandler app.ChangeFormatDate, onDate
        AddHandler app.RefreshList, onList
        Try
            Using f As New frmSetup()
                f.Show()
                ' The apostrophe checks that the name survives both the configuration save and the
                ' update of the tree's root group, which are both read back below.
                f.txtBusiness.Text = "O'Hara Ltd"
                f.cboFormatDate.SelectedValue = "dd/MM/yyyy"
                ' Choosing rbGroupFirst is stored as EmployeeListOrder 2, as the readback asserts.
                f.rbGroupFirst.Checked = True
                f.txtPrefixEmp.Text = "EMP"
                f.TabControl1.SelectedTab = f.TabPage4
                f.btnGoal.PerformClick()
                ' job 18: a new goal status, then the same name again (refused)
                Assert.Equal({"Input new category :"}, Answering(Sub() f.btnNewStatus.PerformClick(), "On hold"))
                ' The repeated name is refused, and the last message names row 4, the same index
                ' GetGoalStatus(4) returns for the new status after the save.
                Assert.Contains("already exist in row 4", Answering(Sub() f.btnNewStatus.PerformClick(), "On hold").Last())
                ' The removal is refused, so the list saved next still contains the new status.
                Assert.Equal({"Can not delete a default status."}, Answering(Sub() f.btnRemoveFromList.PerformClick()))
                f.btnSave.PerformClick()
                ' isOK tells whether the save went through; oConfig.ErrMessage is shown as the
                ' failure text if it did not.
                Assert.True(f.isOK, oConfig.ErrMessage)
            End Using
        Finally
            RemoveHandler app.ChangeBusinessName, onName
            RemoveHandler app.ChangeFormatDate, onDate
            RemoveHandler app.RefreshList, onList
        End Try
        ' Checked after the handlers are removed and the form is disposed, so only the events
        ' raised by the save are counted.
        Assert.Equal({"name", "date", "list"}, raised)
        ' The save also updates the date format held in memory, not only the stored configuration.
        Assert.Equal("dd/MM/yyyy", gstrFormatDate)

        ' A new Configuration on the same file reads it again, so these asserts prove the values
        ' were written rather than only cached in oConfig.
        Dim cfg As New Configuration(gstrDBConfig)
        Assert.True(cfg.GetConfiguration(), cfg.ErrMessage)
        Assert.Equal("O'Hara Ltd", cfg.CompanyName)
        Assert.Equal("dd/MM/yyyy", cfg.Configuration.FormatDate)
        Assert.Equal(2, cfg.Configuration.EmployeeListOrder)
        Assert.Equal("EMP", cfg.Configuration.PrefixEmpNumber)
        Assert.Equal("On hold", cfg.GetGoalStatus(4))
        ' the tree's root group carries the new name
        Assert.Equal("O'Hara Ltd", CStr(oEmp.dbEmpTree.ExecuteScalar("select GroupName from EmployeeTree where EmployeeTreeID = 1")))
        ' and the dialog shows it all again
        Using f As New frmSetup()
            f.Show()
            Assert.Equal("O'Hara Ltd", f.txtBusiness.Text)
            Assert.Equal("dd/MM/yyyy", f.cboFormatDate.SelectedValue)
            Assert.True(f.rbGroupFirst.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub NewCurrencyIsSavedAndOfferedToTheEmployeeScreen()
        Program()
        ' Cleared first so the assert after the dialog proves the Add click set the flag.
        isChangingCurrency = False
        ' as GlobalFunctions.MaintainCurrency builds it
        Using f As New FrmMstINIConfig With {.Text = "Currency", .Group = "CURRENCY"}
            f.Label1.Text = "Currency"
            f.Show()
            ' The spaces and lower case are normalised: the entry is listed below as JPY.
            f.txtDesc.Text = " jpy "
            f.btnAdd.PerformClick()
            ' "Jpy" is refused as a duplicate of the stored JPY, so the form's comparison ignores
            ' case.
            f.txtDesc.Text = "Jpy"
            Assert.Equal({"Currency 'Jpy' is already exist."}, Answering(Sub() f.btnAdd.PerformClick()))
            ' Text made only of spaces counts as empty.
            f.txtDesc.Text = " "
            Assert.Equal({"Currency must be filled."}, Answering(Sub() f.btnAdd.PerformClick()))
            ' Four items means the three existing currencies plus JPY; neither refused entry was
            ' added.
            Assert.Equal(4, f.lst.Items.Count)
        End Using
        Assert.True(isChangingCurrency)
        ' FrmEmployee.LoadCurrency reads the list again when it is next activated
        Dim dt As DataTable = Nothing
        Assert.True(oConfig.GetListConfig("CURRENCY", dt), oConfig.ErrMessage)
        ' The new currency is appended after the three that were already there.
        Assert.Equal({"USD", "EUR", "GBP", "JPY"}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("CURRENCY"))))
        ' the duplicate check of SaveINIConfig itself
        Assert.False(oConfig.SaveINIConfig("CURRENCY", 0, "jpy"))
        Assert.Contains("Data already exist", oConfig.ErrMessage)
    End Sub

    <Fact>
    Public Sub JobTitleIsAddedRenamedAndReadBack()
        Program()
        Using f As New FrmMstJobDesc()
            f.Show()
            f.txtDesc.Text = "Clerk"
            f.btnAdd.PerformClick()
            f.txtDesc.Text = "Senior Clerk"
            f.btnAdd.PerformClick()
            ' Index 0 holds "Clerk" whether the list keeps insertion or alphabetical order, so
            ' btnChange renames it instead of adding a third title.
            f.lst.SelectedIndex = 0
            f.txtDesc.Text = "Junior Clerk"
            f.btnChange.PerformClick()
            f.txtDesc.Text = "senior clerk"
            ' The lower-case duplicate is refused and the message echoes the text as typed, so the
            ' check ignores case.
            Assert.Equal({"Job Title 'senior clerk' is already exist."}, Answering(Sub() f.btnAdd.PerformClick()))
        End Using
        ' FrmEmployee.LoadJDTitle's list when DescriptionsNow is not installed
        Dim dt As DataTable = Nothing
        Assert.True(oConfig.GetListJD(dt), oConfig.ErrMessage)
        ' Exactly two titles remain, which shows the rename replaced "Clerk" rather than adding
        ' beside it.
        Assert.Equal({"Junior Clerk", "Senior Clerk"}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("JDTitle"))))
    End Sub

    <Fact>
    Public Sub LogCategoryIsAddedAndAUsedOrDefaultOneCannotBeRemoved()
        Program()
        ' sType selects which category list the form edits.
        Using f As New FrmMstLogAndGoalCategory With {.sType = "LOG"}
            f.Show()
            Assert.Equal({"Input new category :"}, Answering(Sub() f.btnNewStatus.PerformClick(), "Coaching"))
            ' "general" matches the built-in GENERAL in row 1, so the duplicate check ignores
            ' case.
            Assert.Equal("The status is already exist in row 1", Answering(Sub() f.btnNewStatus.PerformClick(), "general").Last())
            ' a built-in one: the save would drop the last code instead
            Assert.Equal({"Can not delete a default category."}, Answering(Sub() f.btnRemoveFromList.PerformClick()))
            f.btnSave.PerformClick()
        End Using
        ' FrmLogEntry's category list, now and after the next start
        Assert.Equal("Coaching", oConfig.TblLogCategory.Rows(3)("DESC"))
        ' A fresh Configuration rereads the stored list, so the category is persisted and not only
        ' held in memory.
        Dim cfg As New Configuration(gstrDBConfig)
        Assert.True(cfg.GetConfiguration(), cfg.ErrMessage)
        Assert.Equal({"GENERAL", "ACHIEVEMENT", "CONCERN", "Coaching"}, cfg.TblLogCategory.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("DESC"))))
        ' once a log uses it, it stays
        Dim log As New EmpLog.recLog With {.LogEntryID = -1, .EmpTreeID = 3, .EventTitle = "Late", .CategoryName = "4",
            .EventDate = #2/10/2026#, .EventText = "", .DiscussionDate = #2/12/2026#, .DiscussionText = "", .LastModifiedByUserID = "ADMIN",
            .LastModifiedDateTime = #2/12/2026#, .CreationDate = #2/12/2026#, .CreationUserID = "ADMIN", .LogStatus = 1, .LogGroup = 1,
            .ActionPlan = "", .EmpComment = "", .MgrComment = ""}
        ' CategoryName holds the code "4", the new category's place in the list, so the saved log
        ' now refers to it.
        Assert.True(oEmpLog.SaveLog(log), oEmpLog.ErrMessage)
        Using f As New FrmMstLogAndGoalCategory With {.sType = "LOG"}
            f.Show()
            ' Row 3, column 1 makes the new category's row current, so the refused removal targets
            ' the category the log uses.
            f.dgvSts.CurrentCell = f.dgvSts.Rows(3).Cells(1)
            Assert.Equal({"Can not delete category. There are transaction(s) that use this category."},
                         Answering(Sub() f.btnRemoveFromList.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub ReviewFormMadeAvailableIsOfferedAndTheLastOneStays()
        Program()
        ' After form 24 is made unavailable, the grid's first OK is refused, so no form was left
        ' available.
        Assert.True(oForm.UpdateAvailability(24, False), oForm.ErrMessage)
        Using f As New FrmReviewFormAvail()
            f.Show()
            Assert.Equal({"At least one review form must be available."}, Answering(Sub() f.btnOK.PerformClick()))
            ' Ticking the first grid row makes one form available, and the second OK is accepted.
            f.dgv.Rows(0).Cells("isAvailableForReview").Value = True
            f.btnOK.PerformClick()
        End Using
        ' FrmEmployee's "Appraisal Criteria" list
        Dim dt As DataTable = Nothing
        Assert.True(oForm.ListForm(dt, True), oForm.ErrMessage)
        ' Single() fails on zero or several rows, so exactly one form is offered.
        Assert.Equal("Standard Review", dt.Rows.Cast(Of DataRow)().Single()("FormName"))
    End Sub

    <Fact>
    Public Sub AuthorSavesSectionCompetencyAndInteliTextAndTestsTheSentences()
        Program()
        Using f As New FrmDesignerMaintenance()
            f.Show()
            ' Communication's stored factors stay, even when New Factor was clicked on one of them
            Front(f.dgFactor)
            f.dgFactor.CurrentCell = f.dgFactor.Rows(0).Cells(1)
            Click(f.btnNewFactor)
            ' The removal is refused, so the stored factor stays.
            Assert.Equal({"You can not remove this factor."}, Answering(Sub() Click(f.btnRemoveFromList)))
            ' Section: rename "Summary"
            f.dgSection.CurrentCell = f.dgSection.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = 11).Cells(1)
            f.txtDescSection.Text = "Overall Summary"
            Click(f.btnSaveSection)
            ' Competency: not without a factor, then with one
            Click(f.btnNewCompetency)
            f.txtElementName.Text = "Initiative"
            ' Without a factor the save is refused, so the competency is stored only after
            ' btnSaveToList adds one.
            Assert.Equal({"you can not save competency without keyin factor(s)"}, Answering(Sub() Click(f.btnSaveCompetency)))
            f.txtFactorName.Text = "Acts unasked"
            Click(f.btnSaveToList)
            Click(f.btnSaveCompetency)
            ' Inteli Text of its factor 1, rating 1
            Click(f.btnIntelitext)
            f.txtInteli1.Text = "waits to be told"
            f.cb1A.Checked = True
            Click(f.btnSaveInteli)
            ' Test Intelli-Text on it: rate factor 1 at 1
            Dim support = ""
            ' Driving runs the click and passes the opened test form to the second lambda, which
            ' fills it, reads the result and closes it; the result is read before Close.
            Driving(Sub() Click(f.btnTestInteli),
                    Sub(t)
                        CType(t, FrmTestInteliText).txtName.Text = "Ann"
                        ' Controls.Find searches nested controls, and Single() fails unless
                        ' exactly one matching slider exists.
                        t.Controls.Find("Slider0", True).OfType(Of MB.Controls.ColorSlider)().Single().Value = 1
                        support = CType(t, FrmTestInteliText).txtSupport.Text
                        t.Close()
                    End Sub)
            ' The generated sentence puts the typed name in front of the saved Inteli text.
            Assert.Contains("Ann waits to be told", support)
        End Using
        Dim desc = ""
        Assert.True(oConfig.GetSectionDescription(11, desc), oConfig.ErrMessage)
        Assert.Equal("Overall Summary", desc)
        Dim el As New DataTable
        Assert.True(oConfig.GetListMasterElements("STD", 1, el), oConfig.ErrMessage)
        ' The new competency's id is looked up by its name, because the id is assigned when it is
        ' saved.
        Dim id = CInt(el.Rows.Cast(Of DataRow)().Single(Function(r) CStr(r("elementName")) = "Initiative")("elementID"))
        Dim it As DataTable = Nothing
        Assert.True(oConfig.GetListFactorIntellitext("STD", 1, id, it), oConfig.ErrMessage)
        ' Select filters by factor and rating, and Single() fails if the text was stored twice.
        Assert.Equal("waits to be told", it.Select("FactorID = 1 and RatingID = 1").Single()("TEXT1"))
    End Sub

End Class
