Imports CompPerformanceReview

Public Class FrmLogEntry
    Public Event SaveLog(ByVal sMode As String, ByVal empTreeID As Integer, ByVal logID As Integer)
    Public sMode As String = "NEW"
    Public EmployeeTreeID As Integer
    Public LogID As Integer = -1
    Public isSaved As Boolean = False
    Private dt As DataTable = Nothing
    Private rec As EmpLog.recLog = Nothing
    Private recEmp As Employee.RecEmpTree = Nothing

    ''' <summary>
    ''' Binds the three combos to the shared lookup tables before NewData or DisplayLog runs, so
    ''' that their later SelectedValue assignments can find a matching CODE. Any sMode other than
    ''' "NEW", after trimming, loads the existing entry named by LogID, so callers must set sMode,
    ''' LogID and EmployeeTreeID before the form loads.
    ''' </summary>
    Private Sub FrmLogEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TabControl1.TabPages(0).Selected = True
        TabControl1.TabPages(0).Select()
        TabControl1.TabPages(0).Show()

        With cboStatus
            .DataSource = oConfig.TblLogStatus
            .DisplayMember = "DESC"
            .ValueMember = "CODE"
        End With
        With cboCategory
            .DataSource = oConfig.TblLogCategory
            .DisplayMember = "DESC"
            .ValueMember = "CODE"
        End With
        With cboConfidential
            .DataSource = oConfig.TblLogGroup
            .DisplayMember = "DESC"
            .ValueMember = "CODE"
        End With


        If sMode.Trim = "NEW" Then
            Call NewData()
        Else
            Call DisplayLog()
        End If



    End Sub

    ''' <summary>
    ''' Prepares a blank entry for the employee in EmployeeTreeID, whose tree record supplies the
    ''' caption, for example "Last, First - &lt;today&gt; Untitled".
    ''' </summary>
    Private Sub NewData()
        'Set default value

        Call oEmp.GetEmployeeTreeData(EmployeeTreeID, recEmp)

        Me.Text = recEmp.LastName.Trim & ", " & _
                    recEmp.FirstName.Trim & " - " & _
                    Format(Today, gstrFormatDate) & " Untitled"

        LogID = -1
        txtTitle.Text = "Untitled"
        If oConfig.TblLogCategory.Rows.Count < 1 Then
            cboCategory.SelectedIndex = 0
        Else
            cboCategory.SelectedIndex = -1
        End If
        txtEvent.Text = ""
        txtDiscuss.Text = ""
        dtEvent.Value = Today
        dtDiscuss.Value = Today
        txtEmpComment.Text = ""
        txtMgrComment.Text = ""
        txtActionPlan.Text = ""

        'Set Default Attachment
        Call oEmpLog.GetListAttachments(-1, dt)
        ' An empty ErrMessage counts as success; any text left in it means the empty attachment
        ' list could not be built, and saving is then blocked.
        If oEmpLog.ErrMessage.Trim = "" Then
            With dgAttach
                ' The grid is bound to a copy, so the dt field and the grid's table are separate
                ' objects from here on; btnSave_Click reads the rows back from the grid's
                ' DataSource.
                .DataSource = dt.Copy
                .Columns(0).Visible = False
                .Columns(1).HeaderText = "Title"
                .Columns(2).Visible = False
                .Columns(3).HeaderText = "Date"
                .Columns(3).Width = 100
                ' The title column fills the remaining width: with the grid 450 wide and the date
                ' column 100, the title gets 450 - 100 - 20 = 330.
                .Columns(1).Width = dgAttach.Width - .Columns(3).Width - 20
            End With
        Else
            MsgBox("Fail setting default list attachment ...!" & vbCrLf & oEmpLog.ErrMessage, MsgBoxStyle.Critical, MsgBoxTitle)
            btnSave.Enabled = False
        End If

        'Default Combo
        cboStatus.SelectedValue = 2
        ' New entries default to status code 2 and confidentiality code 1; these only take effect
        ' if those CODE values exist in the bound lookup tables.
        cboConfidential.SelectedValue = 1

    End Sub

    ''' <summary>
    ''' Loads the stored entry for LogID into the controls, takes EmployeeTreeID from the record
    ''' rather than from the caller, then loads that employee for the caption and the entry's
    ''' attachments into the grid.
    ''' </summary>
    Private Sub DisplayLog()
        Call oEmpLog.GetLog(LogID, rec)

        cboConfidential.SelectedValue = rec.LogGroup
        ' CategoryName is read as text; Mono matches SelectedValue by Equals, so it is given the CODE's Integer.
        cboCategory.SelectedValue = CInt(Val(rec.CategoryName))
        dtDiscuss.Value = rec.DiscussionDate
        txtDiscuss.Text = rec.DiscussionText

        EmployeeTreeID = rec.EmpTreeID

        dtEvent.Value = rec.EventDate
        txtEvent.Text = rec.EventText
        txtTitle.Text = rec.EventTitle
        cboStatus.SelectedValue = rec.LogStatus

        txtEmpComment.Text = rec.EmpComment
        txtMgrComment.Text = rec.MgrComment
        txtActionPlan.Text = rec.ActionPlan

        ' A stored entry whose status code is 2 opens with OK disabled, so it can be viewed but
        ' not saved from this dialog.
        If rec.LogStatus = 2 Then
            btnSave.Enabled = False
        Else
            btnSave.Enabled = True
        End If

        Call oEmp.GetEmployeeTreeData(EmployeeTreeID, recEmp)

        Me.Text = recEmp.LastName.Trim & ", " & _
                   recEmp.FirstName.Trim & " - " & _
                   Format(rec.EventDate, gstrFormatDate) & " " & _
                   rec.EventTitle


        'Get Detail Attachment
        Call oEmpLog.GetListAttachments(LogID, dt)
        If oEmpLog.ErrMessage.Trim = "" Then
            With dgAttach
                .DataSource = dt.Copy
                .Columns(0).Visible = False
                .Columns(1).HeaderText = "Title"
                .Columns(2).Visible = False
                .Columns(3).HeaderText = "Date"
                .Columns(3).Width = 100
                .Columns(1).Width = dgAttach.Width - .Columns(3).Width - 20
            End With

            lblAttachments.Text = dt.Rows.Count & " Attachment(s)"
        Else
            MsgBox("Fail setting default list attachment ...!" & vbCrLf & oEmpLog.ErrMessage, MsgBoxStyle.Critical, MsgBoxTitle)
            btnSave.Enabled = False
        End If

        ' The employee of an existing entry cannot be changed here; only new entries keep the
        ' Change Employee button.
        btnEmp.Visible = False

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Category is the only field checked before saving; with no selection the user is sent
        ' back to the General tab.
        If cboCategory.SelectedValue Is Nothing Then
            MsgBox("Please choose one of available categories from the list in General Tab.", pMsgInfo, MsgBoxTitle)
            Call GlobalFunctions.ShowTab(TabControl1, 0)
            Exit Sub
        End If

        ' Every field is copied into rec, including fields loaded earlier by DisplayLog, so the
        ' whole record is written back on each save, not only the edited fields.
        rec.CategoryName = cboCategory.SelectedValue
        rec.CreationUserID = oUser.UserID
        rec.DiscussionDate = dtDiscuss.Value
        rec.DiscussionText = txtDiscuss.Text
        rec.EmpTreeID = EmployeeTreeID
        rec.EventDate = dtEvent.Value
        rec.EventText = txtEvent.Text.Trim
        rec.EventTitle = txtTitle.Text
        rec.LastModifiedByUserID = oUser.UserID
        rec.LastModifiedDateTime = Now
        rec.LogStatus = cboStatus.SelectedValue
        rec.LogGroup = cboConfidential.SelectedValue
        rec.ActionPlan = txtActionPlan.Text
        rec.EmpComment = txtEmpComment.Text
        rec.MgrComment = txtMgrComment.Text

        If sMode = "NEW" Then
            ' Creation date is set only in NEW mode; in edit mode rec keeps the creation date it
            ' was loaded with.
            rec.CreationDate = rec.LastModifiedDateTime
        End If

        rec.LogEntryID = LogID

        ' rec.LogEntryID is read after this call as the saved entry's ID, and it is also passed to
        ' SaveAttachment and the refresh events, so a new entry depends on SaveLog filling it in.
        If Not oEmpLog.SaveLog(rec) Then
            MsgBox("Fail saving log ..!" & vbCrLf & oEmpLog.ErrMessage, MsgBoxStyle.Critical, MsgBoxTitle)
            Exit Sub
        End If


        'Save Data Attachment

        dt = dgAttach.DataSource
        ' The whole grid table goes to SaveAttachment, including rows added in this session with
        ' AttachmentID -1; rows removed by Unattach are simply absent from it.
        oEmpLog.SaveAttachment(rec.LogEntryID, dt)
        Dim sAttachErr As String = oEmpLog.ErrMessage.Trim

        isSaved = True

        ' NEW or MOD is chosen from LogID, which is -1 until the first successful save, rather
        ' than from sMode.
        If LogID = -1 Then

            My.Application.RaiseEvent_DisplayLog("NEW", EmployeeTreeID, rec.LogEntryID)
            RaiseEvent SaveLog("NEW", EmployeeTreeID, rec.LogEntryID)
        Else
            My.Application.RaiseEvent_DisplayLog("MOD", EmployeeTreeID, rec.LogEntryID)
            RaiseEvent SaveLog("MOD", EmployeeTreeID, rec.LogEntryID)
        End If

        'Modify title
        Me.Text = recEmp.LastName.Trim & ", " & _
                recEmp.FirstName.Trim & " - " & _
                Format(rec.EventDate, gstrFormatDate) & " " & _
                rec.EventTitle

        ' Notifies the application that reminders should be refreshed, since a saved log can
        ' change them.
        My.Application.Raise_RefreshReminder()

        LogID = rec.LogEntryID
        btnAdd.Enabled = True
        btnEditInfo.Enabled = True
        btnUnattach.Enabled = True
        btnOpen.Enabled = True
        btnRetrive.Enabled = True

        ' Closing through the Cancel button leaves the dialog result as Cancel even after a
        ' successful save, so callers should check isSaved or handle the SaveLog event rather than
        ' the result.
        If sAttachErr = "" Then
            btnClose.PerformClick()
        Else
            MsgBox("Fail saving attachment ..!" & vbCrLf & sAttachErr, MsgBoxStyle.Critical, MsgBoxTitle)
        End If


    End Sub


    ''' <summary>
    ''' Appends a row with AttachmentID -1 to the grid's table only when the chosen source file
    ''' exists; nothing is stored until OK is pressed.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim oForm As New FrmAttachmentInfo

        Try

            oForm.Text = "Add Attachment Information"
            oForm.ShowDialog(Me)

            If oForm.isOK Then
                If IO.File.Exists(oForm.txtSrc.Text.Trim) Then
                    Dim dt As DataTable = dgAttach.DataSource
                    Dim drw As DataRow = dt.NewRow

                    drw("AttachmentID") = -1
                    drw("AttachmentTitle") = oForm.txtTitle.Text.Trim
                    drw("AttachmentPath") = oForm.txtSrc.Text.Trim
                    drw("AttachmentDate") = Today
                    dt.Rows.Add(drw)

                    lblAttachments.Text = dt.Rows.Count & " Attachment(s)"
                Else
                    MsgBox("File " & oForm.txtSrc.Text.Trim & " Does Not Exist ..!", pMsgInfo, MsgBoxTitle)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        oForm = Nothing
    End Sub

    Private Sub btnEditInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditInfo.Click
        Dim oForm As New FrmAttachmentInfo

        Try


            Dim drw As DataRow

            If dgAttach.SelectedRows.Count = 0 Then
                MsgBox("Please select attachment from the list on the left.", pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If

            oForm.Text = "Edit Attachment Information"

            dt = dgAttach.DataSource
            ' The selected grid row's bound item gives the row of the bound table.
            drw = CType(dgAttach.SelectedRows(0).DataBoundItem, DataRowView).Row

            oForm.txtTitle.Text = drw("AttachmentTitle")
            ' The original title and path are also kept in the Tag properties, so the info dialog
            ' can tell them apart from the edited values.
            oForm.txtTitle.Tag = drw("AttachmentTitle")


            oForm.txtSrc.Text = drw("AttachmentPath")
            oForm.txtSrc.Tag = drw("AttachmentPath")

            oForm.ShowDialog(Me)

            If Not oForm.isOK Then Exit Sub

            ' Edits are applied only if the new path exists; otherwise the row keeps its old title
            ' and path.
            If Not IO.File.Exists(oForm.txtSrc.Text.Trim) Then
                MsgBox("File " & oForm.txtSrc.Text.Trim & " Does Not Exist ..!", pMsgInfo, MsgBoxTitle)
            Else
                drw("AttachmentTitle") = oForm.txtTitle.Text.Trim
                drw("AttachmentPath") = oForm.txtSrc.Text.Trim
            End If

        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        Finally
            oForm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Removes only the row from the grid's table after a Yes, where No is the default button; the
    ''' file on disk is not touched, and the removal reaches storage only when OK is pressed.
    ''' </summary>
    Private Sub btnUnattach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnattach.Click
        Try


            Dim sMsg As String
            Dim drw As DataRow
            Dim dt As DataTable

            If dgAttach.SelectedRows.Count = 0 Then
                MsgBox("Please select attachment from the list on the left.", pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If

            sMsg = "Delete the selected attachment ?" & vbCrLf & vbCrLf & _
                    "This will not harm the associated document, but will only delete the reference to the document."


            If MsgBox(sMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxTitle) = MsgBoxResult.Yes Then
                dt = dgAttach.DataSource
                drw = CType(dgAttach.SelectedRows(0).DataBoundItem, DataRowView).Row
                dt.Rows.Remove(drw)

                lblAttachments.Text = dt.Rows.Count & " Attachment(s)"
            End If
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Try
            Dim sPath As String

            If dgAttach.SelectedRows.Count = 0 Then
                MsgBox("Please select attachment from the list on the left.", pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If

            ' Cell 2 is the hidden AttachmentPath column, so the file opens by its stored path.
            sPath = dgAttach.SelectedRows(0).Cells(2).Value

            Dim pr As New Process()
            Dim psi As New ProcessStartInfo(sPath)
            ' Mono's shell execute runs only executables; on Linux the desktop's xdg-open opens the document.
            If Environment.OSVersion.Platform = PlatformID.Unix Then psi = New ProcessStartInfo("xdg-open", """" & sPath & """")
            ' Shell execution opens the file with the program associated with its extension rather
            ' than running it as a process image.
            psi.UseShellExecute = True
            psi.WindowStyle = ProcessWindowStyle.Normal


            pr.StartInfo = psi
            pr.Start()
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    Private Sub btnRetrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetrive.Click
        Dim sPath As String
        Dim sFile As String
        Dim iLastIdx As Integer
        Dim sNewPath As String
        Dim oSFD As SaveFileDialog

        Try

            If dgAttach.SelectedRows.Count = 0 Then
                MsgBox("Please select attachment from the list on the left.", pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If

            ' Copies the stored attachment to a place the user chooses, suggesting the original
            ' file name, and gives up quietly if the dialog is cancelled.
            sPath = dgAttach.SelectedRows(0).Cells(2).Value
            If Not IO.File.Exists(sPath) Then
                MsgBox("File already remove/deleted ...!", pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If

            iLastIdx = sPath.LastIndexOf("\")
            ' The suggested name is everything after the last backslash, so "C:\Docs\a.pdf" gives
            ' "a.pdf"; a path with no backslash gives -1 + 1 = 0, so the whole path is used.
            sFile = sPath.Substring(iLastIdx + 1)


            oSFD = New SaveFileDialog
            oSFD.FileName = sFile

            sNewPath = ""
            If oSFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                sNewPath = oSFD.FileName
            End If

            If sNewPath.Trim = "" Then Exit Sub

            ' File.Copy without the overwrite flag throws if the target already exists; the
            ' exception is shown through the Catch below.
            IO.File.Copy(dgAttach.SelectedRows(0).Cells(2).Value, sNewPath)


        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the log category editor, then rebinds status and category to the lookup tables so
    ''' changes made there appear; the confidentiality list is not rebound.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim oForm As New FrmMstLogAndGoalCategory

        Try

            oForm.sType = "LOG"
            oForm.ShowDialog()


            cboStatus.DataSource = oConfig.TblLogStatus
            cboCategory.DataSource = oConfig.TblLogCategory


        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        Finally
            oForm = Nothing
        End Try

    End Sub

    Private Sub btnEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmp.Click
        Dim oForm As New FrmSearchEmployee


        oForm.isDisplayAll = True

        If oForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only the ID and caption change here; the new employee takes effect when the entry is
            ' saved, since btnSave_Click copies EmployeeTreeID into the record.
            Me.EmployeeTreeID = oForm.EmployeeTreeID
            Call oEmp.GetEmployeeTreeData(Me.EmployeeTreeID, recEmp)

            Me.Text = oForm.FullName & " - " & _
                    Format(dtEvent.Value, gstrFormatDate) & " " & _
                    txtTitle.Text
        End If

        oForm = Nothing

    End Sub

    ''' <summary>
    ''' Toggles the employee comment between its normal width and an expanded width covering the
    ''' manager comment column; Tag "0" means normal and 1 means expanded.
    ''' </summary>
    Private Sub btnE1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnE1.Click
        If btnE1.Tag = 0 Then
            btnE1.Tag = 1
            btnE1.Text = "<"
            btnE1.Location = btnE2.Location
            ' With the width of 138 this gives 138 * 2 + 4 = 280, which reaches across the manager
            ' column; the collapse branch below reverses it with (280 - 4) / 2 = 138.
            Label11.Width = Label11.Width * 2 + 4

        Else
            btnE1.Tag = 0
            btnE1.Text = ">"
            ' The collapsed position is hard-coded to the button's place in the layout, so moving
            ' btnE1 in the designer also needs this point changed.
            btnE1.Location = New Point(417, 230)

            Label11.Width = (Label11.Width - 4) / 2
        End If

        txtEmpComment.Width = Label11.Width
        ' While the employee comment is expanded, the manager comment, its label and its own
        ' expand button are hidden, so the two expansions cannot overlap.
        Label12.Visible = IIf(btnE1.Tag = 0, True, False)
        txtMgrComment.Visible = IIf(btnE1.Tag = 0, True, False)
        btnE2.Visible = IIf(btnE1.Tag = 0, True, False)

    End Sub

    ''' <summary>
    ''' Mirrors btnE1_Click for the manager comment, except that it expands leftward by moving the
    ''' label and text box to the employee comment's position.
    ''' </summary>
    Private Sub btnE2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnE2.Click
        If btnE2.Tag = 0 Then
            btnE2.Tag = 1
            btnE2.Text = "<"
            Label12.Width = Label12.Width * 2 + 4
            Label12.Location = Label11.Location
            txtMgrComment.Location = txtEmpComment.Location
        Else
            btnE2.Tag = 0
            btnE2.Text = ">"
            Label12.Width = (Label12.Width - 4) / 2
            ' These points repeat the designer positions of Label12 and txtMgrComment and must be
            ' kept in step with them.
            Label12.Location = New Point(439, 229)
            txtMgrComment.Location = New Point(439, 255)

        End If

        txtMgrComment.Width = Label12.Width
        ' While the manager comment is expanded, the employee comment, its label and btnE1 are
        ' hidden.
        Label11.Visible = IIf(btnE2.Tag = 0, True, False)
        txtEmpComment.Visible = IIf(btnE2.Tag = 0, True, False)
        btnE1.Visible = IIf(btnE2.Tag = 0, True, False)

    End Sub
End Class
