Imports CompPerformanceReview.Employee

''' <summary>
''' Drives an employee review from two windows: this one hosts the review document in the text
''' editor, and a companion entry form (frmEntry) holds the employee, pay, competency, goal,
''' reviewer and comment data. Load wires the entry form's events to this form, loads the employee
''' records, and then either builds a fresh document through NewReview or loads a stored one through
''' DisplayReview. Both paths fill the entry form and write current-goal results into the document.
''' The shared review object oDoc carries state both ways: it holds the editor, the tables bound to
''' the entry grids, and the save and lock calls. Saving from the entry form copies every field back
''' into oDoc before storing it, while the toolbar buttons store only the document text as draft or
''' final, and closing releases the review lock when isUnlockTrs is set.
''' </summary>
Public Class FrmReviewTrs

#Region " Property "

    ''' <summary>
    ''' Companion entry form created with this window. Load hooks its CloseReview, SaveReview,
    ''' CompleteReview and ReformatDocument events, and FormClosing unhooks them. After that the
    ''' field is Nothing and ShowFocusEntry returns False.
    ''' </summary>
    Dim frmEntry As New FrmReviewTrsEntry
    ''' <summary>
    ''' Summary rows of section weights and ratings, bound to the entry form's dgSummary.
    ''' SaveReviewDocument looks for the SectionID 22 and 24 rows in it to store the competency and
    ''' goal overall ratings.
    ''' </summary>
    Private dtSummary As DataTable
    ''' <summary>
    ''' Filled in Load by oEmp for idEmployee. NewReview takes the name, gender and pay fields from
    ''' rec and recAdd, and SaveReviewDocument rebuilds the stored employee name from rec.
    ''' </summary>
    Private rec As RecEmpTree = New RecEmpTree
    Private recAdd As RecEmpAdd = New RecEmpAdd
    ''' <summary>
    ''' Scratch table that DisplayMasterData refills for each lookup list. The combos get copies, so
    ''' setting it to Nothing afterwards leaves their data intact.
    ''' </summary>
    Private dt As DataTable = Nothing
    ''' <summary>
    ''' Additional employee rows; Load closes the window when none come back.
    ''' </summary>
    Private dtEmpAdd As DataTable = Nothing

    ''' <summary>
    ''' Set by the caller before the form loads. DisplayReview replaces it with the employee of the
    ''' loaded review.
    ''' </summary>
    Public idEmployee As Long

    ''' <summary>
    ''' Factor rating table from oDoc, shared with the entry form. ReFormatDocumentAppraisal passes
    ''' it along when it renders each competency rating.
    ''' </summary>
    Private dtRating As DataTable = New DataTable

    ''' <summary>
    ''' Competency rows shared by reference with the entry form and with both its dgCompetency and
    ''' dgDevPlan grids, so ratings entered there are what the reformat and the save read. Rows with
    ''' RatingVal above 0 count as rated.
    ''' </summary>
    Private dtCompetency As DataTable
    ''' <summary>
    ''' Overall ratings read from a stored review for the entry form captions. Any exception while
    ''' reading them leaves 0.
    ''' </summary>
    Private OverallRatingCompetency As Double = 0
    Private OverallRatingCurrentGoal As Double = 0

    Private iRatedGoal As Integer = 0
    Private iRatedCompetency As Integer = 0

    ''' <summary>
    ''' Review period. For a new review the caller sets it; for a stored one DisplayReview reads it
    ''' from oDoc. In NewReview the period length also sets the default next review date.
    ''' </summary>
    Public dtStart, dtEnd As Date
    ''' <summary>
    ''' Selects the load path: "NEW" builds a new document, and anything else loads ReviewID. "EDIT"
    ''' keeps the assign button, "VIEW" and "ASSESS" restrict editing, and "ASSESS" saves through
    ''' SaveAssessment. After the first save of a new review the value becomes "Review Sections -
    ''' EDIT".
    ''' </summary>
    Public sMode As String = "NEW"
    ''' <summary>
    ''' -1 marks a review not yet stored; the first successful save replaces it with the id oDoc
    ''' returns. CloseReview and FormClosing both test for -1.
    ''' </summary>
    Public ReviewID As Integer

    ''' <summary>
    ''' Sequence passed with ReviewID when the document is loaded and when its lock is released.
    ''' DisplayReview hands oDoc's own Seq to the entry form.
    ''' </summary>
    Public Seq As Byte = 0
    ''' <summary>
    ''' Passed unchanged to oDoc.SaveReviewDoc. isMultiReviewer also decides whether a new review
    ''' keeps TabPage7 on the entry form.
    ''' </summary>
    Public isIncludeSelfReview As Boolean = False
    Public isMultiReviewer As Boolean = False
    ''' <summary>
    ''' Reviewer rows given to the entry form's dgvReviewer for a new review; a stored review uses
    ''' oDoc.TblReviewer instead.
    ''' </summary>
    Public dtReviewer As DataTable
    Public isWillBeGrouped As Boolean = False
    Public iPeriodMth As Integer = 0
    ''' <summary>
    ''' When True, FormClosing releases the lock on ReviewID and Seq. Every path that closes the
    ''' window on purpose sets it first.
    ''' </summary>
    Public isUnlockTrs As Boolean = False
#End Region

#Region " Form Custome "

    ''' <summary>
    ''' Handler for the entry form's CloseReview event. A hidden document or an unsaved review just
    ''' closes the window and sets isUnlockTrs, so a stored review is unlocked. A user who is not the review's reviewer
    ''' closes the window and unlocks the review. The reviewer instead stays, with the document
    ''' toolbar shown through SetBtnDocument.
    ''' </summary>
    Private Sub CloseReview()
        If Not Tern1.Visible Or ReviewID = -1 Then
            isInReviewScreen = False
            isUnlockTrs = True
            Me.Close()
        ElseIf oUser.empTreeID <> CDbl(oDoc.ReviewerID) Then
            isInReviewScreen = False
            isUnlockTrs = True
            Me.Close()
        Else
            SetBtnDocument()
        End If
    End Sub

    ''' <summary>
    ''' Switches the window into document mode once the entry form is done. A final document keeps
    ''' Save and Final disabled and is shown exactly as stored. A draft first gets the current
    ''' comment text written into it.
    ''' </summary>
    Private Sub SetBtnDocument()
        Me.btnClose.Visible = True
        Me.UpdateToolStripButton.Visible = True
        Me.FinalDocButton.Visible = True
        If oDoc.isFinalDoc Then
            FinalDocButton.Enabled = False
            UpdateToolStripButton.Enabled = False
        Else
            InsertCommentInDocument()
        End If
        ' Page view with the status bar, positioned on the first page.
        Tern1.PageMode = True
        Tern1.ShowStatusBar = True
        Tern1.TerPosPage(0)
    End Sub

    Private Sub FrmReviewTrs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Handlers are removed before the entry form is closed, so its closing cannot raise
        ' CloseReview or the other events back into this window while it is already closing.
        If Not frmEntry Is Nothing Then
            RemoveHandler frmEntry.CloseReview, AddressOf CloseReview
            RemoveHandler frmEntry.SaveReview, AddressOf SaveReviewDocument
            RemoveHandler frmEntry.CompleteReview, AddressOf Completereview
            RemoveHandler frmEntry.ReformatDocument, AddressOf ReFormatDocumentAppraisal
            frmEntry.isManualClose = True
            frmEntry.Close()
            ' Pending messages are processed so the entry form's close completes before the
            ' reference is dropped.
            My.Application.DoEvents()
            frmEntry = Nothing
        End If
        GC.Collect()


        ' Only a stored review is unlocked, and only when the close came through a path that set
        ' isUnlockTrs.
        If Not ReviewID = -1 And isUnlockTrs Then
            oDoc.ReleaseLockReviewDocument(ReviewID, Seq)
        End If
    End Sub

    Private Sub Completereview()

    End Sub

    ''' <summary>
    ''' Shows the entry form modally. Windows Forms refuses ShowDialog on a form that is already
    ''' visible, so it is hidden first. Returns False once FormClosing has cleared the reference or
    ''' when showing fails.
    ''' </summary>
    Public Function ShowFocusEntry() As Boolean
        Try
            If frmEntry Is Nothing Then
                Return False
            End If

            frmEntry.Visible = False
            ' Mono's ShowDialog disables every open form, this one too once it has been shown; it is enabled again as it appears.
            AddHandler frmEntry.VisibleChanged, Sub(s, e) CType(s, Form).Enabled = True
            frmEntry.ShowDialog()

            Return True
        Catch ex As Exception
            MsgBox("Fail to display Performance Appraisal Screen." & vbCrLf & ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Connects the entry-form events, loads the configuration and employee records, sets up the
    ''' editor, applies permission-based visibility, then branches on sMode.
    ''' </summary>
    Private Sub FrmReviewTrs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        My.Application.RaiseEvent_DisplayMessage("Loading default data...")

        AddHandler frmEntry.CloseReview, AddressOf CloseReview
        AddHandler frmEntry.SaveReview, AddressOf SaveReviewDocument
        AddHandler frmEntry.CompleteReview, AddressOf Completereview
        AddHandler frmEntry.ReformatDocument, AddressOf ReFormatDocumentAppraisal
        oConfig.GetConfiguration()


        Me.Tern1.HorzScrollBar = True
        Me.Tern1.VertScrollBar = True

        Me.Tern1.TerCommand(744) ' (TI_PG_VIEW_PRINT = 744)
        Me.Tern1.TerSetWinBorder(3, False) '<-- Turns off displaying the non-printable region
        Me.Tern1.ShowRuler = True
        Me.Tern1.Dock = DockStyle.Fill
        ' For a stored review these loads still use the caller's idEmployee; DisplayReview
        ' switches to the review's employee afterwards.
        oEmp.GetEmployeeTreeData(idEmployee, rec)
        oEmp.GetEmployeeAdditionalData(idEmployee, dtEmpAdd)
        oEmp.GetEmployeeAdditionalRec(idEmployee, recAdd)

        ' Without an additional employee row no review is built. The ADMIN login is refused here
        ' with its own message. Close is called from Load, and the method returns before any
        ' review is opened.
        If dtEmpAdd.Rows.Count < 1 Then
            If oUser.UserID.Trim.ToUpper = "ADMIN" Then
                MsgBox("You can not use ADMIN to view or edit appraisal.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Else
                MsgBox("Master Employee is not completed ...!" & vbCrLf &
                       "Recheck master employee for " & rec.LastName.Trim & ", " & rec.FirstName, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            End If
            Me.Close()
            Exit Sub
        End If


        ' A non-manager without permission to view form results works only in the entry form: the
        ' document is hidden, and so are the buttons that rebuild or fill it. A hidden document
        ' also makes CloseReview and SaveReviewDocument close this window.
        With oConfig.Configuration
            If Not .IsViewFormResult And Not oUser.isManager Then
                Me.Tern1.Visible = False
                With frmEntry
                    .btnReformat.Visible = False
                    .btnSummaryExample.Visible = False
                    .btnCoachingIdea.Visible = False
                    .btnCopyRating.Visible = False
                End With
            End If
        End With

        ' cbOther is for managers only; NewReview or DisplayReview later restores its saved state
        ' for them.
        If Not oUser.isManager Then
            frmEntry.cbOther.Visible = False
        End If

        With Me.Tern1
            .TerSetFlags4(True, 8192)
            ' The toolbar is rebuilt after the flag change and then shown.
            .TerRecreateToolbar(True)
            .ShowToolBar = True
        End With

        With frmEntry
            ' The entry form caption gets the mode appended, e.g. "... - EDIT".
            .Text = .Text & " - " & sMode
        End With
        If sMode = "NEW" Then

            NewReview()
        Else
            DisplayReview()
        End If

        My.Application.RaiseEvent_DisplayMessage("")
    End Sub

    ''' <summary>
    ''' Replaces the label's font with a bold copy of its current font.
    ''' </summary>
    Private Sub SetBoldLabel(ByVal ilbl As Label)
        ilbl.Font = New Font(ilbl.Font, FontStyle.Bold)
    End Sub

#End Region

#Region " Open Review "

    ''' <summary>
    ''' Opens a stored review. It loads the review through oDoc into this editor, loads its form
    ''' design, and fills the entry form with the stored values and grids. It then restricts
    ''' controls by sMode and inserts the stored document text. For unfinished reviews it also
    ''' writes in any current-goal results the document still lacks. Any load failure closes the
    ''' window.
    ''' </summary>
    Private Sub DisplayReview()

        My.Application.RaiseEvent_DisplayMessage("Loading transaction ...")
        ' oDoc must hold this editor before GetReviewDoc, so that the review is read into it.
        oDoc.Tern = Tern1

        If Not oDoc.GetReviewDoc(ReviewID, Seq, oUser.UserID) Then
            MsgBox("Fail to load data." & vbCrLf & oDoc.ErrMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Me.Close()
            Exit Sub
        End If
        ' From here on, the employee of the loaded review replaces the caller's idEmployee.
        idEmployee = oDoc.EmployeeTreeID
        oEmp.GetEmployeeTreeData(idEmployee, rec) ' rec was read for the caller's id (the user); the entry form needs the reviewee's

        If Not oForm.GetForm(oDoc.ReviewFormID) Then
            MsgBox("Fail to load Form Designer configuration." & vbCrLf & oForm.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Me.Close()
            Exit Sub
        Else
            Try
                OverallRatingCompetency = oDoc.ElementsSectionOverallRating
            Catch ex As Exception
                OverallRatingCompetency = 0
            End Try
            Try
                OverallRatingCurrentGoal = oDoc.GoalsSectionOverallRating
            Catch ex As Exception
                OverallRatingCurrentGoal = 0
            End Try

            ' The stored name is split on ", ": "Last, First" gives name(0) = "Last" and name(1) =
            ' "First". A name without that separator has only one element, and name(1) raises an
            ' exception.
            Dim name As String() = Split(oDoc.EmployeeName, ", ")

            With frmEntry
                .rec = rec
                .FirstName = name(1)
                .LastName = name(0)
                .txtEmployee.Text = oDoc.EmployeeName
                .txtEmployee.Tag = rec.EmployeeID
                .lblFirstName.Text = name(1)

                .lblGender.Text = IIf(oDoc.Gender = True, "MALE", "FEMALE")
                .lblFormName.Text = GlobalVariable.oForm.FormName
                .lblFormName.Tag = GlobalVariable.oForm.FormID
                ' Bolds the labels of the fields the loaded form design uses.
                Call SetBoldLabelReviewInfo()
                dtSummary = oDoc.TblSummary
                dtRating = oDoc.TblFactorRating
                Me.dtCompetency = oDoc.TblCompetency

                ' The summary grid shows columns 0, 2 and 4, and column 4 takes the remaining
                ' width. For example, a 500 px grid gives 500 - 100 - 80 - 3 = 317 px.
                With .dgSummary
                    .DataSource = dtSummary
                    .Columns(1).Visible = False
                    .Columns(3).Visible = False
                    .Columns(5).Visible = False

                    .Columns(0).Width = 100
                    .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable

                    .Columns(2).Width = 80
                    .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                    .Columns(2).HeaderText = "Weight"

                    .Columns(4).Width = .Width - .Columns(0).Width - .Columns(2).Width - 3
                    .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

                End With

                'Restriction of button for competency when competency is blank
                DisplayMasterData()
                ' With no competencies, rating, weight adjustment and coaching ideas are
                ' unavailable. Otherwise weights are adjustable only when the form design enables
                ' both element weighting and user-defined weights.
                If dtCompetency.Rows.Count < 1 Then
                    .btnRateCompetency.Enabled = False
                    .btnAdjustWgtCompetency.Visible = False
                    .btnCoachingIdea.Enabled = False
                Else
                    .btnAdjustWgtCompetency.Enabled = GlobalVariable.oForm.UserDefinedElementWeights And GlobalVariable.oForm.ElementWeightingEnabled
                End If
                .TabControl1.TabPages(0).Selected = True
                .TabControl1.TabPages(0).Select()
                .TabControl1.TabPages(0).Show()

                .lblResultRatingReview.Text = "Calculated overall rating for review:"
                .lblResultRatingReview.Tag = "Calculated overall rating for review:"

                .idEmployee = idEmployee
                dtStart = oDoc.StartDate
                dtEnd = oDoc.EndDate
                .dtStart = oDoc.StartDate
                .dtEnd = oDoc.EndDate
                .sMode = sMode
                .ReviewID = ReviewID
                .dtrating = dtRating
                .dtcompetency = dtCompetency
                .dtReviewer = oDoc.TblReviewer
                .Seq = oDoc.Seq

                ' Marks the application as being in a review screen; CloseReview and the other
                ' close paths reset it.
                GlobalVariable.isInReviewScreen = True

                .dtReviewer = oDoc.TblReviewer
                With .dgvReviewer
                    .DataSource = frmEntry.dtReviewer

                    .Columns(0).Visible = False
                    ' Reviewer name and job title each take 40% of the grid width, and the review
                    ' type gets the rest. For example, 600 px gives 240, 240 and 117.
                    .Columns(1).Width = (0.4 * .Width)
                    .Columns(2).Width = (0.4 * .Width)
                    .Columns(3).Width = .Width - .Columns(1).Width - .Columns(2).Width - 3
                    .Columns(1).HeaderText = "Reviewer Name"
                    .Columns(2).HeaderText = "Job Title"
                    .Columns(3).HeaderText = "Type of Review"
                End With

                .Show()

            End With

            With frmEntry
                ' Period text uses the configured date format; the review date label uses only the
                ' end date.
                .txtPeriod.Text = Format(dtStart, gstrFormatDate) & " - " & Format(dtEnd, gstrFormatDate)
                .lblReviewDt1.Text = Format(dtEnd, gstrFormatDate) & "."
                .txtJobCode.Text = oDoc.JobCode
                .txtJobTitle.Text = oDoc.JobTitle
                .txtSalaryGrade.Text = oDoc.SalaryGrade
                .txtSalary.Text = oDoc.Salary
                .cboCurr.Text = oDoc.SalaryCur
                .cboPayFreq.Text = oDoc.Frequency
                .cboTaxStatus.Text = oDoc.taxstatus
                .txtReviewer.Text = oDoc.ReviewerName
                .txtReviewer.Tag = oDoc.ReviewerID
                .txtReviewerTitle.Text = oDoc.ReviewerTitle
                .txtDepartment.Text = oDoc.Department
                .txtDivision.Text = oDoc.Division
                .txtLocation.Text = oDoc.Location
                .txtUDF1.Text = oDoc.UDF1
                .txtUDF2.Text = oDoc.UDF2
                .txtUDF3.Text = oDoc.UDF3
                .txtUDF4.Text = oDoc.UDF4
                .dtLastReview.Value = oDoc.LastReviewDate
                .dtNextReview.Value = oDoc.NextReviewDate

                ' The competency caption shows its value in brackets, while the goal and review
                ' captions append theirs. Each Tag keeps the bare caption.
                .lblResultCompetency.Text = "Calculated overall rating for Competencies: (" & OverallRatingCompetency & ")"
                .lblResultCompetency.Tag = "Calculated overall rating for Competencies:"

                .lblResultCurrentGoals.Text = "Calculated overall rating for Current Goals: " & OverallRatingCurrentGoal
                .lblResultCurrentGoals.Tag = "Calculated overall rating for Current Goals:"

                .lblResultRatingReview.Text = "Calculated overall rating for review: " & oDoc.SummarySectionOverallRating
                .lblResultRatingReview.Tag = "Calculated overall rating for review:"

                .txtEmpComment.Text = oDoc.EmpComment
                .txtReviewerComment.Text = oDoc.ReviewerComment

                .txtEmpComment.Tag = oDoc.EmpComment
                .txtReviewerComment.Tag = oDoc.ReviewerComment

                ' The development plan grid binds the same competency table as dgCompetency but
                ' shows only the name and rating columns. Rating gets the grid width minus 220.
                With .dgDevPlan
                    .DataSource = dtCompetency
                    .Columns(0).Visible = False
                    .Columns(2).Visible = False
                    .Columns(3).Visible = False
                    .Columns(4).Visible = False
                    .Columns(6).Visible = False

                    .Columns(1).Width = 200
                    .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

                    .Columns(5).Width = .Width - .Columns(1).Width - 20
                    .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
                    .Columns(5).HeaderText = "Rating"

                End With

                ' Column 3 is 243 px when the 50 px weight column is shown and 293 px when it is
                ' not. Either way the two span 293 px beside the 200 px name column.
                With .dgCompetency
                    .DataSource = dtCompetency
                    .Columns(0).Visible = False
                    .Columns(4).Visible = False
                    .Columns(5).Visible = False
                    .Columns(6).Visible = False   '.Competency desc.

                    .Columns(1).Width = 200
                    .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

                    .Columns(2).Visible = GlobalVariable.oForm.ElementWeightingEnabled
                    .Columns(2).Width = 50
                    .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                    .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns(3).Width = IIf(GlobalVariable.oForm.ElementWeightingEnabled, 243, 293)
                    .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                End With
            End With

            ' Drops the lookup scratch table; the combos keep their own copies.
            dt = Nothing

            ' Goal tables go to the entry form. The save later reads them back from dgCurGoal and
            ' dgFutureGoal.
            Dim dtC As DataTable = oDoc.TblCurrentGoals
            frmEntry.LoadCurrentGoal(dtC)

            dtC = oDoc.TblFutureGoals
            frmEntry.LoadFutureGoal(dtC)

            dtC = Nothing

            frmEntry.dtSummary = Me.dtSummary
            ' Adjusting weights needs at least two summary sections to move weight between.
            If Me.dtSummary.Rows.Count < 2 Then
                frmEntry.btnAdjustWeighting.Enabled = False
            End If

            If oDoc.Completed Then
                frmEntry.btnSave.Enabled = False
            End If

            If Not sMode = "EDIT" Then
                frmEntry.btnAssign.Visible = False
            End If

            ' VIEW and ASSESS both lock future goals, drop TabPage7 and disable TabPage1. Only
            ' VIEW also disables the rating, weighting and save buttons, so ASSESS can still rate
            ' and save. Finally btnForm is clicked from code.
            If sMode = "VIEW" Or sMode = "ASSESS" Then
                frmEntry.btnAddFutureGoal.Enabled = False
                frmEntry.btnEditFutureGoal.Enabled = False
                frmEntry.TabControl1.TabPages.Remove(frmEntry.TabPage7)

                If Not sMode = "ASSESS" Then
                    frmEntry.btnCopyRating.Enabled = False
                    frmEntry.btnSummaryExample.Enabled = False
                    frmEntry.btnCoachingIdea.Enabled = False
                    frmEntry.btnToFormFutureGoal.Enabled = False
                    frmEntry.btnAdjustWgtGoal.Enabled = False
                    frmEntry.btnRateEditGoal.Enabled = False
                    frmEntry.btnAdjustWgtCompetency.Enabled = False
                    frmEntry.btnRateCompetency.Enabled = False
                    frmEntry.btnSave.Enabled = False
                End If

                frmEntry.TabPage1.Enabled = False
                frmEntry.Invalidate()
                frmEntry.btnForm.PerformClick()
            End If

            ' The stored review text goes into the editor only after the entry form is set up.
            Me.Tern1.InsertRtfBuf(oDoc.ReviewDocument, 0, 0, True)

            Dim c As String
            ' For a manager reviewing someone else, user configuration slot 1 restores cbOther:
            ' "1" checks it, any other non-blank value clears it, and blank keeps the default. The
            ' handler is called directly because setting Checked to its current value raises no
            ' CheckedChanged event.
            If oUser.isManager Then
                If oDoc.EmployeeTreeID = oUser.empTreeID Then
                    frmEntry.cbOther.Visible = False
                Else
                    c = ""
                    If oUser.GetUserConfiguration(1, c) Then

                        If Not c.Trim = "" Then
                            frmEntry.cbOther.Checked = IIf(c = "1", True, False)
                            frmEntry.cbOther_CheckedChanged(Nothing, Nothing)
                        End If
                    End If

                End If
            End If

            'check document is complete or not
            If oDoc.Completed OrElse oDoc.isFinalDoc Then
                ' Completed or final reviews are marked complete, cannot be saved from the entry
                ' form and get a caption suffix. They skip the goal insertion below.
                frmEntry.cbComplete.Checked = True
                frmEntry.btnSave.Enabled = False
                frmEntry.Text = frmEntry.Text & " - COMPLETE REVIEW"
            Else
                ' For drafts that have a current goal section, each goal row whose CURGOAL_<id>
                ' field is missing is written into the document; for example, id 7 gives
                ' "CURGOAL_7". Goals already present stay as stored. A failed insert only shows a
                ' status message, and the loop continues.
                If oDoc.SectionIsExist("SECTION_24") Then
                    Dim tblCurGoal As DataTable
                    tblCurGoal = CType(frmEntry.dgCurGoal.DataSource, DataTable)

                    Dim i As Integer

                    For i = 0 To tblCurGoal.Rows.Count - 1
                        'check document that already write current goal
                        My.Application.RaiseEvent_DisplayMessage("Updating Current Goal " & (i + 1))
                        If Not oDoc.isCurrentGoalExist("CURGOAL_" & tblCurGoal.Rows(i)("id")) Then
                            If Not oDoc.DisplayCurrentGoalResult(tblCurGoal, i) Then
                                My.Application.RaiseEvent_DisplayMessage("Fail insert Current Goal " & (i + 1))
                                Threading.Thread.Sleep(50)
                            End If
                        End If

                    Next
                    My.Application.RaiseEvent_DisplayMessage("")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handler for the entry form's ReformatDocument event. It rebuilds the document from scratch:
    ''' it deletes all text and lets SetDefaultDocReview regenerate the sections. It then re-renders
    ''' each rated competency and every current goal, and writes the comments last. Any manual edits
    ''' in the document are lost.
    ''' </summary>
    Private Sub ReFormatDocumentAppraisal()
        Dim dr As DataRow

        Dim tf As SubSystems.TE.tc.StrTerField = New SubSystems.TE.tc.StrTerField
        Dim PosY As Integer
        Dim result As Boolean
        Dim dtC As DataTable
        Dim sSectionText As String = ""
        Dim secname As String = ""
        Dim sValComment As String = ""

        Dim isHasSection25 As Boolean = False

        isHasSection25 = oDoc.SectionIsExist("SECTION_25")

        If isHasSection25 Then
            result = _Tern1.TerLocateField(0, "SECTION_25", True, True)
            result = _Tern1.GetTerCursorPos(PosY, 0)
        End If

        _Tern1.GetTerFields(tf)
        PosY = tf.TotalLines

        _Tern1.SelectTerText(0, 0, PosY, 1, True)
        _Tern1.TerDeleteBlock(True)
        _Tern1.data = ""


        ' Regenerates the header and sections in the now empty editor. This must come before
        ' ratings and goals are placed into their sections.
        SetDefaultDocReview()

        dtC = New DataTable

        'update rating value of competency 
        Dim drr As DataRow()
        ' Only competencies with RatingVal above 0 are rendered; unrated ones keep the blank
        ' section layout.
        drr = dtCompetency.Select("RatingVal > 0")
        For Each dr In drr
            My.Application.RaiseEvent_DisplayMessage("Reformating Competency '" & dr("Competency") & "'")

            oDoc.DisplayCompetencyRating(dr("elementID"), dr("RatingVal"), dr("RatingText"), dr("EmpSupportText"), dtRating)

        Next

        ' Goals come from oDoc's table here, not from the entry grid that NewReview and
        ' DisplayReview read.
        dtC = oDoc.TblCurrentGoals
        Dim i As Integer

        For i = 0 To dtC.Rows.Count - 1
            My.Application.RaiseEvent_DisplayMessage("Reformating Current Goal " & i)

            ' If the regenerated document lacks the current goal section, it is appended once, on
            ' the first goal; later iterations find it. A pending oDoc error, a missing section
            ' description or a failed append stops all goal output. With no goal rows nothing is
            ' appended.
            If Not oDoc.SectionIsExist("SECTION_24") Then
                If Not oDoc.ErrMsg.Trim = "" Then
                    MsgBox("Fail to verify document to insert current goal." & vbCrLf & oDoc.ErrMsg)
                    Exit For
                End If


                If Not oConfig.GetSectionDescription(24, sSectionText) Then
                    MsgBox(oConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                    Exit For
                End If

                If Not oDoc.AppendSection(24, sSectionText, "") Then
                    MsgBox("Fail insertion section 'Current Goal' into document review ..!" & vbCrLf & oDoc.ErrMsg.Trim, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                    Exit For
                End If
            End If
            ' Every goal is written without checking for an existing CURGOAL field, since the
            ' document was just emptied.
            oDoc.DisplayCurrentGoalResult(dtC, i)
        Next

        ' Comments go in last, so they carry the current entry form text.
        InsertCommentInDocument()

        _Tern1.ReadOnlyMode = False
        My.Application.RaiseEvent_DisplayMessage("")
    End Sub

    ''' <summary>
    ''' Writes the entry form's reviewer and employee comment text into whichever of SECTION_10 and
    ''' SECTION_6 exist, then repaints. SetBtnDocument uses it for drafts, and the reformat and
    ''' every save use it too, so the stored document carries the latest comment text.
    ''' </summary>
    Private Sub InsertCommentInDocument()
        With oDoc
            If .SectionIsExist("SECTION_10") Then 'reviewer comment
                My.Application.RaiseEvent_DisplayMessage("Reviewer Comment")
                .DisplayReviewerComment(frmEntry.txtReviewerComment.Text)
                Threading.Thread.Sleep(20)
                My.Application.RaiseEvent_DisplayMessage("")

            End If

            If .SectionIsExist("SECTION_6") Then 'employee comment
                My.Application.RaiseEvent_DisplayMessage("Employee Comment")
                .DisplayEmployeeComment(frmEntry.txtEmpComment.Text)
                Threading.Thread.Sleep(20)
                My.Application.RaiseEvent_DisplayMessage("")
            End If
        End With

        _Tern1.Refresh()
        My.Application.RaiseEvent_DisplayMessage("")

        ' Processes pending messages so the repaint and the cleared status show before the caller
        ' continues.
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Walks the form design's FormFields rows and bolds the entry-form label of each field the
    ''' design includes; field ids 1, 2 and 14 to 16 change nothing. For fields 19 to 22, the label
    ''' text is also replaced by SubName, or by FieldName when SubName is blank.
    ''' </summary>
    Private Sub SetBoldLabelReviewInfo()
        Dim r As DataRow

        For Each r In GlobalVariable.oForm.FormFields.Rows
            With frmEntry
                Select Case r("FieldID")
                    Case 1 'review ID
                    Case 2 'OK
                    Case 3 'Job Title
                        Call SetBoldLabel(.Label10)
                    Case 4 'Department
                        Call SetBoldLabel(.Label9)
                    Case 5 'Division
                        Call SetBoldLabel(.Label17)
                    Case 6 'UDF1
                        Call SetBoldLabel(.Label19)
                    Case 7 'UDF2
                        Call SetBoldLabel(.Label18)
                    Case 8 'UDF3
                        Call SetBoldLabel(.Label15)
                    Case 9 'UDF4
                        Call SetBoldLabel(.Label16)
                    Case 10 'Salary
                        Call SetBoldLabel(.Label12)
                    Case 11 'Salary Grade
                        Call SetBoldLabel(.Label13)
                    Case 12 'Effective Date
                        Call SetBoldLabel(.Label11)
                    Case 13 'Review action
                        Call SetBoldLabel(.Label14)
                    Case 14 'Evaluation Start 
                    Case 15 ''review end
                    Case 16 'next review date
                    Case 17 'Current Position Since
                        Call SetBoldLabel(.Label24)
                    Case 18 'In Present Position Since
                        Call SetBoldLabel(.Label25)
                    Case 19 'A1
                        Call SetBoldLabel(.Label20)
                        If r("SubName").ToString.Trim = "" Then
                            .Label20.Text = r("FieldName")
                        Else
                            .Label20.Text = r("SubName")
                        End If
                    Case 20 'A2
                        Call SetBoldLabel(.Label21)
                        If r("SubName").ToString.Trim = "" Then
                            .Label21.Text = r("FieldName")
                        Else
                            .Label21.Text = r("SubName")
                        End If
                    Case 21 'A3
                        Call SetBoldLabel(.Label22)
                        If r("SubName").ToString.Trim = "" Then
                            .Label22.Text = r("FieldName")
                        Else
                            .Label22.Text = r("SubName")
                        End If
                    Case 22 'A4
                        Call SetBoldLabel(.Label23)
                        If r("SubName").ToString.Trim = "" Then
                            .Label23.Text = r("FieldName")
                        Else
                            .Label23.Text = r("SubName")
                        End If
                End Select
            End With
        Next

    End Sub

    ''' <summary>
    ''' Loads the CURRENCY, FREQUENCY and TAX STATUS lists and binds each combo to a copy of dt,
    ''' because the next call refills dt and callers later set it to Nothing. A failed list shows
    ''' the error and closes the window.
    ''' </summary>
    Private Sub DisplayMasterData()
        With frmEntry
            If Not oConfig.GetListConfig("CURRENCY", dt) Then
                MsgBox("Fail Getting setting CURRENCY ..!" & vbCrLf & oConfig.ErrMessage)
                Me.Close()
                Exit Sub
            End If

            With .cboCurr
                .DataSource = dt.Copy
                .ValueMember = "CODE"
                .DisplayMember = "CURRENCY"
            End With

            If Not oConfig.GetListConfig("FREQUENCY", dt) Then
                MsgBox("Fail Getting setting PAYMENT FREQUENCY ..!" & vbCrLf & oConfig.ErrMessage)
                Me.Close()
                Exit Sub
            End If

            With .cboPayFreq
                .DataSource = dt.Copy
                .ValueMember = "CODE"
                .DisplayMember = "FREQUENCY"
            End With

            If Not oConfig.GetListConfig("TAX STATUS", dt) Then
                MsgBox("Fail Getting setting TAX STATUS ..!" & vbCrLf & oConfig.ErrMessage)
                Me.Close()
                Exit Sub
            End If

            With .cboTaxStatus
                .DataSource = dt.Copy
                .ValueMember = "CODE"
                .DisplayMember = "TAX STATUS"
            End With
        End With
    End Sub

#End Region

#Region " New Review "

    ''' <summary>
    ''' Builds a review that has no stored record yet. It loads the form design tied to the
    ''' employee, asks oDoc to create the document from it, and fills the entry form from rec,
    ''' recAdd and the current user. It then sets up the document and inserts the current goals. The
    ''' reviewer defaults to the logged-in user.
    ''' </summary>
    Private Sub NewReview()

        ' -1 keeps the review unsaved until SaveReviewDocument stores it.
        ReviewID = -1

        My.Application.RaiseEvent_DisplayMessage("Set new transaction ...")

        ' Success is judged by an empty ErrMessage, not by the return value. On failure the method
        ' returns without closing the window.
        oForm.GetForm(recAdd.ReviewForm)
        If Not oForm.ErrMessage.Trim = "" Then
            MsgBox("Fail get form designer data ..!" & vbCrLf & oForm.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        With frmEntry
            .iPeriodMth = iPeriodMth
            .rec = rec
            .FirstName = rec.FirstName
            .LastName = rec.LastName

            ' The employee box shows "Last, First - EmployeeID", while the save rebuilds the name
            ' as "Last, First" from rec.
            .txtEmployee.Text = rec.LastName.Trim & ", " & rec.FirstName.Trim & " - " & rec.EmployeeID
            .txtEmployee.Tag = rec.EmployeeID
            .lblFirstName.Text = rec.FirstName
            .lblGender.Text = IIf(rec.Gender = True, "MALE", "FEMALE")
            .lblFormName.Text = GlobalVariable.oForm.FormName
            .lblFormName.Tag = GlobalVariable.oForm.FormID
            Call SetBoldLabelReviewInfo()

            ' Creates the document in this editor from the loaded form design. A non-empty ErrMsg
            ' afterwards means it failed, and the window closes.
            oDoc.NewDocReview(Tern1, oForm)

            If Not oDoc.ErrMsg.Trim = "" Then
                MsgBox("Fail to load related form designer." & vbCrLf & oDoc.ErrMsg)
                Me.Close()
                Exit Sub
            Else

                dtSummary = oDoc.TblSummary
                dtRating = oDoc.TblFactorRating
                Me.dtCompetency = oDoc.TblCompetency

                With .dgSummary
                    .DataSource = dtSummary
                    .Columns(1).Visible = False
                    .Columns(3).Visible = False
                    .Columns(5).Visible = False

                    .Columns(0).Width = 100
                    .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable

                    .Columns(2).Width = 80
                    .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                    .Columns(2).HeaderText = "Weight"

                    .Columns(4).Width = .Width - .Columns(0).Width - .Columns(2).Width - 3
                    .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                'Restriction of button for competency when competency is blank
                DisplayMasterData()
                If dtCompetency.Rows.Count < 1 Then
                    .btnRateCompetency.Enabled = False
                    .btnAdjustWgtCompetency.Visible = False
                    .btnCoachingIdea.Enabled = False
                Else
                    .btnAdjustWgtCompetency.Enabled = GlobalVariable.oForm.UserDefinedElementWeights And GlobalVariable.oForm.ElementWeightingEnabled
                End If

                .TabControl1.TabPages(0).Selected = True
                .TabControl1.TabPages(0).Select()
                .TabControl1.TabPages(0).Show()

                .lblResultRatingReview.Text = "Calculated overall rating for review:"
                .lblResultRatingReview.Tag = "Calculated overall rating for review:"

                ' oDoc gets the employee here; the cbOther check further down compares it with the
                ' logged-in user.
                GlobalVariable.oDoc.EmployeeTreeID = idEmployee

                .idEmployee = idEmployee
                .dtStart = dtStart
                .dtEnd = dtEnd
                .sMode = sMode
                .ReviewID = ReviewID
                .dtrating = dtRating
                .dtcompetency = dtCompetency

                .dtReviewer = oDoc.TblReviewer
                .Seq = oDoc.Seq

                GlobalVariable.isInReviewScreen = True
                .Show()
            End If
        End With

        With frmEntry
            .txtPeriod.Text = Format(dtStart, gstrFormatDate) & " - " & Format(dtEnd, gstrFormatDate)
            .lblReviewDt1.Text = Format(dtEnd, gstrFormatDate) & "."
            .txtJobCode.Text = recAdd.JobCode
            .txtJobTitle.Text = recAdd.JobTitle
            .txtSalaryGrade.Text = recAdd.SalaryGrade
            .txtSalary.Text = recAdd.Salary
            .cboCurr.Text = recAdd.SalaryCur
            .cboPayFreq.Text = recAdd.PayFreq
            .cboTaxStatus.Text = recAdd.taxstatus

            .txtReviewer.Tag = GlobalVariable.oUser.empTreeID
            .txtReviewer.Text = GlobalVariable.oUser.UserName
            .txtReviewerTitle.Text = GlobalVariable.oUser.JobTitle

            .txtDepartment.Text = recAdd.department
            .txtDivision.Text = recAdd.division
            .txtLocation.Text = ""
            .txtUDF1.Text = recAdd.UDF1
            .txtUDF2.Text = recAdd.UDF2
            .txtUDF3.Text = recAdd.UDF3
            .txtUDF4.Text = recAdd.UDF4

            .dtLastReview.Value = recAdd.LastReviewDate
            ' The next review date defaults to one period length after the end. For example, a
            ' 180-day period puts it 180 days after dtEnd.
            .dtNextReview.Value = dtEnd.AddDays(DateDiff(DateInterval.Day, dtStart, dtEnd))
            .lblResultCompetency.Text = "Calculated overall rating for Competencies: (0.00)"
            .lblResultCompetency.Tag = "Calculated overall rating for Competencies:"

            .lblResultCurrentGoals.Text = "Calculated overall rating for Current Goals:"
            .lblResultCurrentGoals.Tag = "Calculated overall rating for Current Goals:"

            .lblResultRatingReview.Text = "Calculated overall rating for review:"
            .lblResultRatingReview.Tag = "Calculated overall rating for review:"

            'development plans
            With .dgDevPlan
                .DataSource = dtCompetency
                .Columns(0).Visible = False

                .Columns(2).Visible = False
                .Columns(3).Visible = False
                .Columns(4).Visible = False
                .Columns(6).Visible = False

                .Columns(1).Width = 200
                .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

                .Columns(5).Width = .Width - .Columns(1).Width - 20
                .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(5).HeaderText = "Rating"
            End With

            'competencies
            With .dgCompetency
                .DataSource = Me.dtCompetency
                .Columns(0).Visible = False
                .Columns(4).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False

                .Columns(1).Width = 200
                .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

                .Columns(2).Visible = GlobalVariable.oForm.ElementWeightingEnabled

                .Columns(2).Width = 50
                .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


                .Columns(3).Width = IIf(GlobalVariable.oForm.ElementWeightingEnabled, 243, 293)
                .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            .dtReviewer = dtReviewer

            With .dgvReviewer
                .DataSource = frmEntry.dtReviewer

                .Columns(0).Visible = False
                .Columns(1).Width = (0.4 * .Width)
                .Columns(2).Width = (0.4 * .Width)
                .Columns(3).Width = .Width - .Columns(1).Width - .Columns(2).Width - 3
                .Columns(1).HeaderText = "Reviewer Name"
                .Columns(2).HeaderText = "Job Title"
                .Columns(3).HeaderText = "Type of Review"
            End With

            dt = Nothing

            Dim dtC As DataTable = oDoc.TblCurrentGoals
            frmEntry.LoadCurrentGoal(dtC)

            dtC = oDoc.TblFutureGoals
            frmEntry.LoadFutureGoal(dtC)

            dtC = Nothing

            frmEntry.dtSummary = Me.dtSummary
            If Me.dtSummary.Rows.Count < 2 Then
                frmEntry.btnAdjustWeighting.Enabled = False
            End If

            If oConfig.ReviewMode < 3 Then frmEntry.btnAssign.Visible = False


            ' TabPage7 is kept only for multi-reviewer reviews.
            If Not isMultiReviewer Then
                frmEntry.TabControl1.TabPages.Remove(frmEntry.TabPage7)
            End If

            If oUser.isManager Then
                If oDoc.EmployeeTreeID = oUser.empTreeID Then
                    frmEntry.cbOther.Visible = False
                Else
                    Dim c As String = ""
                    If oUser.GetUserConfiguration(1, c) Then

                        If Not c.Trim = "" Then
                            frmEntry.cbOther.Checked = IIf(c = "1", True, False)
                            frmEntry.cbOther_CheckedChanged(Nothing, Nothing)
                        End If
                    End If

                End If
            End If

        End With

        ' Sections are built only after the entry form is filled, because SetDefaultDocReview
        ' reads its dates, location and reviewer. Current goals from dgCurGoal then go in as in
        ' DisplayReview, skipping any already present.
        SetDefaultDocReview()
        If oDoc.SectionIsExist("SECTION_24") Then
            Dim tblCurGoal As DataTable
            tblCurGoal = CType(frmEntry.dgCurGoal.DataSource, DataTable)
            Dim i As Integer

            For i = 0 To tblCurGoal.Rows.Count - 1
                'check document that already write current goal
                My.Application.RaiseEvent_DisplayMessage("Inserting Current Goal " & (i + 1))
                If Not oDoc.isCurrentGoalExist("CURGOAL_" & tblCurGoal.Rows(i)("id")) Then
                    If Not oDoc.DisplayCurrentGoalResult(tblCurGoal, i) Then
                        My.Application.RaiseEvent_DisplayMessage("Fail insert Current Goal " & (i + 1))
                        Threading.Thread.Sleep(50)
                    End If
                End If

            Next
            My.Application.RaiseEvent_DisplayMessage("")
        End If
        ' The editor is opened for editing once the document is built.
        Me.Tern1.ReadOnlyMode = False
    End Sub

    ''' <summary>
    ''' Pushes the period, date format, review dates, location and reviewer name into oDoc and sets
    ''' the company name and logo. It then invokes the entry form's Form button handler and
    ''' oDoc.SetSectionList to lay out the sections. NewReview and the reformat call it, each after
    ''' the entry form has its values.
    ''' </summary>
    Private Sub SetDefaultDocReview()
        Dim istr As String = ""
        With oDoc
            .EndDate = Me.dtEnd
            .FormatDate = oConfig.FormatDate
            .LastReviewDate = frmEntry.dtLastReview.Value
            .NextReviewDate = frmEntry.dtNextReview.Value
            .Location = frmEntry.txtLocation.Text
            .ReviewerName = frmEntry.txtReviewer.Text
            .StartDate = Me.dtStart
        End With

        'company name    
        Call oDoc.SetCompanyName(GlobalVariable.oConfig.CompanyName, GlobalVariable.oConfig.Configuration.BusinessNameAlignment,
                                 GlobalVariable.oConfig.Configuration.LogoPath, GlobalVariable.oConfig.Configuration.LogoAlignment)

        frmEntry.btnForm_Click(Nothing, Nothing)
        If Not oDoc.SetSectionList() Then MsgBox("Fail to lay out the sections." & vbCrLf & oDoc.ErrMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)

        ' Rebinds this form's Tern1 field to the editor oDoc holds, so TerPosPage, the saves and
        ' the export act on the same control oDoc wrote to.
        Tern1 = GlobalVariable.oDoc.Tern
        Tern1.TerPosPage(0)
    End Sub



#End Region

#Region " Save Review "

    ''' <summary>
    ''' Handler for the entry form's SaveReview event. With isAuto True it saves with only a status
    ''' message. With False it asks for confirmation when CalculateOverAllRating returns False, and
    ''' after a successful save closes a window. All entry values, grid tables and the document text are copied
    ''' into oDoc, then stored by SaveAssessment in ASSESS mode or by SaveReviewDoc otherwise.
    ''' </summary>
    Public Sub SaveReviewDocument(ByVal isAuto As Boolean)
        If isAuto Then
            My.Application.RaiseEvent_DisplayMessage("Saving transaction...")
        End If

        If Not frmEntry.CalculateOverAllRating Then
            If Not isAuto Then
                If MsgBox("Would you like to save current performance appraisal ?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, GlobalVariable.MsgBoxTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If

        'Get rowindex of overall rating competency 
        Dim iRateCompetency, iRateGoal, iRow As Integer
        ' -1 means the summary has no such section, and oDoc's competency or goal rating fields
        ' are then left unchanged. With duplicate SectionIDs, the last row wins.
        iRateCompetency = -1 : iRateGoal = -1
        For iRow = 0 To dtSummary.Rows.Count - 1
            If dtSummary.Rows(iRow)("SectionID") = 22 Then  'overall rating competency section id
                iRateCompetency = iRow
            ElseIf dtSummary.Rows(iRow)("SectionID") = 24 Then   'overall rating goal
                iRateGoal = iRow
            End If
        Next

        My.Application.DoEvents()
        ' Comments are written into the document before its text is captured into ReviewDocument
        ' below, so the stored document matches the comment fields.
        Call InsertCommentInDocument()
        'saving summary section
        With oDoc
            .Department = frmEntry.txtDepartment.Text.Trim
            .Division = frmEntry.txtDivision.Text.Trim
            If Not iRateCompetency = -1 Then
                ' RatingVal, Rating text and Weight of the section-22 row become the competency
                ' overall values; the section-24 row fills the goal values the same way.
                .ElementsSectionOverallRating = dtSummary.Rows(iRateCompetency)("RatingVal")
                .ElementsSectionOverallRatingText = dtSummary.Rows(iRateCompetency)("Rating")
                .ElementsSectionWeight = dtSummary.Rows(iRateCompetency)("Weight")
            End If
            .EmployeeName = rec.LastName & ", " & rec.FirstName
            .EmployeeTreeID = idEmployee
            .EndDate = dtEnd
            .Frequency = frmEntry.cboPayFreq.Text.Trim
            .Gender = rec.Gender

            If Not iRateGoal = -1 Then
                .GoalsSectionOverallRating = dtSummary.Rows(iRateGoal)("RatingVal")
                .GoalsSectionOverallRatingText = dtSummary.Rows(iRateGoal)("Rating")
                .GoalsSectionWeight = dtSummary.Rows(iRateGoal)("Weight")

            End If
            .JobCode = frmEntry.txtJobCode.Text.Trim
            .JobTitle = frmEntry.txtJobTitle.Text.Trim
            .LastReviewDate = frmEntry.dtLastReview.Value
            .Location = frmEntry.txtLocation.Text
            .NextReviewDate = frmEntry.dtNextReview.Value
            .ReviewerID = frmEntry.txtReviewer.Tag
            .ReviewerName = frmEntry.txtReviewer.Text.Trim
            .ReviewerTitle = frmEntry.txtReviewerTitle.Text.Trim
            .ReviewFormName = frmEntry.lblFormName.Text.Trim
            .ReviewName = frmEntry.lblFirstName.Text
            ' Captures the editor content at this moment; later edits are not part of this save.
            .ReviewDocument = oDoc.Tern.data
            .Salary = frmEntry.txtSalary.Text
            .SalaryCur = frmEntry.cboCurr.Text.Trim
            .SalaryGrade = frmEntry.txtSalaryGrade.Text
            .StartDate = dtStart
            ' The overall rating is stored as text with two decimals and at least two integer
            ' digits, e.g. 3.456 becomes "03.46".
            .SummarySectionOverallRating = Format(frmEntry.OverallRating, "#00.00")
            .SummarySectionOverallRatingText = frmEntry.OverallRatingText
            .taxstatus = frmEntry.cboTaxStatus.Text.Trim
            .UDF1 = frmEntry.txtUDF1.Text
            .UDF2 = frmEntry.txtUDF2.Text
            .UDF3 = frmEntry.txtUDF3.Text
            .UDF4 = frmEntry.txtUDF4.Text
            .EmpComment = frmEntry.txtEmpComment.Text
            .ReviewerComment = frmEntry.txtReviewerComment.Text

            .TblCompetency = dtCompetency
            .TblFactorRating = dtRating

            ' Goal tables are read from the entry grids' DataSource, so they include edits made
            ' there.
            .TblCurrentGoals = CType(frmEntry.dgCurGoal.DataSource, DataTable)
            .TblFutureGoals = CType(frmEntry.dgFutureGoal.DataSource, DataTable)
            .TblSummary = dtSummary
            .ReviewMode = GlobalVariable.oConfig.ReviewMode
            .TblReviewer = frmEntry.dtReviewer
        End With

        Dim isSaved As Boolean = False

        ' ASSESS saves only the assessment; other modes save the full review with the options the
        ' caller set.
        If sMode = "ASSESS" Then
            oDoc.Completed = frmEntry.cbComplete.Checked
            isSaved = oDoc.SaveAssessment(oUser.UserID)
        Else
            Dim isManager As Boolean
            oDoc.Completed = frmEntry.cbComplete.Checked
            ' oEmp reports whether the reviewer manages the employee, and SaveReviewDoc receives
            ' that flag.
            isManager = oEmp.isManager(oDoc.ReviewerID, oDoc.EmployeeTreeID)
            isSaved = oDoc.SaveReviewDoc(oUser.UserID, oUser.empTreeID, isIncludeSelfReview, isMultiReviewer, isManager, isWillBeGrouped, iPeriodMth)

        End If

        If Not isSaved Then
            MsgBox("Fail to save review document. " & vbNewLine & oDoc.ErrMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        Else
            ' On success, other screens are told about the appraisal. The first save of a new
            ' review adopts the new id and changes sMode, so later saves go to that stored review.
            ' The employee's last review date becomes today, with the chosen next date.
            My.Application.RaiseEvent_AddNewAppraisal(idEmployee, oDoc.ReviewID)
            If ReviewID = -1 Then
                ReviewID = oDoc.ReviewID
                sMode = "Review Sections - EDIT"
                Me.Text = ""
            End If

            If Not oEmp.UpdateReviewDate(idEmployee, Today(), frmEntry.dtNextReview.Value) Then
                MsgBox("Fail update employee master data." & vbNewLine & oEmp.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            End If
        End If

        ' Successful manual saves end the editing session. With the document hidden, this window closes too
        ' and releases the lock; otherwise only the entry form closes and the document stays open.
        If Not isAuto And isSaved Then
            My.Application.RaiseEvent_DisplayMessage("")
            If Not Me.Tern1.Visible Then
                isInReviewScreen = False
                isUnlockTrs = True
                Me.Close()
            Else
                frmEntry.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then stores the document text as final.
    ''' </summary>
    Private Sub FinalDocButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FinalDocButton.Click
        If MsgBox(GlobalVariable.MsgMarkAsFinalDocument, GlobalVariable.pMsgYesNo, GlobalVariable.MsgBoxTitle) = MsgBoxResult.No Then
            Exit Sub
        End If

        SaveDocument(True)
    End Sub

    Private Sub UpdateToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripButton.Click
        SaveDocument(False)
    End Sub

    ''' <summary>
    ''' Stores only the editor text through oDoc.SaveDocument, as final or draft, then closes the
    ''' window and releases the lock. Saving a draft over a final document needs confirmation first.
    ''' </summary>
    Private Sub SaveDocument(ByVal isFinal As Boolean)
        If Not isFinal And oDoc.isFinalDoc Then
            If MsgBox("Over write Final Document that already saved?", GlobalVariable.pMsgYesNo, GlobalVariable.MsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Dim sTistr As String = _Tern1.data

        If Not oDoc.SaveDocument(isFinal, sTistr) Then
            MsgBox("Fail to save review document." & vbCrLf & oDoc.ErrMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        isInReviewScreen = False
        isUnlockTrs = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the window and releases the review lock.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        isInReviewScreen = False
        isUnlockTrs = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the editor content to a file the user picks, RTF by default, through SaveTerFile. A
    ''' failed write shows an error, and success shows the path. Nothing is stored in the review.
    ''' </summary>
    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        Dim sd As New SaveFileDialog()

        With sd
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .Filter = "RTF Files (*.RTF)|*.RTF|All Files (*.*)|*.*"
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = "RTF"
            .FilterIndex = 0
            .Title = "Export Performance Review"

            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim sName As String = .FileName

                If Not Tern1.SaveTerFile(sName) Then
                    MsgBox("Fail export.", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                    Exit Sub
                End If

                MsgBox("Saved as " & sName, MsgBoxStyle.Information, GlobalVariable.MsgBoxTitle)
            End If
        End With
    End Sub

#End Region


End Class
