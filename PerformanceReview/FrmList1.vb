Imports System.Windows.Forms

Public Class FrmList1
    Private ColorOverDue As Color
    Private ColorNormal As Color
    ''' <summary>
    ''' Stays True only until the first Load, so a form that loads more than once attaches ShowList
    ''' to ChangeFormatDate a single time.
    ''' </summary>
    Private isFirstTime As Boolean = True

    Private Sub FrmList1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If isFirstTime Then
            ' Rebuilds the list whenever the date format changes, so the date columns follow
            ' GlobalVariable.gstrFormatDate.
            AddHandler My.Application.ChangeFormatDate, AddressOf ShowList
        End If
        isFirstTime = False
        ColorOverDue = Color.Red
        ColorNormal = Color.LightGreen

        ShowList()
    End Sub

    Private Sub FrmList1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler My.Application.ChangeFormatDate, AddressOf ShowList
    End Sub
    ''' <summary>
    ''' Clears and refills the list. A non-administrator gets their own row, then, if a manager, one
    ''' row per subordinate ID. ADMINISTRATOR gets a row for every EmployeeTreeID from
    ''' GetEmployeeList.
    ''' </summary>
    Public Sub ShowList()
        Me.Cursor = Cursors.WaitCursor
        lv.Items.Clear()
        lv.SmallImageList = FrmImage.ImageListLight
        If GlobalVariable.oUser.UserName <> "ADMINISTRATOR" Then
            DisplayListItem(GlobalVariable.oUser.empTreeID)
            If GlobalVariable.oUser.isManager Then
                Dim strListEmployee As String = GetListEmployee(GlobalVariable.oUser.empTreeID)
                If strListEmployee.Trim() <> "" Then
                    ' Splits on comma plus space. Each piece must be an integer ID, or
                    ' Convert.ToInt32 throws.
                    Dim arrEmp() As String = Split(strListEmployee, ", ")
                    For i As Integer = 0 To arrEmp.Length - 1
                        DisplayListItem(Convert.ToInt32(arrEmp(i)))
                    Next
                End If
            End If
        Else
            Dim dt As New DataTable
            GlobalVariable.oEmp.GetEmployeeList(-1, dt, 1)
            For Each r As DataRow In dt.Rows
                DisplayListItem(r("EmployeeTreeID"))
            Next
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub DisplayListItem(ByVal empID As Integer)
        Dim item As New ListViewItem
        Dim rec As New CompPerformanceReview.Employee.RecEmpTree
        ' An employee whose tree data cannot be read gets no row.
        If GlobalVariable.oEmp.GetEmployeeTreeData(empID, rec) Then
            Dim nextReview As String
            Dim dateReview As Date = Date.Today
            Dim nDateOver As Integer = 0
            item = New ListViewItem
            ' The tree ID stored in Name is what lv_DoubleClick reads back to open the editor.
            item.Name = rec.EmployeeTreeId
            item.Tag = rec.PNodeID ' his group, which the editor saves back
            item.Text = rec.LastName.Trim & ", " & rec.FirstName
            nextReview = GlobalVariable.oEmp.GetNextReviewDate(empID, GlobalVariable.gstrFormatDate)
            item.SubItems.Add(nextReview)
            ' Example: a next review three days ago gives DateDiff -3, so the row shows YES in
            ' red. A review due today gives 0 and shows NO. Text that TryParseExact cannot read
            ' counts as overdue.
            If DateTime.TryParseExact(nextReview, GlobalVariable.gstrFormatDate, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, dateReview) Then
                nDateOver = DateDiff(DateInterval.Day, DateTime.Today, dateReview)
            Else
                nDateOver = -1
            End If
            item.SubItems.Add(Format(Date.Today, GlobalVariable.gstrFormatDate))
            item.SubItems.Add(IIf(nDateOver < 0, "YES", "NO"))
            ' nextReview is reused here to hold the last review date.
            nextReview = GlobalVariable.oEmp.GetLastReviewDate(empID, GlobalVariable.gstrFormatDate)
            item.SubItems.Add(nextReview)
            If nDateOver < 0 Then
                item.BackColor = ColorOverDue
                ' Image 0 of FrmImage.ImageListLight marks overdue rows and image 1 marks normal
                ' ones.
                item.ImageIndex = 0
            Else
                item.BackColor = ColorNormal
                item.ImageIndex = 1
            End If
            lv.Items.Add(item)
        End If
    End Sub
    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        If lv.SelectedItems.Count < 1 Then
            Exit Sub
        End If
        Dim frm As New FrmEmployee
        ' Only administrators and managers open the editor, but the list is rebuilt afterwards
        ' either way.
        If GlobalVariable.oUser.isAdmin Or GlobalVariable.oUser.isManager Then
            frm.EmployeeTreeID = CInt(lv.SelectedItems(0).Name)
            frm.Method = "EDIT"
            frm.GroupID = lv.SelectedItems(0).Tag
            frm.ShowDialog(Me)
        End If
        frm.Dispose()
        frm = Nothing
        ShowList()
    End Sub
End Class
