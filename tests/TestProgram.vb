Imports System.Runtime.ExceptionServices
Imports CompPerformanceReview
Imports PerformanceReview

''' <summary>What every test shares: a fresh data folder, the program started as My.MyApplication starts it, logon, and the modal-dialog driver.</summary>
Friend Module TestProgram

    ''' <summary>The folder of the test dll (template/ and the INI files are beside it).</summary>
    Friend ReadOnly Bin As String = Path.GetDirectoryName(GetType(TestProgram).Assembly.Location)

    ''' <summary>How long one Driving call may take before every dialog is closed and the test fails.</summary>
    Friend Deadline As TimeSpan = TimeSpan.FromSeconds(60)

    ''' <summary>A folder (a new temporary one when dir is empty) holding fresh copies of the template files.</summary>
    Friend Function NewDataFolder(Optional ByVal dir As String = Nothing) As String
        If dir Is Nothing Then dir = Path.Combine(Path.GetTempPath(), "prtest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For Each f In Directory.GetFiles(Path.Combine(Bin, "template"))
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
        Return dir
    End Function

    ''' <summary>
    ''' Starts the program as MyApplication_Startup does after the splash: a settings folder whose PR.ini names the data
    ''' folder (a fresh one, "Database" in the settings folder, when data is empty), SetApplicationObject, CheckConfigData,
    ''' the configuration read; nothing left from earlier tests and nobody logged on (admin: ADMIN is). Returns the data folder.
    ''' </summary>
    Friend Function Program(Optional ByVal data As String = Nothing, Optional ByVal admin As Boolean = False) As String
        ' owned forms first let go: a form finalized later must not reach a disposed owner (Mono's Dispose does)
        Dim open = Application.OpenForms.Cast(Of Form)().ToList()
        For Each f In open.SelectMany(Function(x) x.OwnedForms).Concat(open).Where(Function(x) Not x.IsDisposed).ToList()
            f.Owner = Nothing
        Next
        open.ForEach(Sub(f) f.Dispose())
        Dim app = PerformanceReview.My.MyProject.Application
        For Each ev In app.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.DeclaredOnly)
            If GetType([Delegate]).IsAssignableFrom(ev.FieldType) Then ev.SetValue(app, Nothing)
        Next
        oUser = Nothing : isShowPeerName = False : isChangingCurrency = False
        Dim settings = Path.Combine(Path.GetTempPath(), "prtest-" & Guid.NewGuid().ToString("N"))
        If data Is Nothing Then data = NewDataFolder(settings & "/Database") Else Directory.CreateDirectory(settings)
        File.WriteAllText(settings & "/PR.ini", "[Applications]" & vbLf & "ActiveDir=" & data & vbLf)
        CommonAppDataProductDir = settings : SettingsINIFileName = "PR.ini" : PSettingsINIFileName = "NPSettings_PR.ini" : ProdFileExt = ".KPD"
        pMsgYesNo = MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2
        pMsgInfo = MsgBoxStyle.OkOnly + MsgBoxStyle.Information
        pMsgCritical = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
        ActivationInst = New BRADANOR_Product_Activation.clsActivation(Bin, "NPSettings_PR.ini")
        ActivationInst.InitializeProductInfo(Nothing)
        app.SetApplicationObject()
        Assert.True(app.CheckConfigData())
        Assert.True(oConfig.GetConfiguration(), oConfig.ErrMessage)
        gstrFormatDate = oConfig.FormatDate
        MsgBoxTitle = "Performance Review - " & oConfig.CompanyName
        If admin Then LogOn("ADMIN", "0")
        Return data
    End Function

    ''' <summary>Logs user on with a new UserAuthorization, as frmLogon does, and makes it the program's user; the password is by default ADMIN's 0 or Person's pw.</summary>
    Friend Function LogOn(ByVal user As String, Optional ByVal pwd As String = Nothing) As UserAuthorization
        oUser = New UserAuthorization(gstrDBConfig, gstrDBEmpTree, gstrDBEmpPR)
        Assert.True(oUser.Logon(user, If(pwd, If(user = "ADMIN", "0", "pw"))), oUser.errMsg)
        Return oUser
    End Function

    ''' <summary>
    ''' An employee under the root with a logon (the first name in lower case, password pw), saved the way FrmEmployee saves
    ''' one on form 24 in Sales, a Manager or a Clerk; reviewers are pairs of review type and tree id. Returns the tree id.
    ''' </summary>
    Friend Function Person(ByVal first As String, ByVal last As String, ByVal isManager As Boolean, ByVal isAdmin As Boolean, ByVal nextReview As Date, ParamArray reviewers() As Object) As Integer
        Dim user = first.ToLower
        Dim tree As New Employee.RecEmpTree With {.EmployeeTreeId = -1, .EmployeeID = user.ToUpper, .FirstName = first, .LastName = last,
            .Email = "", .DateOfBirth = #1/1/1990#, .Gender = Not isManager, .PNodeID = 1, .NodeType = "Employee"}
        Dim add As New Employee.RecEmpAdd With {.ReviewForm = 24, .JobTitle = If(isManager, "Manager", "Clerk"), .JobCode = "", .SalaryGrade = "",
            .SalaryCur = "", .PayFreq = "", .taxstatus = "", .department = "Sales", .division = "", .LastReviewDate = #1/1/1900#,
            .NextReviewDate = nextReview, .UDF1 = "", .UDF2 = "", .UDF3 = "", .UDF4 = "", .ReviewerTitle = ""}
        Dim rv As New DataTable
        rv.Columns.Add("ReviewType") : rv.Columns.Add("EmployeeTreeID", GetType(Integer))
        For i = 0 To reviewers.Length - 1 Step 2
            rv.Rows.Add(reviewers(i), reviewers(i + 1))
        Next
        Assert.True(oEmp.SaveEmployee(tree, add, rv), oEmp.ErrMessage)
        Dim logon As New DataTable
        For Each c In {"UserID", "OldID", "EmpID", "Active", "IsAdmin", "Pwd"} : logon.Columns.Add(c) : Next
        logon.Columns("Active").DataType = GetType(Boolean) : logon.Columns("IsAdmin").DataType = GetType(Boolean)
        logon.Rows.Add(user, "-1", tree.EmployeeTreeId, True, isAdmin, "pw")
        Assert.True(oUser.SaveUser(logon), oUser.errMsg)
        Assert.True(oUser.SaveUserConfiguration(2, If(isManager, "1", "0"), "Is employee Manager ?", user), oUser.errMsg)
        Return tree.EmployeeTreeId
    End Function

    ''' <summary>
    ''' Runs act while a timer hands each modal dialog that comes to the top to the next step (posted, so a step may open
    ''' further dialogs; its own dialog waits till the step ends); a dialog on top again, or still, after its step gets the next one. Past the last step a message box
    ''' gets its default button and any other dialog is closed. Returns what each dialog showed: a message box's text,
    ''' an InputBox's prompt, else the form's type name. A step's exception fails the test once act returns; so does the
    ''' deadline, after which every dialog is closed (disposed if it stays).
    ''' </summary>
    Friend Function Driving(ByVal act As Action, ParamArray steps() As Action(Of Form)) As List(Of String)
        Return Drive(act, steps, False)
    End Function

    ''' <summary>Driving that returns the texts of the message boxes only.</summary>
    Friend Function Messages(ByVal act As Action, ParamArray steps() As Action(Of Form)) As List(Of String)
        Return Drive(act, steps, True)
    End Function

    Private Function Drive(ByVal act As Action, ByVal steps() As Action(Of Form), ByVal onlyMessages As Boolean) As List(Of String)
        Dim seen As New List(Of String), n = 0, last As Form = Nothing, busy As New HashSet(Of Form), idleSince = Now, start = Now
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible))  ' stale ones
        Dim failure As ExceptionDispatchInfo = Nothing, timedOut As String = Nothing, seenAt As New Dictionary(Of Form, Date)
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick,
                Sub()
                    Try
                        Dim open = Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible AndAlso Not before.Contains(x)).ToList()
                        If Now - start > Deadline Then
                            If timedOut Is Nothing Then timedOut = String.Join(" | ", open.Select(AddressOf Shown))
                            open.ForEach(Sub(x) If Now - start > Deadline + TimeSpan.FromSeconds(2) Then x.Dispose() Else x.Close())
                            Return
                        End If
                        Dim top = open.LastOrDefault()
                        If top Is Nothing OrElse busy.Contains(top) OrElse (top Is last AndAlso Now - idleSince < TimeSpan.FromSeconds(1)) Then Return
                        ' not while its Load still runs (a Load may pump messages): once Shown, or 2 s after first met
                        If Not seenAt.ContainsKey(top) Then seenAt(top) = Now
                        If Not CBool(ShownRaised.GetValue(top)) AndAlso Now - seenAt(top) < TimeSpan.FromSeconds(2) Then Return
                        If top IsNot last AndAlso (Not onlyMessages OrElse IsMessageBox(top)) Then seen.Add(Shown(top))
                        last = top
                        Dim stepNow = If(n < steps.Length, steps(n), New Action(Of Form)(AddressOf Leave))
                        n += 1 : busy.Add(top)
                        top.BeginInvoke(New MethodInvoker(
                            Sub()
                                Try
                                    If Not top.IsDisposed Then stepNow(top)
                                Catch ex As Exception
                                    If failure Is Nothing Then failure = ExceptionDispatchInfo.Capture(ex)
                                    top.Close()
                                Finally
                                    busy.Remove(top) : idleSince = Now
                                End Try
                            End Sub))
                    Catch ex As Exception
                        If failure Is Nothing Then failure = ExceptionDispatchInfo.Capture(ex)
                    End Try
                End Sub
            t.Start()
            Try
                act()
            Finally
                t.Stop()
                For Each f In seenAt.Keys.Where(Function(x) Not x.IsDisposed)
                    f.Owner = Nothing
                Next
            End Try
        End Using
        If timedOut IsNot Nothing Then Throw New Xunit.Sdk.XunitException("Dialogs still open after " & Deadline.TotalSeconds & " s: " & timedOut & " (met: " & String.Join(" | ", seen) & ")")
        If failure IsNot Nothing Then failure.Throw()
        Return seen
    End Function

    ''' <summary>Driving where each dialog in turn gets an answer: a message box has the button so named pressed, an InputBox gets the text typed and OK.</summary>
    Friend Function Answering(ByVal act As Action, ParamArray answers() As String) As List(Of String)
        Return Driving(act, answers.Select(AddressOf Answer).ToArray())
    End Function

    Friend Function Answer(ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   If IsMessageBox(f) Then
                       Press(text)(f)
                   Else
                       f.Controls.OfType(Of TextBox)().First().Text = text
                       f.AcceptButton.PerformClick()
                   End If
               End Sub
    End Function

    ''' <summary>Presses the button whose caption contains the text (message boxes: "OK", "Yes", "No").</summary>
    Friend Function Press(ByVal caption As String) As Action(Of Form)
        Return Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "").Contains(caption)).PerformClick()
    End Function

    ''' <summary>What a dialog past the steps gets: a message box its default button, anything else the user's close.</summary>
    Private Sub Leave(ByVal f As Form)
        If IsMessageBox(f) AndAlso f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.Close()
    End Sub

    Private ReadOnly ShownRaised As Reflection.FieldInfo = GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

    Private Function IsMessageBox(ByVal f As Form) As Boolean
        Return MessageText(f) IsNot Nothing
    End Function

    Private Function MessageText(ByVal f As Form) As String
        Dim msg = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(msg Is Nothing, Nothing, CStr(msg.GetValue(f)))
    End Function

    ''' <summary>A message box's text, an InputBox's prompt (a plain Form), else the dialog's type name.</summary>
    Private Function Shown(ByVal f As Form) As String
        If IsMessageBox(f) Then Return MessageText(f)
        If f.GetType() Is GetType(Form) Then Return String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text))
        Return f.GetType().Name
    End Function

    ''' <summary>Brings the tab page holding c to the front, as the user does before using it.</summary>
    Friend Sub Front(ByVal c As Control)
        While c IsNot Nothing AndAlso Not TypeOf c Is TabPage
            c = c.Parent
        End While
        If c IsNot Nothing Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
    End Sub

    ''' <summary>Clicks a button the way the user does: its tab page is brought to the front first.</summary>
    Friend Sub Click(ByVal b As Button)
        Front(b)
        b.PerformClick()
    End Sub

End Module
