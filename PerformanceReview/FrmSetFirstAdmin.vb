Imports System.IO
Imports System.Windows.Forms
Imports OleDb
Imports CompPerformanceReview
''' <summary>
''' Designer-generated partial of the same class supplies the controls. The dialog ends with
''' DialogResult.OK only when btnOK_Click completes every save; Cancel or Escape ends it with
''' DialogResult.Cancel.
''' </summary>
Public Class FrmSetFirstAdmin

    ''' <summary>
    ''' Opens a file picker for the logo. With CheckFileExists set, only an existing file can be
    ''' chosen. Cancelling the picker leaves any path already in txtLogoPath as it is.
    ''' </summary>
    Private Sub btnSearchLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchLogo.Click
        Using dlgOpen As New OpenFileDialog
        With dlgOpen
            .Title = "Logo Path"
            .CheckFileExists = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtLogoPath.Text = .FileName.Trim
            End If
        End With
        End Using
    End Sub

    ''' <summary>
    ''' Runs every validation before any write. It then saves in this order: business name, logo
    ''' path, employee, logon, manager setting, admin ID row, reviewer row. A failure exits without
    ''' undoing earlier writes, except that a failed logon save deletes the new employee.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtBusiness.Text.Trim = "" Then
            MsgBox("Business Name must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        If txtUserID.Text.Trim = "" Then
            MsgBox("User ID must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        ' Comparison is after trimming and upper-casing, so "admin" or " Admin " is refused, while
        ' the default "ADMINISTRATOR" passes.
        If txtUserID.Text.Trim.ToUpper = "ADMIN" Then
            MsgBox("Please change user id.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        If txtPassword.Text.Trim = "" Then
            MsgBox("Password must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        ' The logo is optional. An empty path skips both checks, and the empty string is still
        ' written to the logo setting further down.
        If txtLogoPath.Text.Trim <> "" Then
            If Not File.Exists(txtLogoPath.Text.Trim) Then
                MsgBox("Logo path is not exist.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If

            ' Exits with no message of its own when ValidateLogo returns False.
            If Not GlobalFunctions.ValidateLogo(txtLogoPath.Text.Trim) Then Exit Sub
        End If

        'save bussiness
        GlobalVariable.oConfig.SaveINIConfig("CONFIGURATION", 1, txtBusiness.Text.Trim)
        ' SaveINIConfig is not tested for a return value; failure is read from ErrMessage right
        ' after the call.
        If GlobalVariable.oConfig.ErrMessage.Trim <> "" Then
            MsgBox("Fail to update Business Information." & vbCrLf & GlobalVariable.oConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        ' Single quotes are doubled so a name such as O'Brien stays inside the SQL literal. The
        ' same row, employeeTreeID 1, is the parent given to the new employee below.
        If Not GlobalVariable.oEmp.dbEmpTree.ExecuteNonQuery("update employeeTree set GroupName ='" & txtBusiness.Text.Trim.Replace("'", "''") & "' where employeeTreeID=1") Then
            MsgBox("Fail to update Business Information." & vbCrLf & GlobalVariable.oEmp.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        'save logo path
        GlobalVariable.oConfig.SaveINIConfig("CONFIGURATION", 3, txtLogoPath.Text.Trim)
        If GlobalVariable.oConfig.ErrMessage.Trim <> "" Then
            MsgBox("Fail to update Business Information." & vbCrLf & GlobalVariable.oConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        'save employee detail
        Dim EmpID As Long = -1
        ' EmployeeTreeId starts at -1. After SaveEmployee the value is read back from emp and used
        ' for the logon and reviewer rows.
        Dim emp As Employee.RecEmpTree
        Dim empAdd As Employee.RecEmpAdd
        ' Clone copies only the columns of TblReviewer, so the employee is saved with an empty
        ' reviewer table.
        Dim dtRev As DataTable = GlobalVariable.oDoc.TblReviewer.Clone
        With emp
            .ApprovedBy = 0
            .CreatedBy = 0
            ' True means Male, matching rbMale being checked by default.
            .Gender = rbMale.Checked
            ' The form has no birth or review dates, so the fixed value 1900-01-01 fills them.
            .DateOfBirth = Convert.ToDateTime("1900-01-01")
            .Depth = 0
            .Email = ""
            ' Holds either the generated ID or one typed while Auto is unchecked.
            .EmployeeID = txtID.Text
            .FirstName = txtFirstName.Text
            .LastName = txtLastName.Text
            .ModifiedBy = 0
            .EmployeeTreeId = EmpID
            .NodeOrder = 0
            .NodeType = "Employee"
            .PNodeID = 1
            .Deleted = False
        End With

        empAdd = New Employee.RecEmpAdd
        With empAdd
            .department = ""
            .division = ""
            .EmployeeTreeID = EmpID
            .JobCode = ""
            .JobTitle = ""
            .LastReviewDate = "1900-01-01"
            .NextReviewDate = "1900-01-01"
            .PayFreq = ""
            .ReviewerID = 0
            .ReviewerFirstName = ""
            .ReviewerLastName = ""
            .ReviewerTitle = ""
            .ReviewForm = 24
            .Salary = 0
            .SalaryCur = ""
            .SalaryGrade = ""
            .taxstatus = ""
            .JDJobNo = 0
            .UDF1 = ""
            .UDF2 = ""
            .UDF3 = ""
            .UDF4 = ""
        End With

        ' Nothing is undone here on failure. The business name and logo path written above stay
        ' saved.
        If Not GlobalVariable.oEmp.SaveEmployee(emp, empAdd, dtRev) Then
            MsgBox("Fail saving data employee ..!" & vbCrLf & GlobalVariable.oEmp.ErrMessage)
            Exit Sub
        End If

        EmpID = emp.EmployeeTreeId

        'save User ID
        Dim dtLogon As New System.Data.DataTable
        With dtLogon.Columns
            .Add(New System.Data.DataColumn("UserID", System.Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("OldID", System.Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("EmpID", System.Type.GetType("System.String")))
            .Add(New System.Data.DataColumn("Active", System.Type.GetType("System.Boolean")))
            .Add(New System.Data.DataColumn("IsAdmin", System.Type.GetType("System.Boolean")))
            .Add(New System.Data.DataColumn("Pwd", System.Type.GetType("System.String")))
        End With
        Dim rw As System.Data.DataRow = dtLogon.NewRow
        rw("UserID") = txtUserID.Text.Trim
        rw("OldID") = "-1"
        ' EmpID is a Long placed in a String column, so the DataRow stores its text form, for
        ' example "7".
        rw("EmpID") = EmpID
        rw("Active") = True
        rw("IsAdmin") = True
        rw("Pwd") = txtPassword.Text.Trim
        dtLogon.Rows.Add(rw)

        ' Deleting the employee keeps a person without a logon from being left in the tree.
        If Not GlobalVariable.oUser.SaveUser(dtLogon) Then
            MsgBox("Fail to save logon info." & vbCrLf & GlobalVariable.oUser.errMsg, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)

            GlobalVariable.oEmp.DeleteEmployee(EmpID)
            Exit Sub
        End If

        'save manager
        GlobalVariable.oUser.SaveUserConfiguration(2, CStr(1), "Is employee Manager ?", txtUserID.Text.Trim)

        'save admin
        Dim sSQL As String
        sSQL = "insert into iniConfig ([GROUP], [CODE], [DESC], [DEFAULT], [REMARK]) " & _
                  "values ('ADMINID', 1, '" & txtUserID.Text.Trim.Replace("'", "''") & "', FALSE, 'ADMINSTRATOR user ID' )"
        If Not GlobalVariable.oConfig.Database.ExecuteNonQuery(sSQL) Then
            MsgBox("Fail to save admin ID.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        sSQL = ""

        'make employee as line manager
        sSQL = "insert into [Reviewer] (EmployeeTreeID, Seq, ReviewerID, Category) values (3, 1, " & EmpID & ", 2)"
        ' EmpID is numeric and is concatenated without quotes. The new employee becomes ReviewerID
        ' in this Reviewer row.
        If Not GlobalVariable.oEmp.dbEmpDetail.ExecuteNonQuery(sSQL) Then
            MsgBox("Fail to set employee as line manager." & vbCrLf & GlobalVariable.oEmp.dbEmpDetail.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub FrmSetFirstAdmin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds an ID from the configured prefix, year-month flag and sequence length. cbAuto
        ' starts checked, which matches txtID being read-only.
        txtID.Text = GlobalVariable.oEmp.CreateEmployeeID(GlobalVariable.oConfig.Configuration.PrefixEmpNumber, GlobalVariable.oConfig.Configuration.isIncludeYrMth, GlobalVariable.oConfig.Configuration.lenSeqEmployee)
        ' Reads CONFIGURATION code 1, the same key btnOK_Click writes the business name to.
        GlobalVariable.oConfig.GetINIDesc("CONFIGURATION", 1, txtBusiness.Text)
    End Sub

    ''' <summary>
    ''' Unchecking only unlocks txtID and keeps the current ID. Checking again discards any typed ID
    ''' and generates a new one.
    ''' </summary>
    Private Sub cbAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAuto.CheckedChanged
        txtID.ReadOnly = cbAuto.Checked
        If cbAuto.Checked = True Then
            txtID.Text = GlobalVariable.oEmp.CreateEmployeeID(GlobalVariable.oConfig.Configuration.PrefixEmpNumber, GlobalVariable.oConfig.Configuration.isIncludeYrMth, GlobalVariable.oConfig.Configuration.lenSeqEmployee)
        End If
    End Sub

    ''' <summary>
    ''' Empty handler. The button's DialogResult of Cancel is what closes the form.
    ''' </summary>
    Private Sub bntCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntCancel.Click

    End Sub
End Class
