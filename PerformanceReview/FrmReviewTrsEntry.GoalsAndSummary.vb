Imports AltaVim.WinForms
Imports System.Reflection
Imports COAConfigLib
Imports SpreadsheetGear

Partial Public Class FrmReviewTrsEntry
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm


    ''' <summary>
    ''' Copies the selected future goal into the review document. When the form layout has no Future
    ''' Goals section (25), the user must confirm before the goal is added at the end of the review.
    ''' </summary>
    Private Sub btnToFormFutureGoal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToFormFutureGoal.Click
        If dgFutureGoal.SelectedRows.Count = 0 Then Exit Sub
        Dim isExist As Boolean = False
        Dim msg As String = ""
        Dim ans As MsgBoxResult
        Dim row As DataGridViewRow

        ' A False result has two meanings. If ErrMessage is non-blank, the section check itself
        ' failed and the copy is abandoned. If it is blank, the section is simply absent.
        isExist = GlobalVariable.oForm.isSectionExist(25)
        If Not isExist Then
            If GlobalVariable.oForm.ErrMessage.Trim <> "" Then
                MsgBox("Fail verify section in form designer ..!" & vbCrLf & GlobalVariable.oForm.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If

            msg = "This review form does not include a Future Goals section." & vbCrLf & _
                  "If you wish the goal to be added to the end of the review, " & vbCrLf & _
                  "Click OK to copy, Otherwise click CANCEL."
            ' DefaultButton2 makes Cancel the default, so pressing Enter does not add the goal.
            ans = MsgBox(msg, MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2)
            If ans = MsgBoxResult.Cancel Then Exit Sub
        End If

        row = dgFutureGoal.SelectedRows(0)
        ' Columns 0 to 3 of the selected row supply the goal ID, text, date and a second text
        ' value, in that order. isExist tells InsertFutureGoals whether the section already exists
        ' or the goal is to be added at the end.
        GlobalVariable.oDoc.InsertFutureGoals(isExist, CInt(row.Cells(0).Value), _
                                              CStr(row.Cells(1).Value), CDate(row.Cells(2).Value), CStr(row.Cells(3).Value))
        row = Nothing
    End Sub

    ''' <summary>
    ''' Opens the goal dialog modally in EDIT mode for the goal whose ID is in column 0. The
    ''' dialog's delete button is hidden, so goals can't be deleted from this screen.
    ''' </summary>
    Private Sub btnEditFutureGoal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditFutureGoal.Click
        If dgFutureGoal.SelectedRows.Count < 1 Then Exit Sub
        Dim oGoal As New FrmGoalEntry
        oGoal.sMode = "EDIT"
        oGoal.GoalID = CInt(dgFutureGoal.SelectedRows(0).Cells(0).Value)
        oGoal.btnDelete.Visible = False
        oGoal.ShowDialog(Me)
        ' Only a saved edit triggers a refresh. The application event is raised first, then both
        ' goal grids are reloaded through their existing DataSource objects.
        If oGoal.isSaved Then
            My.Application.RaiseEvent_DisplayEmployeeGoal()
            LoadCurrentGoal(dgCurGoal.DataSource)
            LoadFutureGoal(dgFutureGoal.DataSource)
        End If
        oGoal = Nothing
    End Sub

    ''' <summary>
    ''' Creates a goal for the employee under review. btnAddCurGoal also routes here, so both tabs
    ''' use this same NEW-mode dialog.
    ''' </summary>
    Private Sub btnAddFutureGoal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFutureGoal.Click
        Dim oGoal As New FrmGoalEntry
        oGoal.sMode = "NEW"
        oGoal.EmployeeTreeID = CInt(GlobalVariable.oDoc.EmployeeTreeID)
        oGoal.btnDelete.Visible = False


        oGoal.ShowDialog(Me)
        If oGoal.isSaved Then
            My.Application.RaiseEvent_DisplayEmployeeGoal()
            ' isAddGoal is True only while the two reloads run. It is not reset if either load
            ' throws.
            isAddGoal = True
            LoadCurrentGoal(dgCurGoal.DataSource)
            LoadFutureGoal(dgFutureGoal.DataSource)
            isAddGoal = False
        End If
        oGoal = Nothing
    End Sub

    ''' <summary>
    ''' Builds the coaching-idea tree for the competency selected in dgDevPlan. The root holds the
    ''' competency. Each factor has two fixed branches, tagged DEV and IMP, and those branches hold
    ''' the idea texts.
    ''' </summary>
    Private Sub btnCoachingIdea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCoachingIdea.Click
        Dim rows() As DataRow
        Dim dtGoal, dtFactor As DataTable
        Dim wNode As MyTreeNode
        Dim competency, compName As String
        If dgDevPlan.SelectedRows.Count < 1 Then Exit Sub

        tvCoach.Nodes.Clear()
        competency = CStr(dgDevPlan.SelectedRows(0).Cells(0).Value)
        compName = ""
        GlobalVariable.oConfig.GetElementName(CInt(competency), "STD", 1, compName)
        wNode = New MyTreeNode(compName)
        ' The root's Tag keeps the competency ID as a string. btnCopyToForm reads it back from
        ' Nodes(0) with CInt.
        wNode.Tag = competency
        tvCoach.Nodes.Add(wNode)
        wNode.BackColor = Color.Red
        wNode.SolidBackColor = True


        dtGoal = New DataTable
        dtFactor = New DataTable

        ' If the idea lists can't be loaded, the method leaves with only the root node added and
        ' the panel still hidden.
        If Not GlobalVariable.oConfig.GetCoachingIDEAList(CInt(competency), "STD", 1, dtGoal, dtFactor) Then Exit Sub
        For Each oRow As DataRow In dtFactor.Rows
            Dim sNode As New MyTreeNode(CStr(oRow.Item("FactorName")))
            Dim idNode As MyTreeNode
            Dim wRows() As DataRow

            sNode.Nodes.Add(New MyTreeNode("When This is a Strength"))
            sNode.Nodes.Add(New MyTreeNode("When Improvement is needed"))
            sNode.Nodes(0).Tag = "DEV"
            sNode.Nodes(1).Tag = "IMP"
            wNode.Nodes.Add(sNode)
            'For strengths be develop
            rows = dtGoal.Select("FactorID=" & oRow.Item("factorID") & " and Devlop_improve='DEV'")
            For Each gRow As DataRow In rows
                idNode = New MyTreeNode(CStr(gRow.Item("IdeaText")))
                sNode.Nodes(0).AppendChild(idNode)
                idNode.Name = "IDEA"
                idNode.BackColor = Color.YellowGreen
                idNode.SelectedTextForeColor = Color.Brown
                idNode.TextForeColor = Color.Black
            Next

            'For Improvement needed
            wRows = dtGoal.Select("FactorID=" & oRow.Item("factorID") & " and Devlop_improve='IMP'")
            For Each gRow As DataRow In wRows
                idNode = New MyTreeNode(CStr(gRow.Item("IdeaText")))
                idNode.Name = "IDEA"
                idNode.BackColor = Color.GreenYellow
                idNode.TextForeColor = Color.Black
                idNode.SelectedTextForeColor = Color.Brown
                sNode.Nodes(1).AppendChild(idNode)
            Next

        Next

        ' The theme is applied after all nodes exist. ExpandAll then opens every branch, so each
        ' idea is visible as soon as the panel appears.
        Dim themes As New AltaVim.WinForms.Themes.VistaTreeViewTheme
        themes.ShowLines = False
        themes.BaseColor = Color.LightBlue
        themes.SelectedColor = Color.LightBlue
        tvCoach.Theme = themes
        tvCoach.ExpandAll()
        PnlCoachingIdea.Visible = True
    End Sub

    ''' <summary>
    ''' Appends the chosen idea to the document under the competency held by the root node. Only
    ''' leaf nodes qualify, so normally only idea texts are copied.
    ''' </summary>
    Private Sub btnCopyToForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyToForm.Click
        If tvCoach.SelectedNode Is Nothing Then Exit Sub
        ' A DEV/IMP branch that has no ideas is also a leaf. In that case its caption text is what
        ' gets copied.
        If tvCoach.SelectedNode.Nodes.Count = 0 Then
            Dim node, pNode As MyTreeNode
            Dim strGoal As String
            node = CType(tvCoach.SelectedNode, MyTreeNode)
            If node.Nodes.Count > 0 Then
                Exit Sub
            End If

            pNode = CType(tvCoach.Nodes(0), MyTreeNode)
            strGoal = node.Text
            If Not GlobalVariable.oDoc.AppendNewCoachingIdea(CInt(pNode.Tag), pNode.Text, strGoal) Then
                MsgBox(GlobalVariable.oDoc.ErrMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            End If
            ' The panel closes after every copy attempt, including one that failed and showed
            ' ErrMsg.
            PnlCoachingIdea.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Inserts the summary rating into the review, either in the Summary section (SECTION_11) or,
    ''' after confirmation, at the end of the review.
    ''' </summary>
    Private Sub btnCopyRating_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyRating.Click
        Dim msg As String = ""
        Dim isExist As Boolean = False

        isExist = GlobalVariable.oDoc.SectionIsExist("SECTION_11")
        If Not isExist Then
            msg = "This review form does not include a Summary section." & _
            " If you wish the Summary Rating to be added to the end of the review, Click OK. Otherwise click Cancel."
            If MsgBox(msg, MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = MsgBoxResult.Cancel Then Exit Sub
        End If

        ' OverallRatingText is set only by CalculateOverAllRating. Until that has run, for example
        ' when TabPage6 is opened, this inserts whatever text the field already holds.
        If Not GlobalVariable.oDoc.InsertSummary(isExist, OverallRatingText) Then
            MsgBox(GlobalVariable.oDoc.ErrMsg, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
        End If
    End Sub

    ''' <summary>
    ''' Opens the summary-example dialog modally. It passes the employee's first name, gender and
    ''' the shared document.
    ''' </summary>
    Private Sub btnSummaryExample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummaryExample.Click
        Dim frm As New FrmSummaryExample
        frm.FirstName = lblFirstName.Text
        frm.Gender = rec.Gender
        frm.TopLevel = True
        frm.oDoc = GlobalVariable.oDoc
        frm.ShowDialog(Me)
        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Computes the overall rating as a weighted sum of the competency and current-goal ratings. It
    ''' uses the Weight values for sections 22 and 24 in dtSummary, divides each by 100, and updates
    ''' both the label and OverallRatingText.
    ''' </summary>
    Public Function CalculateOverAllRating() As Boolean
        Dim wRows() As DataRow
        Dim weight1, weight2 As Double
        Dim resultTxt As String


        Try
            ' Only a case where both ratings are zero is rejected. If one is zero, it simply adds
            ' nothing to the sum.
            If OverallRatingCompetency = 0.0 And OverallRatingCurrentGoal = 0.0 Then
                MsgBox("You have not rated Competencies or Current Goals", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Return False
            End If

            resultTxt = ""
            weight1 = 0
            weight2 = 0

            ' If section 22 has no row, weight1 stays 0. For example, Weight 60 with a competency
            ' rating of 3.5 gives 60 × 3.5 / 100 = 2.1.
            wRows = dtSummary.Select("SectionID=22")
            If wRows.Length <> 0 Then
                weight1 = CDbl(wRows(0).Item("Weight") * OverallRatingCompetency) / 100
            End If

            ' Section 24 works the same way. For example, Weight 40 with a goal rating of 4.0
            ' gives 1.6, so the overall rating becomes 2.1 + 1.6 = 3.7.
            wRows = dtSummary.Select("SectionID=24")
            If wRows.Length <> 0 Then
                weight2 = CDbl(wRows(0).Item("Weight") * OverallRatingCurrentGoal) / 100
            End If

            OverallRating = weight1 + weight2


            ' GetRatingText converts the numeric rating into its text band through resultTxt. With
            ' "##0.00", 3.7 is shown as "3.70" followed by that text.
            GlobalVariable.oForm.GetRatingText("VAL", OverallRating, resultTxt)
            lblResultRatingReview.Text = CStr(lblResultRatingReview.Tag) & " (" & Format(OverallRating, "##0.00") & ") " & resultTxt
            OverallRatingText = Format(OverallRating, "##0.00") & " " & resultTxt

            Return True
        Catch ex As Exception
            MsgBox("Fail to calculate overall rating." & vbCrLf & ex.Message, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Every tab change hides the coaching panel. Entering TabPage6 recalculates the rating, which
    ''' shows the "not rated" message when nothing has been rated yet.
    ''' </summary>
    Private Sub TabControl1_SelectionChanged(ByVal sender As Crownwood.DotNetMagic.Controls.TabControl, _
                                             ByVal oldPage As Crownwood.DotNetMagic.Controls.TabPage, _
                                             ByVal newPage As Crownwood.DotNetMagic.Controls.TabPage) Handles TabControl1.SelectionChanged
        PnlCoachingIdea.Visible = False
        If newPage.Name = "TabPage6" Then
            CalculateOverAllRating()
        End If
    End Sub

    Private Sub TabPage5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage5.Click
        PnlCoachingIdea.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the reviewer assignment dialog modally. It passes the reviewer table, the employee ID,
    ''' and the current reviewer ID stored in txtReviewer.Tag.
    ''' </summary>
    Private Sub btnAssign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssign.Click
        Dim frm As New FrmAssignReviewer
        frm.dtReviewer = dtReviewer
        frm.employeeTreeID = idEmployee
        frm.ReviewerID = CLng(txtReviewer.Tag)
        frm.ShowDialog(Me)
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The save itself is done by whatever handles SaveReview. This form only raises the event.
        RaiseEvent SaveReview(False)
    End Sub


    ''' <summary>
    ''' Colour bands for the rating in column 4. Zero means unrated and shows white. Below LimitLow
    ''' is red, below LimitHigh is yellow, and anything else is green.
    ''' </summary>
    Private Sub dgCompetency_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgCompetency.CellFormatting
        ' Zero is tested first because 0 would otherwise fall below LimitLow and show red. If
        ' LimitLow were 2 and LimitHigh 3.5, then 1.5 would be red, 3 yellow and 4 green.
        If dgCompetency.Rows(e.RowIndex).Cells(4).Value = 0 Then
            e.CellStyle.BackColor = Color.White
        ElseIf dgCompetency.Rows(e.RowIndex).Cells(4).Value < GlobalVariable.oForm.LimitLow Then
            e.CellStyle.BackColor = Color.Red
        ElseIf dgCompetency.Rows(e.RowIndex).Cells(4).Value < GlobalVariable.oForm.LimitHigh Then
            e.CellStyle.BackColor = Color.Yellow
        Else
            e.CellStyle.BackColor = Color.Green
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a development-plan row behaves like the Coaching Idea button.
    ''' </summary>
    Private Sub dgDevPlan_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDevPlan.CellDoubleClick
        btnCoachingIdea.PerformClick()

    End Sub

    ''' <summary>
    ''' Uses the same bands, but reads the rating from column 4 of the dgCompetency row that has the
    ''' same index as the dgDevPlan row being formatted.
    ''' </summary>
    Private Sub dgDevPlan_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgDevPlan.CellFormatting
        If dgCompetency.Rows(e.RowIndex).Cells(4).Value = 0 Then
            e.CellStyle.BackColor = Color.White
        ElseIf dgCompetency.Rows(e.RowIndex).Cells(4).Value < GlobalVariable.oForm.LimitLow Then
            e.CellStyle.BackColor = Color.Red
        ElseIf dgCompetency.Rows(e.RowIndex).Cells(4).Value < GlobalVariable.oForm.LimitHigh Then
            e.CellStyle.BackColor = Color.Yellow
        Else
            e.CellStyle.BackColor = Color.Green
        End If
    End Sub

    ''' <summary>
    ''' Same white/red/yellow/green bands as the competency grid, applied to the rating in column 6
    ''' of the current-goal grid.
    ''' </summary>
    Private Sub dgCurGoal_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgCurGoal.CellFormatting
        If dgCurGoal.Rows(e.RowIndex).Cells(6).Value = 0 Then
            e.CellStyle.BackColor = Color.White
        ElseIf dgCurGoal.Rows(e.RowIndex).Cells(6).Value < GlobalVariable.oForm.LimitLow Then
            e.CellStyle.BackColor = Color.Red
        ElseIf dgCurGoal.Rows(e.RowIndex).Cells(6).Value < GlobalVariable.oForm.LimitHigh Then
            e.CellStyle.BackColor = Color.Yellow
        Else
            e.CellStyle.BackColor = Color.Green
        End If

    End Sub

    ''' <summary>
    ''' Same bands again, applied to the rating in column 3 of the summary grid.
    ''' </summary>
    Private Sub dgSummary_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgSummary.CellFormatting
        If dgSummary.Rows(e.RowIndex).Cells(3).Value = 0 Then
            e.CellStyle.BackColor = Color.White
        ElseIf dgSummary.Rows(e.RowIndex).Cells(3).Value < GlobalVariable.oForm.LimitLow Then
            e.CellStyle.BackColor = Color.Red
        ElseIf dgSummary.Rows(e.RowIndex).Cells(3).Value < GlobalVariable.oForm.LimitHigh Then
            e.CellStyle.BackColor = Color.Yellow
        Else
            e.CellStyle.BackColor = Color.Green
        End If

    End Sub

    Private Sub btnCloseCoaching_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseCoaching.Click
        PnlCoachingIdea.Visible = False
    End Sub

    ''' <summary>
    ''' Double-clicking a node of the expected node type triggers the copy. btnCopyToForm then
    ''' ignores any node that has children.
    ''' </summary>
    Private Sub tvCoach_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvCoach.DoubleClick
        If tvCoach.SelectedNode Is Nothing Then Exit Sub
        If TypeOf (tvCoach.SelectedNode) Is MyTreeNode Then btnCopyToForm.PerformClick()
    End Sub

    Private Sub btnAddCurGoal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCurGoal.Click
        btnAddFutureGoal_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Lets the user change the review period through the step-1 dialog, preset to a custom range
    ''' with the current dates. The employee can't be changed from there.
    ''' </summary>
    Private Sub btnPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriod.Click
        Dim frm As New FrmReviewStep1

        frm.rbCustom.Checked = True
        frm.dtStart.Value = dtStart
        frm.dtEnd.Value = dtEnd
        frm.isDefault = False

        frm.Text = "Change Review Period"
        frm.btnChangeEmp.Visible = False
        frm.TxtEmployee.Text = txtEmployee.Text
        frm.ShowDialog(Me)
        If frm.isCancel = False Then
            dtStart = frm.dtStart.Value
            dtEnd = frm.dtEnd.Value
            txtPeriod.Text = Format(dtStart, GlobalVariable.gstrFormatDate) & " - " & Format(dtEnd, GlobalVariable.gstrFormatDate)
            ' The next review date is the end date plus the length of the period. A 180-day
            ' period, for example, puts the next review 180 days after the period ends.
            dtNextReview.Value = dtEnd.AddDays(DateDiff(DateInterval.Day, dtStart, dtEnd))
            ' Both goal grids are reloaded after the new dates are stored in dtStart and dtEnd.
            LoadCurrentGoal(dgCurGoal.DataSource)
            LoadFutureGoal(dgFutureGoal.DataSource)
        End If
    End Sub

    ''' <summary>
    ''' Reformatting is done by the ReformatDocument handler. The Yes/No prompt warns that future
    ''' goals, development plans and the summary are lost.
    ''' </summary>
    Private Sub btnReformat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReformat.Click
        Dim msg As String = "Do you want to Reformat this appraisal document ?" & vbCrLf & _
                            " If YES, existing information about Future Goal, Development Plans and Summary will be missing."
        If MsgBox(msg, GlobalVariable.pMsgYesNo, GlobalVariable.MsgBoxTitle) = MsgBoxResult.Yes Then
            RaiseEvent ReformatDocument()
        End If
    End Sub


    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        ' Opens the help file with whatever program the desktop associates with it.
        OpenWithDesktop(GlobalVariable.gHelpFile)

    End Sub

    ''' <summary>
    ''' Shows or hides a lower panel with the employee's related review result. This is either an
    ''' existing review, embedded read-only, or a blank competency summary sheet. The checkbox state
    ''' is saved as user setting 1 on every change.
    ''' </summary>
    Public Sub cbOther_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOther.CheckedChanged
        GlobalVariable.oUser.SaveUserConfiguration(1, CStr(IIf(cbOther.Checked, "1", "0")), "Display other result in appraisal screen entry'", "")

        If cbOther.Checked Then
            ' When the employee under review is the signed-in user, nothing is shown, and the form
            ' is not enlarged either.
            If GlobalVariable.oDoc.EmployeeTreeID = GlobalVariable.oUser.empTreeID Then Exit Sub
            'need to display result here
            If Panel2.Controls.Count = 0 Then
                Dim isExist As Byte = 0
                Dim curReviewID As Integer = 0
                Dim curSeq As Integer = 0

                'check if an existing result exists for this employee
                'in current Period
                If sMode <> "NEW" Then
                    isExist = 1
                    curReviewID = ReviewID
                    curSeq = Seq
                Else
                    isExist = 0
                    Dim sSQL As String
                    Dim dt As DataTable

                    ' Uses Access-style #date# literals and datediff('m', ...). With iPeriodMth at
                    ' 6, a review starting 4 months before or after dtStart matches, but one
                    ' starting 7 months away does not.
                    sSQL = "select * from reviewInfo where " & _
                            " employeeTreeID = " & GlobalVariable.oDoc.EmployeeTreeID & " and " & _
                            " datediff('m', #" & Format(dtStart, "yyyy-MM-dd") & "#, reviewPeriodStartDate) <= " & iPeriodMth & " and " & _
                            " datediff('m', #" & Format(dtStart, "yyyy-MM-dd") & "#, reviewPeriodStartDate) >= -" & iPeriodMth

                    dt = GlobalVariable.oDoc.DataBase.GetDataTable(sSQL)
                    If dt.Rows.Count > 0 Then
                        isExist = 1
                        ' The first matching row is used. Since the query has no ORDER BY, the
                        ' choice among several matches is not fixed.
                        curReviewID = CInt(dt.Rows(0)("ReviewID"))
                        curSeq = CInt(dt.Rows(0)("Seq"))
                    End If

                    dt = Nothing

                End If

                If isExist = 1 Then
                    ' The result form is embedded as a child control. TopLevel must be False
                    ' before it can be added to Panel2, and its border and toolbar are hidden so
                    ' it fits in as part of this screen.
                    Dim frm As New FrmReviewResult
                    With frm
                        .FormBorderStyle = FormBorderStyle.None
                        .ToolStrip1.Visible = False
                        .ShowInTaskbar = True

                        .ReviewID = curReviewID
                        .Seq = curSeq

                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        Panel2.Controls.Add(frm)
                        frm.Show()


                    End With 'frm
                    ' Refresh and DoEvents let the embedded form finish painting and loading
                    ' before its workbook view is zoomed. The zoom is set inside
                    ' GetLock/ReleaseLock, as SpreadsheetGear requires for changes to a
                    ' WorkbookView.
                    Me.Refresh()
                    My.Application.DoEvents()
                    frm.wbv.GetLock()
                    frm.wbv.ActiveWorksheetWindowInfo.Zoom = 85
                    frm.wbv.ReleaseLock()
                    My.Application.DoEvents()
                    frm = Nothing
                Else
                    'development plan
                    Dim wbv As New SpreadsheetGear.Windows.Forms.WorkbookView
                    Dim iSheet As SpreadsheetGear.IWorksheet
                    wbv.GetLock()

                    iSheet = wbv.ActiveWorkbook.Sheets(0)
                    Dim r, C As Integer

                    ' Cells(row, column) indexes are zero-based, so the title goes in the second
                    ' column, three rows down. Column 0 is then narrowed to act as a margin.
                    C = 1
                    r = 2

                    With iSheet.Cells(r, C)
                        .Value = "Competency Summary"
                        .Font.Size = 18
                        .Font.Bold = True
                    End With

                    r = r + 2

                    iSheet.Cells(r, 0).ColumnWidth = 1.0
                    iSheet.Cells(r, C).Value = "Competency"
                    iSheet.Cells(r, C).Font.Size = 9
                    Dim C2 As Integer = C + 1
                    iSheet.Cells(r, C).ColumnWidth = 20.0

                    iSheet.Cells(r, C2).Value = "Average"
                    iSheet.Cells(r, C2).Font.Size = 9
                    iSheet.Cells(r, C2 + 2).ColumnWidth = 3
                    iSheet.Cells(r, C2).ColumnWidth = 2
                    iSheet.Cells(r, C2 + 1).ColumnWidth = 10.0

                    ' The Average header is merged across the two columns to the right of
                    ' Competency. Each data row fills both of those columns.
                    Dim rng As SpreadsheetGear.IRange = iSheet.Cells(r, C2, r, C2 + 1)
                    rng.Merge()
                    rng.HorizontalAlignment = CType(2, SpreadsheetGear.HAlign)

                    Dim rw As Integer = 0
                    Dim clr1, clr2, BC As Color

                    ' Both alternating row colours are White, so the rw Mod 2 switch produces no
                    ' visible banding.
                    clr1 = Color.White
                    clr2 = Color.White

                    ' Data rows start two rows below the header, leaving one blank row in between.
                    r = r + 2
                    For Each oRow As DataRow In dtcompetency.Rows
                        rw = rw + 1
                        If rw Mod 2 = 0 Then
                            BC = clr2
                        Else
                            BC = clr1
                        End If

                        iSheet.Cells(r, C).Value = oRow("Competency")
                        iSheet.Cells(r, C).Font.Size = 9
                        iSheet.Cells(r, C).Interior.Color = BC
                        rng = iSheet.Cells(r, C, r, C)
                        rng.Borders.LineStyle = CType(6, SpreadsheetGear.LineStyle)

                        C2 = C + 1
                        iSheet.Cells(r, C2).Interior.Color = BC
                        iSheet.Cells(r, C2 + 1).Interior.Color = BC
                        iSheet.Cells(r, C2 + 1).Value = 0
                        iSheet.Cells(r, C2 + 1).Font.Size = 9

                        rng = iSheet.Cells(r, C2, r, C2 + 1)
                        rng.Borders.LineStyle = CType(6, SpreadsheetGear.LineStyle)

                        r = r + 1
                    Next

                    ' Gridlines, headings and sheet tabs are hidden. Protection stops the user
                    ' from editing the placeholder values.
                    iSheet.WindowInfo.DisplayGridlines = False
                    iSheet.WindowInfo.DisplayHeadings = False
                    iSheet.ProtectContents = True
                    wbv.ActiveWorkbookWindowInfo.DisplayWorkbookTabs = False

                    wbv.ReleaseLock()

                    wbv.Dock = DockStyle.Fill
                    Panel2.Controls.Add(wbv)
                End If
            End If

            ' The form grows to 760 pixels and moves to the top of the screen so the 350-pixel
            ' panel fits. Unchecking shrinks the form back to 380 pixels.
            Me.Height = 760
            Panel2.Height = 350
            Panel2.Visible = True
            Me.Location = New Point(Me.Location.X, 0)
            Me.Refresh()
            My.Application.DoEvents()
        Else
            Panel2.Visible = False
            Me.Height = 380
        End If
    End Sub

    Public Delegate Sub CloseReviewEventHandler()

End Class
