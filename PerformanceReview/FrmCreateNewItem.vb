''' <summary>
''' Lists employees from oEmp in cboEmployee and lets the user start a goal, log event or appraisal
''' for the selected one, or, as an admin, add an employee. The three document buttons only enable
''' their timer and close this dialog. The matching tick handler then reads employeeTreeID from
''' cboEmployee.SelectedValue and opens the entry screen with this form as owner. Each tick turns
''' its own timer off first, so one click opens one screen.
''' </summary>
Public Class FrmCreateNewItem

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnGoal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoal.Click
        TimerNewGoal.Enabled = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Binds a copy of the list, so SelectedValue yields employeeTreeID, which the tick handlers
    ''' pass through CInt.
    ''' </summary>
    Private Sub FrmCreateNewItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim oTable As New DataTable

        oEmp.GetEmployeeList(-1, oTable)

        With cboEmployee
            .DataSource = oTable.Copy
            .DisplayMember = "FullName"
            .ValueMember = "employeeTreeID"
        End With
    End Sub

    Private Sub btnEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvent.Click
        TimerNewEvent.Enabled = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Non-admins get a message and this dialog stays open; for admins, this dialog closes once
    ''' FrmEmployee returns, whatever was done there.
    ''' </summary>
    Private Sub btnEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployee.Click
        Try
            If oUser.isAdmin = False Then
                MsgBox("You do not have right.", pMsgInfo, MsgBoxTitle)
                Exit Sub
            End If

            With New FrmEmployee
                .GroupID = 1
                .ShowDialog(Me)
            End With

            Me.Close()

        Catch ex As Exception
            MsgBox("Runtime error in New Employee." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    Private Sub btnNewAppraisal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewAppraisal.Click
        Try
            ' With no employee selected, or with isInReviewScreen set, the click stops here and
            ' the dialog stays open.
            If cboEmployee.SelectedValue Is Nothing Then Exit Sub
            If isInReviewScreen = True Then
                MsgBox("Performance Appraiser form is already active ..!", MsgBoxStyle.Critical, MsgBoxTitle)
                Exit Sub
            End If

            ' The designer sets no Interval, so the default of 100 ms applies and ShowNewAppraisal
            ' runs about a tenth of a second later.
            TimerNewAppraisal.Enabled = True
            Me.Close()

        Catch ex As Exception
            MsgBox("Runtime error in New Appraisal." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Hands gHelpFile to the desktop, which opens it with its associated program.
        OpenWithDesktop(gHelpFile)
    End Sub

    Private Sub TimerNewAppraisal_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerNewAppraisal.Tick
        TimerNewAppraisal.Enabled = False
        Try
            ' There is no null check here because btnNewAppraisal_Click refused an empty selection
            ' before enabling the timer.
            ShowNewAppraisal(CInt(cboEmployee.SelectedValue), Me)

        Catch ex As Exception
            MsgBox("Runtime error in TimerNewAppraisal_Tick." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    Private Sub TimerNewEvent_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerNewEvent.Tick
        TimerNewEvent.Enabled = False
        Try
            ' Checked here because btnEvent_Click enables the timer without looking at the
            ' selection.
            If cboEmployee.SelectedValue Is Nothing Then Exit Sub

            With New FrmLogEntry
                .EmployeeTreeID = CInt(cboEmployee.SelectedValue)
                .ShowDialog(Me)
            End With

        Catch ex As Exception
            MsgBox("Runtime error in TimerNewEvent_tick." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    Private Sub TimerNewGoal_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerNewGoal.Tick
        Try
            ' Disabled before anything that can throw, so even a failing tick runs only once.
            TimerNewGoal.Enabled = False

            If cboEmployee.SelectedValue Is Nothing Then Exit Sub

            With New FrmGoalEntry
                .EmployeeTreeID = CInt(cboEmployee.SelectedValue)
                .ShowDialog(Me)
            End With

        Catch ex As Exception
            MsgBox("Runtime error in TimerNewGoal_Tick." & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub
End Class
