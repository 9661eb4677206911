Imports BRADANOR_Product_Activation

''' <summary>
''' The main window hosts one child form at a time inside the right panel of SplitContainer3, chosen
''' by the button column on the left, and moves each child's own ToolStrip into PnlFormMenu beside
''' the main toolbar under the name "&lt;form name&gt;_toolstrip1". ShowFormMenu embeds or reuses a
''' child form and wires its strip; the ControlRemoved handler and CloseFormMenu take the strip away
''' again, so strips and forms stay paired by name. Load logs the user on, sets menu visibility from
''' edition and user rights, and frees review locks held by that user; it runs again after a user or
''' database change. Application events route new-review and edit-review requests here, and a chain
''' of timers runs the activation checks, ending in an event that is marshalled back to this form's
''' thread.
''' </summary>
Public Class FrmMainMenu

    Private mtool As ToolStrip = Nothing
    ''' <summary>
    ''' Set on first load to SplitContainer2.Panel2; holds the strips taken from embedded forms, one
    ''' per form, found by their "_toolstrip1" names, so it must be set before ShowFormMenu is first
    ''' called.
    ''' </summary>
    Dim PnlFormMenu As Panel
    ''' <summary>
    ''' Gates the one-time wiring in Load; Load is called again after a user or database change, and
    ''' without this gate every AddHandler would run again and each application event would be
    ''' handled twice.
    ''' </summary>
    Dim isFirstLoad As Boolean = True
    ''' <summary>
    ''' Number of the active section, using the same 1 to 9 codes as ToggleButton; set to -1 after a
    ''' user change so that no button click is skipped, while 4 makes a repeat click on
    ''' btnPerformanceAppraisal do nothing.
    ''' </summary>
    Dim iPrevMenu As Integer = 0
    ''' <summary>
    ''' Set by TimerCK1_Tick when the activation check reports OK or already activated; Load reads
    ''' it to hide the activation menu entry.
    ''' </summary>
    Dim isAlreadyActivated As Boolean = False
    ''' <summary>
    ''' The shared activation object from GlobalVariable, declared WithEvents so that its
    ''' DblCheckActStatusComplete event reaches this form.
    ''' </summary>
    Private WithEvents _activationInst As clsActivation = GlobalVariable.ActivationInst

    ''' <summary>
    ''' Runs when the form loads and is also called directly with Nothing arguments after a logon or
    ''' database change, so every step after the first-load block must tolerate being run again.
    ''' </summary>
    Private Sub FrmMainMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtUser As DataTable
        Dim idUser As String
        Dim frmAdmin As FrmSetFirstAdmin

        ' Left blank until a logon succeeds, then set to the user name near the end.
        txtUser.Text = ""

        SplitContainer1.BackColor = Color.FromArgb(191, 219, 255)
        SplitContainer2.BackColor = Color.FromArgb(191, 219, 255)
        If isFirstLoad Then
            ' SplitContainer3 keeps its left column at 150 pixels, so the toolbar panel becomes
            ' 151 pixels wide and the strips in PnlFormMenu start just right of the button column,
            ' over the content panel.
            SplitContainer2.SplitterDistance = SplitContainer3.SplitterDistance + 1
            SplitContainer3.Panel2.Anchor = AnchorStyles.Right Or AnchorStyles.Top

            ' Every embedded form's strip is added here by ShowFormMenu.
            PnlFormMenu = SplitContainer2.Panel2
            ' These application-wide events are subscribed only once; the isFirstLoad gate keeps
            ' repeat Load calls from adding duplicate handlers.
            AddHandler My.Application.InputPerformanceReview, AddressOf InputReview
            AddHandler My.Application.EditAppraisal, AddressOf EditAppraisal
            AddHandler My.Application.DisplayMessage, AddressOf DisplayMessage
            ' Removing an embedded form from the content panel, including Controls.Clear on a user
            ' change, triggers removal of its matching strip.
            AddHandler SplitContainer3.Panel2.ControlRemoved, AddressOf PanelContent_ControlRemoved
            AddHandler My.Application.ClearActionMenuItem, AddressOf ClearActionMenuItem
            ' A ToolStripItem has a single owner, so inserting Setup into the Tools dropdown takes
            ' it off the top menu bar and makes it the first Tools entry.
            ToolsToolStripMenuItem.DropDownItems.Insert(0, SetupToolStripMenuItem)
            If Not GlobalVariable.isAuthorMode Then
                ConfigurationToolStripButton.Visible = False
                ToolStripSeparator1.Visible = False
            End If
            ' Starts the activation chain; TimerCK1 disables itself on its first tick, so the
            ' check runs once per first load.
            TimerCK1.Enabled = True
            ' Demo versions hide the update check; full versions hide the activation entry when
            ' the flag is already set.
            If ActivationInst.MyProdInfo.IsDemoVersion Then
                ToolStripSeparator3.Visible = False
                CheckForUpdatesToolStripMenuItem.Visible = False
            Else
                If isAlreadyActivated Then
                    ToolStripSeparator2.Visible = False
                    ProductActivationToolStripMenuItem.Visible = False
                End If
            End If

            ' The Professional edition always shows peer names and hides the user, password,
            ' database-folder and export/import entries.
            If ActivationInst.MyProdInfo.EditionCode = ActivationInst.MyProdInfo.AllEditionCode.Professional Then
                GlobalVariable.isShowPeerName = True
                ShowPeerNameMenuItem.Visible = False
                ChangeUserToolStripMenuItem.Visible = False
                ChangePasswordToolStripMenuItem.Visible = False
                NewSetupDatabase.Visible = False
                SaveDatabase.Visible = False
                ChangeWorkingDirectoryToolStripMenuItem.Visible = False
                ToolStripSeparator4.Visible = False
                ExportAndImportToolStripMenuItem.Visible = False
            End If

            ' The manager-rights entry is shown only when the edition code equals this literal.
            If ActivationInst.MyProdInfo.EditionCode = "72C7E" Then
                AddManagerRightToolStripMenuItem.Visible = True
            Else
                AddManagerRightToolStripMenuItem.Visible = False
            End If

            ' Export and import is hidden here whatever the edition checks above decided.
            ExportAndImportToolStripMenuItem.Visible = False
            isFirstLoad = False
        End If
        ' Paints the window before any logon dialog or administrator check blocks the thread.
        Me.Refresh()
        My.Application.DoEvents()

        ' For this edition code there is no logon prompt; the administrator ID is read from the
        ' iniConfig row with GROUP 'ADMINID' and CODE 1.
        If ActivationInst.MyProdInfo.EditionCode = "C41C8" Then
            idUser = ""
            oUser = New CompPerformanceReview.UserAuthorization(gstrDBConfig, gstrDBEmpTree, gstrDBEmpPR)
            idUser = oConfig.Database.ExecuteScalar("select [desc] from iniConfig where [GROUP]='ADMINID' and [CODE]=1")
            ' With no administrator stored, the first-administrator dialog must be completed;
            ' Cancel ends the program, and the ID is read again once the dialog closes.
            If String.IsNullOrEmpty(idUser) Then
                frmAdmin = New FrmSetFirstAdmin()
                If frmAdmin.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    End
                End If
                frmAdmin = Nothing
                idUser = oConfig.Database.ExecuteScalar("select [desc] from iniConfig where [GROUP]='ADMINID' and [CODE]=1")
            End If

            dtUser = New DataTable
            oUser.GetUserInfo(idUser, dtUser)
            ' An administrator ID with no matching user row ends the program.
            If dtUser.Rows.Count < 1 Then
                MsgBox("Missing ADMINSTRATOR profile.", pMsgInfo, MsgBoxTitle)
                End
            End If

            ' Logs on with the password stored in the user row itself, so the user is never asked
            ' for it in this edition.
            If Not oUser.Logon(idUser, dtUser.Rows(0).Item("UserPWD")) Then
                MsgBox("Fail Verification ADMINISTRATOR profile." & vbNewLine & "Program will now be closed." & vbNewLine & oUser.errMsg, pMsgInfo, MsgBoxTitle)
                End
            End If

            dtUser = Nothing
        Else
            ' Other editions with nobody logged on show the logon through the Change User handler,
            ' which re-enters Load on success; isFirstLoad is cleared first so the nested call
            ' skips the one-time block, and the remaining steps then run again in this outer call.
            If oUser Is Nothing Then
                isFirstLoad = False
                DisplayMessage("")
                ChangeUserToolStripMenuItem_Click(Nothing, Nothing)
            End If
        End If

        ' A cancelled logon leaves oUser as Nothing and the program ends.
        If oUser Is Nothing Then
            End
        End If

        ' Outside Professional, administrators and managers see peer names and all others do not,
        ' and only managers get the reviewee list.
        If ActivationInst.MyProdInfo.EditionCode <> ActivationInst.MyProdInfo.AllEditionCode.Professional Then
            If Not oUser.isAdmin And Not oUser.isManager Then
                ShowPeerNameMenuItem.Enabled = False
                GlobalVariable.isShowPeerName = False
            Else
                ShowPeerNameMenuItem.Enabled = True
                GlobalVariable.isShowPeerName = True
            End If

            If Not oUser.isManager Then
                RevieweeListToolStripMenuItem.Visible = False
            Else
                RevieweeListToolStripMenuItem.Visible = True
            End If
        End If

        ' The check image on the menu item mirrors the global flag set above.
        If GlobalVariable.isShowPeerName Then
            ShowPeerNameMenuItem.Image = My.Forms.FrmImage.ImageListOther.Images(0)
        Else
            ShowPeerNameMenuItem.Image = Nothing
        End If

        ' Frees every review this user still has marked in use; the user ID is trimmed and each
        ' apostrophe doubled so it stays inside the SQL string literal, for example O'Neil becomes
        ' 'O''Neil'.
        oDoc.DataBase.ExecuteNonQuery("update ReviewInfo set ReviewInUseByUserID='' where ReviewInUseByUserID='" & oUser.UserID.Trim.Replace("'", "''") & "'")

        txtUser.Text = oUser.UserName

        txtSysMsg.Text = ""
        ' Administrators open on employee setup; everyone else has that button disabled and lands
        ' on the appraisal list.
        If oUser.isAdmin Then
            btnEmployee.Enabled = True
            btnEmployee.PerformClick()
        Else
            btnEmployee.Enabled = False
            btnPerformanceAppraisal.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Handler for the application's ClearActionMenuItem event; empties the hidden Action menu.
    ''' </summary>
    Private Sub ClearActionMenuItem()
        ActionMenuItem.DropDownItems.Clear()
    End Sub

    ''' <summary>
    ''' Appends an item to the hidden Action menu, which ShowFormMenu clears each time a form is
    ''' shown.
    ''' </summary>
    Private Sub AddActionMenuItem(ByVal mnu As ToolStripItem)
        ActionMenuItem.DropDownItems.Add(mnu)
    End Sub

    ''' <summary>
    ''' Matches the event's signature so BeginInvoke can pass both arguments on to
    ''' DblChkActStatusHandler.
    ''' </summary>
    Private Delegate Sub DblChkHandler(ByVal ActivationResult As clsActivation.ActivationResultStatus, ByVal rtnMsg As String)
    Private Sub _activationInst_DblCheckActStatusComplete(ByVal ActivationResult As BRADANOR_Product_Activation.clsActivation.ActivationResultStatus, ByVal rtnMsg As String) Handles _activationInst.DblCheckActStatusComplete
        ' BeginInvoke queues the handler on the thread that owns this form and returns at once, so
        ' the message box and any End run on the UI thread whichever thread raised the event.
        Me.BeginInvoke(New DblChkHandler(AddressOf DblChkActStatusHandler), ActivationResult, rtnMsg)
    End Sub

    ''' <summary>
    ''' An OK result only shows the returned message, if there is one; any other result shows the
    ''' message and then ends the program.
    ''' </summary>
    Public Sub DblChkActStatusHandler(ByVal ActivationResult As clsActivation.ActivationResultStatus, ByVal rtnMsg As String)
        Select Case ActivationResult
            Case clsActivation.ActivationResultStatus.ActivatedStatusOK
                If Not String.IsNullOrEmpty(rtnMsg) Then
                    MessageBox.Show(rtnMsg, _activationInst.MyProdInfo.ProductTitle, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
            Case Else
                If Not String.IsNullOrEmpty(rtnMsg) Then
                    MessageBox.Show(rtnMsg, _activationInst.MyProdInfo.ProductTitle, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
                End '***IMPORTANT***End your program here.
        End Select

    End Sub

    Private Sub DisplayMessage(ByVal strMessage As String)
        ' Refresh and DoEvents make the text paint at once, even when a long step blocks the
        ' thread straight afterwards.
        txtSysMsg.Text = strMessage
        StatusStrip1.Refresh()
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Presses exactly the button whose code matches, in the order employee, log, goal, appraisal,
    ''' planning, due date, graph, summary, final document; 0 releases them all.
    ''' </summary>
    Private Sub ToggleButton(ByVal i As Byte)
        btnEmployee.Pushed = IIf(i = 1, True, False)
        btnLog.Pushed = IIf(i = 2, True, False)
        btnGoal.Pushed = IIf(i = 3, True, False)
        btnPerformanceAppraisal.Pushed = IIf(i = 4, True, False)
        btnCalAppraisal.Pushed = IIf(i = 5, True, False)
        btnList1.Pushed = IIf(i = 6, True, False)
        btnGraph1.Pushed = IIf(i = 7, True, False)
        btnSummary.Pushed = IIf(i = 8, True, False)
        btnFinalAppraisal.Pushed = IIf(i = 9, True, False)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The hh pattern is a 12-hour clock with no AM or PM marker, so 14:05:09 shows as
        ' 02:05:09.
        txtDateTime.Text = Format(Date.Now, "yyyy-MM-dd hh:mm:ss")
    End Sub

    ''' <summary>
    ''' Handler for the InputPerformanceReview event; opens a new appraisal in NEW mode inside the
    ''' content panel, carrying the employee, period, reviewer and grouping choices.
    ''' </summary>
    Private Sub InputReview(ByVal EmployeeTreeID As Long, ByVal dtStart As Date, ByVal dtEnd As Date, ByVal isIncludeSelfReview As Boolean, _
                           ByVal isMultiReview As Boolean, ByVal isWillBeGroup As Boolean, ByVal iPeriodMth As Integer, _
                           ByVal dtReviewer As DataTable)

        Dim _FormReview As FrmReviewTrs

        ' The ADMIN user ID cannot start a review.
        If oUser.UserID = "ADMIN" Then
            MsgBox("You can not perform ")
            Exit Sub
        End If

        _FormReview = New FrmReviewTrs
        Try
            _FormReview.idEmployee = EmployeeTreeID
            _FormReview.dtStart = dtStart
            _FormReview.dtEnd = dtEnd
            _FormReview.sMode = "NEW"
            _FormReview.isIncludeSelfReview = isIncludeSelfReview
            _FormReview.isMultiReviewer = isMultiReview
            _FormReview.isWillBeGrouped = isWillBeGroup
            _FormReview.iPeriodMth = iPeriodMth
            _FormReview.dtReviewer = dtReviewer
            ' The entry field is focused only when the form was actually embedded.
            If ShowFormMenu(_FormReview) = True Then _FormReview.ShowFocusEntry()
        Catch ex As Exception
            MsgBox("Fail loading appraisal form." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
            ' A failure while setting up takes the half-built form out of the content panel again.
            CloseFormMenu(_FormReview)
        End Try
        _FormReview = Nothing
        ' Index 0 is the front of the z-order, so the appraisal list is refreshed only when it is
        ' the form in front at this point.
        If Me.SplitContainer3.Panel2.Controls.Item(0).Name = "FrmAppraisalByEmployee4" Then
            Dim f As FrmAppraisalByEmployee4 = Me.SplitContainer3.Panel2.Controls.Item(0)
            f.ShowList()
        End If
    End Sub

    ''' <summary>
    ''' Handler for the EditAppraisal event; opens the existing review given by ReviewID and Seq in
    ''' the requested mode, and the same ADMIN user ID is refused.
    ''' </summary>
    Private Sub EditAppraisal(ByVal EmployeeTreeID As Long, ByVal ReviewID As Long, ByVal Seq As Byte, ByVal sMode As String)
        Dim _FormReview As FrmReviewTrs
        If oUser.UserID = "ADMIN" Then
            MsgBox("You can not execute this function.", pMsgInfo, MsgBoxTitle)
        Else
            _FormReview = New FrmReviewTrs
            _FormReview.idEmployee = EmployeeTreeID
            _FormReview.ReviewID = ReviewID
            _FormReview.Seq = Seq
            _FormReview.sMode = sMode
            If ShowFormMenu(_FormReview) = True Then _FormReview.ShowFocusEntry()
            _FormReview = Nothing
            GC.Collect()
            My.Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the logon dialog closes with OK; any other result leaves the caller's
    ''' state untouched.
    ''' </summary>
    Private Function ChangeUser() As Boolean
        Dim ReturnValue As Boolean = False
        Dim mForm As frmLogon
        mForm = New frmLogon
        If mForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ReturnValue = True
        End If
        mForm = Nothing
        Return ReturnValue
    End Function

    Private Sub ChangeUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeUserToolStripMenuItem.Click
        If ChangeUser() Then
            ' Clearing the content panel fires ControlRemoved for each form, which removes their
            ' strips; iPrevMenu -1 lets the next section button load, and Load then applies the
            ' new user's rights.
            SplitContainer3.Panel2.Controls.Clear()
            iPrevMenu = -1
            FrmMainMenu_Load(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Each section button follows one pattern: press its button, embed a new or existing form,
    ''' fill its list, then record the section; when ShowFormMenu refuses, iPrevMenu keeps the old
    ''' section.
    ''' </summary>
    Private Sub btnEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployee.Click
        ToggleButton(1)
        Dim mForm As FrmEmployeeList = New FrmEmployeeList
        ' frm is ByRef, so if a form with the same name is already embedded, mForm is replaced by
        ' that instance and ShowEmployeeList runs on the existing form.
        If ShowFormMenu(mForm) = False Then Exit Sub

        mForm.ShowEmployeeList()
        iPrevMenu = 1
    End Sub

    Private Sub btnPerformanceAppraisal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPerformanceAppraisal.Click
        ' Clicking while the appraisal list is already in front does nothing, so its list is not
        ' reloaded; an appraisal document opened from it is left through ShowFormMenu.
        If iPrevMenu = 4 AndAlso SplitContainer3.Panel2.Controls(0).Name <> "FrmReviewTrs" Then Exit Sub

        ToggleButton(4)
        Dim mForm As FrmAppraisalByEmployee4 = New FrmAppraisalByEmployee4
        If ShowFormMenu(mForm) = False Then Exit Sub

        mForm.ShowList()
        iPrevMenu = 4
    End Sub

    Private Sub btnGoal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoal.Click
        ToggleButton(3)
        Dim mForm As FrmGoalByEmployee3 = New FrmGoalByEmployee3
        If ShowFormMenu(mForm) = False Then Exit Sub

        mForm.ShowList()
        iPrevMenu = 3
    End Sub

    Private Sub btnLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLog.Click
        ToggleButton(2)
        Dim mForm As FrmLogByEmployee3 = New FrmLogByEmployee3
        If ShowFormMenu(mForm) = False Then Exit Sub

        mForm.ShowList()
        iPrevMenu = 2
    End Sub

    ''' <summary>
    ''' Returns False when the user keeps an open appraisal document or the form fails to show;
    ''' otherwise it brings the form to the front, embedding it first if needed, and pairs it with
    ''' its strip.
    ''' </summary>
    Private Function ShowFormMenu(ByRef frm As Form) As Boolean
        Dim tsC(), ts As Control
        Dim bFormExist As Boolean = False
        Dim bFilterCriteriaStatus As Boolean = True
        Dim mtool As ToolStrip = Nothing
        ' Each form change starts with an empty Action menu.
        ActionMenuItem.DropDownItems.Clear()
        Me.SplitContainer3.Panel2.SuspendLayout()
        My.Application.DoEvents()
        If Me.SplitContainer3.Panel2.Controls.Count > 0 Then
            ' Leaving an open appraisal document needs confirmation; isUnlockTrs is set before
            ' Close so the form knows to release its lock while closing.
            If Me.SplitContainer3.Panel2.Controls(0).Name = "FrmReviewTrs" Then
                Dim fAppraisal As FrmReviewTrs = Me.SplitContainer3.Panel2.Controls(0)
                Dim i As Integer = -1
                If MsgBox("Do you wish to close this performance appraisal document?", pMsgYesNo, MsgBoxTitle) = MsgBoxResult.Yes Then
                    fAppraisal.isUnlockTrs = True
                    fAppraisal.Close()
                    fAppraisal = Nothing
                Else
                    bFilterCriteriaStatus = True
                    ' On No, the buttons go back to the section that was showing and the caller
                    ' stops.
                    ToggleButton(iPrevMenu)
                    Me.SplitContainer3.Panel2.ResumeLayout()
                    Return False
                End If
            End If
        End If
        For i = 0 To SplitContainer3.Panel2.Controls.Count - 1
            ts = SplitContainer3.Panel2.Controls(0)
            ' Matching is by the Name property, so at most one embedded form per name is kept, and
            ' a match is handed back through the ByRef parameter.
            If ts.Name = frm.Name Then
                ts.BringToFront()
                bFormExist = True
                frm = ts
            Else
                ts.SendToBack()
            End If
        Next
        If Not bFormExist Then
            ' A Form can only be added to another control's Controls collection once TopLevel is
            ' False; the remaining settings strip its window frame and fill the panel.
            frm.TopLevel = False
            frm.Text = ""
            frm.ControlBox = False
            frm.Dock = DockStyle.Fill

            frm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frm.AutoScroll = True
            frm.WindowState = FormWindowState.Maximized
            frm.AutoSize = False ' Mono sizes an AutoSize form to its content (0x0 here) even when docked to fill; .NET lets Dock win.
            frm.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
            frm.AutoValidate = Windows.Forms.AutoValidate.Inherit
            SplitContainer3.Panel2.Controls.Add(frm)
            Try
                frm.Show()
            Catch ex As Exception

                ' A form that disposed itself while loading is removed without a message; any
                ' other failure is shown first.
                If Not ex.Message.Trim.Contains("Cannot access a disposed object.") Then
                    MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
                End If
                SplitContainer3.Panel2.Controls.Remove(frm)
                Me.SplitContainer3.Panel2.ResumeLayout()
                Return False
            End Try
            frm.BringToFront()
            ' The form's own direct child named ToolStrip1 is moved into PnlFormMenu, which takes
            ' it off the form; a form without one gets an empty strip, so every embedded form has
            ' exactly one strip under the "_toolstrip1" name.
            tsC = frm.Controls.Find("ToolStrip1", False)
            If tsC.Length > 0 Then
                mtool = tsC(0)
                mtool.GripStyle = ToolStripGripStyle.Hidden
            Else
                mtool = New ToolStrip
                mtool.GripStyle = ToolStripGripStyle.Hidden
            End If
            mtool.Name = frm.Name.Trim & "_toolstrip1"
            ' As for a form already embedded, only the new strip stays shown.
            For Each c As Control In PnlFormMenu.Controls : c.Hide() : Next
            PnlFormMenu.Controls.Add(mtool)
        Else
            ' For a form already embedded, its strip is shown and every other strip in the panel
            ' is hidden.
            tsC = PnlFormMenu.Controls.Find(frm.Name.Trim & "_toolstrip1", False)
            For i = 0 To PnlFormMenu.Controls.Count - 1
                If PnlFormMenu.Controls.Item(i).Name = tsC(0).Name Then
                    tsC(0).Show()
                Else
                    PnlFormMenu.Controls.Item(i).Hide()
                End If
            Next
            PnlFormMenu.Invalidate()
        End If
        SplitContainer3.Panel2.ResumeLayout()
        My.Application.DoEvents()
        GC.Collect()
        ' Every path that reaches this line leaves the flag True.
        Return bFilterCriteriaStatus
    End Function

    Private Sub CloseFormMenu(ByVal frm As Form)
        Dim flag As Boolean = False
        ' Nothing is done for a null form or for a name that is not embedded.
        If frm Is Nothing Then Exit Sub
        Me.SplitContainer3.Panel2.SuspendLayout()
        Dim fmDispose As Form = Nothing
        Dim i As Control
        For Each i In Me.SplitContainer3.Panel2.Controls
            If i.Name = frm.Name Then
                flag = True
                fmDispose = i
                Exit For
            End If
        Next
        If flag Then
            PnlFormMenu.Controls.Remove(PnlFormMenu.Controls.Item(0))
            fmDispose.Close()
        End If
        Me.SplitContainer3.Panel2.ResumeLayout()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Removes the strip paired with a removed form, for example FrmGoalByEmployee3_toolstrip1 for
    ''' FrmGoalByEmployee3; a removed control without a strip changes nothing.
    ''' </summary>
    Private Sub PanelContent_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs)
        Dim i As Control() = PnlFormMenu.Controls.Find(e.Control.Name.Trim & "_toolstrip1", False)
        If i.Length > 0 Then
            PnlFormMenu.Controls.Remove(i(0))
            i(0).Dispose()
        End If
        GC.Collect()
    End Sub

    Private Sub SystemConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemConfigurationToolStripMenuItem.Click
        ' The Setup, Help and Tools dialogs below are modal, owned by this window, and report any
        ' exception in a message box instead of letting it escape.
        Dim mForm As frmSetup = New frmSetup()
        Try
            mForm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox("Runtime error in frmSetup." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        mForm = Nothing
    End Sub

    Private Sub ReleaseLockedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleaseLockedToolStripMenuItem.Click
        Dim mForm As FrmReleaseLock = New FrmReleaseLock()
        Try
            mForm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox("Runtime error in frmReleaseLock." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        mForm = Nothing
    End Sub

    Private Sub FormAvailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormAvailToolStripMenuItem.Click
        Dim mForm As FrmReviewFormAvail = New FrmReviewFormAvail()
        Try
            mForm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox("Runtime error in FrmReviewFormAvail." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        mForm = Nothing
    End Sub

    Private Sub CurrencyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrencyToolStripMenuItem.Click
        MaintainCurrency(Me)
    End Sub

    Private Sub PayFrequencyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayFrequencyToolStripMenuItem.Click
        MaintainFrequency(Me)
    End Sub

    Private Sub TAXStatusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAXStatusToolStripMenuItem.Click
        MaintainTaxStatus(Me)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim mForm As AboutPerformanceReview = New AboutPerformanceReview()
        Try
            mForm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox("Runtime error in AboutPerformanceReview." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        mForm = Nothing
    End Sub

    ''' <summary>
    ''' The menu entry New Activity calls this same handler, so the toolbar button and the menu open
    ''' the same dialog.
    ''' </summary>
    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        Try
            Dim mForm = New FrmCreateNewItem
            mForm.ShowDialog(Me)
            mForm = Nothing
        Catch ex As Exception
            MsgBox("Runtime error in frmCreateNewItem." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        NewToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' One report dialog serves four reports, picked by sType: GOAL, EVENT, EMPLOYEE or NEXT
    ''' REVIEW.
    ''' </summary>
    Private Sub ShowReport(ByVal stype As String)
        Dim mForm As FrmLogGoalReport = New FrmLogGoalReport()
        Try
            mForm.sType = stype
            mForm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox("Runtime error in FrmLogGoalReport." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        mForm = Nothing
    End Sub

    Private Sub GoalsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoalsToolStripMenuItem.Click
        ShowReport("GOAL")
    End Sub

    Private Sub LogEventsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogEventsToolStripMenuItem.Click
        ShowReport("EVENT")
    End Sub

    Private Sub EmployeeInformationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeInformationToolStripMenuItem.Click
        ShowReport("EMPLOYEE")
    End Sub

    Private Sub NextReviewDateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextReviewDateToolStripMenuItem.Click
        ShowReport("NEXT REVIEW")
    End Sub

    Private Sub PrintSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSetupToolStripMenuItem.Click
        PrintDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' End stops the program at once, so no form closing events run.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Me.Dispose() ' the shown sections' strips and the dialogs it owns, which Mono could not finalise at the exit
        End
    End Sub

    Private Sub FormDesignMainToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormDesignMainToolStripButton.Click
        Dim mForm As FrmReviewDesigner = New FrmReviewDesigner()
        Try
            mForm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox("Runtime error in FrmReviewDesigner." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        mForm = Nothing
    End Sub

    Private Sub ConfigurationToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurationToolStripButton.Click
        Dim mForm As FrmDesignerMaintenance = New FrmDesignerMaintenance()
        Try
            mForm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox("Runtime error in FrmMasterMenu." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        mForm = Nothing
    End Sub

    Private Sub JobDescTitleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JobDescTitleToolStripMenuItem.Click
        MaintainJDTitle(Me)
    End Sub

    ''' <summary>
    ''' Its menu entry is hidden in the designer and is not made visible in this form.
    ''' </summary>
    Private Sub UserLogonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserLogonToolStripMenuItem.Click
        Dim mForm As FrmUserMaintenance = New FrmUserMaintenance()
        mForm.ShowDialog(Me)
        mForm = Nothing
    End Sub

    Private Sub ChangePasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePasswordToolStripMenuItem.Click
        Dim mForm As FrmChangePassword = New FrmChangePassword()
        mForm.ShowDialog(Me)
        mForm = Nothing
    End Sub

    Private Sub CompactAndRepairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompactAndRepairToolStripMenuItem.Click
        Dim mForm As FrmCompactDB = New FrmCompactDB()
        Try
            mForm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox("Runtime in FrmCompactDB." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        mForm = Nothing
    End Sub

    Private Sub LogCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogCategoryToolStripMenuItem.Click
        ' One category dialog serves both lists; sType LOG or GOAL picks which one, and it is
        ' shown without an owner.
        Dim mForm As FrmMstLogAndGoalCategory = New FrmMstLogAndGoalCategory
        Try
            mForm.sType = "LOG"
            mForm.ShowDialog()
        Catch ex As Exception
            MsgBox("Runtime error in FrmMstLogAndGoalCategory." & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        mForm = Nothing
    End Sub

    Private Sub GoalCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoalCategoryToolStripMenuItem.Click
        Dim mForm As FrmMstLogAndGoalCategory = New FrmMstLogAndGoalCategory
        Try
            mForm.sType = "GOAL"
            mForm.ShowDialog()
        Catch ex As Exception
            MsgBox("Runtime error in FrmMstLogAndGoalCategory." & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        mForm = Nothing
    End Sub

    ''' <summary>
    ''' Planning, due date, graph, summary and final document buttons follow the same pattern as the
    ''' sections above, with codes 5 to 9.
    ''' </summary>
    Private Sub btnCalAppraisal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalAppraisal.Click
        ToggleButton(5)
        Dim mForm As FrmCalAppraisal = New FrmCalAppraisal
        If ShowFormMenu(mForm) = False Then Exit Sub
        mForm.ShowList()
        iPrevMenu = 5
    End Sub

    Private Sub btnList1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList1.Click
        ToggleButton(6)
        Dim mForm As FrmList1 = New FrmList1
        If ShowFormMenu(mForm) = False Then Exit Sub

        mForm.ShowList()
        iPrevMenu = 6
    End Sub

    Private Sub btnGraph1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraph1.Click
        ToggleButton(7)
        Dim mForm As FrmListGraph1 = New FrmListGraph1
        If ShowFormMenu(mForm) = False Then Exit Sub
        mForm.ShowList()
        iPrevMenu = 7
    End Sub

    Private Sub btnSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummary.Click
        ToggleButton(8)
        Dim mForm As FrmListSummary1 = New FrmListSummary1
        If ShowFormMenu(mForm) = False Then Exit Sub
        mForm.ShowList()
        iPrevMenu = 8
    End Sub

    ''' <summary>
    ''' Needs administrator rights, then rebuilds the application objects for the new folder and
    ''' asks for a fresh logon; cancelling that logon ends the program.
    ''' </summary>
    Private Sub ChangeWorkingDirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeWorkingDirectoryToolStripMenuItem.Click
        Try
            If Not IsHasAdminRight() Then
                Exit Sub
            End If

            If Not ChangeWorkingDirectory() Then Exit Sub
            My.Application.SetApplicationObject()
            If ChangeUser() Then
                SplitContainer3.Panel2.Controls.Clear()
                iPrevMenu = -1
                FrmMainMenu_Load(Nothing, Nothing)
            Else
                End
            End If

        Catch ex As Exception
            MsgBox("Runtime error in ChangeWorkingDirectory." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try

    End Sub

    ''' <summary>
    ''' Checks the chosen folder for each of the five data file names in turn; the first one found
    ''' is reported and True is returned, so a folder holding only PRTrans.KPD gives four misses,
    ''' then one message and True.
    ''' </summary>
    Private Function isAlreadyExist(ByVal dirPath As String) As Boolean
        If System.IO.File.Exists(dirPath & "\" & "EmployeeList.kpd") Then
            MsgBox("File EmployeeList.KPD is exist in " & dirPath, pMsgInfo, MsgBoxTitle)
            Return True
        End If
        If System.IO.File.Exists(dirPath & "\" & "EmployeeDetail.kpd") Then
            MsgBox("File EmployeeDetail.KPD is exist in " & dirPath, pMsgInfo, MsgBoxTitle)
            Return True
        End If
        If System.IO.File.Exists(dirPath & "\" & "Forms.kpd") Then
            MsgBox("File Forms.KPD is exist in " & dirPath, pMsgInfo, MsgBoxTitle)
            Return True
        End If
        If System.IO.File.Exists(dirPath & "\" & "PRConfig.kpd") Then
            MsgBox("File PRConfig.KPD is exist in " & dirPath, pMsgInfo, MsgBoxTitle)
            Return True
        End If
        If System.IO.File.Exists(dirPath & "\" & "PRTrans.kpd") Then
            MsgBox("File PRTrans.KPD is exist in " & dirPath, pMsgInfo, MsgBoxTitle)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Administrators pass at once; other users must get OK from the confirmation dialog, and any
    ''' exception counts as no right.
    ''' </summary>
    Private Function IsHasAdminRight() As Boolean
        Try
            If Not oUser.isAdmin Then
                Dim frmAdminRight As frmAskConfirmationAdmin = New frmAskConfirmationAdmin()
                If Not frmAdminRight.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    frmAdminRight = Nothing
                    Return False
                End If
                frmAdminRight = Nothing
            End If
            Return True
        Catch ex As Exception
            MsgBox("Run time Error in check admin right." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Needs administrator rights and the settings INI file; the code goes on only when directory
    ''' is non-blank after CreateWorkingDir.
    ''' </summary>
    Private Sub NewSetupDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewSetupDatabase.Click
        Dim directory As String
        Dim strEncData As String
        Try
            If Not IsHasAdminRight() Then
                Exit Sub
            End If

            directory = ""

            If Not System.IO.File.Exists(CommonAppDataProductDir & "\" & SettingsINIFileName) Then
                MsgBox("File " & SettingsINIFileName & " is missing.", pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If

            CreateWorkingDir(False, directory)

            If Not directory.Trim = "" Then
                If MsgBox("Do you want to change current database to new database?", pMsgYesNo, MsgBoxTitle) = MsgBoxResult.Yes Then

                    ' The administrator password is read from the current configuration before the
                    ' switch so that it can be written into the new database's configuration.
                    strEncData = oConfig.GetAdminPassword

                    Dim ini As INIAccess = New INIAccess
                    ' The previous ActiveDir is kept so the INI entry can be put back if the new
                    ' database fails to start.
                    Dim currDir As String = ini.INIRead(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", "")

                    ini.INIWrite(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", directory)
                    Try
                        My.Application.SetApplicationObject()
                        My.Application.CheckConfigData()
                    Catch ex As Exception
                        MsgBox("Fail Initialize database. Database will be set to current database. " & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
                        ini.INIWrite(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", currDir)
                    End Try

                    oConfig.SetAdminPassword(strEncData)

                    ini = Nothing

                    ' As with a directory change, the new database needs a fresh logon, and
                    ' cancelling it ends the program.
                    If ChangeUser() Then
                        SplitContainer3.Panel2.Controls.Clear()
                        iPrevMenu = -1
                        FrmMainMenu_Load(Nothing, Nothing)
                    Else
                        End
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Runtime error in NewSetupDatabase_Click." & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try


    End Sub

    Private Sub btnFinalAppraisal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinalAppraisal.Click
        ToggleButton(9)
        Dim mForm As FrmListFinalAppraisal = New FrmListFinalAppraisal
        If ShowFormMenu(mForm) = False Then Exit Sub
        mForm.ShowList()
        iPrevMenu = 9
    End Sub

    ''' <summary>
    ''' One-shot check after first load: in author mode it only marks the title; otherwise OK or
    ''' already activated sets the flag, an expired evaluation ends the program, and ten days or
    ''' less left stops here without the second check.
    ''' </summary>
    Private Sub TimerCK1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCK1.Tick
        TimerCK1.Enabled = False
        If isAuthorMode Then
            Me.Text = Me.Text & " [AuthorMode]"
            Exit Sub
        End If
        DisplayMessage("Checking Piracy....")
        Try

            Select Case _activationInst.CheckActivationStatus(False)
                Case clsActivation.ActivationResultStatus.ActivatedStatusOK, clsActivation.ActivationResultStatus.AlreadyActivated
                    isAlreadyActivated = True
                Case clsActivation.ActivationResultStatus.EvaluationPeriodExpired
                    End
                Case clsActivation.ActivationResultStatus.EvaluationPeriodRemains10DaysOrLess
                    Exit Sub
            End Select

            ' Only non-demo versions go on to the online second check.
            If Not GlobalVariable.ActivationInst.MyProdInfo.IsDemoVersion Then
                TimerCK2.Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' One-shot; the online check starts only when the web test succeeds, and its result comes back
    ''' through DblCheckActStatusComplete.
    ''' </summary>
    Private Sub TimerCK2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerCK2.Tick

        Try
            TimerCK2.Enabled = False
            DisplayMessage("Rechecking Piracy....")
            If isWebConnectionOK() Then
                _activationInst.DblCheckActivationStatus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in TimerCK2_Tick", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' Sends a synchronous request on the calling thread; any exception, including an HTTP error
    ''' status raised by GetResponse, counts as no connection.
    ''' </summary>
    Private Function isWebConnectionOK() As Boolean
        Try
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create("http://www.product-vendor.example/")
            Dim response As System.Net.WebResponse = request.GetResponse()
            response.Close()
            request = Nothing
            Return True
        Catch ex As Exception
            Dim response As System.Net.WebResponse = Nothing
            Dim request As System.Net.WebRequest = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Started from the menu item, so the activation dialog opens on a timer tick after the menu
    ''' has closed; the timer is disabled first so it runs once.
    ''' </summary>
    Private Sub TimerActivation_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerActivation.Tick
        Try
            TimerActivation.Enabled = False

            Select Case _activationInst.CheckActivationStatus(True)
                Case clsActivation.ActivationResultStatus.AlreadyActivated
                    MessageBox.Show("The product has already been activated.", _activationInst.MyProdInfo.ProductTitle, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Case clsActivation.ActivationResultStatus.ActivatedStatusOK
                    ' On a fresh activation the Evaluation key is blanked in the decrypted
                    ' settings file, which is then encrypted again, and the product info is
                    ' reloaded before the menu is adjusted.
                    ActivationInst.PSettingsINI.DecryptPSINI()
                    Dim iniActivator As New INIAccess
                    iniActivator.INIWrite(ActivationInst.PSettingsINI.DecryptedINIFilePath, "Application Info", "Evaluation", "")
                    ActivationInst.PSettingsINI.EncryptPSINI(True)
                    ActivationInst.InitializeProductInfo(Nothing) 'Reinitialize the ActivationInst.MyProdInfo object
                    iniActivator = Nothing
                    If ActivationInst.MyProdInfo.IsDemoVersion = True Then
                        ToolStripSeparator3.Visible = False
                        CheckForUpdatesToolStripMenuItem.Visible = False
                    Else
                        ToolStripSeparator2.Visible = False
                        ProductActivationToolStripMenuItem.Visible = False
                    End If
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in Product Activation", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub ProductActivationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductActivationToolStripMenuItem.Click
        TimerActivation.Enabled = True
    End Sub

    Private Sub ToolFormReviewDesigner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolFormReviewDesigner.Click
        FormDesignMainToolStripButton_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Copies every top-level file of the active database folder into the chosen folder; subfolders
    ''' are not copied.
    ''' </summary>
    Private Sub SaveDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveDatabase.Click
        Try
            If Not IsHasAdminRight() Then
                Exit Sub
            End If

            Dim ini As New INIAccess
            Dim currDir As String = ini.INIRead(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", "")
            ini = Nothing

            Dim FolderBrowserDialog1 As New System.Windows.Forms.FolderBrowserDialog

            With FolderBrowserDialog1
                .RootFolder = System.Environment.SpecialFolder.Desktop
                .Description = "Save current directory database to:"
                .ShowNewFolderButton = False
                .SelectedPath = currDir
            End With
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' A target that already holds any data file is refused before copying starts.
                If isAlreadyExist(FolderBrowserDialog1.SelectedPath) Then Exit Sub

                Dim fi As System.IO.FileInfo
                Dim i As Integer
                Dim sourceFiles As String() = System.IO.Directory.GetFiles(currDir)
                Dim strFile As String

                ' An empty active folder ends the program.
                If sourceFiles.Length = 0 Then
                    MsgBox("Files in Template directory are missing. Program will now be closed.", MsgBoxStyle.Critical, MsgBoxTitle)
                    End
                End If

                For i = 0 To sourceFiles.Length - 1
                    fi = New System.IO.FileInfo(sourceFiles(i))
                    With fi
                        strFile = FolderBrowserDialog1.SelectedPath & "\" & .Name
                        ' CopyTo does not overwrite, so an existing file of the same name raises
                        ' an exception that the outer Catch reports, and files already copied stay
                        ' in place.
                        .CopyTo(strFile)
                    End With
                Next
            Else
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox("Runtime Error in SaveDatabase." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the global peer-name flag and its check image, then raises RefreshList so open lists
    ''' redraw with or without peer names.
    ''' </summary>
    Private Sub ShowPeerNameMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowPeerNameMenuItem.Click
        Try
            If isShowPeerName Then
                ShowPeerNameMenuItem.Image = Nothing
                isShowPeerName = False
            Else
                ShowPeerNameMenuItem.Image = My.Forms.FrmImage.ImageListOther.Images(0)
                isShowPeerName = True
            End If
            My.Application.Raise_RefreshList()
        Catch ex As Exception
            MsgBox("Runtime error in ShowPeerName." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    Private Sub TitleBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitleBar1.Click

    End Sub

   
    Private Sub FrmMainMenu_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

    End Sub


    ''' <summary>
    ''' Switching Dock off and back to Fill makes each embedded form lay itself out again at the
    ''' panel's new size.
    ''' </summary>
    Private Sub SplitContainer3_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SplitContainer3.Resize
        Dim ctrl As Control
        For Each ctrl In SplitContainer3.Panel2.Controls
            ctrl.Dock = DockStyle.None
            ctrl.Invalidate()
            ctrl.Dock = DockStyle.Fill
            ctrl.PerformLayout()
        Next
        SplitContainer3.PerformLayout()
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        Dim ouCln As clsOnlineUpdateClient = New clsOnlineUpdateClient
        ' Sends the product title, edition code and running version; the update runs only when one
        ' is reported.
        If ouCln.UpdateExists(GlobalVariable.ActivationInst.MyProdInfo.ProductTitle, GlobalVariable.ActivationInst.MyProdInfo.EditionCode, _
                         My.Application.Info.Version.ToString()) Then
            ouCln.ExecuteUpdate(My.Application.Info.AssemblyName, My.Application.Info.Version.ToString())
        Else
            MsgBox("No Updates available.", pMsgInfo, MsgBoxTitle)
        End If
    End Sub

    Private Sub DisplayHelpToolStripMnuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayHelpToolStripMnuItem.Click
        ' Opens the help file with the program the desktop associates with it; a failure is reported.
        OpenWithDesktop(gHelpFile)
    End Sub

    Private Sub FeedBackMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeedBackMenuItem.Click
        Dim mailTo As String
        Dim ToAddress As String
        Dim strSubject As String
        Dim strBody As String

        ToAddress = "support@product-vendor.example"
        strSubject = "Feedback to improve Performance Review"
        strBody = ""
        ' The mailto URI goes to the default mail handler; OpenWithDesktop reports a failure to start one.
        mailTo = "mailto:" & ToAddress & "?subject=" & strSubject & "&body=" & strBody
        OpenWithDesktop(mailTo, "Fail to load mail application.")

    End Sub

    Private Sub ExportPAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportPAToolStripMenuItem.Click
        ' Export, manager rights and reviewee list are further modal dialogs owned by this window,
        ' each with its own error message.
        Dim mForm As FrmDownloadPAForm = New FrmDownloadPAForm()
        Try
            mForm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox("Runtime Error in form Export PA Form." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        Finally
            mForm = Nothing
        End Try
    End Sub

    Private Sub AddManagerRightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddManagerRightToolStripMenuItem.Click
        Dim mForm As FrmAddMgrRights = New FrmAddMgrRights()
        Try
            mForm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        mForm = Nothing

    End Sub

    Private Sub RevieweeListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RevieweeListToolStripMenuItem.Click
        Dim mForm As FrmRevieweeList = New FrmRevieweeList()
        Try
            mForm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        mForm = Nothing

    End Sub
End Class
