Imports System
Imports System.Data
Imports CompPerformanceReview

Public Class FrmCalAppraisal
    ''' <summary>
    ''' Single table behind the grid; its columns are created once in Load and its rows are rebuilt
    ''' by ShowList. Column positions matter: index 1 is NextReviewDate, 3 to 14 are JAN to DEC, 15
    ''' is CurYearComp.
    ''' </summary>
    Dim dtCal As New DataTable
    ''' <summary>
    ''' Set in Load and also painted onto the legend labels, so the grid colours and the legend
    ''' always match.
    ''' </summary>
    Dim ColorLastYr, ColorThisYr, ColorNextYr As Color
    Private Sub FrmCalAppraisal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub

    Private Sub FrmCalAppraisal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ColorLastYr = Color.Red
        ColorThisYr = Color.LightGreen
        ColorNextYr = Color.Gold
        lblColor1.BackColor = ColorLastYr
        lblColor2.BackColor = ColorThisYr
        lblColor3.BackColor = ColorNextYr

        ' The combo is locked at the current year (SetListYear selects index 1). Cell colouring
        ' compares review years against cboYear.Text, so this is the reference year.
        cboYear.Enabled = False
        Call SetListYear()
        With dtCal.Columns
            .Add(New System.Data.DataColumn("EmployeeTreeID", Type.GetType("System.Int32")))
            .Add(New System.Data.DataColumn("NextReviewDate", Type.GetType("System.DateTime")))
            .Add(New System.Data.DataColumn("FullName", Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("JAN", Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("FEB", Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("MAR", Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("APR", Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("MAY", Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("JUN", Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("JUL", Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("AUG", Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("SEP", Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("OCT", Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("NOV", Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("DEC", Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("CurYearComp", Type.GetType("System.Boolean")))
        End With
        ' Must run after the columns exist, because AddRecord writes to them by name and ShowList
        ' hides and sizes them by name and position.
        Call ShowList()

    End Sub
    Private Sub SetListYear()
        cboYear.Items.Add((Date.Today.Year - 1))
        cboYear.Items.Add(Date.Today.Year)
        cboYear.Items.Add((Date.Today.Year + 1))
        cboYear.SelectedIndex = 1
    End Sub

    Sub ShowList()
        Dim arr() As String
        Dim strEmp As String
        Dim i As Integer
        Dim dt As DataTable
        Dim ds As DataRow
        ' Clearing first lets ShowList be called again without duplicating employees.
        dtCal.Rows.Clear()

        If GlobalVariable.oUser.UserName <> "ADMINISTRATOR" Then
            ' The signed-in employee's own row always comes first, before any direct reports.
            Call AddRecord(GlobalVariable.oUser.empTreeID)
            If GlobalVariable.oUser.isManager Then
                strEmp = GetListEmployee(GlobalVariable.oUser.empTreeID)
                If strEmp.Trim <> "" Then
                    ' Expects IDs separated by comma and space, for example "12, 15, 40", which
                    ' gives three rows. A non-numeric piece makes Convert.ToInt32 throw.
                    arr = Split(strEmp, ", ")
                    For i = 0 To arr.Length - 1
                        Call AddRecord(Convert.ToInt32(arr(i)))
                    Next
                End If
            End If
        Else
            dt = Nothing
            GlobalVariable.oEmp.GetEmployeeList(-1, dt, 1)
            For Each ds In dt.Rows
                Call AddRecord(ds("EmployeeTreeID"))
            Next
        End If
        dgv.DataSource = dtCal
        dgv.Columns("EmployeeTreeID").Visible = False
        dgv.Columns("NextReviewDate").Visible = False
        dgv.Columns("FullName").Width = 200
        ' Positions 3 to 14 are the twelve month columns; 15 is CurYearComp, kept only as row
        ' data.
        For i = 3 To 14
            dgv.Columns(i).Width = 50
        Next
        dgv.Columns(15).Visible = False
    End Sub

    Private Sub AddRecord(ByVal empID As Integer)
        Dim anItem As New ListViewItem()
        Dim oEmp As New Employee.RecEmpTree
        Dim ds As DataRow
        Dim dt As DataTable
        Dim strNextReview As String
        Dim dtNextReview As DateTime
        Dim Status As String
        Dim strSQL As String

        ' A row is added only when the employee's tree data loads; otherwise the ID is silently
        ' skipped.
        If GlobalVariable.oEmp.GetEmployeeTreeData(empID, oEmp) Then
            ds = dtCal.NewRow
            ds("EmployeeTreeID") = empID
            ds("FullName") = oEmp.LastName.Trim & ", " & oEmp.FirstName
            ' The row is added before the review date is known, so an employee with an unparsable
            ' date still appears, with blank months.
            dtCal.Rows.Add(ds)
            '- Returns a vaule mm/dd/yyyy , it means that only month and year need to check 
            strNextReview = GlobalVariable.oEmp.GetNextReviewDate(empID, GlobalVariable.gstrFormatDate)
            If DateTime.TryParseExact(strNextReview, GlobalVariable.gstrFormatDate, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, dtNextReview) Then ' use TryParseExact method to avoid error wrong date//
                Status = ""
                ds("NextReviewDate") = dtNextReview
                ' Completion is checked against today's calendar year, not the year in cboYear.
                ' Any matching row counts as completed.
                strSQL = "select * from ReviewInfo where employeeTreeID=" & empID & " and category=2 " & _
                " and year(CompletedDate) = " & Date.Today.Year
                dt = GlobalVariable.oDoc.DataBase.GetDataTable(strSQL)
                ' On a database error the employee is shown as DUE, so one failed query does not
                ' stop the rest of the list loading.
                If GlobalVariable.oDoc.DataBase.ErrMessage.Trim = "" Then
                    If dt.Rows.Count > 0 Then
                        ds("CurYearComp") = True
                        Status = "COMPLETED"
                    Else
                        ds("CurYearComp") = False
                        Status = "DUE"
                    End If
                Else
                    ds("CurYearComp") = False ' continue load employee list //
                    Status = "DUE"
                End If
                ' Only the month of the next review is used to choose the column. For example,
                ' 03/15/2026 puts the status in "MAR". The returned name must match one of the
                ' month column names, or the DataRow indexer throws.
                ds(GlobalFunctions.GetMonthName(dtNextReview.Month)) = Status
            Else
                ' A placeholder date keeps the row valid when the text cannot be parsed. No month
                ' gets a status.
                ds("NextReviewDate") = "1900-01-01"
            End If
        End If
    End Sub

    Private Sub dgv_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv.CellFormatting
        Dim nextR As Date
        ' Skips the hidden EmployeeTreeID and NextReviewDate columns.
        If e.ColumnIndex > 1 Then
            If Not CType(dgv.Rows(e.RowIndex).DataBoundItem, DataRowView).Row.IsNull(e.ColumnIndex) Then
                If dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "DUE" Then
                    nextR = CType(dgv.Rows(e.RowIndex).DataBoundItem, DataRowView).Row(1)
                    ' With 2025 selected, a DUE review dated 2024 is red, 2025 is light green and
                    ' 2026 is gold.
                    If nextR.Year = Convert.ToInt16(cboYear.Text) Then
                        e.CellStyle.BackColor = ColorThisYr
                    ElseIf nextR.Year < Convert.ToInt16(cboYear.Text) Then
                        e.CellStyle.BackColor = ColorLastYr
                    Else
                        e.CellStyle.BackColor = ColorNextYr
                    End If

                ElseIf dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "COMPLETED" Then
                    ' COMPLETED is always shown in this-year green. The column is widened to 80 so
                    ' the longer word fits.
                    e.CellStyle.BackColor = ColorThisYr
                    dgv.Columns(e.ColumnIndex).Width = 80
                End If
            End If

        End If

    End Sub

End Class
