Imports CompPerformanceReview

''' <summary>
''' Holds the review-setup wizard state; the fields below are set by the caller before showing and
''' read back after the form closes.
''' </summary>
Public Class FrmReviewStep1

    Public isCancel As Boolean = False
    ''' <summary>
    ''' Must be set before the form loads: True gives the two-step layout with a Next button and
    ''' today's dates, False gives a compact single-step layout with the extra options hidden and
    ''' multi-reviewer off.
    ''' </summary>
    Public isDefault As Boolean = True
    ''' <summary>
    ''' Stays -1 until the caller sets it or btnChangeEmp_Click picks an employee; the reviewer
    ''' lookups in btnOK_Click and btnAssign_Click use it as an employee tree ID.
    ''' </summary>
    Public SelectedEmployee As Integer = -1
    ''' <summary>
    ''' Load replaces this with an empty copy of oDoc.TblReviewer's schema, so the grid columns
    ''' follow that table's column order.
    ''' </summary>
    Public dtReviewer As DataTable = New DataTable
    ''' <summary>
    ''' 1 while the options page is shown, 2 once the reviewer grid is filled, so the next OK closes
    ''' the form instead of rebuilding the list.
    ''' </summary>
    Dim iStep As Byte = 1
    Private Sub FrmReviewStep1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        dtReviewer = oDoc.TblReviewer.Clone
        dtReviewer.Rows.Clear()

        ' With tabs hidden, the pages can only be switched through ShowTab.
        TabControl1.HideTabsMode = Crownwood.DotNetMagic.Controls.HideTabsModes.HideAlways

        With ActivationInst.MyProdInfo
            ' For this edition code the self and multi-reviewer options are locked unchecked, so
            ' OK always closes at step 1.
            If .EditionCode = "C41C8" Then
                cbSelf.Enabled = False : cbMulti.Enabled = False
            End If
        End With

        If isDefault Then
            ' No radio button is checked yet, so this ValueChanged leaves dtStart alone; checking
            ' rb12Mth next fires SetStartDate, which derives the start from today.
            dtEnd.Value = Date.Today
            dtStart.Value = Date.Today
            rb12Mth.Checked = True

            dtStart.CustomFormat = gstrFormatDate
            dtEnd.CustomFormat = gstrFormatDate

            btnOK.Text = "&Next"
        Else
            btnOK.Text = "&OK"
            cbMulti.Checked = False
            gbOther.Visible = False
            TabControl1.Height = 147
            btnHelp.Top = 280
            btnCancel.Top = 280
            btnOK.Top = 280
            ' Height is taken from the moved buttons plus a 40-pixel margin for the border and
            ' title bar.
            Me.Height = btnOK.Top + btnOK.Height + 40
            btnHelp.Visible = False
        End If

        Call ShowTab(TabControl1, 0)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        isCancel = True
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If iStep = 1 Then
            If cbMulti.Checked Then
                Dim dr As DataRow, rET As Employee.RecEmpTree, rEA As Employee.RecEmpAdd

                'add self review
                iStep = 2
                If cbSelf.Checked Then
                    dr = dtReviewer.NewRow
                    If Not oEmp.GetEmployeeTreeData(SelectedEmployee, rET) Then
                        MsgBox(oEmp.ErrMessage, MsgBoxStyle.OkOnly + pMsgInfo, MsgBoxTitle)
                        ' Disabling OK after a failed lookup leaves Cancel as the only way out.
                        btnOK.Enabled = False : Exit Sub
                    End If

                    If Not oEmp.GetEmployeeAdditionalRec(SelectedEmployee, rEA) Then
                        MsgBox(oEmp.ErrMessage, MsgBoxStyle.OkOnly + pMsgInfo, MsgBoxTitle)
                        btnOK.Enabled = False : Exit Sub
                    End If

                    dr("employeeTreeID") = rET.EmployeeTreeId 'cari employee treeID
                    dr("FullName") = rET.LastName.Trim & ", " & rET.FirstName.Trim
                    dr("JobTitle") = rEA.JobTitle
                    dr("ReviewType") = "SELF"

                    dtReviewer.Rows.Add(dr)
                Else
                    ' Only rET.EmployeeTreeId is needed for the
                    ' reviewer query below.
                    If Not oEmp.GetEmployeeTreeData(SelectedEmployee, rET) Then
                        MsgBox(oEmp.ErrMessage, MsgBoxStyle.OkOnly + pMsgInfo, MsgBoxTitle)
                        btnOK.Enabled = False : Exit Sub
                    End If
                End If

                'find reviewder other
                Dim drREviewer As DataTable = New DataTable
                oEmp.GetReviewerTable(rET.EmployeeTreeId, drREviewer)

                For Each drs As DataRow In drREviewer.Rows
                    ' Only reviewers that are still active employees are copied, column by column
                    ' by name.
                    If oEmp.isActiveEmployee(drs("EmployeeTreeID")) Then
                        dr = dtReviewer.NewRow
                        dr("employeeTreeID") = drs("employeeTreeID")
                        dr("FullName") = drs("FullName")
                        dr("JobTitle") = drs("JobTitle")
                        dr("ReviewType") = drs("ReviewType")
                        dtReviewer.Rows.Add(dr)
                    End If
                Next

                With dgvReviewer
                    .DataSource = dtReviewer
                    .Columns(0).Visible = False
                    ' Worked example: a 442-pixel grid gives 154.7, stored as 155 for columns 1
                    ' and 2, leaving 442 - 155 - 155 - 3 = 129 for column 3.
                    .Columns(1).Width = 0.35 * .Width
                    .Columns(2).Width = 0.35 * .Width
                    .Columns(3).Width = .Width - .Columns(1).Width - .Columns(2).Width - 3

                    .Columns(1).HeaderText = "Reviewer Name"
                    .Columns(2).HeaderText = "Job Title"
                    .Columns(3).HeaderText = "Type of Review"
                End With

                Call ShowTab(TabControl1, 1)
                ' Exit Sub keeps the dialog open on the reviewer page instead of closing it.
                Exit Sub
            End If
        End If

        isCancel = False
        Me.Close()
    End Sub

    Private Sub SetStartDate()
        ' Only the custom option lets the user edit the start date; the fixed periods recompute it
        ' from the end date.
        dtStart.Enabled = False
        dtEnd_ValueChanged(Nothing, Nothing)
    End Sub

    Private Sub rb3Mth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb3Mth.CheckedChanged
        Call SetStartDate()
    End Sub

    Private Sub rb6Mth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb6Mth.CheckedChanged
        Call SetStartDate()
    End Sub

    Private Sub rb12Mth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb12Mth.CheckedChanged
        Call SetStartDate()
    End Sub

    Private Sub rbCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCustom.CheckedChanged
        ' Leaving the custom option checks another radio, whose handler disables dtStart again.
        dtStart.Enabled = True
    End Sub

    Private Sub dtEnd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEnd.ValueChanged
        If rb3Mth.Checked Then
            ' Example: an end date on the 15th gives a start on the 14th three months earlier;
            ' AddMonths clamps to month end, so the 31st going into a 30-day month becomes the
            ' 30th, then the 29th.
            dtStart.Value = dtEnd.Value.AddMonths(-3).AddDays(-1)
        ElseIf rb6Mth.Checked Then
            dtStart.Value = dtEnd.Value.AddMonths(-6).AddDays(-1)
        ElseIf rb12Mth.Checked Then
            dtStart.Value = dtEnd.Value.AddMonths(-12).AddDays(-1)
        End If
    End Sub

    Private Sub btnAssign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssign.Click
        With New FrmAssignReviewer
            ' Passes the same DataTable object that the grid is bound to.
            .dtReviewer = dtReviewer
            .employeeTreeID = SelectedEmployee
            .ReviewerID = oUser.empTreeID
            .ShowDialog(Me)
        End With
    End Sub

    Private Sub btnChangeEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeEmp.Click

        With New FrmSearchEmployee
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' Only an OK result changes the employee; TxtEmployee.Tag keeps the tree ID and
                ' the employee ID is appended only when its lookup succeeds.
                SelectedEmployee = .EmployeeTreeID
                Dim reT As New Employee.RecEmpTree
                TxtEmployee.Text = .FullName
                TxtEmployee.Tag = SelectedEmployee
                If oEmp.GetEmployeeTreeData(SelectedEmployee, reT) Then
                    TxtEmployee.Text &= " - " & reT.EmployeeID
                End If
            End If
        End With

    End Sub
End Class
