Imports CompPerformanceReview.Configuration
Imports CompPerformanceReview


''' <summary>
''' Loads the stored configuration and reminder settings into the dialog's controls, lets the user
''' edit them, and writes them back through GlobalVariable.oConfig when OK is pressed. The Load
''' handler fills the controls from oConfig and keeps each original value in a control's Tag, so
''' that after a successful save the OK handler raises change events only for the business name,
''' date format and list order that really changed. The review, goal and log status tables share one
''' grid. The three status buttons pick which table is bound, and the New, Edit and Remove handlers
''' work on whichever table is bound at the time. The 1-based "code" column is kept contiguous so
''' that new rows can take the next number. isOK turns True only after a save succeeds, so a caller
''' should read it rather than the dialog result, because closing by code still reports Cancel.
''' </summary>
Public Class frmSetup
    Public isOK As Boolean = False

    ''' <summary>
    ''' Reminder-property control placed on the second tab. Its checkboxes, colour labels and period
    ''' are copied into recReminder on save.
    ''' </summary>
    Dim uc As New ucReminderProperty
    Dim recReminder As New PropertyReminder
    Dim recConfig As New ConfigurationRecord
    ''' <summary>
    ''' Status tables from oConfig, bound to dgvSts one at a time and handed back to oConfig as they
    ''' stand on save.
    ''' </summary>
    Dim dtStsReview As DataTable
    Dim dtStsLog As DataTable
    Dim dtStsGoal As DataTable
    Dim dtLogCat As DataTable
    ''' <summary>
    ''' Index of the tab to show first, set by the one-argument constructor and used at the end of
    ''' Load.
    ''' </summary>
    Dim iDefPage As Integer = 0

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shows oConfig's error text and returns True when that text is non-blank; otherwise returns
    ''' False.
    ''' </summary>
    Private Function ErrorSave() As Boolean
        If GlobalVariable.oConfig.ErrMessage.Trim <> "" Then
            MsgBox(GlobalVariable.oConfig.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            ErrorSave = True
            Exit Function
        End If
        ErrorSave = False
    End Function
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The logo is checked before anything is copied, so a bad path leaves oConfig untouched
        ' and the dialog open. A blank path skips the check and saves an empty LogoPath.
        If txtLogoPath.Text.Trim <> "" Then
            If Not System.IO.File.Exists(txtLogoPath.Text.Trim) Then
                MsgBox("Logo is not exist.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
            If Not GlobalFunctions.ValidateLogo(txtLogoPath.Text.Trim) Then Exit Sub
        End If

        recReminder.cbLog = uc.cbLog.Checked
        recReminder.cbReview = uc.cbReview.Checked
        recReminder.dueColor = uc.lblDueColor.Tag
        recReminder.futureColor = uc.lblFutureColor.Tag
        recReminder.ReminderPeriod = uc.numPeriod.Value
        ' Sort option is 1 when sorting by date and 2 otherwise.
        recReminder.sortOption = IIf(uc.rbDate.Checked, 1, 2)

        recConfig.BusinessName = txtBusiness.Text
        ' Alignment is stored as 1 for left, 2 for centre and 3 for right, and 0 when no radio
        ' button is checked. Load maps these same numbers back.
        If rbNameLeft.Checked = True Then
            recConfig.BusinessNameAlignment = 1
        ElseIf rbNameCenter.Checked = True Then
            recConfig.BusinessNameAlignment = 2
        ElseIf rbNameRight.Checked = True Then
            recConfig.BusinessNameAlignment = 3
        Else
            recConfig.BusinessNameAlignment = 0
        End If

        recConfig.FormatDate = cboFormatDate.SelectedValue

        recConfig.LogoPath = txtLogoPath.Text.Trim
        If rbLogoLeft.Checked = True Then
            recConfig.LogoAlignment = 1
        ElseIf rbLogoCenter.Checked = True Then
            recConfig.LogoAlignment = 2
        ElseIf rbLogoRight.Checked = True Then
            recConfig.LogoAlignment = 3
        Else
            recConfig.LogoAlignment = 0
        End If

        ' An unchecked picker saves an empty string, meaning no bound. A checked one saves an
        ' invariant yyyy-MM-dd text, e.g. "2024-03-05", that Load turns back into a date with
        ' Convert.ToDateTime.
        If Not DTListOpt1.Checked Then
            recConfig.strDtEmpListFrom = ""
        Else
            recConfig.strDtEmpListFrom = Format(DTListOpt1.Value, "yyyy-MM-dd")
        End If

        If Not DTListOpt2.Checked Then
            recConfig.strDtEmpListTo = ""
        Else
            recConfig.strDtEmpListTo = Format(DTListOpt2.Value, "yyyy-MM-dd")
        End If
        recConfig.isIgnoreZero = cbAvgCompetency.Checked
        recConfig.isAutoNumberEmployee = cbAutoEmployeeID.Checked
        recConfig.PrefixEmpNumber = txtPrefixEmp.Text.Trim
        recConfig.isIncludeYrMth = cbIncludeYrMth.Checked
        recConfig.lenSeqEmployee = numLenSeqEmp.Value
        recConfig.IsViewEmployeeSupportText = cbEmployeeSupportText.Checked
        recConfig.IsViewFormResult = cbFormResult.Checked

        ' 1 means employee first. Any other stored value is shown as group first when the dialog
        ' loads.
        recConfig.EmployeeListOrder = IIf(rbEmpFirst.Checked = True, 1, 2)

        recConfig.EmpUserDefinedText1 = txtEmpUD1.Text.Trim
        recConfig.EmpUserDefinedText2 = txtEmpUD2.Text.Trim
        recConfig.EmpUserDefinedText3 = txtEmpUD3.Text.Trim
        recConfig.EmpUserDefinedText4 = txtEmpUD4.Text.Trim


        GlobalVariable.oConfig.Reminder = recReminder
        GlobalVariable.oConfig.Configuration = recConfig
        GlobalVariable.oConfig.TblGoalStatus = dtStsGoal
        GlobalVariable.oConfig.TblLogStatus = dtStsLog
        GlobalVariable.oConfig.TblReviewStatus = dtStsReview
        GlobalVariable.oConfig.TblLogCategory = dtLogCat
 
        ' If saving fails, the dialog stays open, isOK stays False, and none of the follow-up
        ' events below are raised.
        If Not GlobalVariable.oConfig.SaveConfigAndReminder() Then
            MsgBox("Fail saving configuration." & vbCrLf & GlobalVariable.oConfig.ErrMessage)
            Exit Sub
        End If

        ' The global format is updated before the change events are raised.
        GlobalVariable.gstrFormatDate = cboFormatDate.SelectedValue
        My.Application.Raise_RefreshReminder()


        ' Tag holds the business name as loaded. The names are compared trimmed and
        ' case-insensitively, so a change of case alone does not rename the tree's group with ID
        ' 1. Apostrophes are doubled for the SQL literal.
        If txtBusiness.Text.Trim.ToUpper <> txtBusiness.Tag.ToString.Trim.ToUpper Then
            If Not GlobalVariable.oEmp.dbEmpTree.ExecuteNonQuery("update employeeTree set GroupName ='" & txtBusiness.Text.Trim.Replace("'", "''") & "' where employeeTreeID=1") Then
                MsgBox("Fail to update business name in employee tree.", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            End If
            My.Application.RaiseEvent_ChangeBusinessName()
        End If

        ' Tag is "*" from the designer until Load replaces it with the stored format. The event is
        ' raised only when Load has run and the chosen format differs from the stored one.
        If cboFormatDate.Tag <> "*" And cboFormatDate.Tag <> cboFormatDate.SelectedValue Then
            My.Application.RaiseEvent_ChangeFormatDate()
        End If

        ' GroupBox7.Tag holds the order as loaded. oConfig.Configuration is now the saved record,
        ' so this detects a changed list order.
        If GroupBox7.Tag <> GlobalVariable.oConfig.Configuration.EmployeeListOrder Then
            My.Application.Raise_RefreshList()
        End If

        isOK = True
        ' Reuses the Cancel handler just to close the form.
        btnCancel_Click(sender, e)
    End Sub

    Private Sub frmSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ValueMember holds the .NET format string that is saved; DisplayMember is its upper-case
        ' label for the user.
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("DisplayMember", System.Type.GetType("System.String")))
        dt.Columns.Add(New DataColumn("ValueMember", System.Type.GetType("System.String")))
        AddRowDate(dt, "yyyy-MM-dd", "YYYY-MM-DD")
        AddRowDate(dt, "dd-MM-yyyy", "DD-MM-YYYY")
        AddRowDate(dt, "MM-dd-yyyy", "MM-DD-YYYY")
        AddRowDate(dt, "yyyy/MM/dd", "YYYY/MM/DD")
        AddRowDate(dt, "dd/MM/yyyy", "DD/MM/YYYY")
        AddRowDate(dt, "MM/dd/yyyy", "MM/DD/YYYY")

        cboFormatDate.DataSource = dt.Copy
        cboFormatDate.DisplayMember = "DisplayMember"
        cboFormatDate.ValueMember = "ValueMember"

        ' The reminder control goes onto the tab at index 1. That tab is removed from the tab
        ' control at the end of Load, yet btnSave_Click still reads the control's values.
        TabControl1.TabPages.Item(1).Controls.Add(uc)

        ' A failed read only shows a message. Loading goes on with whatever oConfig currently
        ' holds.
        If Not GlobalVariable.oConfig.GetConfiguration() Then
            MsgBox("Fail get configuration." & GlobalVariable.oConfig.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
        End If
        If Not GlobalVariable.oConfig.GetPropertyReminder Then
            MsgBox("Fail get Reminder Properties." & GlobalVariable.oConfig.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
        End If
        dtStsReview = GlobalVariable.oConfig.TblReviewStatus
        dtStsGoal = GlobalVariable.oConfig.TblGoalStatus
        dtStsLog = GlobalVariable.oConfig.TblLogStatus

        dtLogCat = GlobalVariable.oConfig.TblLogCategory


        Dim rec As ConfigurationRecord = GlobalVariable.oConfig.Configuration

        txtBusiness.Text = rec.BusinessName
        ' The original name is kept in Tag so btnSave_Click can detect a rename.
        txtBusiness.Tag = rec.BusinessName

        Select Case rec.BusinessNameAlignment
            Case 1
                rbNameLeft.Checked = True
            Case 2
                rbNameCenter.Checked = True
            Case 3
                rbNameRight.Checked = True
            Case Else
                rbNameLeft.Checked = False
                rbNameCenter.Checked = False
                rbNameRight.Checked = False
        End Select
        txtLogoPath.Text = rec.LogoPath
        Select Case rec.LogoAlignment
            Case 1
                rbLogoLeft.Checked = True
            Case 2
                rbLogoCenter.Checked = True
            Case 3
                rbLogoRight.Checked = True
            Case Else
                rbLogoLeft.Checked = False
                rbLogoCenter.Checked = False
                rbLogoRight.Checked = False
        End Select
        cboFormatDate.SelectedValue = rec.FormatDate
        ' The original format is kept in Tag so that btnSave_Click raises the date-format event
        ' only on a real change.
        cboFormatDate.Tag = rec.FormatDate

        ' The pickers display dates in the format currently in use, not the one being edited.
        DTListOpt1.CustomFormat = GlobalVariable.gstrFormatDate
        If rec.strDtEmpListFrom.Trim = "" Then
            DTListOpt1.Checked = False
        Else
            DTListOpt1.Checked = True
            DTListOpt1.Value = Convert.ToDateTime(rec.strDtEmpListFrom)
        End If


        DTListOpt2.CustomFormat = GlobalVariable.gstrFormatDate
        If rec.strDtEmpListTo.Trim = "" Then
            DTListOpt2.Checked = False
        Else
            DTListOpt2.Checked = True
            DTListOpt2.Value = Convert.ToDateTime(rec.strDtEmpListTo)
        End If
        cbAvgCompetency.Checked = rec.isIgnoreZero
        cbAutoEmployeeID.Checked = rec.isAutoNumberEmployee
        txtPrefixEmp.Text = rec.PrefixEmpNumber
        cbIncludeYrMth.Checked = rec.isIncludeYrMth
        ' NumericUpDown throws if the stored length lies outside the designer range of 3 to 8.
        numLenSeqEmp.Value = rec.lenSeqEmployee
        cbEmployeeSupportText.Checked = rec.IsViewEmployeeSupportText
        cbFormResult.Checked = rec.IsViewFormResult

        If rec.EmployeeListOrder = 1 Then
            rbEmpFirst.Checked = True
        Else
            rbGroupFirst.Checked = True
        End If

        GroupBox7.Tag = rec.EmployeeListOrder
        txtEmpUD1.Text = rec.EmpUserDefinedText1
        txtEmpUD2.Text = rec.EmpUserDefinedText2
        txtEmpUD3.Text = rec.EmpUserDefinedText3
        txtEmpUD4.Text = rec.EmpUserDefinedText4

        ' Only these two edition codes read entry 15 of the CONFIGURATION section into the
        ' manager-right box and show the hidden label and box.
        If GlobalVariable.ActivationInst.MyProdInfo.EditionCode = "82EAA" Or GlobalVariable.ActivationInst.MyProdInfo.EditionCode = "72C7E" Then
            GlobalVariable.oConfig.GetINIDesc("CONFIGURATION", 15, txtManagerRight.Text)
            Label10.Visible = True
            txtManagerRight.Visible = True
        End If


        ' Binds the review status table and marks Review as the pushed button, so the grid and
        ' buttons start consistent. Then the reminder tab is removed before the default tab is
        ' selected.
        btnReview.PerformClick()
        TabControl1.TabPages.Remove(TabPage2)
        GlobalFunctions.ShowTab(TabControl1, iDefPage)
    End Sub
    ''' <summary>
    ''' Adds one combo entry, for example value "dd/MM/yyyy" shown as "DD/MM/YYYY".
    ''' </summary>
    Private Sub AddRowDate(ByRef oTbl As DataTable, ByVal ValueMember As String, ByVal DisplayMember As String)
        Dim oRow As DataRow = oTbl.NewRow
        oRow("DisplayMember") = DisplayMember
        oRow("ValueMember") = ValueMember
        oTbl.Rows.Add(oRow)
    End Sub

    Private Sub btnSearchLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchLogo.Click
        Dim OFD As New OpenFileDialog
        With OFD
            .Title = "Logo Path"
            .CheckFileExists = True
            ' The chosen file is validated at once for feedback. It is validated again on save
            ' because the path can still be typed by hand.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtLogoPath.Text = .FileName.Trim
                GlobalFunctions.ValidateLogo(txtLogoPath.Text.Trim)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Exactly one button ends up pushed for 1 (review), 2 (goal) or 3 (log). The New, Edit and
    ''' Remove handlers read the Pushed flags to know which list is active.
    ''' </summary>
    Private Sub ToggleButtonStatus(ByVal iBtn As Integer)

        btnReview.Pushed = IIf(iBtn = 1, True, False)
        btnGoal.Pushed = IIf(iBtn = 2, True, False)
        btnLog.Pushed = IIf(iBtn = 3, True, False)

    End Sub
    ''' <summary>
    ''' Column 1 takes three quarters of the grid width and column 2 the rest less 5 pixels. For
    ''' example, a width of 452 gives 339 and 108. The table needs at least three columns.
    ''' </summary>
    Private Sub SetDgvSts(ByVal dt As DataTable)
        dgvSts.DataSource = dt

        dgvSts.Columns(1).Width = 0.75 * dgvSts.Width
        dgvSts.Columns(2).Width = dgvSts.Width - dgvSts.Columns(1).Width - 5
    End Sub
    Private Sub btnReview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReview.Click
        ToggleButtonStatus(1)
        SetDgvSts(dtStsReview)
    End Sub

    Private Sub btnGoal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoal.Click
        ToggleButtonStatus(2)
        SetDgvSts(dtStsGoal)
    End Sub

    Private Sub btnLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLog.Click
        ToggleButtonStatus(3)
        SetDgvSts(dtStsLog)
    End Sub

    Private Sub btnNewStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewStatus.Click
        Dim strDescNewStatus As String = ""
        If btnReview.Pushed Then
            strDescNewStatus = "New Review Status"
        ElseIf btnGoal.Pushed Then
            strDescNewStatus = "New Goal Status"
        ElseIf btnLog.Pushed Then
            strDescNewStatus = "New Log Status"
        End If

        ' The new row goes into whichever status table is currently bound.
        Dim dt As DataTable = dgvSts.DataSource
        Dim strStatus As String = ""
        strStatus = InputBox("Input new category :", strDescNewStatus)
        ' A cancelled or blank input adds nothing.
        If strStatus.Trim <> "" Then
            Dim oRow As DataRow = dt.NewRow
            ' The new code assumes the codes run 1..n. With 4 rows, the new status gets code 5.
            ' The Remove handler renumbers rows to keep this true.
            oRow("code") = dgvSts.RowCount + 1
            oRow("desc") = strStatus.Trim
            ' Duplicate descriptions are rejected and the message reports the existing row's code.
            ' Quotes are doubled for the Select filter.
            Dim drTmp() As DataRow = dt.Select("desc ='" + strStatus.Trim.Replace("'", "''") + "'")
            If drTmp.Length > 0 Then
                MsgBox("The status is already exist in row " & drTmp(0)("Code"), GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
            oRow("default") = False
            dt.Rows.Add(oRow)
        End If
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If dgvSts.SelectedRows.Count < 1 Then Exit Sub

        Dim strDescNewStatus As String = ""
        If btnReview.Pushed Then
            strDescNewStatus = "New Review Status"
        ElseIf btnGoal.Pushed Then
            strDescNewStatus = "New Goal Status"
        ElseIf btnLog.Pushed Then
            strDescNewStatus = "New Log Status"
        End If

        Dim dt As DataTable = dgvSts.DataSource
        Dim strStatus As String = ""
        ' The prompt is pre-filled with the selected row's description from grid column 1.
        strStatus = InputBox("Edit status :", strDescNewStatus, dgvSts.CurrentRow.Cells(1).Value)
        If strStatus.Trim <> "" Then
            ' The table row is the selected grid row's bound item, in whatever order the grid shows.
            Dim oRow As DataRow = CType(dgvSts.SelectedRows(0).DataBoundItem, DataRowView).Row
            ' The row's own code is excluded, so saving an unchanged description is not reported
            ' as a duplicate.
            Dim drTmp() As DataRow = dt.Select("desc ='" + strStatus.Trim.Replace("'", "''") + "' and code <> " & oRow("code"))
            If drTmp.Length > 0 Then
                MsgBox("The status is already exist in row " & drTmp(0)("Code"), GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
            oRow("desc") = strStatus.Trim
        End If
    End Sub

    Private Sub btnRemoveFromList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveFromList.Click
        If dgvSts.SelectedRows.Count < 1 Then Exit Sub
        Dim dt As DataTable = dgvSts.DataSource

        ' The row is the current grid row's bound item, as in btnEdit_Click.
        Dim drTmp As DataRow = CType(dgvSts.CurrentRow.DataBoundItem, DataRowView).Row
        ' A default (built-in) status is never written by SaveConfigAndReminder, so removing one would drop the last code instead.
        If drTmp("default") Then MsgBox("Can not delete a default status.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle) : Exit Sub

        Dim iTotRec As Integer = 0
        If btnReview.Pushed Then
            ' A negative count means the check itself failed, and a positive count means records
            ' still use this status. Either case blocks removal.
            iTotRec = GlobalVariable.oDoc.CountRecByStatus(drTmp("code"))
            If iTotRec < 0 Then
                MsgBox("Fail to check transaction." & vbCrLf & GlobalVariable.oDoc.ErrMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
            If iTotRec > 0 Then
                MsgBox("Can not delete this status. There is " & iTotRec & " record(s) with this status", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
        ElseIf btnGoal.Pushed Then
            iTotRec = GlobalVariable.oEmpGoal.CountRecByStatus(drTmp("code"))
            If iTotRec < 0 Then
                MsgBox("Fail to check transaction." & vbCrLf & GlobalVariable.oEmpGoal.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
            If iTotRec > 0 Then
                MsgBox("Can not delete this status. There is " & iTotRec & " record(s) with this status", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
        Else
            iTotRec = GlobalVariable.oEmpLog.CountRecByStatus(drTmp("code"))
            If iTotRec < 0 Then
                MsgBox("Fail to check transaction." & vbCrLf & GlobalVariable.oEmpLog.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
            If iTotRec > 0 Then
                MsgBox("Can not delete this status. There is " & iTotRec & " record(s) with this status", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
        End If


        If MsgBox("Do you want to remove status '" & drTmp("Desc").ToString.Trim & "' ?", GlobalVariable.pMsgYesNo, GlobalVariable.MsgBoxTitle) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Every row after the removed one has its code lowered by one, so codes stay contiguous.
        ' For example, removing code 3 from 1..5 turns codes 4 and 5 into 3 and 4.
        Dim iCurrent As Integer = dgvSts.CurrentRow.Index
        For index As Integer = dgvSts.CurrentRow.Index + 1 To dgvSts.RowCount - 1
            Dim drTmp2 As DataRow = dt.Rows(index)
            drTmp2("Code") += -1
        Next

        dt.Rows.Remove(drTmp)

    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' iDefaultPage chooses the tab that Load shows last, after the reminder tab has been removed.
    ''' </summary>
    Public Sub New(ByVal iDefaultPage As Integer)
        InitializeComponent()
        iDefPage = iDefaultPage
    End Sub
End Class
