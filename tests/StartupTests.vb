' Covers start-up, sign-in, password changes, data-folder checks and database upkeep by opening
' the program's own forms and calling its routines. Modal forms are filled from a handler passed
' to Messages, which returns the texts of the message boxes shown while its action runs. Each test
' starts with Program(), whose return value is the data folder that holds the .kpd files the
' globals point to. The current user lives in the global oUser, which is set by the logon form, by
' the LogOn helper or directly. Where a test needs a user without administrator rights, AddJane
' writes one straight into the data files.
Imports CompPerformanceReview
Imports PerformanceReview

''' <summary>Start, sign-in, passwords, data folders and the database chores, through the program's own forms and calls.</summary>
Public Class StartupTests

    ''' <summary>Adds the employee Jane Doe (tree id 3) with the plain logon JANE / jpass.</summary>
    Private Shared Sub AddJane(ByVal data As String)
        ' Each insert opens its own clsDatabase on one file. The employee row goes to
        ' EmployeeList.kpd with tree id 3 under node 1, and the logon row goes to PRConfig.kpd,
        ' linked through EmployeeTreeID 3.
        Assert.True(New clsDatabase(data & "\EmployeeList.kpd", "ADMIN", "", "").ExecuteNonQuery(
            "insert into EmployeeTree (EmployeeTreeID, FirstName, LastName, EmployeeID, Depth, NodeOrder, PNodeID, NodeType) values (3, 'Jane', 'Doe', 'E001', 1, 1, 1, 'Employee')"))
        ' IsAdmin False makes this the non-administrator used by the tests that need one.
        Assert.True(New clsDatabase(data & "\PRConfig.kpd", "ADMIN", "", "").ExecuteNonQuery(
            "insert into MstUserID (UserID, UserPwd, EmployeeTreeID, Active, IsAdmin) values ('JANE', 'jpass', 3, True, False)"))
    End Sub

    <Fact>
    Public Sub StartupOpensTheDataFolderNamedInPRini()
        Dim data = Program()
        ' The globals are the folder Program returned plus each file name.
        Assert.Equal(data & "\PRConfig.kpd", gstrDBConfig)
        Assert.Equal(data & "\PRTrans.kpd", gstrDBPRTrans)
        Assert.NotNull(oDoc)
        ' CheckConfigData must pass before GetConfiguration can read the template's default
        ' company name.
        Assert.True(PerformanceReview.My.MyProject.Application.CheckConfigData())
        Assert.True(oConfig.GetConfiguration(), oConfig.ErrMessage)
        Assert.Equal("My Company", oConfig.CompanyName)
    End Sub

    <Fact>
    Public Sub FirstStartSetsAdminPasswordThroughFrmChangePassword()
        Program()
        ' MyApplication_Startup: ADMIN's stored password is "0", so ADMIN is logged on and must set one
        Dim dt As New DataTable
        oUser = New UserAuthorization(gstrDBConfig, gstrDBEmpTree, gstrDBEmpPR)
        oUser.GetUserInfo("ADMIN", dt)
        Assert.Equal("0", dt.Rows(0)("UserPwd").ToString.Trim)
        ' Logon is given the stored value itself, as the start-up does for ADMIN.
        Assert.True(oUser.Logon("ADMIN", dt.Rows(0)("UserPWD")))
        ' With these two properties set, the form needs no old password, so txtOld is left empty
        ' here, unlike in the ordinary change tested below.
        Dim frm As New FrmChangePassword With {.isInitiateAdminPassword = True, .oldAdminPassword = dt.Rows(0)("UserPwd")}
        ' ShowDialog blocks, so the fields are filled and OK is clicked from the handler Messages
        ' calls once the dialog is up; seen holds the message boxes raised.
        Dim seen = Messages(Sub() frm.ShowDialog(), Sub(d)
                                                         frm.txtNew1.Text = "adm1n" : frm.txtNew2.Text = "adm1n"
                                                         frm.btnOK.PerformClick()
                                                     End Sub)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.Equal({"Password has been changed."}, seen.ToArray())
        ' Logging on with the new password proves it was stored.
        Assert.True(oUser.Logon("ADMIN", frm.txtNew1.Text.Trim), oUser.errMsg)
    End Sub

    <Fact>
    Public Sub NewPasswordMustMatchItsConfirmation()
        Program()
        oUser = LogOn("ADMIN", "0")
        Dim frm As New FrmChangePassword With {.isInitiateAdminPassword = True, .oldAdminPassword = "0"}
        Dim seen = Messages(Sub() frm.ShowDialog(), Sub(d)
                                                         frm.txtNew1.Text = "adm1n" : frm.txtNew2.Text = "admin"
                                                         frm.btnOK.PerformClick()
                                                     End Sub)
        ' A mismatch leaves DialogResult as Cancel and shows only the one message.
        Assert.Equal(DialogResult.Cancel, frm.DialogResult)
        Assert.Equal({"New Password and Confirm New Password are not the same."}, seen.ToArray())
        ' Logging on with "0" again shows that the refused change stored nothing.
        LogOn("ADMIN", "0")
    End Sub

    <Fact>
    Public Sub LogonSetsTheUserOnlyForTheRightPassword()
        Program()
        Dim frm As New frmLogon
        Dim seen = Messages(Sub() frm.ShowDialog(), Sub(d)
                                                         ' The id is typed in lower case; the second attempt
                                                         ' succeeds with the same id, so the id match ignores
                                                         ' case.
                                                         frm.txtUserID.Text = "admin" : frm.txtPassword.Text = "wrong"
                                                         frm.btnOK.PerformClick()
                                                     End Sub)
        Assert.Equal(DialogResult.Cancel, frm.DialogResult)
        Assert.StartsWith("Fail logon.", seen.Single())
        ' A failed logon leaves oUser unset.
        Assert.Null(oUser)
        frm = New frmLogon
        Messages(Sub() frm.ShowDialog(), Sub(d)
                                              frm.txtUserID.Text = "admin" : frm.txtPassword.Text = "0"
                                              frm.btnOK.PerformClick()
                                          End Sub)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.True(oUser.isAdmin)
        ' UserName is the ADMIN account's display name, not its id.
        Assert.Equal("ADMINISTRATOR", oUser.UserName)
    End Sub

    <Fact>
    Public Sub ChangePasswordRefusesAWrongOldPassword()
        Program()
        oUser = LogOn("ADMIN", "0")
        Dim frm As New FrmChangePassword
        Dim seen = Messages(Sub() frm.ShowDialog(), Sub(d)
                                                         ' "1" differs from the stored "0", so the change is
                                                         ' refused.
                                                         frm.txtOld.Text = "1" : frm.txtNew1.Text = "s3cret" : frm.txtNew2.Text = "s3cret"
                                                         frm.btnOK.PerformClick()
                                                     End Sub)
        Assert.Equal(DialogResult.Cancel, frm.DialogResult)
        Assert.Contains("Wrong input old password", seen.Single())
        frm = New FrmChangePassword
        Messages(Sub() frm.ShowDialog(), Sub(d)
                                              frm.txtOld.Text = "0" : frm.txtNew1.Text = "s3cret" : frm.txtNew2.Text = "s3cret"
                                              frm.btnOK.PerformClick()
                                          End Sub)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        ' Logging on with the new password confirms the second change was stored.
        LogOn("ADMIN", "s3cret")
    End Sub

    <Fact>
    Public Sub ResetPasswordSwitchMakesAdminPasswordPASSWORD()
        Program()
        ' The password is changed to a value the reset path does not know, so the test shows the
        ' reset works without it.
        Assert.True(LogOn("ADMIN", "0").ChangePassword("0", "forgotten"))
        ' MyApplication_Startup with /resetpassword
        Dim dt1 As New DataTable
        oUser = New UserAuthorization(gstrDBConfig, gstrDBEmpTree, gstrDBEmpPR)
        oUser.GetUserInfo("ADMIN", dt1)
        ' The stored UserPwd is passed back unchanged as the password, so the logon works without
        ' knowing the plain value.
        Assert.True(oUser.Logon("ADMIN", dt1.Rows(0)("UserPwd")))
        Assert.True(oUser.ChangePassword(dt1.Rows(0)("UserPwd"), "PASSWORD"), oUser.errMsg)
        LogOn("ADMIN", "PASSWORD")
    End Sub

    <Fact>
    Public Sub AdminConfirmationAcceptsOnlyAnAdministrator()
        Dim data = Program()
        AddJane(data)
        oUser = LogOn("JANE", "jpass")
        Assert.False(oUser.isAdmin)
        Dim frm As New frmAskConfirmationAdmin
        Dim seen = Messages(Sub() frm.ShowDialog(), Sub(d)
                                                         ' The right password is not enough: the user must
                                                         ' also be an administrator.
                                                         frm.txtUserID.Text = "JANE" : frm.txtPassword.Text = "jpass"
                                                         frm.btnOK.PerformClick()
                                                     End Sub)
        Assert.Equal(DialogResult.Cancel, frm.DialogResult)
        Assert.Equal({"User ID 'JANE' has no administrator right."}, seen.ToArray())
        frm = New frmAskConfirmationAdmin
        Messages(Sub() frm.ShowDialog(), Sub(d)
                                              frm.txtUserID.Text = "ADMIN" : frm.txtPassword.Text = "0"
                                              frm.btnOK.PerformClick()
                                          End Sub)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        ' Confirming as ADMIN leaves oUser alone, so the signed-on user stays JANE.
        Assert.Equal("JANE", oUser.UserID)
    End Sub

    <Fact>
    Public Sub ChangeDirectoryWantsAllFiveDataFiles()
        Dim data = Program()
        ' NewDataFolder builds a second folder; deleting one of its five files makes it
        ' incomplete.
        Dim other = NewDataFolder(Path.GetDirectoryName(data) & "/other")
        File.Delete(other & "/PRTrans.kpd")
        Dim ok As Boolean = True
        Dim seen = Messages(Sub() ok = isValidDir(other))
        Assert.False(ok)
        ' The message spells the extension .KPD in upper case whatever the file's actual case.
        Assert.Equal({"File PRTrans.KPD does not exist in " & other}, seen.ToArray())
        ' The complete folder passes.
        Assert.True(isValidDir(data))
    End Sub

    <Fact>
    Public Sub NewDataFolderKeepsTheAdminPassword()
        Dim data = Program()
        Assert.True(LogOn("ADMIN", "0").ChangePassword("0", "s3cret"))
        ' NewSetupDatabase_Click after CreateWorkingDir made the folder
        Dim newDir = NewDataFolder(Path.GetDirectoryName(data) & "/new")
        ' The admin password is read from the old folder before the switch, because oConfig points
        ' at the new folder afterwards.
        Dim strEncData = oConfig.GetAdminPassword
        Dim ini As New BRADANOR_Product_Activation.INIAccess
        ' Writing ActiveDir and then calling SetApplicationObject points the globals at the new
        ' folder, as the new-database path does.
        ini.INIWrite(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", newDir)
        PerformanceReview.My.MyProject.Application.SetApplicationObject()
        Assert.True(PerformanceReview.My.MyProject.Application.CheckConfigData())
        ' Storing the saved value in the new folder carries the password across; logging on with
        ' it below proves this.
        Assert.True(oConfig.SetAdminPassword(strEncData))
        Assert.Equal(newDir & "\PRConfig.kpd", gstrDBConfig)
        LogOn("ADMIN", "s3cret")
    End Sub

    <Fact>
    Public Sub NewDataFolderRefusesTheActiveOneAndAsksNothingMore()
        Dim data = Program()
        ' the first start stores the folder it made with backslashes; the folder dialog answers with slashes
        Dim ini As New BRADANOR_Product_Activation.INIAccess
        ini.INIWrite(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", CommonAppDataProductDir & "\Database")
        Dim dir = ""
        ' The second handler fills the folder dialog; the third presses OK on plain notices.
        Dim seen = Messages(Sub() CreateWorkingDir(False, dir), Sub(d)
                                                                     Dim tree = d.Controls.OfType(Of TreeView)().Single()
                                                                     ' the user picks it: the tree's selection sets the dialog's path
                                                                     Dim dlg = tree.GetType().GetField("parentDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(tree)
                                                                     GetType(FolderBrowserDialog).GetField("selectedPath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(dlg, data)
                                                                     Press("OK")(d)
                                                                 End Sub, Sub(m) Press(If(m.Controls.OfType(Of Button)().Count() > 1, "No", "OK"))(m)) ' any question answered No
        ' The active folder is recognised even though it was stored with backslashes and picked
        ' with slashes, and dir stays empty, so nothing was created.
        Assert.Equal({"Can not create new database to active database."}, seen.ToArray())
        Assert.Equal("", dir)
    End Sub

    <Fact>
    Public Sub ChangeUserAfterTheFirstStartAddsTheApplicationHandlersOnce()
        Dim data = Program()
        AddJane(data)
        oUser = LogOn("ADMIN", "0")   ' the first start logs ADMIN on while his new password is set
        Using main As New FrmMainMenu
            Messages(Sub() main.Show())
            Messages(Sub() main.btnEmployee.PerformClick())
            ' The toolbar is captured before the user changes, so the assert below can tell it was
            ' disposed.
            Dim strip = main.Controls.Find("FrmEmployeeList_toolstrip1", True).Single()
            Messages(Sub() main.ChangeUserToolStripMenuItem.PerformClick(), Sub(d)
                                                                               Dim f = CType(d, frmLogon)
                                                                               f.txtUserID.Text = "JANE" : f.txtPassword.Text = "jpass"
                                                                               f.btnOK.PerformClick()
                                                                           End Sub)
            Assert.Equal("JANE", oUser.UserID)
            Assert.True(strip.IsDisposed)   ' its combo boxes are not left to Mono's finaliser
            Dim app = PerformanceReview.My.MyProject.Application
            ' Reflection reads the event's private delegate field; a single entry in its
            ' invocation list shows the handler was not added again on the user change.
            Dim handlers = app.GetType().GetField("EditAppraisalEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Assert.Single(CType(handlers.GetValue(app), [Delegate]).GetInvocationList())
        End Using
    End Sub

    <Fact>
    Public Sub CompactAndRepairKeepsAPlainUserLoggedOn()
        Dim data = Program()
        AddJane(data)
        oUser = LogOn("JANE", "jpass")
        Dim frm As New FrmCompactDB
        ' The handler clicks Process again whenever lblMsg changes during the run; the single
        ' "Finish" shows that the repeated click starts no second run.
        AddHandler frm.lblMsg.TextChanged, Sub() frm.btnProcess.PerformClick() ' clicked again while it runs
        Dim seen = Messages(Sub() frm.ShowDialog(), Sub(d) frm.btnProcess.PerformClick())
        Assert.Equal({"Finish"}, seen.ToArray())
        Assert.Equal("JANE", oUser.UserID)
        ' Five files means the compaction left no temporary or backup copies in the folder.
        Assert.Equal(5, Directory.GetFiles(data).Length)
        ' The compacted configuration can still be read.
        Assert.True(oConfig.GetConfiguration(), oConfig.ErrMessage)
    End Sub

    <Fact>
    Public Sub SaveDirectoryRefusesAFolderHoldingData()
        Dim data = Program()
        Dim empty = Directory.CreateDirectory(Path.GetDirectoryName(data) & "/empty").FullName
        ' isAlreadyExist is private, so it is called through reflection.
        Dim isAlreadyExist = GetType(FrmMainMenu).GetMethod("isAlreadyExist", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim main As New FrmMainMenu
        Dim found As Boolean
        Dim seen = Messages(Sub() found = CBool(isAlreadyExist.Invoke(main, {data})))
        Assert.True(found)
        ' The first data file found in the folder is reported, here EmployeeList.
        Assert.Equal({"File EmployeeList.KPD is exist in " & data}, seen.ToArray())
        ' A folder without data files returns False.
        Assert.False(CBool(isAlreadyExist.Invoke(main, {empty})))
    End Sub

    <Fact>
    Public Sub ReleaseLockedFindsTheUserAndUnlocksHisAppraisal()
        Dim data = Program()
        AddJane(data)
        ' Review 7 is marked as in use by JANE, so it shows up as a locked transaction for that
        ' user.
        Assert.True(oDoc.DataBase.ExecuteNonQuery("insert into ReviewInfo (ReviewID, Seq, EmployeeTreeID, EmployeeName, ReviewInUseByUserID) values (7, 1, 3, 'Doe, Jane', 'JANE')"))
        oUser = LogOn("ADMIN", "0")
        ' FrmReleaseLock's "..." button: FrmSearchUser lists the users found by employee name
        Dim search As New FrmSearchUser
        ' Clicking OK at once takes the first row, the only user found.
        Messages(Sub() search.ShowDialog(), Sub(d) search.btnOK.PerformClick())
        Assert.Equal("JANE", search.UserID)
        Assert.Equal("Doe, Jane", search.UserName)
        Dim locked As New DataTable
        Assert.True(oDoc.ListLockedTransaction(search.UserID, locked))
        Assert.Equal(7, CInt(locked.Rows.Cast(Of DataRow)().Single()(0)))
        ' The first two columns of the locked row identify the review to release.
        Assert.True(oDoc.ReleaseLockReviewDocument(locked.Rows(0)(0), locked.Rows(0)(1)))
        Assert.True(oDoc.ListLockedTransaction(search.UserID, locked))
        ' The list is filled again and comes back empty.
        Assert.Equal(0, locked.Rows.Count)
    End Sub

    <Fact>
    Public Sub HelpHandsTheShippedManualToTheDesktopOrSaysWhyNot()
        Program()
        gHelpFile = Bin & "\Performance Review Quickstart Guide & User Manual 2011.pdf"   ' as MyApplication sets it
        ' an xdg-open of our own notes what it was handed
        Dim opener = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "opener-" & Guid.NewGuid().ToString("N"))).FullName
        ' A shell script named xdg-open writes its first argument to the file "opened"; putting
        ' its folder first on PATH makes the program run it instead of any real one.
        File.WriteAllText(opener & "/xdg-open", "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > """ & opener & "/opened""" & vbLf)
        Process.Start("chmod", "+x """ & opener & "/xdg-open""").WaitForExit()
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        Try
            Using f As New FrmCreateNewItem   ' File → New Activity → Help
                f.Show()
                Environment.SetEnvironmentVariable("PATH", opener & ":" & searchPath)
                Assert.Empty(Messages(Sub() f.btnHelp.PerformClick()))
                ' The viewer runs in another process, so the test polls up to 50 times 100 ms,
                ' five seconds in all.
                For i = 1 To 50
                    If File.Exists(opener & "/opened") Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                ' The file it was handed starts with %PDF, so the path of the shipped manual was
                ' passed.
                Assert.StartsWith("%PDF", File.ReadAllText(File.ReadAllText(opener & "/opened")))
                File.WriteAllText(opener & "/xdg-open", "#!/bin/sh" & vbLf & "exit 1" & vbLf)   ' no viewer set up
                Dim failed = Messages(Sub()
                                          f.btnHelp.PerformClick()
                                          ' The failure is reported after the click returns, so
                                          ' the UI loop is pumped for five seconds to let the
                                          ' message appear inside Messages.
                                          Dim until = Now.AddSeconds(5)
                                          Do While Now < until : Application.DoEvents() : Loop
                                      End Sub)
                ' The message combines the fixed text with the viewer's exit status.
                Assert.Equal({"Fail to open the help file." & vbNewLine & "xdg-open exit status 1"}, failed.ToArray())
                ' With no xdg-open found at all, the failure is reported at once.
                Environment.SetEnvironmentVariable("PATH", "/nonexistent")
                Assert.StartsWith("Fail to open the help file.", Messages(Sub() f.btnHelp.PerformClick()).Single())
                ' A failure to open the help file leaves the form open.
                Assert.False(f.IsDisposed)
            End Using
        Finally
            ' PATH is restored even if an assert fails, so later tests are not affected.
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
    End Sub

    <Fact>
    Public Sub ProductActivationStaysInEvaluation()
        Program()
        Dim result As BRADANOR_Product_Activation.clsActivation.ActivationResultStatus
        ' Messages captures any box raised during the check.
        Dim seen = Messages(Sub() result = ActivationInst.CheckActivationStatus(True))
        ' Neither success state is returned, so the product counts as not activated.
        Assert.NotEqual(BRADANOR_Product_Activation.clsActivation.ActivationResultStatus.ActivatedStatusOK, result)
        Assert.NotEqual(BRADANOR_Product_Activation.clsActivation.ActivationResultStatus.AlreadyActivated, result)
        ' FrmMainMenu_Load hides Check for Updates in the demo version
        Assert.True(ActivationInst.MyProdInfo.IsDemoVersion)
    End Sub
End Class
