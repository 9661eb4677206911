Imports CompPerformanceReview
Imports PerformanceReview

''' <summary>Start, sign-in, passwords, data folders and the database chores (jobs 1–11, 58–61), through the program's own forms and calls.</summary>
Public Class StartupTests

    ''' <summary>
    ''' A settings folder whose PR.ini names a data folder copied from template/, opened by the program's own
    ''' SetApplicationObject after the splash's globals are set; returns the data folder.
    ''' </summary>
    Private Shared Function Program() As String
        Dim bin = Path.GetDirectoryName(GetType(StartupTests).Assembly.Location)
        Dim dir = Path.Combine(Path.GetTempPath(), "prstart-" & Guid.NewGuid().ToString("N"))
        Dim data = NewFolder(dir & "/Database")
        File.WriteAllText(dir & "/PR.ini", "[Applications]" & vbLf & "ActiveDir=" & data & vbLf)
        CommonAppDataProductDir = dir : SettingsINIFileName = "PR.ini" : ProdFileExt = ".KPD"
        ActivationInst = New BRADANOR_Product_Activation.clsActivation(bin, "NPSettings_PR.ini")
        ActivationInst.InitializeProductInfo(Nothing)
        oUser = Nothing
        PerformanceReview.My.MyProject.Application.SetApplicationObject()
        Return data
    End Function

    ''' <summary>A folder holding fresh copies of the five template files.</summary>
    Private Shared Function NewFolder(ByVal dir As String) As String
        Directory.CreateDirectory(dir)
        For Each f In Directory.GetFiles(Path.Combine(Path.GetDirectoryName(GetType(StartupTests).Assembly.Location), "template"))
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
        Return dir
    End Function

    ''' <summary>Adds the employee Jane Doe (tree id 3) with the plain logon JANE / jpass.</summary>
    Private Shared Sub AddJane(ByVal data As String)
        Assert.True(New clsDatabase(data & "\EmployeeList.kpd", "ADMIN", "", "").ExecuteNonQuery(
            "insert into EmployeeTree (EmployeeTreeID, FirstName, LastName, EmployeeID, Depth, NodeOrder, PNodeID, NodeType) values (3, 'Jane', 'Doe', 'E001', 1, 1, 1, 'Employee')"))
        Assert.True(New clsDatabase(data & "\PRConfig.kpd", "ADMIN", "", "").ExecuteNonQuery(
            "insert into MstUserID (UserID, UserPwd, EmployeeTreeID, Active, IsAdmin) values ('JANE', 'jpass', 3, True, False)"))
    End Sub

    ''' <summary>
    ''' Runs act while a timer closes each message box that comes up (keeping its text) and, once, hands the
    ''' first other dialog to fill; a dialog still open after that is closed as the user's Cancel would.
    ''' </summary>
    Private Shared Function Answering(ByVal act As Action, Optional ByVal fill As Action = Nothing) As List(Of String)
        Dim seen As New List(Of String), filled = (fill Is Nothing), busy = False
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                        Dim msg = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        If msg IsNot Nothing Then
                            seen.Add(CStr(msg.GetValue(f))) : f.Close()
                        ElseIf Not filled Then
                            ' posted, so it runs after this tick: a timer does not tick inside its own handler
                            filled = True : busy = True
                            f.BeginInvoke(New MethodInvoker(Sub()
                                                                fill() : busy = False
                                                            End Sub))
                        ElseIf Not busy AndAlso f.Visible Then
                            f.Close()
                        End If
                    Next
                End Sub
            t.Start()
            act()
        End Using
        Return seen
    End Function

    Private Shared Function Logon(ByVal id As String, ByVal pwd As String) As UserAuthorization
        Dim u As New UserAuthorization(gstrDBConfig, gstrDBEmpTree, gstrDBEmpPR)
        Assert.True(u.Logon(id, pwd), u.errMsg)
        Return u
    End Function

    <Fact>
    Public Sub StartupOpensTheDataFolderNamedInPRini()
        Dim data = Program()
        Assert.Equal(data & "\PRConfig.kpd", gstrDBConfig)
        Assert.Equal(data & "\PRTrans.kpd", gstrDBPRTrans)
        Assert.NotNull(oDoc)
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
        Assert.True(oUser.Logon("ADMIN", dt.Rows(0)("UserPWD")))
        Dim frm As New FrmChangePassword With {.isInitiateAdminPassword = True, .oldAdminPassword = dt.Rows(0)("UserPwd")}
        Dim seen = Answering(Sub() frm.ShowDialog(), Sub()
                                                         frm.txtNew1.Text = "adm1n" : frm.txtNew2.Text = "adm1n"
                                                         frm.btnOK.PerformClick()
                                                     End Sub)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.Equal({"Password has been changed."}, seen.ToArray())
        Assert.True(oUser.Logon("ADMIN", frm.txtNew1.Text.Trim), oUser.errMsg)
    End Sub

    <Fact>
    Public Sub NewPasswordMustMatchItsConfirmation()
        Program()
        oUser = Logon("ADMIN", "0")
        Dim frm As New FrmChangePassword With {.isInitiateAdminPassword = True, .oldAdminPassword = "0"}
        Dim seen = Answering(Sub() frm.ShowDialog(), Sub()
                                                         frm.txtNew1.Text = "adm1n" : frm.txtNew2.Text = "admin"
                                                         frm.btnOK.PerformClick()
                                                     End Sub)
        Assert.Equal(DialogResult.Cancel, frm.DialogResult)
        Assert.Equal({"New Password and Confirm New Password are not the same."}, seen.ToArray())
        Logon("ADMIN", "0")
    End Sub

    <Fact>
    Public Sub LogonSetsTheUserOnlyForTheRightPassword()
        Program()
        Dim frm As New frmLogon
        Dim seen = Answering(Sub() frm.ShowDialog(), Sub()
                                                         frm.txtUserID.Text = "admin" : frm.txtPassword.Text = "wrong"
                                                         frm.btnOK.PerformClick()
                                                     End Sub)
        Assert.Equal(DialogResult.Cancel, frm.DialogResult)
        Assert.StartsWith("Fail logon.", seen.Single())
        Assert.Null(oUser)
        frm = New frmLogon
        Answering(Sub() frm.ShowDialog(), Sub()
                                              frm.txtUserID.Text = "admin" : frm.txtPassword.Text = "0"
                                              frm.btnOK.PerformClick()
                                          End Sub)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.True(oUser.isAdmin)
        Assert.Equal("ADMINISTRATOR", oUser.UserName)
    End Sub

    <Fact>
    Public Sub ChangePasswordRefusesAWrongOldPassword()
        Program()
        oUser = Logon("ADMIN", "0")
        Dim frm As New FrmChangePassword
        Dim seen = Answering(Sub() frm.ShowDialog(), Sub()
                                                         frm.txtOld.Text = "1" : frm.txtNew1.Text = "s3cret" : frm.txtNew2.Text = "s3cret"
                                                         frm.btnOK.PerformClick()
                                                     End Sub)
        Assert.Equal(DialogResult.Cancel, frm.DialogResult)
        Assert.Contains("Wrong input old password", seen.Single())
        frm = New FrmChangePassword
        Answering(Sub() frm.ShowDialog(), Sub()
                                              frm.txtOld.Text = "0" : frm.txtNew1.Text = "s3cret" : frm.txtNew2.Text = "s3cret"
                                              frm.btnOK.PerformClick()
                                          End Sub)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Logon("ADMIN", "s3cret")
    End Sub

    <Fact>
    Public Sub ResetPasswordSwitchMakesAdminPasswordPASSWORD()
        Program()
        Assert.True(Logon("ADMIN", "0").ChangePassword("0", "forgotten"))
        ' MyApplication_Startup with /resetpassword
        Dim dt1 As New DataTable
        oUser = New UserAuthorization(gstrDBConfig, gstrDBEmpTree, gstrDBEmpPR)
        oUser.GetUserInfo("ADMIN", dt1)
        Assert.True(oUser.Logon("ADMIN", dt1.Rows(0)("UserPwd")))
        Assert.True(oUser.ChangePassword(dt1.Rows(0)("UserPwd"), "PASSWORD"), oUser.errMsg)
        Logon("ADMIN", "PASSWORD")
    End Sub

    <Fact>
    Public Sub AdminConfirmationAcceptsOnlyAnAdministrator()
        Dim data = Program()
        AddJane(data)
        oUser = Logon("JANE", "jpass")
        Assert.False(oUser.isAdmin)
        Dim frm As New frmAskConfirmationAdmin
        Dim seen = Answering(Sub() frm.ShowDialog(), Sub()
                                                         frm.txtUserID.Text = "JANE" : frm.txtPassword.Text = "jpass"
                                                         frm.btnOK.PerformClick()
                                                     End Sub)
        Assert.Equal(DialogResult.Cancel, frm.DialogResult)
        Assert.Equal({"User ID 'JANE' has no administrator right."}, seen.ToArray())
        frm = New frmAskConfirmationAdmin
        Answering(Sub() frm.ShowDialog(), Sub()
                                              frm.txtUserID.Text = "ADMIN" : frm.txtPassword.Text = "0"
                                              frm.btnOK.PerformClick()
                                          End Sub)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.Equal("JANE", oUser.UserID)
    End Sub

    <Fact>
    Public Sub ChangeDirectoryWantsAllFiveDataFiles()
        Dim data = Program()
        Dim other = NewFolder(Path.GetDirectoryName(data) & "/other")
        File.Delete(other & "/PRTrans.kpd")
        Dim ok As Boolean = True
        Dim seen = Answering(Sub() ok = isValidDir(other))
        Assert.False(ok)
        Assert.Equal({"File PRTrans.KPD does not exist in " & other}, seen.ToArray())
        Assert.True(isValidDir(data))
    End Sub

    <Fact>
    Public Sub NewDataFolderKeepsTheAdminPassword()
        Dim data = Program()
        Assert.True(Logon("ADMIN", "0").ChangePassword("0", "s3cret"))
        ' NewSetupDatabase_Click after CreateWorkingDir made the folder
        Dim newDir = NewFolder(Path.GetDirectoryName(data) & "/new")
        Dim strEncData = oConfig.GetAdminPassword
        Dim ini As New BRADANOR_Product_Activation.INIAccess
        ini.INIWrite(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", newDir)
        PerformanceReview.My.MyProject.Application.SetApplicationObject()
        Assert.True(PerformanceReview.My.MyProject.Application.CheckConfigData())
        Assert.True(oConfig.SetAdminPassword(strEncData))
        Assert.Equal(newDir & "\PRConfig.kpd", gstrDBConfig)
        Logon("ADMIN", "s3cret")
    End Sub

    <Fact>
    Public Sub CompactAndRepairKeepsAPlainUserLoggedOn()
        Dim data = Program()
        AddJane(data)
        oUser = Logon("JANE", "jpass")
        Dim frm As New FrmCompactDB
        Dim seen = Answering(Sub() frm.ShowDialog(), Sub() frm.btnProcess.PerformClick())
        Assert.Equal({"Finish"}, seen.ToArray())
        Assert.Equal("JANE", oUser.UserID)
        Assert.Equal(5, Directory.GetFiles(data).Length)
        Assert.True(oConfig.GetConfiguration(), oConfig.ErrMessage)
    End Sub

    <Fact>
    Public Sub SaveDirectoryRefusesAFolderHoldingData()
        Dim data = Program()
        Dim empty = Directory.CreateDirectory(Path.GetDirectoryName(data) & "/empty").FullName
        Dim isAlreadyExist = GetType(FrmMainMenu).GetMethod("isAlreadyExist", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim main As New FrmMainMenu
        Dim found As Boolean
        Dim seen = Answering(Sub() found = CBool(isAlreadyExist.Invoke(main, {data})))
        Assert.True(found)
        Assert.Equal({"File EmployeeList.KPD is exist in " & data}, seen.ToArray())
        Assert.False(CBool(isAlreadyExist.Invoke(main, {empty})))
    End Sub

    <Fact>
    Public Sub ReleaseLockedFindsTheUserAndUnlocksHisAppraisal()
        Dim data = Program()
        AddJane(data)
        Assert.True(oDoc.DataBase.ExecuteNonQuery("insert into ReviewInfo (ReviewID, Seq, EmployeeTreeID, EmployeeName, ReviewInUseByUserID) values (7, 1, 3, 'Doe, Jane', 'JANE')"))
        oUser = Logon("ADMIN", "0")
        ' FrmReleaseLock's "..." button: FrmSearchUser lists the users found by employee name
        Dim search As New FrmSearchUser
        Answering(Sub() search.ShowDialog(), Sub() search.btnOK.PerformClick())
        Assert.Equal("JANE", search.UserID)
        Assert.Equal("Doe, Jane", search.UserName)
        Dim locked As New DataTable
        Assert.True(oDoc.ListLockedTransaction(search.UserID, locked))
        Assert.Equal(7, CInt(locked.Rows.Cast(Of DataRow)().Single()(0)))
        Assert.True(oDoc.ReleaseLockReviewDocument(locked.Rows(0)(0), locked.Rows(0)(1)))
        Assert.True(oDoc.ListLockedTransaction(search.UserID, locked))
        Assert.Equal(0, locked.Rows.Count)
    End Sub

    <Fact>
    Public Sub ProductActivationStaysInEvaluation()
        Program()
        Dim result As BRADANOR_Product_Activation.clsActivation.ActivationResultStatus
        Dim seen = Answering(Sub() result = ActivationInst.CheckActivationStatus(True))
        Assert.NotEqual(BRADANOR_Product_Activation.clsActivation.ActivationResultStatus.ActivatedStatusOK, result)
        Assert.NotEqual(BRADANOR_Product_Activation.clsActivation.ActivationResultStatus.AlreadyActivated, result)
        ' FrmMainMenu_Load hides Check for Updates in the demo version
        Assert.True(ActivationInst.MyProdInfo.IsDemoVersion)
    End Sub
End Class
