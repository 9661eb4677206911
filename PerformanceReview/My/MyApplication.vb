' Runs the application's start and end. On startup it stops a second instance, swaps in pending
' helper executables (relaunching itself elevated if it must), shows a splash screen, then builds
' the shared data objects in GlobalVariable from database paths read from an INI file. It then
' upgrades those databases' tables and seed rows and settles the ADMIN login before naming the
' main form. A startup failure shows a message and stops the process with End, so each later step
' can assume the earlier ones succeeded. On shutdown it closes every shared object's connection.
' Other code talks through the public events, raised via the wrapper subs further down.
Imports System.IO
Imports System.Runtime.InteropServices
Namespace My
    Partial Class MyApplication
        ''' <summary>
        ''' Visual Basic lets only the declaring class raise its own events, so other forms raise
        ''' these through the RaiseEvent_/Raise_ wrapper subs below, and the handlers are attached
        ''' elsewhere. Raising an event that has no handler attached does nothing.
        ''' </summary>
        Public Event AddNewGoal(ByVal EmployeeTreeID As Long, ByVal GoalID As Long)
        Public Event ChangeGoal(ByVal EmployeeTreeID As Long, ByVal GoalID As Long)
        Public Event DisplayEmployeeGoal()
        Public Event AddNewAppraisal(ByVal EmployeeTreeID As Long, ByVal ReviewID As Long)
        ''' <summary>
        ''' sAction is passed through untouched, and its meaning is left to the handlers.
        ''' </summary>
        Public Event DisplayLog(ByVal sAction As String, ByVal EmployeeTreeID As Long, ByVal LogID As Long)
        ''' <summary>
        ''' The whole setup of a new review travels as one event. It carries the period, the self,
        ''' multi and group review flags, the period length in months, and the reviewer rows in
        ''' dtReviewer, so one handler receives everything in a single call.
        ''' </summary>
        Public Event InputPerformanceReview(ByVal EmployeeTreeID As Long, ByVal StartDate As Date, ByVal EndDate As Date, ByVal isIncludeSelfReview As Boolean, ByVal isMultiReview As Boolean, _
                                            ByVal isWillBeGroup As Boolean, ByVal iPeriodMth As Integer, ByVal dtReviewer As DataTable)
        Public Event RefreshReminder()
        Public Event ShowLogEmployee()
        Public Event ShowGoalEmployee()
        Public Event ShowAppraisalEmployee()
        Public Event ShowScreenAbout()
        Public Event EditAppraisal(ByVal EmployeeTreeID As Long, ByVal ReviewID As Long, ByVal Seq As Byte, ByVal sMode As String)
        Public Event ShowAssessingReminder()
        Public Event ChangeBusinessName()
        Public Event AddNewEmployee(ByVal GroupID As Long, ByVal EmployeeTreeID As Long)
        Public Event DisplayMessage(ByVal strMessage As String)
        Public Event ChangeFormatDate()
        Public Event ClearActionMenuItem()
        ''' <summary>
        ''' The menu item and the delegate travel together, so a handler can attach the item and
        ''' know which routine it should run.
        ''' </summary>
        Public Event AddActionMenuIten(ByVal mnu As ToolStripItem, ByVal delFunc As [Delegate])
        Public Event RefreshList()

        ''' <summary>
        ''' StartUpPath and FullPath are empty until the first lines of Startup fill them.
        ''' AdjustExecutables reads both, so it must not run before they are set.
        ''' </summary>
        Dim StartUpPath As String = ""
        Dim FullPath As String = ""
        Dim FileExe As String = ""

        ''' <summary>
        ''' Each shared object is closed in its own Try block, so an object that is already Nothing,
        ''' or a failed Close, cannot stop the ones after it. The progress bar is stepped seven
        ''' times to show the user that the work is advancing.
        ''' </summary>
        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            Dim frmMsg As New FrmCloseMsg()
            Dim ex As Exception
            Dim DBUser As String
            frmMsg.Show()
            frmMsg.pbar.Increment(1)

            Try
                ' The connection is closed only while it is open. Then the global reference is
                ' cleared so nothing else can reach the object.
                If GlobalVariable.oConfig.Database.Connection.State = ConnectionState.Open Then
                    GlobalVariable.oConfig.Database.Connection.Close()
                End If
                GlobalVariable.oConfig = Nothing
            Catch ex
            End Try
            Try
                ' oForm shares the progress step taken before oConfig, so there is no separate
                ' increment between these two blocks.
                If GlobalVariable.oForm.Database.Connection.State = ConnectionState.Open Then
                    GlobalVariable.oForm.Database.Connection.Close()
                End If
                GlobalVariable.oForm = Nothing
            Catch ex
            End Try
            frmMsg.pbar.Increment(1)
            Try
                If GlobalVariable.oEmpGoal.DataBase.Connection.State = ConnectionState.Open Then
                    GlobalVariable.oEmpGoal.DataBase.Connection.Close()
                End If
                GlobalVariable.oEmpGoal = Nothing
            Catch ex
            End Try
            frmMsg.pbar.Increment(1)
            Try
                ' Employee and UserAuthorization close through their own CloseConnection methods,
                ' not by reaching into a Database property as the other objects do.
                GlobalVariable.oEmp.CloseConnection()
                GlobalVariable.oEmp = Nothing
            Catch ex
            End Try
            frmMsg.pbar.Increment(1)
            Try
                If GlobalVariable.oEmpLog.Database.Connection.State = ConnectionState.Open Then
                    GlobalVariable.oEmpLog.Database.Connection.Close()
                End If
                GlobalVariable.oEmpLog = Nothing
            Catch ex
            End Try
            frmMsg.pbar.Increment(1)
            Try
                If GlobalVariable.oDoc.DataBase.Connection.State = ConnectionState.Open Then
                    GlobalVariable.oDoc.DataBase.Connection.Close()
                End If
                GlobalVariable.oDoc = Nothing
            Catch ex
            End Try
            frmMsg.pbar.Increment(1)
            Try
                DBUser = GlobalVariable.oUser.UserID
                GlobalVariable.oUser.CloseConnection()
                GlobalVariable.oUser = Nothing
            Catch ex
            End Try
            frmMsg.pbar.Increment(1)
            ' The collection runs after every global reference has been cleared, so the released
            ' objects are eligible before the closing message goes away.
            GC.Collect()

            frmMsg.Close()
            frmMsg = Nothing
        End Sub

        Public Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

            ' MsgBoxStyle members are separate bit flags, so adding them works the same as Or.
            ' YesNo 4 + Question 32 + DefaultButton2 256 gives 292, which means a Yes/No question
            ' whose default button is No.
            GlobalVariable.pMsgYesNo = MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2
            GlobalVariable.pMsgInfo = MsgBoxStyle.OkOnly + MsgBoxStyle.Information
            GlobalVariable.pMsgCritical = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical

            Dim FirstExec As Boolean = False

            ' FullPath is the path of the running assembly. AdjustExecutables relaunches this
            ' exact file when it needs elevation.
            FullPath = System.Reflection.Assembly.GetExecutingAssembly().Location
            FileExe = System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).Name
            StartUpPath = My.Application.Info.DirectoryPath

            ' Only whether the marker file exists is checked; its contents are never read.
            GlobalVariable.isAuthorMode = System.IO.File.Exists(StartUpPath & "\txtAuthor.txt")

            ' When this marker file exists, the ADMIN password dialog further down is forced,
            ' whatever password is already stored.
            FirstExec = System.IO.File.Exists(StartUpPath & "\FirstExec.txt")

            Try
                ' When another instance is running, that instance's window has already been
                ' brought forward, and this process stops at once.
                If PrevAppInstanceExists() Then
                    End
                End If

                Dim gotToBeRerun As Boolean

                ' gotToBeRerun starts as False and only AdjustExecutables can set it. It is set
                ' only after the helper executables were replaced in an elevated run, and it is
                ' then handed to the splash screen.
                AdjustExecutables(gotToBeRerun)

                GlobalVariable.PSettingsINIFileName = "NPSettings_PR.ini"
                GlobalVariable.SettingsINIFileName = "PR.ini"
                GlobalVariable.ProdFileExt = ".KPD"
                GlobalVariable.ProdSplashFName = "logo.tif"
                GlobalVariable.CommonAppDataCompanyName = "BRADANOR"
                GlobalVariable.CommonAppDataProductName = "Performance Review"
                ' SetApplicationObject looks for the settings INI inside CommonAppDataProductDir,
                ' so both folders must be built before it is called. The product folder is the
                ' company folder under CommonApplicationData, with the product name added below
                ' it.
                GlobalVariable.CommonAppDataCompanyDir = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), GlobalVariable.CommonAppDataCompanyName)
                GlobalVariable.CommonAppDataProductDir = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), GlobalVariable.CommonAppDataCompanyName & "\" & GlobalVariable.CommonAppDataProductName)

                Dim frmSplash As SplashScreen

                frmSplash = New SplashScreen

                frmSplash.GotToBeRerun = gotToBeRerun
                ' Any result other than OK, including the user closing the splash, ends the
                ' program before any database is touched.
                If frmSplash.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    End
                End If

                frmSplash = Nothing

                GlobalVariable.gHelpFile = My.Application.Info.DirectoryPath & "\Performance Review Quickstart Guide & User Manual 2011.pdf"
                GlobalVariable.gAdviceFile = My.Application.Info.DirectoryPath & "\pfeadv.hlp"

                ' Creates the shared objects first. CheckConfigData then reopens oConfig's
                ' connection after it alters tables, so oConfig must already exist when that runs.
                SetApplicationObject()

                ' The schema and the default INICONFIG rows are put in place before
                ' GetConfiguration reads them. If this order were reversed, an older database
                ' would be read before its missing rows were added.
                If Not CheckConfigData() Then
                    End
                End If

                If Not GlobalVariable.oConfig.GetConfiguration() Then
                    MsgBox("Fail to get system configuration." & vbCrLf & _
                           GlobalVariable.oConfig.ErrMessage, _
                           GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                    End
                End If
                ' The date format and the message box title are taken from configuration here.
                ' Boxes shown earlier in startup use whatever MsgBoxTitle held before this line.
                GlobalVariable.gstrFormatDate = GlobalVariable.oConfig.FormatDate
                GlobalVariable.MsgBoxTitle = "Performance Review - " & GlobalVariable.oConfig.CompanyName

                If My.Application.CommandLineArgs.Count > 0 Then
                    ' The reset logs on as ADMIN using the stored password value itself, then
                    ' changes it to the fixed text "PASSWORD". A failed Logon or ChangePassword
                    ' skips the message without any error. If there is no ADMIN row, Rows(0)
                    ' throws, and the outer Catch ends the program.
                    If My.Application.CommandLineArgs(0) = "/resetpassword" Then
                        Dim dt1 As New DataTable

                        GlobalVariable.oUser = New CompPerformanceReview.UserAuthorization(GlobalVariable.gstrDBConfig, _
                                                                                            GlobalVariable.gstrDBEmpTree, _
                                                                                            GlobalVariable.gstrDBEmpPR)
                        GlobalVariable.oUser.GetUserInfo("ADMIN", dt1)
                        Dim msg As String = ""

                        If GlobalVariable.oUser.Logon("ADMIN", dt1.Rows(0)("UserPwd")) Then
                            If GlobalVariable.oUser.ChangePassword(dt1.Rows(0)("UserPwd"), "PASSWORD") Then
                                msg = "Password for 'ADMIN' has been updated become PASSWORD." & vbCrLf & "Please update the password immediatelly."
                                MsgBox(msg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End If
                        End If
                        dt1 = Nothing
                    End If
                End If


                Dim dt As New DataTable

                ' The reset path above may have created oUser already. It is built here only when
                ' it was not.
                If GlobalVariable.oUser Is Nothing Then
                    GlobalVariable.oUser = New CompPerformanceReview.UserAuthorization(GlobalVariable.gstrDBConfig, _
                                                                                        GlobalVariable.gstrDBEmpTree, _
                                                                                        GlobalVariable.gstrDBEmpPR)
                End If

                ' For every edition except Professional, the ADMIN row decides the next step. A
                ' stored password of "0", or the FirstExec marker, forces the change-password
                ' dialog. In every other case oUser is set to Nothing.
                If GlobalVariable.ActivationInst.MyProdInfo.EditionCode() <> _
                GlobalVariable.ActivationInst.MyProdInfo.AllEditionCode.Professional Then
                    GlobalVariable.oUser.GetUserInfo("ADMIN", dt)
                    If dt.Rows(0)("UserPwd").ToString.Trim = "0" OrElse FirstExec Then
                        ' The stored value is passed to Logon as the password, so this check
                        ' passes when the row can be matched against itself.
                        If Not GlobalVariable.oUser.Logon("ADMIN", dt.Rows(0)("UserPWD")) Then
                            MsgBox("Fail Verification ADMIN." & vbCrLf & _
                                   "Program will now be closed." & vbCrLf & _
                                    GlobalVariable.oUser.errMsg, _
                                    GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End

                        Else
                            Dim frmPass As New FrmChangePassword
                            ' The dialog runs in initiate mode with the old password supplied, so
                            ' the user only types the new one. The program then logs on again with
                            ' the trimmed new text, to confirm it took effect.
                            frmPass.isInitiateAdminPassword = True
                            frmPass.oldAdminPassword = dt.Rows(0)("UserPwd")
                            frmPass.ShowDialog()
                            ' Cancelling the first password setup ends the program, so this path
                            ' never reaches the main form without a new ADMIN password.
                            If frmPass.DialogResult = Windows.Forms.DialogResult.Cancel Then
                                End
                            Else
                                If Not GlobalVariable.oUser.Logon("ADMIN", frmPass.txtNew1.Text.Trim) Then
                                    MsgBox("Fail logon as ADMIN." & vbCrLf & _
                                           GlobalVariable.oUser.errMsg, _
                                            GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                                    End
                                End If
                            End If
                            frmPass.Dispose() ' with its controls, before Mono finalises the message box it owned
                            frmPass = Nothing
                        End If
                    Else
                        GlobalVariable.oUser = Nothing
                    End If
                End If
                dt = Nothing
                GC.Collect()

                ' The application framework shows MainForm once Startup returns, so the main menu
                ' opens only after every check above has passed.
                Me.MainForm = FrmMainMenu
            Catch ex As Exception
                ' Any exception not handled above, such as a missing ADMIN row, ends the program
                ' after this message.
                MsgBox("Fail to run application." & vbCrLf & ex.Message, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                End
            End Try

        End Sub
        ''' <summary>
        ''' Works out every database path from the ActiveDir key in the settings INI. It checks that
        ''' each file exists, then constructs the global data objects in order. Each object reports
        ''' a failure through ErrMessage instead of throwing, so ErrMessage is tested right after
        ''' construction and a failure ends the program. oForm must exist before oDoc, which takes
        ''' it as an argument.
        ''' </summary>
        Public Sub SetApplicationObject()
            Dim fileName As String
            Dim Path1 As String = ""
            Dim objINI As New BRADANOR_Product_Activation.INIAccess()

            fileName = GlobalVariable.CommonAppDataProductDir & "\" & GlobalVariable.SettingsINIFileName

            If Not IO.File.Exists(fileName) Then
                MsgBox("File " & GlobalVariable.SettingsINIFileName & " is missing. Program will now be closed.", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                End
            End If

            ' The INI default is empty. A missing key therefore gives paths such as
            ' "\PRConfig.kpd", which point at the root of the current drive. With ActiveDir set to
            ' X, the path becomes X\PRConfig.kpd.
            Path1 = objINI.INIRead(fileName, "Applications", "ActiveDir", "")

            GlobalVariable.gstrDBConfig = Path1 & "\PRConfig.kpd"
            ' A missing configuration database does not end the program here. The dialog gets the
            ' folder path, and the sub returns without creating any data objects, so the globals
            ' keep whatever they held before.
            If Not IO.File.Exists(GlobalVariable.gstrDBConfig) Then
                Dim frmMsg As New frmMsgNoDB
                frmMsg.DirPath = Path1
                frmMsg.ShowDialog()
                frmMsg = Nothing
                Exit Sub
            End If

            GlobalVariable.gstrDBForms = Path1 & "\Forms.kpd"
            If Not IO.File.Exists(GlobalVariable.gstrDBForms) Then
                MsgBox("File Forms.kpd is missing or can not be accessed.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                End
            End If

            GlobalVariable.gstrDBEmpTree = Path1 & "\EmployeeList.kpd"
            If Not IO.File.Exists(GlobalVariable.gstrDBEmpTree) Then
                MsgBox("File EmployeeList.kpd is missing or can not be accessed.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)

                End
            End If
            GlobalVariable.gstrDBEmpPR = Path1 & "\EmployeeDetail.kpd"
            If Not IO.File.Exists(GlobalVariable.gstrDBEmpPR) Then
                MsgBox("File EmployeeDetail.kpd is missing or can not be accessed.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                End
            End If
            GlobalVariable.gstrDBPRTrans = Path1 & "\PRTrans.kpd"
            If Not IO.File.Exists(GlobalVariable.gstrDBPRTrans) Then
                MsgBox("File PRTrans.kpd is missing or can not be accessed.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                End
            End If

            ' Clearing each reference before constructing again means a failed constructor cannot
            ' leave an older instance reachable through the global.
            GlobalVariable.oConfig = Nothing
            GlobalVariable.oConfig = New CompPerformanceReview.Configuration(GlobalVariable.gstrDBConfig)
            If GlobalVariable.oConfig.ErrMessage.Trim <> "" Then
                MsgBox("Fail to get system configuration. " & vbCrLf & GlobalVariable.oConfig.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                End
            End If

            GlobalVariable.oEmpGoal = Nothing
            GlobalVariable.oEmpGoal = New CompPerformanceReview.EmpGoal(GlobalVariable.gstrDBPRTrans)
            If GlobalVariable.oEmpGoal.ErrMessage.Trim <> "" Then
                MsgBox("Fail to generate object Employee Goal." & vbCrLf & GlobalVariable.oEmpGoal.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                End
            End If

            GlobalVariable.oEmp = Nothing
            GlobalVariable.oEmp = New CompPerformanceReview.Employee(GlobalVariable.gstrDBEmpTree, GlobalVariable.gstrDBEmpPR, GlobalVariable.gstrDBConfig)
            If GlobalVariable.oEmp.ErrMessage.Trim <> "" Then
                MsgBox("Fail to connect Employee database." & vbCrLf & GlobalVariable.oEmp.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                End
            End If
            GlobalVariable.oEmpLog = Nothing
            GlobalVariable.oEmpLog = New CompPerformanceReview.EmpLog(GlobalVariable.gstrDBPRTrans)
            If GlobalVariable.oEmpLog.ErrMessage.Trim <> "" Then
                MsgBox("Fail to generate object Employee Log." & vbCrLf & GlobalVariable.oEmpLog.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                End
            End If
            GlobalVariable.oForm = Nothing
            GlobalVariable.oForm = New CompPerformanceReview.FormReviewDesigner(GlobalVariable.gstrDBForms, GlobalVariable.gstrDBConfig)
            If GlobalVariable.oForm.ErrMessage.Trim <> "" Then
                MsgBox("Fail to generate object Form Designer." & vbCrLf & GlobalVariable.oForm.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                End
            End If
            ' Only for this one edition code, the manager-rights setting is raised to at least 5.
            ' A stored "3" is rewritten as "5", while "7" is left alone. A value that is not a
            ' number makes Convert.ToInt32 throw, which ends the program through the Catch.
            If GlobalVariable.ActivationInst.MyProdInfo.EditionCode() = "72C7E" Then

                Try
                    Dim sDesc As String = ""
                    If Not GlobalVariable.oConfig.GetINIDesc("CONFIGURATION", enumINIConfigItem.enMaxManagerRights, sDesc) Then
                        ' Err.Raise turns the false result into an exception, so the read failure
                        ' and the save failure both reach the same Catch.
                        Err.Raise(400, , GlobalVariable.oConfig.ErrMessage)
                    End If
                    If Convert.ToInt32(sDesc) < 5 Then
                        If Not GlobalVariable.oConfig.SaveINIConfig("CONFIGURATION", enumINIConfigItem.enMaxManagerRights, "5") Then
                            Err.Raise(400, , GlobalVariable.oConfig.ErrMessage)
                        End If
                    End If
                Catch ex As Exception
                    MsgBox("Fail verify configuration Maximum Manager Right. Program will now be closed." & ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                    End
                End Try
            End If

            GlobalVariable.oDoc = Nothing

            ' The key is set just before the Tern object below is constructed, and that object is
            ' then handed to clsDocReview.
            SetTernLicenseKey()

            Dim oTern As New SubSystems.TE.Tern

            GlobalVariable.oDoc = New CompPerformanceReview.clsDocReview(oTern, GlobalVariable.oForm, GlobalVariable.gstrDBPRTrans)
            ' dbConfigPath is set after construction, so the constructor itself never sees it.
            GlobalVariable.oDoc.dbConfigPath = GlobalVariable.gstrDBConfig
        End Sub
        Public Sub SetTernLicenseKey()
            SubSystems.TE.Tern.TerSetLicenseKey("YOUR-TERN-LICENSE-KEY")
        End Sub

        ''' <summary>
        ''' These wrappers hold no logic and pass their arguments straight through. They exist so
        ''' code outside this class can raise its events, which Visual Basic only allows the
        ''' declaring class to do.
        ''' </summary>
        Sub RaiseEvent_AddNewGoal(ByVal EmployeeTreeID As Long, ByVal GoalID As Long)
            RaiseEvent AddNewGoal(EmployeeTreeID, GoalID)
        End Sub
        Sub RaiseEvent_ChangeGoal(ByVal EmployeeTreeID As Long, ByVal GoalID As Long)
            RaiseEvent ChangeGoal(EmployeeTreeID, GoalID)
        End Sub
        Sub RaiseEvent_AddNewAppraisal(ByVal EmployeeTreeID As Long, ByVal ReviewID As Long)
            RaiseEvent AddNewAppraisal(EmployeeTreeID, ReviewID)
        End Sub
        Sub RaiseEvent_DisplayEmployeeGoal()
            RaiseEvent DisplayEmployeeGoal()
        End Sub
        Sub RaiseEvent_DisplayLog(ByVal sAction As String, ByVal EmployeeTreeID As Long, ByVal LogID As Long)
            RaiseEvent DisplayLog(sAction, EmployeeTreeID, LogID)
        End Sub
        Sub RaiseEvent_ShowLogEmployee()
            RaiseEvent ShowLogEmployee()
        End Sub
        Sub RaiseEvent_ShowGoalEmployee()
            RaiseEvent ShowGoalEmployee()
        End Sub
        Sub RaiseEvent_ShowAppraisalEmployee()
            RaiseEvent ShowAppraisalEmployee()
        End Sub
        Sub RaiseEvent_ShowScreenAbout()
            RaiseEvent ShowScreenAbout()
        End Sub
        Sub Raise_InputPerformanceReview(ByVal EmployeeTreeID As Long, ByVal StartDate As Date, ByVal EndDate As Date, _
                                         ByVal isIncludeSelfReview As Boolean, ByVal isMultiReview As Boolean, _
                                         ByVal isWillBeGroup As Boolean, ByVal iPeriodMth As Integer, ByVal dtReviewer As DataTable)
            RaiseEvent InputPerformanceReview(EmployeeTreeID, StartDate, EndDate, isIncludeSelfReview, isMultiReview, isWillBeGroup, iPeriodMth, dtReviewer)
        End Sub
        Sub Raise_RefreshReminder()
            RaiseEvent RefreshReminder()
        End Sub
        Sub Raise_EditAppraisal(ByVal EmployeeTreeID As Long, ByVal ReviewID As Long, ByVal seq As Byte, ByVal sMode As String)
            RaiseEvent EditAppraisal(EmployeeTreeID, ReviewID, seq, sMode)
        End Sub
        Sub RaiseEvent_ShowAssessingReminder()
            RaiseEvent ShowAssessingReminder()
        End Sub
        Sub RaiseEvent_ChangeBusinessName()
            RaiseEvent ChangeBusinessName()
        End Sub
        Sub RaiseEvent_AddNewEmployee(ByVal GroupID As Long, ByVal EmployeeTreeID As Long)
            RaiseEvent AddNewEmployee(GroupID, EmployeeTreeID)
        End Sub
        Sub RaiseEvent_DisplayMessage(ByVal strMessage As String)
            RaiseEvent DisplayMessage(strMessage)
        End Sub
        Sub RaiseEvent_ChangeFormatDate()
            RaiseEvent ChangeFormatDate()
        End Sub
        Sub Raise_ClearActionMenuItem()
            RaiseEvent ClearActionMenuItem()
        End Sub
        Sub Raise_AddActionMenuIten(mnu As ToolStripItem, delFunc As [Delegate])
            RaiseEvent AddActionMenuIten(mnu, delFunc)
        End Sub
        Sub Raise_RefreshList()
            RaiseEvent RefreshList()
        End Sub

        ''' <summary>
        ''' Returns True whenever another process with the same name is found, even when that
        ''' process has no main window to bring forward. MainWindowHandle is zero when the process
        ''' has no visible main window, and in that case the window calls are skipped.
        ''' </summary>
        Private Function PrevAppInstanceExists() As Boolean
            Dim p As Process = Win32Helper.GetRunningInstance(Process.GetCurrentProcess().ProcessName)

            If p IsNot Nothing Then
                Dim h As IntPtr = p.MainWindowHandle
                If IntPtr.Zero.Equals(h) = False Then
                    Win32Helper.ShowWindow(h, 9)
                    ' Restore window if minimised
                    Win32Helper.SetForegroundWindow(h)
                    ' Bring to the front
                End If

                Return True
            End If

            Return False
        End Function

        Private Function IsRunAsAdmin() As Boolean
            Dim Identity As Security.Principal.WindowsIdentity = Security.Principal.WindowsIdentity.GetCurrent
            Dim Principal As New Security.Principal.WindowsPrincipal(Identity)

            ' Under User Account Control, a process that is not elevated reports False here even
            ' when its user is an administrator. That is what makes the relaunch below happen.
            Return Principal.IsInRole(Security.Principal.WindowsBuiltInRole.Administrator)
        End Function

        ''' <summary>
        ''' Pending updates sit beside the executable as files ending in ".tmp". Replacing them
        ''' needs admin rights, so a process without them relaunches itself with the "runas" verb
        ''' and ends. An elevated process copies each ".tmp" file over its real name, deletes the
        ''' ".tmp" file and sets gotToBeRerun to True.
        ''' </summary>
        Private Sub AdjustExecutables(ByRef gotToBeRerun As Boolean)
            Dim RUPNewExe As String = IO.Path.Combine(StartUpPath, "RunProductUpdate.EXE.tmp")
            Dim ClientUpdaterNewExe As String = IO.Path.Combine(StartUpPath, "ClientUpdater.exe.tmp")
            Dim RestarterNewExe As String = IO.Path.Combine(StartUpPath, "RestarterPM.exe.tmp")

            ' Or evaluates all three checks, and any one file found is enough to start the update
            ' path.
            If IO.File.Exists(RUPNewExe) Or IO.File.Exists(ClientUpdaterNewExe) Or IO.File.Exists(RestarterNewExe) Then
                If Not IsRunAsAdmin() Then
                    'StartInfo.Verb="runas" will instruct the ProcessStartInfo to start the process elevated with Admin rights
                    'and will prompt the user to allow starting the process, if permission is granted, execution is successful

                    Dim itemStartInfo As New ProcessStartInfo
                    itemStartInfo.UseShellExecute = True 'StartInfo.UseShellExecute must be set to True for the runas Verb to work 
                    itemStartInfo.WorkingDirectory = Environment.CurrentDirectory
                    itemStartInfo.FileName = FullPath
                    itemStartInfo.Verb = "runas"
                    Try
                        ' If the user declines the elevation prompt, Start throws and the program
                        ' ends. If the user accepts, the elevated copy takes over and this process
                        ' ends as well.
                        System.Diagnostics.Process.Start(itemStartInfo)
                    Catch ex As Exception
                        End
                    End Try
                    End
                Else
                    If IO.File.Exists(RUPNewExe) Then
                        ' GetFileNameWithoutExtension drops only the last extension, so
                        ' "RunProductUpdate.EXE.tmp" is copied to "RunProductUpdate.EXE",
                        ' overwriting the existing file. The delete runs after the copy, so a
                        ' failed copy leaves the ".tmp" file in place for the next start.
                        IO.File.Copy(RUPNewExe, IO.Path.Combine(StartUpPath, IO.Path.GetFileNameWithoutExtension(RUPNewExe)), True)
                        IO.File.Delete(RUPNewExe)
                    End If

                    If IO.File.Exists(ClientUpdaterNewExe) Then
                        IO.File.Copy(ClientUpdaterNewExe, IO.Path.Combine(StartUpPath, IO.Path.GetFileNameWithoutExtension(ClientUpdaterNewExe)), True)
                        IO.File.Delete(ClientUpdaterNewExe)
                    End If

                    If IO.File.Exists(RestarterNewExe) Then
                        IO.File.Copy(RestarterNewExe, IO.Path.Combine(StartUpPath, IO.Path.GetFileNameWithoutExtension(RestarterNewExe)), True)
                        IO.File.Delete(RestarterNewExe)
                    End If
                    gotToBeRerun = True
                End If
            End If
        End Sub

        ''' <summary>
        ''' Brings three databases up to the schema the rest of the code expects: configuration,
        ''' then PRTrans, then EmployeeDetail. It adds missing INICONFIG rows, tables and columns,
        ''' widens short text columns, and backfills the new columns. Every Err.Raise lands in the
        ''' single Catch at the end, which shows the message and returns False, and the caller then
        ''' ends the program. Some failed ALTER or CREATE statements end the program directly
        ''' instead.
        ''' </summary>
        Public Function CheckConfigData() As Boolean
            Dim dbConfig As New CompPerformanceReview.clsDatabase(GlobalVariable.gstrDBConfig, GlobalVariable.gDBUserID, GlobalVariable.gDBUserPWD, GlobalVariable.gDBPwd)
            Dim Result As Boolean = True
            Dim strSQL As String = ""
            Dim ex As Exception
            Dim dt As DataTable
            Try
                If dbConfig.ErrMessage.Trim <> "" Then
                    Err.Raise(402, , "Fail verify configuration database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage)
                End If

                Dim iCount As Integer = 0
                'Auto Numbering Employee
                iCount = dbConfig.ExecuteScalar("select count(*) from INICONFIG where [GROUP] = 'CONFIGURATION' and [code] = 9")

                If dbConfig.ErrMessage.Trim <> "" Then
                    Err.Raise(402, , "Fail verify configuration database [Auto Numbering Employee]. Program will now be closed." & vbCrLf & dbConfig.ErrMessage)
                End If

                ' Only code 9 is counted, but codes 9 to 12 are inserted together. A database that
                ' has code 9 without code 10 does not get the missing row.
                If iCount = 0 Then
                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK) values ('CONFIGURATION', 9, '0', 'Flag Employee Numbering' )"
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If

                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK) values ('CONFIGURATION', 10, '', 'Prefix Employee Numbering' )"
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If

                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK) values ('CONFIGURATION', 11, '1', 'Flag include Year Month for employee Numbering' )"
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If

                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK) values ('CONFIGURATION', 12, '3', 'Length Seq number' )"
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If
                End If

                'Employee Support Text
                iCount = dbConfig.ExecuteScalar("select count(*) from INICONFIG where [GROUP] = 'CONFIGURATION' and [code] = 13")

                If dbConfig.ErrMessage.Trim <> "" Then
                    Err.Raise(402, , "Fail verify configuration database [Employee Support Text]. Program will now be closed." & vbCrLf & dbConfig.ErrMessage)
                End If

                If iCount = 0 Then
                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK) values ('CONFIGURATION', 13, '1', 'Flag for View Employee Support Text for Non Manager' )"
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If

                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK) values ('CONFIGURATION', 14, '1', 'Flag for View Result Document for Non Manager' )"
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If
                End If

                'Total Manager Rights
                iCount = dbConfig.ExecuteScalar("select count(*) from INICONFIG where [GROUP] = 'CONFIGURATION' and [code] = 15")

                If dbConfig.ErrMessage.Trim <> "" Then
                    Err.Raise(402, , "Fail verify configuration database [Total Manager Rights]. Program will now be closed." & vbCrLf & dbConfig.ErrMessage)
                End If

                If iCount = 0 Then
                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK) values ('CONFIGURATION', 15, '1', 'Flag for Total Manager Rights' )"
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If

                End If


                'Employee List Order
                iCount = dbConfig.ExecuteScalar("select count(*) from INICONFIG where [GROUP] = 'CONFIGURATION' and [code] = 16")

                If dbConfig.ErrMessage.Trim <> "" Then
                    Err.Raise(402, , "Fail verify configuration database [Auto Numbering Employee]. Program will now be closed." & vbCrLf & dbConfig.ErrMessage)
                End If

                If iCount = 0 Then
                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK) values ('CONFIGURATION', 16, '1', 'Employee List Order' )"
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If

                End If

                'Employee User Defined Text
                iCount = dbConfig.ExecuteScalar("select count(*) from INICONFIG where [GROUP] = 'CONFIGURATION' and [code] = 17")

                If dbConfig.ErrMessage.Trim <> "" Then
                    Err.Raise(402, , "Fail verify configuration database [Employee User Defined Text]. Program will now be closed." & vbCrLf & dbConfig.ErrMessage)
                End If

                If iCount = 0 Then
                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK) values ('CONFIGURATION', 17, '', 'Employee User Defined Text 1' )"
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If

                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK) values ('CONFIGURATION', 18, '', 'Employee User Defined Text 2' )"
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If

                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK) values ('CONFIGURATION', 19, '', 'Employee User Defined Text 3' )"
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If

                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK) values ('CONFIGURATION', 20, '', 'Employee User Defined Text 4' )"
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If

                End If

                'Log Group
                iCount = dbConfig.ExecuteScalar("select count(*) from INICONFIG where [GROUP] = 'LOGGROUP'")

                If dbConfig.ErrMessage.Trim <> "" Then
                    Err.Raise(402, , "Fail verify configuration database [Log Group]. Program will now be closed." & vbCrLf & dbConfig.ErrMessage)
                End If

                If iCount = 0 Then
                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK, [DEFAULT]) values ('LOGGROUP', 1, 'NOT CONFIDENTIAL', '', TRUE ); "
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If


                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK, [DEFAULT]) values ('LOGGROUP', 2, 'MANAGER AND EMPLOYEE', '', TRUE ); "
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If


                    strSQL = "insert into INICONFIG ([GROUP], [CODE], [DESC], REMARK, [DEFAULT]) values ('LOGGROUP', 3, 'MANAGER ONLY', '', TRUE ); "
                    If Not dbConfig.ExecuteNonQuery(strSQL) Then
                        Err.Raise(402, , dbConfig.ErrMessage)
                    End If
                End If

                If Not dbConfig.CheckIfTableExists("MstUserConfig") Then
                    ' The primary key is UserID plus Code together, so a user can hold each
                    ' setting code once.
                    If Not dbConfig.ExecuteNonQuery("create table MstUserConfig (UserID Text(20), [Code] integer, [VALUE] Text(50), REMARK Text(100), CONSTRAINT PrimaryKey PRIMARY KEY(UserID, [Code])  )") Then
                        MsgBox("Fail to create table 'User Configuration'. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        End
                    End If
                End If

                ' The CODE=1 row is fetched only so that the DESC column's MaxLength can be read.
                ' With a length of 50, the column is widened to TEXT(100); with 100 or more, it is
                ' left alone.
                dt = dbConfig.GetDataTable("select * from INICONFIG where [GROUP]='CONFIGURATION' and [CODE]=1")
                If dbConfig.ErrMessage.Trim = "" Then
                    If dt.Columns("DESC").MaxLength < 100 Then
                        ' The result of this ALTER is not checked, unlike the ones further down.
                        ' oConfig's connection is then closed and reopened, so it works against
                        ' the changed table.
                        dbConfig.ExecuteNonQuery("ALTER TABLE INICONFIG ALTER COLUMN [DESC] TEXT(100)")
                        GlobalVariable.oConfig.Database.Connection.Close()
                        GlobalVariable.oConfig.Database.Connection.Open()
                    End If
                End If
                'end of dbconfig
                dbConfig.Connection.Close()
                dbConfig = Nothing

                ' The same dbConfig variable is reused for the PRTrans database once the
                ' configuration connection above has been closed.
                dbConfig = New CompPerformanceReview.clsDatabase(GlobalVariable.gstrDBPRTrans, GlobalVariable.gDBUserID, GlobalVariable.gDBUserPWD, GlobalVariable.gDBPwd)

                ' Each new column is added only when it is missing, so running this at every start
                ' changes nothing once the database is current.
                If Not dbConfig.DoesFieldExist("ReviewInfo", "CreatedDate") Then
                    If Not dbConfig.ExecuteNonQuery("Alter table ReviewInfo Add Column CreatedDate DateTime") Then
                        MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        End
                    End If
                End If

                If Not dbConfig.DoesFieldExist("ReviewInfo", "GroupReviewID") Then
                    If Not dbConfig.ExecuteNonQuery("Alter table ReviewInfo Add Column GroupReviewID Integer") Then
                        MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        End
                    End If
                End If

                If Not dbConfig.CheckIfTableExists("ReviewGroup") Then
                    If Not dbConfig.ExecuteNonQuery("create table ReviewGroup (ReViewGroupID Integer CONSTRAINT PrimaryKey PRIMARY KEY, CreatedDate DateTime )") Then
                        MsgBox("Fail to create table 'Review Group'. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        End
                    End If
                End If

                If Not dbConfig.DoesFieldExist("EmployeeGoals", "GoalTarget") Then
                    ' This one statement adds three Double columns. The Update that follows sets
                    ' all three to 0 in the rows that already exist, because the default applies
                    ' only to rows inserted later.
                    If Not dbConfig.ExecuteNonQuery("Alter table EmployeeGoals Add Column GoalTarget Double default 0, Column GoalAchieve Double default 0, Column GoalPct Double default 0") Then
                        MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        End
                    End If
                    dbConfig.ExecuteNonQuery("Update EmployeeGoals set GoalTarget = 0, GoalAchieve = 0, GoalPct = 0")
                End If

                If Not dbConfig.DoesFieldExist("ReviewRatings_Goals", "GoalTarget") Then
                    If Not dbConfig.ExecuteNonQuery("Alter table ReviewRatings_Goals Add Column GoalTarget Double default 0, Column GoalAchieve Double default 0, Column GoalPct Double default 0") Then
                        MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        End
                    End If
                    dbConfig.ExecuteNonQuery("Update ReviewRatings_Goals set GoalTarget = 0, GoalAchieve = 0, GoalPct = 0")
                End If

                If Not dbConfig.DoesFieldExist("EmployeeLogs", "LogGroup") Then
                    ' Existing logs are set to group 1, which is the first LOGGROUP code seeded
                    ' above.
                    If Not dbConfig.ExecuteNonQuery("Alter table EmployeeLogs Add Column LogGroup Double default 1") Then
                        MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        End
                    End If
                    dbConfig.ExecuteNonQuery("Update EmployeeLogs set LogGroup = 1")

                End If

                If Not dbConfig.DoesFieldExist("ReviewInfo", "isFinal") Then
                    If Not dbConfig.ExecuteNonQuery("Alter table ReviewInfo Add Column isFinal YESNO") Then
                        MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        End
                    End If
                    dbConfig.ExecuteNonQuery("Update ReviewInfo set isFinal = FALSE")
                End If


                If Not dbConfig.DoesFieldExist("ReviewInfo", "EmpComment") Then
                    If Not dbConfig.ExecuteNonQuery("Alter table ReviewInfo Add Column EmpComment Memo, RevComment Memo") Then
                        MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        End
                    End If
                    dbConfig.ExecuteNonQuery("Update ReviewInfo set EmpComment = '', RevComment=''")
                End If

                If Not dbConfig.DoesFieldExist("EmployeeLogs", "ActionPlan") Then
                    If Not dbConfig.ExecuteNonQuery("Alter table EmployeeLogs Add Column ActionPlan Memo, EmpComment Memo, MgrComment Memo") Then
                        MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        End
                    End If
                    dbConfig.ExecuteNonQuery("Update EmployeeLogs set ActionPlan='', EmpComment='', MgrComment=''")
                End If

                ' The ReviewID=0 filter is there only to read column metadata; the returned rows,
                ' if any, are not used. Each column is widened only when it is at or below the old
                ' size. EmployeeName at 30 becomes 100, and at 100 it is skipped.
                dt = dbConfig.GetDataTable("select * from ReviewInfo where ReviewID=0 and seq=0")
                If dbConfig.ErrMessage.Trim = "" Then
                    If dt.Columns("EmployeeName").MaxLength <= 30 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [EmployeeName] TEXT(100)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("ReviewName").MaxLength <= 30 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [ReviewName] TEXT(100)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("JOBTITLE").MaxLength <= 30 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [JOBTITLE] TEXT(100)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    ' JobCode and Exempt have their own thresholds and target sizes (50 and 30),
                    ' unlike the 100 used for most text columns here.
                    If dt.Columns("JobCode").MaxLength <= 10 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [JobCode] TEXT(50)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("Department").MaxLength <= 30 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [Department] TEXT(100)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("Division").MaxLength <= 30 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [Division] TEXT(100)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("Location").MaxLength <= 30 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [Location] TEXT(100)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("ReviewerName").MaxLength <= 40 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [ReviewerName] TEXT(100)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("ReviewerTitle").MaxLength <= 30 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [ReviewerTitle] TEXT(100)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("SalaryGrade").MaxLength <= 20 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [SalaryGrade] TEXT(100)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("Exempt").MaxLength <= 20 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [Exempt] TEXT(30)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    ' The four user-defined columns go from at most 50 up to 150, which is wider
                    ' than the other text fields.
                    If dt.Columns("UserDefined1").MaxLength <= 50 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [UserDefined1] TEXT(150)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("UserDefined2").MaxLength <= 50 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [UserDefined2] TEXT(150)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("UserDefined3").MaxLength <= 50 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [UserDefined3] TEXT(150)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("UserDefined4").MaxLength <= 50 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE ReviewInfo ALTER COLUMN [UserDefined4] TEXT(150)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If

                    GlobalVariable.oConfig.Database.Connection.Close()
                    GlobalVariable.oConfig.Database.Connection.Open 'this is needed since changing the length of Text DB
                End If
                dbConfig.Connection.Close()
                dbConfig = Nothing

                ' The last database is EmployeeDetail. Only its Employee table is reshaped,
                ' following the same pattern of reading metadata and then widening.
                dbConfig = New CompPerformanceReview.clsDatabase(GlobalVariable.gstrDBEmpPR, GlobalVariable.gDBUserID, GlobalVariable.gDBUserPWD, GlobalVariable.gDBPwd)

                dt = dbConfig.GetDataTable("select * from Employee where EmployeeTreeID=0")
                If dbConfig.ErrMessage.Trim = "" Then
                    If dt.Columns("SalaryGrade").MaxLength <= 30 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE EMPLOYEE ALTER COLUMN [SalaryGrade] TEXT(100)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("Department").MaxLength <= 50 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE EMPLOYEE ALTER COLUMN [Department] TEXT(100)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    If dt.Columns("Division").MaxLength <= 50 Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE EMPLOYEE ALTER COLUMN [Division] TEXT(100)") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    ' The type is checked through the column's .NET type name. An Int32 Salary
                    ' column is switched to Double once, and later runs see Double and skip it.
                    If dt.Columns("Salary").DataType.FullName = "System.Int32" Then
                        If Not dbConfig.ExecuteNonQuery("ALTER TABLE EMPLOYEE ALTER COLUMN [Salary] Double") Then
                            MsgBox("Fail to update database. Program will now be closed." & vbCrLf & dbConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            End
                        End If
                    End If
                    GlobalVariable.oConfig.Database.Connection.Close()
                    GlobalVariable.oConfig.Database.Connection.Open 'this is needed since changing the length of Text DB
                End If

                dbConfig.Connection.Close()

                ' After a short pause, oConfig's connection is closed and reopened once more, if
                ' it is not closed. A failure in this refresh is ignored and does not fail
                ' startup.
                System.Threading.Thread.Sleep(150)
                If GlobalVariable.oConfig IsNot Nothing Then
                    If GlobalVariable.oConfig.Database.Connection.State <> ConnectionState.Closed Then
                        Try
                            GlobalVariable.oConfig.Database.Connection.Close()
                            System.Threading.Thread.Sleep(50)
                            GlobalVariable.oConfig.Database.Connection.Open()
                        Catch ex
                        End Try
                    End If
                End If
                ' Pending window messages are processed before startup continues, so dialogs shown
                ' during the upgrade can finish repainting.
                Windows.Forms.Application.DoEvents()
            Catch ex
                MsgBox("Runtime Error. Program will now be closed." & vbCrLf & ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                ' False tells Startup to end the program. The message has already been shown, so
                ' the caller shows nothing more.
                Result = False
            End Try
            dbConfig = Nothing

            Return Result
        End Function

        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance

        End Sub
    End Class

End Namespace
