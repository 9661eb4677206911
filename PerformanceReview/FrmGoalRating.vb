Imports CompPerformanceReview

''' <summary>
''' Dialog that edits and rates one row of dtCurGoal. The caller must set oConfig, oForm, oDoc,
''' dtCurGoal, iRecno and EmployeeTreeID before showing it, because the Load handler reads all of
''' them at once. Deletion and replication are not handled here: they are passed back to the owner
''' through the two events below.
''' </summary>
Public Class FrmGoalRating

    ''' <summary>
    ''' Raised after a copy is saved for the same employee, carrying the new due date and the ID of
    ''' the goal that was copied, so the owner can refresh its goal lists.
    ''' </summary>
    Public Event ReplicateGoal(ByVal dtDue As Date, ByVal GoalID As Integer)
    ''' <summary>
    ''' Raised once the user confirms a delete and any document entry is removed. The dialog itself
    ''' never deletes the goal from the database.
    ''' </summary>
    Public Event DeleteCurrentGoal(ByVal GoalID As Integer)


    Public sMode As String = "RATE"
    Public EmployeeTreeID As Integer
    ''' <summary>
    ''' Used to build the document key "CURGOAL_" &amp; GoalID and copied into the record saved by
    ''' OK, so it must match the row at iRecno.
    ''' </summary>
    Public GoalID As Integer = 0 'EmpGoalID - based on Employee Goal ID
    Public isSaved As Boolean = False
    Public oForm As FormReviewDesigner
    ''' <summary>
    ''' Rows are read and written by column name (Title, DueDate, Category, Description,
    ''' Measurement, Weight, Target, Achieve, PCT, Result, RatingVal, Rating, ID).
    ''' </summary>
    Public dtCurGoal As DataTable 'Employee Goals; current goals
    ''' <summary>
    ''' Zero-based index of the row in dtCurGoal currently shown; btnNext moves it forward by one.
    ''' </summary>
    Public iRecno As Integer
    ''' <summary>
    ''' dtStart and dtEnd bound the review period that btnReplicate uses to choose its warning text.
    ''' </summary>
    Public dtStart As Date
    Public dtEnd As Date
    Public oConfig As Configuration
    Public oDoc As clsDocReview
    Private oGoal As EmpGoal
    Private rec As Employee.RecEmpTree
    Private recGoal As EmpGoal.recGoal
    ''' <summary>
    ''' True once any editable control changes after LoadGoal finishes; btnNext uses it to decide
    ''' whether to offer saving before moving on.
    ''' </summary>
    Private isChangingData As Boolean = False


    Private Sub FrmGoalEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Replaces the designer's fixed date format with the application-wide one.
        dtpickDue.CustomFormat = gstrFormatDate
        oGoal = New EmpGoal(gstrDBPRTrans)

        ' Binding runs before LoadGoal so that setting SelectedValue to the stored category code
        ' can find a matching item.
        With cboCategory
            .DataSource = oConfig.TblGoalCategory
            .ValueMember = "CODE"
            .DisplayMember = "DESC"
        End With

        ' rate this goal
        LoadGoal()


    End Sub
    ''' <summary>
    ''' Fills every control from row iRecno of dtCurGoal and positions the rating slider to match
    ''' the stored rating value.
    ''' </summary>
    Private Sub LoadGoal()

        Dim dRow As DataRow
        Dim isSelected As Boolean
        Dim i As Integer


        dtpickDue.CustomFormat = gstrFormatDate
        dRow = dtCurGoal.Rows(iRecno)
        With dRow
            txtTitle.Text = .Item("Title")
            ' CDate throws if DueDate is DBNull; Title, Description, Measurement, Weight and
            ' Result are also read with no null check.
            dtpickDue.Value = CDate(.Item("DueDate"))
            ' Category holds the goal's text code; Mono matches SelectedValue by Equals, so it is given the CODE's Integer.
            cboCategory.SelectedValue = CInt(Val(.Item("Category").ToString))
            txtDescription.Text = .Item("Description")
            txtMeasurement.Text = .Item("Measurement")

            EmployeeTreeID = EmployeeTreeID
            oEmp.GetEmployeeTreeData(EmployeeTreeID, rec)

            lblEmployee.Text = rec.LastName.Trim & ", " & rec.FirstName.Trim & " - " & rec.EmployeeID
            lblWeight.Text = .Item("Weight")
            ' Setting Target and then Achieve each raises TextChanged, so CalcPct runs twice. The
            ' stored PCT is assigned last, so the saved percentage is what is shown, not the
            ' recalculated one.
            NumTarget.Text = IIf(IsDBNull(.Item("Target")), 0, .Item("Target"))
            NumAchieve.Text = IIf(IsDBNull(.Item("Achieve")), 0, .Item("Achieve"))
            NumPct.Text = IIf(IsDBNull(.Item("PCT")), 0, .Item("PCT"))


        End With

        txtResult.Text = dtCurGoal.Rows(iRecno).Item("Result")

        lblRatingDesc.Text = "Low <---------------------> High"

       
        ' Fills the five fixed labels above the slider, so FormRatings must hold at least five
        ' rows, ordered from low to high.
        lbv1.Text = oForm.FormRatings.Rows(0).Item("RatingNumeric")
        lbv2.Text = oForm.FormRatings.Rows(1).Item("RatingNumeric")
        lbv3.Text = oForm.FormRatings.Rows(2).Item("RatingNumeric")
        lbv4.Text = oForm.FormRatings.Rows(3).Item("RatingNumeric")
        lbv5.Text = oForm.FormRatings.Rows(4).Item("RatingNumeric")


        ' there is no rated
        isSelected = False
        i = 0
        ' Finds the 1-based level whose RatingNumeric equals the stored RatingVal. Exit For leaves
        ' i on the match; without a match i ends past the last level, which is why the next
        ' statement uses isSelected and not i alone.
        For i = 1 To oForm.NumberOfRatingLevels

            If oForm.FormRatings.Rows(i - 1).Item("RatingNumeric") = dtCurGoal.Rows(iRecno).Item("RatingVal") Then
                isSelected = True
                Exit For
            End If
        Next

        ' Example: if RatingVal equals the RatingNumeric of Rows(2), the loop stops at i = 3 and
        ' the slider moves to position 3. An unmatched value gives 0, the N/A position.
        ColorSlider1.Value = IIf(isSelected, i, 0)

        lblRateValue.Text = dtCurGoal.Rows(iRecno).Item("RatingVal")

        ' A rating value of 0 means unrated, so there is no text to look up and the result label
        ' is blanked.
        If dtCurGoal.Rows(iRecno).Item("RatingVal") <> 0 Then
            oForm.GetRatingText("VAL", dtCurGoal.Rows(iRecno).Item("RatingVal"), lblRateResult.Text)
        Else
            lblRateResult.Text = ""
        End If

        ' Colour bands: 0 is white, below LimitLow is red, below LimitHigh is yellow, and anything
        ' else is green. For example, with LimitLow 2 and LimitHigh 4, a value of 3 shows yellow.
        If Val(lblRateValue.Text) = 0 Then
            lblRateResult.BackColor = Color.White
        ElseIf Val(lblRateValue.Text) < oForm.LimitLow Then
            lblRateResult.BackColor = Color.Red
        ElseIf Val(lblRateValue.Text) < oForm.LimitHigh Then
            lblRateResult.BackColor = Color.Yellow
        Else
            lblRateResult.BackColor = Color.Green
        End If

        Refresh()
        ' Filling the controls above raised their change handlers and set the flag. Clearing it
        ' last makes a freshly loaded goal count as unchanged.
        isChangingData = False

    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim isExist As Boolean = False
        Dim nMsg As String = ""

        ' Checks whether this goal has already been written into the review document, which
        ' decides whether the document entry must be removed first.
        isExist = oDoc.isCurrentGoalExist("CURGOAL_" & GoalID)


        If isExist Then
            nMsg = "This goal has already been rated and copied to the review form. " & vbCrLf & _
            "If you delete the goal, all information related to the goal will be removed from the review and the database." & vbCrLf & vbCrLf & _
            "Do you want to delete this goal ?"
            If MsgBox(nMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, MsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            ' If removing the document entry fails, the handler stops before raising the event, so
            ' the owner never deletes a goal that is still in the document.
            If Not oDoc.DeleteCurrentGoalResult(GoalID) Then
                MsgBox("Fail deleting Current Goal from document review ..!" & vbCrLf & oDoc.ErrMsg, MsgBoxStyle.Critical, MsgBoxTitle)
                Exit Sub
            End If
        Else
            nMsg = "Are you sure you want to delete this goal for this employee ?"
            If MsgBox(nMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, MsgBoxTitle) = MsgBoxResult.No Then Exit Sub
        End If

        RaiseEvent DeleteCurrentGoal(GoalID)

        ' Closes the dialog after both a document-backed delete and a plain delete.
        btnClose_Click(sender, e)

    End Sub

    ''' <summary>
    ''' OK button. It writes the controls back into the current row, saves the goal record, copies
    ''' the row into the review document and then closes.
    ''' </summary>
    Private Sub btnCopyToForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyToForm.Click


        Dim nMsg As String = ""
        Dim tblData As DataTable
        Dim dRow As DataRow

        ' Asks for confirmation when the slider sits at N/A. The first message covers clearing an
        ' earlier rating, and the second covers a goal that was never rated.
        If Me.ColorSlider1.Value = 0 Then
            If ColorSlider1.Value = 0 And Me.lblRateValue.Tag <> 0 Then
                nMsg = "You changes value become UNRATED. Before you rate & " & lblRateValue.Tag & "." & vbCrLf & _
                "Would you accept this changes ...?"
            ElseIf ColorSlider1.Value = 0 And Me.lblRateValue.Tag = 0 Then
                nMsg = "You did not rate this goal. Would you like to copy unrated goal to the review form ?"
            End If
            If MsgBox(nMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2, MsgBoxTitle) = MsgBoxResult.No Then Exit Sub
        End If

        ' we will rate the goal now
        tblData = New DataTable

        ' The in-memory row is updated before the lookup below, so it keeps these edits even if
        ' the lookup stops the save.
        dRow = dtCurGoal.Rows(iRecno)
        With dRow
            .Item("Title") = txtTitle.Text
            .Item("Weight") = lblWeight.Text
            .Item("RatingVal") = lblRateValue.Text
            .Item("Result") = txtResult.Text
            .Item("Rating") = lblRateValue.Text & " - " & lblRateResult.Text
            .Item("Description") = txtDescription.Text
            .Item("Measurement") = txtMeasurement.Text
            .Item("DueDate") = Me.dtpickDue.Value
            .Item("Category") = cboCategory.SelectedValue

            .Item("Target") = Convert.ToDouble(NumTarget.Text)
            .Item("Achieve") = Convert.ToDouble(NumAchieve.Text)
            .Item("Pct") = Convert.ToDouble(NumPct.Text)

            ' Reloads the stored goal by the row's ID. Its GoalStatus is needed below because the
            ' dialog has no control for status.
            If Not oGoal.GetEmpGoal(.Item("ID"), tblData) Then
                MsgBox("Fail verify this employee goal transaction." & vbCrLf & Me.oGoal.ErrMessage, pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If
            If tblData.Rows.Count < 1 Then
                MsgBox("No data transaction found.", pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If

        End With
        dRow = Nothing

        ' Builds the record from the controls, using trimmed text. The weight comes from the
        ' read-only label, and GoalStatus is carried over unchanged from the stored row.
        recGoal = New EmpGoal.recGoal
        recGoal.employeeTreeID = EmployeeTreeID
        recGoal.GoalCategory = cboCategory.SelectedValue
        recGoal.GoalDescription = txtDescription.Text.Trim
        recGoal.GoalID = GoalID
        recGoal.GoalMeasurement = txtMeasurement.Text.Trim
        recGoal.GoalTitle = txtTitle.Text.Trim
        recGoal.GoalWeight = lblWeight.Text
        recGoal.ReviewByDate = dtpickDue.Value
        recGoal.GoalStatus = tblData.Rows(0).Item("GoalStatus")
        recGoal.GoalTarget = Convert.ToDouble(NumTarget.Text)
        recGoal.GoalAchieve = Convert.ToDouble(NumAchieve.Text)
        recGoal.GoalPct = Convert.ToDouble(NumPct.Text)

        ' The save goes through oEmpGoal, while the lookup above used oGoal, which this form built
        ' on load.
        If Not oEmpGoal.SaveEmpGoal(recGoal) Then
            MsgBox("Fail to save current employee goal" & vbCrLf & _
                     oEmpGoal.ErrMessage, pMsgInfo, MsgBoxTitle)
            Exit Sub
        End If

        ' Runs only after a successful save. The dialog then closes whether or not the document
        ' copy succeeds, since that Sub returns nothing.
        CopyingGoal_toDocReview()

        btnClose_Click(sender, e)


    End Sub

    ''' <summary>
    ''' Writes row iRecno of dtCurGoal into the review document, so callers must update that row
    ''' first. If the document lacks section 24, the user is offered the chance to add it.
    ''' </summary>
    Private Sub CopyingGoal_toDocReview()

        Dim SectionID As Integer = 0
        Dim nMsg As String = ""

        ' A false result with an empty ErrMsg means the section is simply missing. A non-empty
        ' ErrMsg means the check itself failed, so the routine stops.
        If Not oDoc.SectionIsExist("SECTION_24") Then

            If Not oDoc.ErrMsg.Trim = "" Then
                MsgBox("Fail to verify document review ..!" & vbCrLf & oDoc.ErrMsg)
                Exit Sub
            End If

            nMsg = "Section 'Current Goals' is not exist in this document review. " & vbCrLf & "Would you like to add the section ? "
            If MsgBox(nMsg, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            ' nMsg is reused here to receive the section description, which is then passed to
            ' AppendSection.
            If Not oConfig.GetSectionDescription(24, nMsg) Then
                MsgBox(oConfig.ErrMessage, pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If

            If Not oDoc.AppendSection(24, nMsg) Then
                MsgBox("Fail insertion section 'Current Goal' into document review ..!" & vbCrLf & oDoc.ErrMsg.Trim, pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If

        End If

        ' Lets the form repaint and pending messages run, so the dialog is current while the
        ' document is being updated.
        Refresh()
        My.Application.DoEvents()

        If Not oDoc.DisplayCurrentGoalResult(dtCurGoal, iRecno) Then
            MsgBox(oDoc.ErrMsg, MsgBoxStyle.Critical, MsgBoxTitle)
            Exit Sub
        End If


    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the replication dialog preset with this goal. On OK, it saves a new goal for the
    ''' chosen employee and due date, after a warning about where that goal will appear.
    ''' </summary>
    Private Sub btnReplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplicate.Click


        Dim FrmRep As FrmGoalReplicating
        Dim rec As EmpGoal.recGoal
        Dim nMsg As String

        FrmRep = New FrmGoalReplicating

        Try


            With FrmRep

                .lblEmployee.Text = lblEmployee.Text
                .lblTitle.Text = txtTitle.Text
                .txtTitle.Text = txtTitle.Text
                .lblDueDate.Text = Format(dtpickDue.Value, gstrFormatDate)
                .dtDueDate.Value = dtpickDue.Value
                .employeeTreeID = EmployeeTreeID

            End With

            FrmRep.ShowDialog(Me)

            If FrmRep.isOK Then

                rec = New EmpGoal.recGoal
                ' Only the descriptive fields are carried over. Target, achievement, percentage
                ' and status are not set on the new record.
                rec.employeeTreeID = FrmRep.cboEmployee.SelectedValue
                rec.GoalCategory = cboCategory.SelectedValue
                rec.GoalDescription = txtDescription.Text
                rec.GoalID = -1
                rec.GoalMeasurement = txtMeasurement.Text
                rec.GoalTitle = FrmRep.txtTitle.Text
                rec.GoalWeight = lblWeight.Text
                rec.ReviewByDate = FrmRep.dtDueDate.Value

                nMsg = ""
                ' The message depends on the chosen due date compared with the review period, and
                ' on whether the employee is unchanged. For example, a due date one day after
                ' dtEnd for the same employee gives the Future Goals message. Any other employee
                ' always gets the last message.
                If Me.dtStart <= FrmRep.dtDueDate.Value And _
                         Me.dtEnd >= FrmRep.dtDueDate.Value And _
                         FrmRep.cboEmployee.SelectedValue = Me.EmployeeTreeID Then
                    nMsg = "This goal will appear under the Current Goals tab because it has due date within this review's period of " & _
                                Format(dtStart, gstrFormatDate) & " to " & Format(dtEnd, gstrFormatDate) & "."
                ElseIf dtEnd < FrmRep.dtDueDate.Value And FrmRep.cboEmployee.SelectedValue = Me.EmployeeTreeID Then
                    nMsg = "This goal will appear under the Future Goals tab because it has due date greater than this review's period of " & _
                            Format(dtEnd, gstrFormatDate) & "."
                ElseIf dtStart > FrmRep.dtDueDate.Value And FrmRep.cboEmployee.SelectedValue = Me.EmployeeTreeID Then
                    nMsg = "This goal's due date preceedes this review's period so it will not appear as either current or future goals." & vbCrLf & _
                            "The goal will not be available while this review is open but can be edited within Employee Goals when you close the current review."
                Else
                    nMsg = "This goal will not appear as either Current or Future goals because you set to different employee. "
                End If


                ' Cancel here leaves the database untouched.
                If MsgBox(nMsg, MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, MsgBoxTitle) = MsgBoxResult.Cancel Then
                    Exit Sub
                End If


                If Not oGoal.SaveEmpGoal(rec) Then
                    MsgBox("Fail replicating goal ...!" & vbCrLf & oGoal.ErrMessage, MsgBoxStyle.Critical, MsgBoxTitle)
                    Exit Sub
                Else
                    ' The owner only needs to refresh its lists when the copy belongs to the
                    ' employee being reviewed.
                    If FrmRep.cboEmployee.SelectedValue = Me.EmployeeTreeID Then
                        RaiseEvent ReplicateGoal(rec.ReviewByDate, GoalID)
                    End If
                End If

                ' refresh screen

                My.Application.RaiseEvent_AddNewGoal(CLng(FrmRep.cboEmployee.SelectedValue), rec.GoalID)

                MsgBox("This goal has been successfully replicated. You will now be returned to the original goal.", _
                    MsgBoxStyle.Information, MsgBoxTitle)

            End If


        Catch ex As Exception

            ' Any exception while filling, showing or saving is reported, and no change is made to
            ' this goal.
            MsgBox("Runtime error in Replicating goal." & vbCrLf & ex.Message, pMsgInfo, MsgBoxTitle)
            Exit Sub

        Finally
            FrmRep.Dispose()
        End Try

        FrmRep = Nothing

    End Sub

    ''' <summary>
    ''' Moves to the next row. If edits were made, it first offers to copy them into the row and the
    ''' document. Declining either prompt skips the save but still advances.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click


        Dim nMsg As String = ""
        Dim dRow As DataRow


        If Not isChangingData Then

            ' The last row is Count - 1, so stepping past it is refused with a message.
            If iRecno >= dtCurGoal.Rows.Count - 1 Then
                MsgBox("Last record of Current Goal ..!", MsgBoxStyle.Information, MsgBoxTitle)
                Exit Sub
            End If

            iRecno = iRecno + 1
            LoadGoal()

        Else

            nMsg = "Do you want to copy changes to form before continuing ?"
            If MsgBox(nMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, MsgBoxTitle) = MsgBoxResult.No Then
                If iRecno >= dtCurGoal.Rows.Count - 1 Then
                    MsgBox("Last record of Current Goal ..!", MsgBoxStyle.Information, MsgBoxTitle)
                    Exit Sub
                End If

                iRecno = iRecno + 1
                LoadGoal()
                Exit Sub
            End If

            ' Reads the earlier rating from ColorSlider1.Tag, whereas the OK button reads
            ' lblRateValue.Tag.
            If ColorSlider1.Value = 0 Then
                If ColorSlider1.Value = 0 And Convert.ToInt16(ColorSlider1.Tag) <> 0 Then
                    nMsg = "You changes value become UNRATED. Before you rate & " & ColorSlider1.Tag & "." & vbCrLf & _
                    "Would you accept this changes ...?"
                ElseIf ColorSlider1.Value = 0 And Convert.ToInt16(ColorSlider1.Tag) = 0 Then
                    nMsg = "You did not rate this goal. Would you like to copy unrated goal to the review form ?"
                End If
                If MsgBox(nMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, MsgBoxTitle) = MsgBoxResult.No Then
                    If iRecno >= dtCurGoal.Rows.Count - 1 Then
                        MsgBox("Last record of Current Goal ..!", MsgBoxStyle.Information, MsgBoxTitle)
                        Exit Sub
                    End If

                    iRecno = iRecno + 1
                    LoadGoal()
                    Exit Sub
                End If
            End If

            ' assign rate
            dRow = dtCurGoal.Rows(iRecno)
            With dRow
                .Item("Title") = txtTitle.Text
                .Item("Weight") = lblWeight.Text
                .Item("RatingVal") = lblRateValue.Text
                .Item("Result") = txtResult.Text
                .Item("Rating") = lblRateValue.Text & " - " & lblRateResult.Text
                .Item("Description") = txtDescription.Text
                .Item("Measurement") = txtMeasurement.Text
                .Item("DueDate") = dtpickDue.Value
                ' Stores the category code, as btnCopyToForm does.
                .Item("Category") = cboCategory.SelectedValue

                .Item("Target") = Convert.ToDouble(NumTarget.Text)
                .Item("Achieve") = Convert.ToDouble(NumAchieve.Text)
                .Item("Pct") = Convert.ToDouble(NumPct.Text)
            End With
            dRow = Nothing

            ' copy it to review form
            CopyingGoal_toDocReview()

            ' goto next goal
            If iRecno >= dtCurGoal.Rows.Count - 1 Then
                btnClose_Click(sender, e)
            Else
                iRecno = iRecno + 1
                LoadGoal()
            End If


        End If

    End Sub

    ''' <summary>
    ''' Maps the slider position to FormRatings row Value - 1 and shows that rating's number, text
    ''' and colour band. For example, position 3 uses Rows(2). The labels change only on mouse
    ''' release; keyboard moves only set the change flag.
    ''' </summary>
    Private Sub ColorSlider1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorSlider1.MouseUp


        ' Position 0 is N/A. It stores 0 and blanks the text, and the back colour keeps its
        ' previous value.
        If ColorSlider1.Value = 0 Then
            lblRateValue.Text = 0
            lblRateResult.Text = ""
        Else
            lblRateValue.Text = oForm.FormRatings.Rows(ColorSlider1.Value - 1).Item("RatingNumeric")
            lblRateResult.Text = oForm.FormRatings.Rows(ColorSlider1.Value - 1).Item("RatingText")
            If Convert.ToDouble(lblRateValue.Text) = 0 Then
                lblRateResult.BackColor = Color.White
            ElseIf Convert.ToDouble(lblRateValue.Text) < oForm.LimitLow Then
                lblRateResult.BackColor = Color.Red
            ElseIf Convert.ToDouble(lblRateValue.Text) < oForm.LimitHigh Then
                lblRateResult.BackColor = Color.Yellow
            Else
                lblRateResult.BackColor = Color.Green
            End If
        End If


    End Sub

    Private Sub cboCategory_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.TextChanged
        isChangingData = True
    End Sub

    Private Sub txtDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.TextChanged
        isChangingData = True
    End Sub

    Private Sub txtMeasurement_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMeasurement.TextChanged
        isChangingData = True
    End Sub
    Private Sub txtResult_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResult.TextChanged
        isChangingData = True
    End Sub

    Private Sub dtpickDue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpickDue.ValueChanged
        isChangingData = True
    End Sub

    Private Sub ColorSlider1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorSlider1.ValueChanged
        isChangingData = True
    End Sub

    Private Sub NumTarget_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumTarget.TextChanged
        isChangingData = True
        Call CalcPct()
    End Sub

    Private Sub NumAchieve_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumAchieve.TextChanged
        isChangingData = True
        Call CalcPct()
    End Sub
    ''' <summary>
    ''' Sets the percentage as achievement divided by target, times 100, rounded to 3 decimals to
    ''' match the boxes' DecimalPlace. For example, target 80 and achievement 60 give 75.000.
    ''' </summary>
    Private Sub CalcPct()

        Dim nTarget As Double = 0
        Dim nAchieve As Double = 0
        Dim nPct As Double = 0

        Try
            nTarget = Convert.ToDouble(NumTarget.Text)
            nAchieve = Convert.ToDouble(NumAchieve.Text)

            ' A zero or negative target gives 0 rather than dividing.
            If nTarget > 0 Then
                nPct = (nAchieve * 100) / nTarget
            Else
                nPct = 0
            End If

        Catch ex As Exception
            ' Text that will not parse, such as an empty box while typing, also gives 0, so the
            ' percentage box is always written.
            nPct = 0
        Finally
            nPct = Math.Round(nPct, 3)
            NumPct.Text = nPct
        End Try

    End Sub
End Class
