' Creates or edits one employee through a tabbed dialog. Load fills the lookup combos and
' job-description titles, and in EDIT mode fills the fields from the stored employee, additional,
' reviewer and logon records. OK validates the input and saves the employee through
' GlobalVariable.oEmp, then the logon info through GlobalVariable.oUser, then the "who reports to
' me" list straight into the Reviewer table inside one transaction. The caller sets Method,
' EmployeeTreeID and GroupID before showing the form and reads isCancel after it closes. The
' handlers share rec, dtReviewer and dtreviewee, and EmployeeTreeID = -1 marks a new employee
' throughout.
Imports CompPerformanceReview

Public Class FrmEmployee
    ''' <summary>
    ''' Also used by btnOK_Click to close the form after a successful save, once isCancel has been
    ''' set to False.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks oEmp for a generated ID built from the configured prefix, the year/month flag and the
    ''' sequence length. It returns "" when oEmp reports an error message (which is shown) or when
    ''' the call throws. The caller treats "" as failure.
    ''' </summary>
    Private Function SetEmployeeID() As String
        Dim strValue As String = ""
        Try
            ' CreateEmployeeID can return a value and still set ErrMessage, so the message is
            ' checked afterwards and the value is discarded when a message is present.
            strValue = GlobalVariable.oEmp.CreateEmployeeID(GlobalVariable.oConfig.Configuration.PrefixEmpNumber, GlobalVariable.oConfig.Configuration.isIncludeYrMth, GlobalVariable.oConfig.Configuration.lenSeqEmployee)
            If GlobalVariable.oEmp.ErrMessage.Trim <> "" Then
                MsgBox(GlobalVariable.oEmp.ErrMessage)
                strValue = ""
            End If
        Catch ex As Exception
            MsgBox("Fail generating employee ID." & vbNewLine & ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        End Try
        Return strValue
    End Function

    ''' <summary>
    ''' "EDIT" makes Load fill the form from EmployeeTreeID. Any other value takes the new-employee
    ''' path.
    ''' </summary>
    Public Method As String = ""
    ''' <summary>
    ''' Stays True unless btnOK_Click reaches its end, so the caller can tell a completed save from
    ''' any other way of closing.
    ''' </summary>
    Public isCancel As Boolean = True
    ''' <summary>
    ''' Set to -1 by Load for new employees, which selects the duplicate-ID checks in btnOK_Click.
    ''' After a successful save it is copied back from rec, so the logon and reviewee steps use the
    ''' value held there.
    ''' </summary>
    Public EmployeeTreeID As Integer
    ''' <summary>
    ''' Parent group node; it is saved as rec.PNodeID and can be changed by btnGroup_Click.
    ''' </summary>
    Public GroupID As Integer
    ''' <summary>
    ''' Filled by ShowDataEmployee in EDIT mode and then overwritten field by field on save, so any
    ''' member not set in btnOK_Click keeps its loaded value.
    ''' </summary>
    Private rec As New Employee.RecEmpTree
    Private recAdd As New Employee.RecEmpAdd

    ''' <summary>
    ''' Works in two Try blocks. The first only validates, and any failed check returns with the
    ''' form still open. The second saves the employee, then the logon info, then the reviewee list,
    ''' and closes the form only if nothing returned early.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            If txtLastName.Text.Trim = "" Then
                MsgBox("Last Name must be filled in GENERAL TAB.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Return
            End If
            ' An empty Appraisal Criteria combo blocks saving, because its value becomes
            ' recAdd.ReviewForm.
            If cboFormName.SelectedValue = Nothing Then
                MsgBox("The Appraisal Criteria in GENERAL TAB must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Return
            End If
            ' User ID and password are required for every edition whose code is not C41C8.
            With GlobalVariable.ActivationInst.MyProdInfo
                If .EditionCode <> "C41C8" Then
                    If txtUserID.Text.Trim = "" Then
                        MsgBox("User ID in 'Logon Info' must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        Return
                    End If
                    If txtPassword.Text.Trim = "" Then
                        MsgBox("Password in 'Logon Info' must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        Return
                    End If
                End If
            End With

            ' A blank ID is generated when auto-numbering is on. If generation fails, OK is
            ' disabled, so the user can only cancel. When auto-numbering is off, the ID must be
            ' typed.
            If txtID.Text.Trim = "" Then
                With GlobalVariable.oConfig.Configuration
                    If .isAutoNumberEmployee = True Then
                        txtID.Text = SetEmployeeID()
                        If txtID.Text = "" Then
                            btnOK.Enabled = False
                            Return
                        End If

                    Else
                        MsgBox("ID Employee in GENERAL TAB must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        Return
                    End If
                End With

            End If
            ' These duplicate checks run only for a new employee. In an edit, the ID box is
            ' read-only.
            If EmployeeTreeID = -1 Then
                If GlobalVariable.oEmp.isEmployeeIDExist(txtID.Text.Trim) = True Then
                    MsgBox("Employee ID is already exist.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                    txtID.Text = ""
                    Return
                End If
                ' isEmployeeIDExist can return False because of an error, so ErrMessage is checked
                ' as well before the ID is accepted as unused.
                If GlobalVariable.oEmp.ErrMessage.Trim <> "" Then
                    MsgBox("Fail check dulplicate ID." & vbNewLine & GlobalVariable.oEmp.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                    txtID.Text = ""
                    Return
                End If
                With GlobalVariable.ActivationInst.MyProdInfo
                    If .EditionCode <> "C41C8" Then
                        ' A new employee's logon user ID must not already belong to another user.
                        ' The ID box is cleared so that auto-numbering runs again on the next OK.
                        If GlobalVariable.oUser.isUserIDExist(txtUserID.Text) = True Then
                            txtID.Text = ""
                            MsgBox("User ID has already exist. Please Change user id in 'Logon Info' tab.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                            Return
                        End If

                        ' In the editions coded 82EAA and 72C7E, ticking Manager requires
                        ' CheckOK_IFManager to confirm that the active-manager limit has not been
                        ' reached.
                        If GlobalVariable.ActivationInst.MyProdInfo.EditionCode = "82EAA" Or _
                           GlobalVariable.ActivationInst.MyProdInfo.EditionCode = "72C7E" Then
                            If cbManager.Checked = True Then
                                If CheckOK_IFManager() = False Then Return

                            End If
                        End If
                    Else
                        ' For the C41C8 edition, the signed-in user is made a MANAGER reviewer of
                        ' the new employee. An existing reviewer row for that user has its
                        ' ReviewType overwritten; otherwise a new row is added to dtReviewer
                        ' before it is saved.
                        If GlobalVariable.ActivationInst.MyProdInfo.EditionCode = "C41C8" Then
                            Dim foundDatarow() As DataRow
                            foundDatarow = dtReviewer.Select("employeeTreeID = " & GlobalVariable.oUser.empTreeID)
                            If foundDatarow.Length = 0 Then
                                Dim dr As DataRow = dtReviewer.NewRow()
                                dr("employeeTreeID") = GlobalVariable.oUser.empTreeID
                                dr("FullName") = GlobalVariable.oUser.UserName
                                dr("JobTitle") = ""
                                dr("ReviewType") = "MANAGER"
                                dtReviewer.Rows.Add(dr)
                            Else
                                foundDatarow(0)("ReviewType") = "MANAGER"
                            End If
                        End If
                    End If
                End With
            Else
                ' For an edit in the Professional edition where the employee is not marked
                ' deleted, saving is blocked once TotalActiveEmployee reaches iMaxEmpPro. For
                ' example, a count of 15 against the limit of 15 stops the save. New Professional
                ' employees are blocked earlier, in Load.
                If GlobalVariable.ActivationInst.MyProdInfo.EditionCode = GlobalVariable.ActivationInst.MyProdInfo.AllEditionCode.Professional And cbDeleted.Checked = False Then
                    If GlobalVariable.oEmp.TotalActiveEmployee(EmployeeTreeID) >= iMaxEmpPro Then
                        MsgBox(sErrMsgMore50, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        Return
                    End If
                Else
                    ' Reached for other editions, or for a Professional edit that is marked
                    ' deleted. The manager limit applies only to the 82EAA and 72C7E codes.
                    If GlobalVariable.ActivationInst.MyProdInfo.EditionCode = "82EAA" Or _
                       GlobalVariable.ActivationInst.MyProdInfo.EditionCode = "72C7E" Then
                        If cbManager.Checked = True Then
                            If CheckOK_IFManager() = False Then Return

                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Runtime error in btnOK_Click-->validation data." & vbNewLine & ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Return
        End Try


        ' Save phase. Every exit from here on restores the default cursor.
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The audit user fields, Depth and NodeOrder are always sent as 0 from this form.
            rec.ApprovedBy = 0
            rec.CreatedBy = 0
            ' Gender is stored as a Boolean: True means male, and ShowDataEmployee maps it back
            ' the same way.
            rec.Gender = rbMale.Checked
            rec.DateOfBirth = dtDOB.Value
            rec.Depth = 0
            rec.Email = txtEmail.Text
            rec.EmployeeID = txtID.Text
            rec.FirstName = txtFirstName.Text
            rec.LastName = txtLastName.Text
            rec.ModifiedBy = 0
            ' -1 for a new employee. After SaveEmployee succeeds, rec.EmployeeTreeId is copied
            ' back into EmployeeTreeID.
            rec.EmployeeTreeId = EmployeeTreeID
            rec.NodeOrder = 0
            rec.NodeType = "Employee"
            rec.PNodeID = GroupID
            rec.Deleted = cbDeleted.Checked

            ''get data employeeAdd
            recAdd = Nothing
            recAdd.department = txtDepartment.Text.Trim
            recAdd.division = txtDivision.Text.Trim
            recAdd.EmployeeTreeID = EmployeeTreeID
            recAdd.JobCode = txtJobCode.Text
            recAdd.JobTitle = txtJobTitle.Text
            ' "N/A" in the last-review box means there has been no review yet, and it is stored as
            ' the date 1900-01-01. ShowDataEmployee turns that date back into "N/A".
            recAdd.LastReviewDate = IIf(txtLastReview.Text = "N/A", CDate("1900-01-01"), dtlastReview.Value)
            recAdd.NextReviewDate = dtNextReview.Value

            recAdd.PayFreq = cboPayFreq.Text
            ' The reviewer name fields are left blank here. Reviewers travel separately as
            ' dtReviewer in the SaveEmployee call.
            recAdd.ReviewerID = 0
            recAdd.ReviewerFirstName = ""
            recAdd.ReviewerLastName = ""
            recAdd.ReviewerTitle = ""
            recAdd.ReviewForm = cboFormName.SelectedValue
            recAdd.Salary = txtSalary.Text
            recAdd.SalaryCur = cboCurrency.Text
            recAdd.SalaryGrade = txtSalaryGrade.Text
            recAdd.taxstatus = cboTaxStatus.Text
            recAdd.JDJobNo = cboJDTitle.SelectedValue
            recAdd.UDF1 = txtUDField1.Text
            recAdd.UDF2 = txtUDField2.Text
            recAdd.UDF3 = txtUDField3.Text
            recAdd.UDF4 = txtUDField4.Text

            ' The employee, additional data and reviewer table are saved in one call. On failure
            ' the form stays open with the default cursor restored.
            If GlobalVariable.oEmp.SaveEmployee(rec, recAdd, dtReviewer) = False Then
                MsgBox("Fail saving data employee ..!" & vbNewLine & GlobalVariable.oEmp.ErrMessage)
                Me.Cursor = Cursors.Default
                Return
            Else
                ' Tells listeners that an employee was added under GroupID, using the tree ID now
                ' held in rec.
                My.Application.RaiseEvent_AddNewEmployee(GroupID, rec.EmployeeTreeId)
                EmployeeTreeID = rec.EmployeeTreeId
            End If

            With GlobalVariable.ActivationInst.MyProdInfo
                ' Logon info and the reviewee list are saved for every edition except
                ' Professional, compared here against AllEditionCode.Professional.
                If .EditionCode <> .AllEditionCode.Professional Then
                    'save logon info
                    Dim dtUser As New DataTable
                    ' A one-row table carries the logon: the new UserID, OldID (the previous user
                    ' ID), the employee tree ID, the Active and IsAdmin flags, and the password.
                    With dtUser.Columns
                        .Add(New DataColumn("UserID", Type.GetType("System.String")))
                        .Add(New DataColumn("OldID", Type.GetType("System.String")))
                        .Add(New DataColumn("EmpID", Type.GetType("System.String")))
                        .Add(New DataColumn("Active", Type.GetType("System.Boolean")))
                        .Add(New DataColumn("IsAdmin", Type.GetType("System.Boolean")))
                        .Add(New DataColumn("Pwd", Type.GetType("System.String")))
                    End With

                    Dim dr As DataRow = dtUser.NewRow
                    dr("UserID") = txtUserID.Text.Trim
                    ' The Tag holds the user ID loaded by LoadLogonInfo, or -1 from ResetScreen
                    ' when there was no logon. It is passed as OldID next to the possibly edited
                    ' UserID.
                    dr("OldID") = txtUserID.Tag.ToString.Trim
                    dr("EmpID") = EmployeeTreeID
                    dr("Active") = cbActive.Checked
                    dr("IsAdmin") = cbAdmin.Checked
                    dr("Pwd") = txtPassword.Text.Trim

                    dtUser.Rows.Add(dr)

                    ' A failure here leaves the employee record already saved, which is what the
                    ' message tells the user. The form stays open.
                    If GlobalVariable.oUser.SaveUser(dtUser) = False Then
                        MsgBox("User data has been saved but fail to save logon info." & vbNewLine & GlobalVariable.oUser.errMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        Me.Cursor = Cursors.Default
                        Return
                    End If
                    ' Configuration item 2 for this user ID stores "1" for a manager and "0"
                    ' otherwise. LoadLogonInfo reads the same item back.
                    GlobalVariable.oUser.SaveUserConfiguration(2, IIf(cbManager.Checked = True, "1", "0"), "Is employee Manager ?", txtUserID.Text.Trim)

                    ' The Reviewer table is rewritten only when BtnListWhoReportToMe filled
                    ' dtreviewee. Otherwise this employee's existing category-2 rows are left as
                    ' they are.
                    If dtreviewee.Rows.Count > 0 Then
                        Dim comm As OleDb.OleDbCommand = GlobalVariable.oEmp.dbEmpDetail.Connection.CreateCommand()
                        ' The delete and every insert share one transaction on oEmp's detail
                        ' connection, so the reviewee list is either fully replaced or left
                        ' unchanged.
                        Dim tran As OleDb.OleDbTransaction = GlobalVariable.oEmp.dbEmpDetail.Connection.BeginTransaction

                        comm.Transaction = tran
                        Dim msg As FrmMsgBlankForm = New FrmMsgBlankForm
                        Try
                            msg.ProgBar.Visible = False
                            msg.lblMsg.Text = "removing unused right ...."
                            msg.Show()
                            ' Deletes every category-2 row in which this employee is the reviewer,
                            ' then inserts one row per listed reviewee. The list replaces the old
                            ' one rather than being merged with it.
                            comm.CommandText = "delete from Reviewer where ReviewerID = ? and category = 2"
                            comm.Parameters.Clear()
                            comm.Parameters.AddWithValue("@ReviewerID", EmployeeTreeID)
                            comm.ExecuteNonQuery()
                            msg.lblMsg.Text = "setting new right ...."
                            msg.Refresh()
                            Dim strSQL As String = ""
                            Dim maxseq As Integer
                            For Each dr In dtreviewee.Rows
                                strSQL = ""
                                strSQL = "select count(*) from Reviewer where EmployeeTreeID=?"
                                comm.CommandText = strSQL
                                comm.Parameters.Clear()
                                comm.Parameters.AddWithValue("@EmployeeTreeID", dr("EmployeeTreeID"))
                                ' Counts the reviewee's existing Reviewer rows. With none, the new
                                ' row gets Seq 1. Otherwise it gets max(Seq)+1: for example,
                                ' existing Seq values 1 and 3 give a count of 2 and a new Seq of
                                ' 4.
                                maxseq = comm.ExecuteScalar
                                If maxseq = 0 Then
                                    strSQL = "insert into reviewer (EmployeeTreeID, Seq, ReviewerID, Category) values ( ?, 1, ?, 2 )"
                                    comm.Parameters.Clear()
                                    comm.Parameters.AddWithValue("@EmployeeTreeID", dr("EmployeeTreeID"))
                                    comm.Parameters.AddWithValue("@ReviewerID", EmployeeTreeID)
                                Else
                                    ' Reuses the EmployeeTreeID parameter still bound from the
                                    ' count query, because the parameters are cleared only after
                                    ' this scalar call.
                                    strSQL = "select max(seq)+1 from reviewer where EmployeeTreeID = ?"
                                    comm.CommandText = strSQL
                                    maxseq = comm.ExecuteScalar
                                    strSQL = "insert into reviewer (EmployeeTreeID, Seq, ReviewerID, Category) values ( ?, ?, ?, 2 )"
                                    comm.Parameters.Clear()
                                    comm.Parameters.AddWithValue("@EmployeeTreeID", dr("EmployeeTreeID"))
                                    comm.Parameters.AddWithValue("@Seq", maxseq)
                                    comm.Parameters.AddWithValue("@ReviewerID", EmployeeTreeID)
                                End If
                                comm.CommandText = strSQL
                                comm.ExecuteNonQuery()
                            Next
                            ' The commit happens only after every reviewee row has been inserted.
                            tran.Commit()
                        Catch ex As Exception
                            ' On failure the error is shown and the rows are rolled back, but
                            ' execution continues past this block, so the form still closes with
                            ' isCancel False.
                            MsgBox("Fail update reviewee list." & vbNewLine & ex.Message)
                            tran.Rollback()
                        End Try
                        msg.Close()
                        tran = Nothing
                        comm = Nothing
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox("Runtime error in btnOK_Click-->saving data." & vbNewLine & ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Me.Cursor = Cursors.Default
            Return
        End Try
        Me.Cursor = Cursors.Default

        ' Marks the save as complete before the form closes through the cancel handler.
        isCancel = False
        btnCancel_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Reads the maximum number of active managers from INI section CONFIGURATION, item 15, and
    ''' compares it with oEmp.CountTotalManager for this employee. It returns False, after showing a
    ''' message, when the read fails, the value is not numeric, the count fails, or the count has
    ''' reached the maximum. For example, a maximum of 3 with 3 counted returns False.
    ''' </summary>
    Private Function CheckOK_IFManager() As Boolean
        Dim strManagerNo As String = ""
        If GlobalVariable.oConfig.GetINIDesc("CONFIGURATION", 15, strManagerNo) = False Then
            MsgBox("Fail verify configuration to get Maximum Manager Right." & vbNewLine & GlobalVariable.oConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Return False
        End If
        Me.Cursor = Cursors.WaitCursor
        Try

            Dim MaxManager As Integer
            Dim CountManager As Integer

            ' A non-numeric or empty INI value throws here and is reported by the Catch as a
            ' configuration read failure.
            MaxManager = Convert.ToInt32(strManagerNo)
            CountManager = GlobalVariable.oEmp.CountTotalManager(True, GlobalVariable.gstrDBConfig, EmployeeTreeID)
            ' Turns a reported count error into an exception so that the same Catch shows it and
            ' returns False.
            If GlobalVariable.oEmp.ErrMessage.Trim <> "" Then Err.Raise(404, , GlobalVariable.oEmp.ErrMessage)
            If CountManager >= MaxManager Then
                MsgBox("Maximum active manager is " & MaxManager & ".", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Me.Cursor = Cursors.Default
                Return False
            End If
        Catch ex As Exception
            MsgBox("Fail read 'Max Manager Right' configuration." & vbNewLine & ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Me.Cursor = Cursors.Default
            Return False
        End Try
        Me.Cursor = Cursors.Default
        Return True
    End Function

    ''' <summary>
    ''' Binds a copy of the CURRENCY lookup. Setting SelectedValue to -1 leaves nothing selected
    ''' until ShowDataEmployee or the user picks a value.
    ''' </summary>
    Private Sub LoadCurrency()
        Dim dtLookUp As DataTable = Nothing
        GlobalVariable.oConfig.GetListConfig("CURRENCY", dtLookUp)
        With cboCurrency
            .DataSource = dtLookUp.Copy
            .ValueMember = "CODE"
            .DisplayMember = "CURRENCY"
            .SelectedValue = -1
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as LoadCurrency, for the TAX STATUS lookup.
    ''' </summary>
    Private Sub LoadTaxStatus()
        Dim dtLookUp As DataTable = Nothing
        GlobalVariable.oConfig.GetListConfig("TAX STATUS", dtLookUp)
        With cboTaxStatus
            .DataSource = dtLookUp.Copy
            .ValueMember = "CODE"
            .DisplayMember = "TAX STATUS"
            .SelectedValue = -1
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as LoadCurrency, for the FREQUENCY lookup.
    ''' </summary>
    Private Sub LoadFrequency()
        Dim dtLookUp As DataTable = Nothing
        GlobalVariable.oConfig.GetListConfig("FREQUENCY", dtLookUp)
        With cboPayFreq
            .DataSource = dtLookUp.Copy
            .ValueMember = "CODE"
            .DisplayMember = "FREQUENCY"
            .SelectedValue = -1
        End With
    End Sub

    ''' <summary>
    ''' Lists the appraisal forms for the criteria combo. btnForm_Click calls it again after the
    ''' designer closes, so forms added there appear in the list.
    ''' </summary>
    Private Sub LoadForm()
        Dim dtLookUp As DataTable = Nothing
        GlobalVariable.oForm.ListForm(dtLookUp, True)
        With cboFormName
            .DisplayMember = "FormName"
            .ValueMember = "FormID"
            .DataSource = dtLookUp.Copy
            .SelectedValue = -1
        End With
    End Sub

    Private dbPathJD As String = ""
    Private dtReviewer As DataTable
    Private dtreviewee As DataTable
    ''' <summary>
    ''' Limit on active employees in the Professional edition. sErrMsgMore50 embeds this value when
    ''' the field is initialised.
    ''' </summary>
    Private iMaxEmpPro As Integer = 15
    Private sErrMsgMore50 As String = "Maximum active employees for Professional Version is " & iMaxEmpPro & "." & vbNewLine & "You cannot add more employees."

    ''' <summary>
    ''' When the external job-description application is flagged, its database path is read from the
    ''' HKLM registry value "DATABASE NAME", the file name is stripped, and jddata.kpd in the same
    ''' folder is read for job numbers and titles. If any piece is missing, the flag is cleared and
    ''' the method calls itself once. The second call takes the Else branch and binds the built-in
    ''' JD list instead.
    ''' </summary>
    Private Sub LoadJDTitle()
        Dim dtJD As DataTable = Nothing
        If GlobalVariable.isHasJDApplication = True Then
            Dim strSQL As String = ""
            Dim strKey As String = "SOFTWARE\\DescriptionsNow\\Settings"
            Dim regItem As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            regItem = regItem.OpenSubKey(strKey)
            If regItem Is Nothing Then
                GlobalVariable.isHasJDApplication = False
                LoadJDTitle()
                Return
            End If
            Dim strPath As String = regItem.GetValue("DATABASE NAME")
            If strPath Is Nothing Then
                GlobalVariable.isHasJDApplication = False
                LoadJDTitle()
                Return
            End If
            dbPathJD = ""
            For i As Integer = strPath.Length - 1 To 0 Step -1
                If strPath.Substring(i, 1) = "\" Then
                    dbPathJD = strPath.Substring(0, i)
                    Exit For
                End If
            Next
            If dbPathJD = "" Then
                GlobalVariable.isHasJDApplication = False
                LoadJDTitle()
                Return
            End If
            dbPathJD = dbPathJD & "\jddata.kpd"
            If System.IO.File.Exists(dbPathJD) = True Then
                Dim dbJDTitle As New clsDatabase(dbPathJD, "ADMIN", "", "")

                ' For each jobhead row, picks the jobinfo content whose detail_no is JI_8 and
                ' names it [Job Title], which the combo displays against JobNo.
                strSQL = "select * from (select jobno, (select content from jobinfo where jobno=a.jobno and  detail_no='JI_8') as [Job Title]  from jobhead a) z "
                dtJD = dbJDTitle.GetDataTable(strSQL)
                With cboJDTitle
                    .DisplayMember = "Job Title"
                    .ValueMember = "JobNo"
                    .DataSource = dtJD.Copy
                    .SelectedValue = -1
                End With
                ' With the external application in use, titles are not maintained here, so the
                ' maintenance button is hidden and the explanatory label is shown.
                btnJDTitle.Visible = False
                lblJDTitleMsg.Visible = True

            Else
                GlobalVariable.isHasJDApplication = False
                LoadJDTitle()
            End If
        Else
            btnJDTitle.Visible = True
            lblJDTitleMsg.Visible = False
            ' The built-in JD list binds JDID to JDTitle. If GetListJD fails, the combo keeps
            ' whatever it had before.
            If GlobalVariable.oConfig.GetListJD(dtJD) = True Then
                cboJDTitle.Text = ""
                With cboJDTitle
                    .DisplayMember = "JDTitle"
                    .ValueMember = "JDID"
                    .DataSource = dtJD.Copy
                    .SelectedValue = -1
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' Other forms raise these global flags when they change the lookup tables. Each flagged lookup
    ''' is reloaded on activation, and all three flags are cleared so the reload happens only once.
    ''' </summary>
    Private Sub FrmEmployee_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If GlobalVariable.isChangingCurrency = True Then LoadCurrency()
        If GlobalVariable.isChangingTaxStatus = True Then LoadTaxStatus()
        If GlobalVariable.isChangingPayFrequency = True Then LoadFrequency()
        GlobalVariable.isChangingTaxStatus = False
        GlobalVariable.isChangingCurrency = False
        GlobalVariable.isChangingPayFrequency = False

    End Sub

    ''' <summary>
    ''' Replaces the four user-defined field captions with the configured text, but only where that
    ''' text is not blank. If the configuration cannot be read, the designer captions stay.
    ''' </summary>
    Private Sub SetUserDefinedText()
        If GlobalVariable.oConfig.GetConfiguration = False Then
            MsgBox("Fail to get configuration for User Defined Text setting." & vbNewLine & GlobalVariable.oConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Return
        End If
        With GlobalVariable.oConfig.Configuration
            Label21.Text = IIf(.EmpUserDefinedText1.Trim = "", Label21.Text, .EmpUserDefinedText1)
            Label22.Text = IIf(.EmpUserDefinedText2.Trim = "", Label22.Text, .EmpUserDefinedText2)
            Label23.Text = IIf(.EmpUserDefinedText3.Trim = "", Label23.Text, .EmpUserDefinedText3)
            Label25.Text = IIf(.EmpUserDefinedText4.Trim = "", Label25.Text, .EmpUserDefinedText4)
        End With
    End Sub

    ''' <summary>
    ''' The lookups and JD titles are bound before ShowDataEmployee runs, because it selects combo
    ''' values that must already be in the bound lists.
    ''' </summary>
    Private Sub FrmEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Calling the picture click handlers registers their tooltips, so the tooltips work before
        ' the first click.
        Call Pict1_Click(Nothing, Nothing)
        Call Pict2_Click(Nothing, Nothing)

        LoadCurrency()
        LoadFrequency()
        LoadTaxStatus()
        LoadForm()
        LoadJDTitle()
        SetUserDefinedText()

        ' Fills txtGroup.Text with the name of GroupID. A failure is reported but does not close
        ' the form.
        If GlobalVariable.oEmp.GetGroupName(GroupID, txtGroup.Text) = False Then
            MsgBox("Fail get Group data ..!" & vbNewLine & GlobalVariable.oEmp.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
        End If

        ' Only admins see the Deleted checkbox. For everyone else it keeps the value that was
        ' loaded or reset.
        If GlobalVariable.oUser.isAdmin = False Then cbDeleted.Visible = False

        TabControl1.TabPages.Item(0).Selected = True
        TabControl1.TabPages.Item(0).Select()
        TabControl1.TabPages.Item(0).Show()
        btnJDTitle.Visible = Not GlobalVariable.isHasJDApplication
        lblJDTitleMsg.Visible = GlobalVariable.isHasJDApplication

        'reviewer
        dtReviewer = GlobalVariable.oDoc.TblReviewer.Clone

        ' Clone copies only the reviewer table's schema, so dtreviewee starts empty and stays
        ' empty until the reviewee dialog returns OK.
        dtreviewee = dtReviewer.Clone
        dtreviewee.Rows.Clear()

        ' The Professional edition has no logon or reviewee features, so TabPage3 and the Manager
        ' checkbox are removed.
        If GlobalVariable.ActivationInst.MyProdInfo.EditionCode = GlobalVariable.ActivationInst.MyProdInfo.AllEditionCode.Professional Then
            TabControl1.TabPages.Remove(TabPage3)
            cbManager.Visible = False
        End If

        If Method = "EDIT" Then
            ShowDataEmployee()
        Else
            ResetScreen()

            ' Marks the record as new for btnOK_Click. In the Professional edition, reaching
            ' iMaxEmpPro active employees disables OK straight away.
            EmployeeTreeID = -1
            If GlobalVariable.ActivationInst.MyProdInfo.EditionCode = GlobalVariable.ActivationInst.MyProdInfo.AllEditionCode.Professional Then
                If GlobalVariable.oEmp.TotalActiveEmployee(-1) >= iMaxEmpPro Then
                    MsgBox(sErrMsgMore50, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                    btnOK.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the new-employee defaults. The date of birth is 16 years before today. The review
    ''' period is index 2 (12 months), with the next review 12 months ahead. The user Tag is -1. The
    ''' user is active, admin and manager. The ID box is disabled when auto-numbering is on.
    ''' </summary>
    Private Sub ResetScreen()
        txtID.Text = ""
        txtLastName.Text = ""
        txtFirstName.Text = ""
        rbMale.Checked = True

        dtDOB.Value = Date.Today.AddYears(-16)

        txtJobTitle.Text = ""
        txtEmail.Text = ""
        txtDepartment.Text = ""
        txtDivision.Text = ""


        txtLastReview.Text = "N/A"
        dtlastReview.Value = Date.Today

        cboReviewPeriod.SelectedIndex = 2
        dtNextReview.Value = Date.Today.AddMonths(12)

        cboFormName.Text = ""
        txtJobCode.Text = ""
        txtSalaryGrade.Text = ""
        txtSalary.Text = CType(0, String)
        cboPayFreq.Text = ""
        cboTaxStatus.Text = ""
        txtUDField1.Text = ""
        txtUDField2.Text = ""
        txtUDField3.Text = ""
        txtUDField4.Text = ""

        cbDeleted.Checked = False
        txtUserID.Text = ""
        txtUserID.Tag = -1
        txtUserID.Enabled = True
        txtPassword.Text = ""
        cbActive.Checked = True
        cbAdmin.Checked = True
        ' Setting Checked raises cbManager_CheckedChanged, which enables BtnListWhoReportToMe.
        cbManager.Checked = True
        txtID.Enabled = Not GlobalVariable.oConfig.Configuration.isAutoNumberEmployee
    End Sub

    ''' <summary>
    ''' Resets the form first, so that any field not covered by the loaded records keeps its
    ''' new-employee default. If the main record cannot be read, the form closes.
    ''' </summary>
    Private Sub ShowDataEmployee()
        ResetScreen()
        ' The tree ID is shown until the stored EmployeeID replaces it. ReadOnly stops the ID from
        ' being changed during an edit.
        txtID.Text = EmployeeTreeID
        txtID.ReadOnly = True

        If GlobalVariable.oEmp.GetEmployeeTreeData(EmployeeTreeID, rec) = False Then
            MsgBox("Fail get employee ..!" & vbNewLine & GlobalVariable.oEmp.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Me.Close()
            Return
        Else
            ''load general tab
            txtEmail.Text = rec.Email
            txtID.Text = rec.EmployeeID
            txtFirstName.Text = rec.FirstName
            txtLastName.Text = rec.LastName
            If IsDBNull(rec.DateOfBirth) = True Then
                dtDOB.MinDate = CDate("1900-01-01")
                dtDOB.Value = dtDOB.MinDate
            Else
                ' A DateTimePicker throws when Value is below MinDate, so MinDate is lowered first
                ' for birth dates earlier than the picker's minimum.
                If dtDOB.MinDate > rec.DateOfBirth Then
                    dtDOB.MinDate = rec.DateOfBirth
                End If
                dtDOB.Value = rec.DateOfBirth
            End If
            If rec.Gender = True Then
                rbMale.Checked = True
            Else
                rbFemale.Checked = True
            End If

            cbDeleted.Checked = rec.Deleted

            ''showing data additional
            Dim recAdd As New Employee.RecEmpAdd
            If GlobalVariable.oEmp.GetEmployeeAdditionalRec(EmployeeTreeID, recAdd) = True Then
                txtJobTitle.Text = recAdd.JobTitle
                txtDepartment.Text = recAdd.department
                txtDivision.Text = recAdd.division
                dtlastReview.Value = recAdd.LastReviewDate
                ' The 1900-01-01 marker means no review yet and restores the defaults. A real date
                ' selects period index 3, which enables the next-review picker and keeps the
                ' stored next-review date.
                If recAdd.LastReviewDate = CDate("1900-01-01") Then
                    txtLastReview.Text = "N/A"
                    dtlastReview.Value = Date.Today
                    cboReviewPeriod.SelectedIndex = 2
                    dtNextReview.Value = Date.Today.AddMonths(12)
                Else
                    txtLastReview.Text = Format(recAdd.LastReviewDate, GlobalVariable.gstrFormatDate)
                    cboReviewPeriod.SelectedIndex = 3
                    dtNextReview.Value = recAdd.NextReviewDate
                End If

                cboFormName.SelectedValue = recAdd.ReviewForm

                txtJobCode.Text = recAdd.JobCode
                txtSalaryGrade.Text = recAdd.SalaryGrade
                txtSalary.Text = CType(recAdd.Salary, String)
                cboPayFreq.Text = recAdd.PayFreq

                cboCurrency.Text = recAdd.SalaryCur
                cboTaxStatus.Text = recAdd.taxstatus

                cboJDTitle.SelectedValue = recAdd.JDJobNo

                txtUDField1.Text = recAdd.UDF1
                txtUDField2.Text = recAdd.UDF2
                txtUDField3.Text = recAdd.UDF3
                txtUDField4.Text = recAdd.UDF4
            End If

            ''load reviewer
            Dim dt As DataTable = Nothing
            ' The loaded reviewers replace the empty clone only when the read succeeds. Otherwise
            ' dtReviewer stays empty and is saved that way.
            If GlobalVariable.oEmp.GetReviewerTable(EmployeeTreeID, dt) = True Then
                dtReviewer = dt.Copy
            End If

            ''load logon info
            LoadLogonInfo()

        End If
    End Sub

    ''' <summary>
    ''' Fills the Logon Info tab. The exact "not exist" error, or an empty result, counts as no
    ''' logon: the user ID defaults to the employee ID, and the user is active but not admin. Any
    ''' other error disables OK.
    ''' </summary>
    Private Sub LoadLogonInfo()
        Dim dtLogon As New DataTable
        If GlobalVariable.oUser.GetUserInfo(EmployeeTreeID, dtLogon) = False Then
            If GlobalVariable.oUser.errMsg <> "[UserAuthorization] Logon info is not exist." Then
                MsgBox("Fail to loading Logon Info." & vbNewLine & GlobalVariable.oUser.errMsg)
                btnOK.Enabled = False

            Else
                txtUserID.Text = txtID.Text
                txtUserID.Enabled = True
                txtPassword.Text = ""
                cbActive.Checked = True
                cbAdmin.Checked = False
            End If
            Return
        End If

        If dtLogon.Rows.Count = 0 Then
            txtUserID.Text = txtID.Text
            txtUserID.Enabled = True
            txtPassword.Text = ""
            cbActive.Checked = True
            cbAdmin.Checked = False
        Else
            With dtLogon.Rows(0)
                txtUserID.Text = .Item("UserID")
                ' Keeps the loaded user ID so the save can pass it as OldID even if the box is
                ' edited.
                txtUserID.Tag = .Item("UserID")
                ' Non-admins cannot rename an existing logon.
                If GlobalVariable.oUser.isAdmin = False Then txtUserID.Enabled = False
                txtPassword.Text = .Item("UserPWD")
                cbActive.Checked = .Item("Active")
                cbAdmin.Checked = .Item("IsAdmin")
            End With

            Dim strIsManager As String = ""
            GlobalVariable.oUser.GetUserConfiguration(2, strIsManager, txtUserID.Text)
            ' Only "1" in configuration item 2 marks a manager. Anything else, including an empty
            ' value, unticks the box.
            cbManager.Checked = IIf(strIsManager.Trim = "1", True, False)
        End If
    End Sub

    ''' <summary>
    ''' The dialog receives the same DataTable instance that btnOK_Click later passes to
    ''' SaveEmployee, not a copy.
    ''' </summary>
    Private Sub btnSelEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelEmployee.Click
        Dim frm As New FrmMstEmployeeReviewer
        frm.EmployeeTreeID = EmployeeTreeID
        frm.GroupID = GroupID
        frm.dtReviewer = dtReviewer
        frm.ShowDialog(Me)
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Opens the form designer on the current criteria form, or on "-1" when none is selected. It
    ''' then reloads the list and selects the designer's choice, or failing that the previous ID, or
    ''' failing that nothing.
    ''' </summary>
    Private Sub btnForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm.Click
        Dim frm As New FrmReviewDesigner
        Dim FormID As String = ""
        If cboFormName.SelectedValue Is Nothing = False Then
            FormID = cboFormName.SelectedValue
        Else
            FormID = "-1"
        End If
        frm.SelectedFormID = FormID
        frm.ShowDialog(Me)
        Call LoadForm()
        If frm.SelectedFormID.Trim <> "" Then
            cboFormName.SelectedValue = frm.SelectedFormID
        Else
            If FormID.Trim <> "" Then
                cboFormName.SelectedValue = FormID
            Else
                cboFormName.SelectedIndex = -1
            End If
        End If
        frm = Nothing
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Each lookup button opens the shared maintenance dialog and then rebinds its combo, so new
    ''' entries appear at once.
    ''' </summary>
    Private Sub btnCurr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurr.Click
        GlobalFunctions.MaintainCurrency(Me)
        Call LoadCurrency()
    End Sub

    Private Sub btnFreq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFreq.Click
        GlobalFunctions.MaintainFrequency(Me)
        Call LoadFrequency()
    End Sub

    Private Sub btnTax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTax.Click
        GlobalFunctions.MaintainTaxStatus(Me)
        Call LoadTaxStatus()
    End Sub

    ''' <summary>
    ''' With the external JD application, titles come from its database and cannot be maintained
    ''' here.
    ''' </summary>
    Private Sub btnJDTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJDTitle.Click
        If GlobalVariable.isHasJDApplication = True Then Return
        GlobalFunctions.MaintainJDTitle(Me)
        Call LoadJDTitle()
    End Sub

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Index 0, 1 and 2 set the next review 3, 6 or 12 months after the last-review date and lock
    ''' the picker; for example, index 1 adds six months. Index 3 unlocks the picker for a manual
    ''' date.
    ''' </summary>
    Private Sub cboReviewPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReviewPeriod.SelectedIndexChanged
        If cboReviewPeriod.SelectedIndex = 3 Then
            dtNextReview.Enabled = True
        Else
            dtNextReview.Enabled = False
            Select Case cboReviewPeriod.SelectedIndex
                Case 0
                    dtNextReview.Value = dtlastReview.Value.AddMonths(3)
                Case 1
                    dtNextReview.Value = dtlastReview.Value.AddMonths(6)
                Case 2
                    dtNextReview.Value = dtlastReview.Value.AddMonths(12)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Picks a new parent group. Only an OK result changes the name, the Tag and the GroupID that
    ''' will be saved as PNodeID.
    ''' </summary>
    Private Sub btnGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroup.Click
        Dim frm As New FrmSearchGroup
        Try
            frm.ParentGroup = txtGroup.Tag
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtGroup.Text = frm.SelectedGroupName
                txtGroup.Tag = frm.SelectedGroup
                GroupID = frm.SelectedGroup
            End If
        Catch ex As Exception
            MsgBox(ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        End Try
        frm = Nothing
    End Sub

    ''' <summary>
    ''' One tooltip is shared by both help pictures and disposed with the form.
    ''' </summary>
    Private infoToolTip As New ToolTip

    Private Sub ShowToolTip(ByVal obj As Windows.Forms.Control, ByVal stooltip As String)
        infoToolTip.SetToolTip(obj, stooltip)
        '' Enable the ToolTip.
        infoToolTip.Active = True
    End Sub

    Private Sub FrmEmployee_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        infoToolTip.Dispose()
    End Sub

    Private Sub cbManager_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbManager.CheckedChanged
        ' The reviewee list can be edited only while Manager is ticked.
        BtnListWhoReportToMe.Enabled = cbManager.Checked
    End Sub

    ''' <summary>
    ''' On OK, dtreviewee is rebuilt from the nodes under the dialog tree's first root. btnOK_Click
    ''' later writes those rows to the Reviewer table.
    ''' </summary>
    Private Sub BtnListWhoReportToMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnListWhoReportToMe.Click
        Dim frm As New FrmRevieweeList
        Try
            frm.EmpTreeID = EmployeeTreeID

            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                dtreviewee.Rows.Clear()
                For Each nd As Crownwood.DotNetMagic.Controls.Node In frm.tv.Nodes.Item(0).Nodes
                    SaveToDtReview(nd)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        End Try
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Walks the tree recursively. Checked EMPLOYEE nodes become MANAGER rows keyed by the node
    ''' Key. GROUP nodes pass the walk on to their children. Nodes with any other tag are ignored.
    ''' </summary>
    Private Sub SaveToDtReview(ByVal nd As Crownwood.DotNetMagic.Controls.Node)
        If nd.Tag = "EMPLOYEE" Then
            If nd.Checked = True Then
                Dim dr As DataRow = dtreviewee.NewRow
                dr("employeeTreeID") = nd.Key
                dr("FullName") = nd.Text
                dr("JobTitle") = ""
                dr("ReviewType") = "MANAGER"
                dtreviewee.Rows.Add(dr)
            End If
        ElseIf nd.Tag = "GROUP" Then
            For Each ndChild As Crownwood.DotNetMagic.Controls.Node In nd.Nodes
                SaveToDtReview(ndChild)
            Next
        End If
    End Sub

    Private Sub Pict1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pict1.Click
        ShowToolTip(Pict1, "This will select the employees who will review this person.")

    End Sub

    Private Sub Pict2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pict2.Click
        ShowToolTip(Pict2, "This indicates the employees that can be viewed by this person.")
    End Sub
End Class
