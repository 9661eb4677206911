Imports System.Windows.Forms
Imports CompPerformanceReview
''' <summary>
''' Binds the status and category lists, then either resets the fields for a new goal or loads the
''' goal named by GoalID, depending on sMode. Callers must set sMode, EmployeeTreeID and GoalID
''' before the form loads, because the Load handler reads them. Typing a target or an achievement
''' recalculates the read-only percentage through CalcPct. Saving checks the input, fills recGoal
''' and hands it to SaveEmpGoal, then raises the application-wide events and SaveGoal, naming the
''' goal as new or changed. Replicate saves a copy of the goal as a new record for an employee
''' picked in FrmGoalReplicating.
''' </summary>
Public Class FrmGoalEntry
    ''' <summary>
    ''' Only "NEW" and "EDIT" are acted on. Any other value skips both Load branches, so the fields
    ''' keep their designer defaults.
    ''' </summary>
    Public sMode As String = "NEW" 'EDIT-NEW
    Public EmployeeTreeID As Integer
    ''' <summary>
    ''' A value of -1 marks an unsaved goal. Save compares it with the ID that comes back in
    ''' recGoal, and Replicate refuses any value below 1.
    ''' </summary>
    Public GoalID As Integer = 0
    ''' <summary>
    ''' Set to True after a successful save or replicate; nothing here sets it back to False.
    ''' </summary>
    Public isSaved As Boolean = False
    ''' <summary>
    ''' Filled by GetEmployeeTreeData and then read to build the employee label.
    ''' </summary>
    Private rec As Employee.RecEmpTree
    Private recGoal As EmpGoal.recGoal

    ''' <summary>
    ''' The mode passed here is "NEW" or "MOD", not the "EDIT" used in sMode.
    ''' </summary>
    Public Event SaveGoal(ByVal sMode As String, ByVal EmpTreeID As Integer, ByVal GoalID As Integer)

    ''' <summary>
    ''' The combos are bound before the mode is handled, because btnNew_Click and LoadGoal set
    ''' SelectedValue, which needs DataSource and ValueMember in place.
    ''' </summary>
    Private Sub FrmGoalEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With cboStatus
            .DataSource = GlobalVariable.oConfig.TblGoalStatus
            .ValueMember = "CODE"
            .DisplayMember = "DESC"
        End With
        With cboCategory
            .DataSource = GlobalVariable.oConfig.TblGoalCategory
            .ValueMember = "CODE"
            .DisplayMember = "DESC"
        End With

        If sMode = "NEW" Then

            btnNew_Click(sender, e)

        ElseIf sMode = "EDIT" Then

            btnEmp.Visible = False

            LoadGoal()

        End If
    End Sub

    ''' <summary>
    ''' The reset in btnNew_Click sets GoalID to -1, so the ID is kept in goalIDX and restored
    ''' before the goal is fetched.
    ''' </summary>
    Private Sub LoadGoal()
        Dim mydata As DataTable
        Dim goalIDX As Long = GoalID

        btnNew_Click(Nothing, Nothing)

        GoalID = goalIDX
        mydata = Nothing
        ' If the fetch fails, Save is disabled, which leaves Cancel as the only way out.
        If Not GlobalVariable.oEmpGoal.GetEmpGoal(GoalID, mydata) Then
            MsgBox("Fail get data goal ..!" & vbCrLf & GlobalVariable.oEmpGoal.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)

            btnSave.Enabled = False

        Else
            ' Reads only the first row, and each column goes through late-bound implicit
            ' conversion to the control's type.
            With mydata.Rows(0)
                txtTitle.Text = .Item("GoalTitle")
                dtpickDue.Value = .Item("ReviewByDate")
                ' GoalCategory is a text column; Mono matches SelectedValue by Equals, so it is given the CODE's Integer.
                cboCategory.SelectedValue = CInt(Val(.Item("GoalCategory").ToString))
                txtDescription.Text = .Item("GoalDescription")
                txtMeasurement.Text = .Item("GoalMeasurement")
                EmployeeTreeID = .Item("EmployeeTreeID")
                ' A blank weight becomes 0; for example, a GoalWeight of "" sets the spinner to 0.
                numGoalWeight.Value = IIf(.Item("GoalWeight").ToString.Trim = "", 0, .Item("GoalWeight"))

                ' The owner is taken from the goal row, replacing whatever EmployeeTreeID the
                ' caller supplied.
                GlobalVariable.oEmp.GetEmployeeTreeData(EmployeeTreeID, rec)
                lblEmployee.Text = rec.LastName.Trim & ", " & rec.FirstName.Trim & " - " & rec.EmployeeID

                cboStatus.SelectedValue = .Item("GoalStatus")
                ' Setting target and achievement fires CalcPct, which overwrites NumPct. The
                ' stored GoalPct is therefore assigned last so that it is the value shown.
                NumTarget.Text = .Item("GoalTarget")
                NumAchieve.Text = .Item("GoalAchieve")
                NumPct.Text = .Item("GoalPct")
            End With
        End If
    End Sub

    ''' <summary>
    ''' Resets the form to an unsaved goal. The button is hidden, so this is reached only through
    ''' direct calls from Load and LoadGoal.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        btnSave.Enabled = True
        GoalID = -1

        txtDescription.Text = ""
        txtMeasurement.Text = ""
        txtTitle.Text = ""
        dtpickDue.Value = Date.Today
        btnReplicate.Enabled = False
        btnDelete.Enabled = False
        ' Each assignment raises TextChanged. With the target at 0, CalcPct yields 0.
        NumTarget.Text = 0
        NumAchieve.Text = 0
        NumPct.Text = 0
        GlobalVariable.oEmp.GetEmployeeTreeData(EmployeeTreeID, rec)


        Dim mydata As New DataTable
        ' The employee label is written here only in NEW mode; in EDIT mode LoadGoal writes it
        ' after reading the goal.
        If sMode = "NEW" Then

            GlobalVariable.oEmp.GetEmployeeAdditionalData(EmployeeTreeID, mydata)
            lblEmployee.Text = rec.LastName.Trim & ", " & rec.FirstName.Trim & " - " & rec.EmployeeID

        End If

        ' Status defaults to code 1 and category to code 0. An empty table clears the selection,
        ' so Save's Nothing check will block saving.
        If GlobalVariable.oConfig.TblGoalStatus.Rows.Count > 0 Then
            cboStatus.SelectedValue = 1
        Else
            cboStatus.SelectedIndex = -1
        End If

        If GlobalVariable.oConfig.TblGoalCategory.Rows.Count > 0 Then
            cboCategory.SelectedValue = 0
        Else
            cboCategory.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Confirmation defaults to No. On failure the dialog stays open; on success it closes without
    ''' raising SaveGoal.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MsgBox("Are you sure you want to delete this employee goal ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, GlobalVariable.MsgBoxTitle) = MsgBoxResult.Yes Then
            If Not GlobalVariable.oEmpGoal.DeleteEmpGoal(GoalID) Then
                MsgBox("Fail deleting goal ..!" & vbCrLf & GlobalVariable.oEmpGoal.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If

            btnClose_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The checks run in order and the first failure shows its message and leaves the dialog open.
    ''' The empty checks come before IsNumeric so the user gets the more specific message.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        If cboCategory.SelectedValue Is Nothing Then
            MsgBox("Please choose one of available categories from the list.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        If cboStatus.SelectedValue Is Nothing Then
            MsgBox("Please choose one of available status from the list.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        If NumTarget.Text.Trim = "" Then
            MsgBox("Target value must be filled !", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        If NumAchieve.Text.Trim = "" Then
            MsgBox("Achievement value must be filled !", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        If Not IsNumeric(NumTarget.Text) Then
            MsgBox("Please input correct Target value !", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub

        End If

        If Not IsNumeric(NumAchieve.Text) Then
            MsgBox("Please input correct Achievement value !", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub

        End If

        ' Resets every field left over from an earlier save or replicate.
        recGoal = Nothing
        recGoal.employeeTreeID = EmployeeTreeID
        recGoal.GoalCategory = cboCategory.SelectedValue
        recGoal.GoalDescription = txtDescription.Text.Trim
        ' Is -1 for a new goal. The comparison below relies on SaveEmpGoal putting the stored ID
        ' back in recGoal.GoalID.
        recGoal.GoalID = GoalID
        recGoal.GoalMeasurement = txtMeasurement.Text.Trim
        recGoal.GoalTitle = txtTitle.Text.Trim
        recGoal.GoalWeight = numGoalWeight.Value
        recGoal.ReviewByDate = dtpickDue.Value
        recGoal.GoalStatus = cboStatus.SelectedValue
        recGoal.GoalTarget = Convert.ToDouble(NumTarget.Text)
        recGoal.GoalAchieve = Convert.ToDouble(NumAchieve.Text)
        ' Saves whatever percentage CalcPct or LoadGoal last displayed.
        recGoal.GoalPct = Convert.ToDouble(NumPct.Text)
        If Not GlobalVariable.oEmpGoal.SaveEmpGoal(recGoal) Then
            MsgBox("Fail saving goal ..!" & vbCrLf & GlobalVariable.oEmpGoal.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Exit Sub
        Else
            isSaved = True
            My.Application.DoEvents()

            Dim x As Integer = 0

            For x = 1 To 100
            Next

            ' Example: a new goal has GoalID -1 and comes back as 57, so the IDs differ and
            ' AddNewGoal and "NEW" are raised. Editing goal 57 returns 57, so ChangeGoal and "MOD"
            ' are raised.
            If GoalID <> recGoal.GoalID Then
                My.Application.RaiseEvent_AddNewGoal(EmployeeTreeID, recGoal.GoalID)
                RaiseEvent SaveGoal("NEW", EmployeeTreeID, recGoal.GoalID)
            Else
                My.Application.RaiseEvent_ChangeGoal(EmployeeTreeID, GoalID)
                RaiseEvent SaveGoal("MOD", EmployeeTreeID, GoalID)
            End If

            GoalID = recGoal.GoalID
            btnReplicate.Enabled = True
            btnDelete.Enabled = True
        End If

        ' Reached only after a successful save, because every failure exits earlier.
        btnClose_Click(sender, e)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The copy gets GoalID -1 so it is saved as a new record. Status, target, achievement and
    ''' percentage are never assigned, so they keep the defaults set by recGoal = Nothing. The title
    ''' and due date come from the replicate dialog, where the user may edit them. This dialog stays
    ''' open afterwards.
    ''' </summary>
    Private Sub btnReplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplicate.Click

        If GoalID < 1 Then
            MsgBox("Can not replicate for Goal that have not been saved ....!", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        Using frm As New FrmGoalReplicating
        With frm
            .employeeTreeID = EmployeeTreeID
            .lblEmployee.Text = lblEmployee.Text
            .lblTitle.Text = txtTitle.Text
            .lblDueDate.Text = Format(dtpickDue.Value, GlobalVariable.gstrFormatDate)

            .txtTitle.Text = txtTitle.Text
            .dtDueDate.Value = dtpickDue.Value


            .ShowDialog(Me)

            If .isOK Then

                recGoal = Nothing
                recGoal.employeeTreeID = frm.cboEmployee.SelectedValue
                recGoal.GoalCategory = cboCategory.SelectedValue
                recGoal.GoalDescription = txtDescription.Text
                recGoal.GoalID = -1
                recGoal.GoalMeasurement = txtMeasurement.Text
                recGoal.GoalTitle = frm.txtTitle.Text
                recGoal.GoalWeight = numGoalWeight.Value
                recGoal.ReviewByDate = frm.dtDueDate.Value

                If Not GlobalVariable.oEmpGoal.SaveEmpGoal(recGoal) Then
                    MsgBox("Fail replicating goal ...!" & vbCrLf & GlobalVariable.oEmpGoal.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                    Exit Sub
                Else
                    My.Application.RaiseEvent_AddNewGoal(frm.cboEmployee.SelectedValue, recGoal.GoalID)
                    RaiseEvent SaveGoal("NEW", frm.cboEmployee.SelectedValue, recGoal.GoalID)
                    isSaved = True
                End If


            End If

        End With
        End Using

    End Sub

    ''' <summary>
    ''' Opens category maintenance in "GOAL" mode, then rebinds the combo so categories added or
    ''' changed there appear.
    ''' </summary>
    Private Sub btnCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCat.Click
        Dim frm As New FrmMstLogAndGoalCategory
        frm.sType = "GOAL"
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing

        cboCategory.DataSource = GlobalVariable.oConfig.TblGoalCategory


    End Sub

    ''' <summary>
    ''' Recalculates on every keystroke, as does the target handler below.
    ''' </summary>
    Private Sub NumAchieve_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumAchieve.TextChanged
        CalcPct()
    End Sub

    Private Sub NumTarget_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumTarget.TextChanged
        CalcPct()

    End Sub

    ''' <summary>
    ''' Example: a target of 80 and an achievement of 60 give 60*100/80 = 75. A target of 3 and an
    ''' achievement of 1 give 33.333 after rounding to three places. Achievement above target gives
    ''' more than 100.
    ''' </summary>
    Private Sub CalcPct()
        Dim tgt As Double = 0
        Dim ach As Double = 0
        Dim pct As Double = 0
        Try
            tgt = Convert.ToDouble(NumTarget.Text)
            ach = Convert.ToDouble(NumAchieve.Text)
            If tgt > 0 Then
                pct = ach * 100 / tgt
            Else
                pct = 0
            End If



        Catch ex As Exception
            pct = 0
        Finally
            ' Finally always runs, so NumPct is written even after an error. Math.Round here
            ' rounds midpoints to even.
            pct = Math.Round(pct, 3)
            NumPct.Text = pct
        End Try
    End Sub

    ''' <summary>
    ''' Only OK changes EmployeeTreeID; the new owner applies to the next save. The label is built
    ''' from the search form's name and the employee record's ID.
    ''' </summary>
    Private Sub btnEmp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmp.Click
        Using frm As New FrmSearchEmployee
        frm.isDisplayAll = True

        If frm.ShowDialog = DialogResult.OK Then
            EmployeeTreeID = frm.EmployeeTreeID

            Dim recEmp As Employee.RecEmpTree = Nothing
            GlobalVariable.oEmp.GetEmployeeTreeData(EmployeeTreeID, recEmp)
            lblEmployee.Text = frm.FullName & " - " & recEmp.EmployeeID
            recEmp = Nothing


        End If
        End Using
    End Sub

 
End Class
