<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEmployee
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEmployee))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.TabControl1 = New Crownwood.DotNetMagic.Controls.TabControl
        Me.TabPage1 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.Pict2 = New System.Windows.Forms.PictureBox
        Me.BtnListWhoReportToMe = New System.Windows.Forms.Button
        Me.Pict1 = New System.Windows.Forms.PictureBox
        Me.cbManager = New System.Windows.Forms.CheckBox
        Me.btnGroup = New System.Windows.Forms.Button
        Me.cboReviewPeriod = New System.Windows.Forms.ComboBox
        Me.txtLastReview = New System.Windows.Forms.TextBox
        Me.dtNextReview = New System.Windows.Forms.DateTimePicker
        Me.Label20 = New System.Windows.Forms.Label
        Me.btnForm = New System.Windows.Forms.Button
        Me.cbDeleted = New System.Windows.Forms.CheckBox
        Me.btnSelEmployee = New System.Windows.Forms.Button
        Me.txtGroup = New System.Windows.Forms.TextBox
        Me.txtDivision = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.cboFormName = New System.Windows.Forms.ComboBox
        Me.dtlastReview = New System.Windows.Forms.DateTimePicker
        Me.dtDOB = New System.Windows.Forms.DateTimePicker
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtJobTitle = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtDepartment = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.rbFemale = New System.Windows.Forms.RadioButton
        Me.rbMale = New System.Windows.Forms.RadioButton
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.txtID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.lblJDTitleMsg = New System.Windows.Forms.Label
        Me.btnCurr = New System.Windows.Forms.Button
        Me.btnFreq = New System.Windows.Forms.Button
        Me.btnTax = New System.Windows.Forms.Button
        Me.btnJDTitle = New System.Windows.Forms.Button
        Me.cboJDTitle = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.cboTaxStatus = New System.Windows.Forms.ComboBox
        Me.cboPayFreq = New System.Windows.Forms.ComboBox
        Me.cboCurrency = New System.Windows.Forms.ComboBox
        Me.txtUDField4 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtUDField3 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtUDField2 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtUDField1 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtSalaryGrade = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtJobCode = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TabPage3 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.TabControl2 = New Crownwood.DotNetMagic.Controls.TabControl
        Me.TabPage4 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.cbAdmin = New System.Windows.Forms.CheckBox
        Me.cbActive = New System.Windows.Forms.CheckBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUserID = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TabPage5 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.txtSalary = New ValnoNor.NumericTextBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Pict2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(460, 468)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(379, 468)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(12, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.OfficeDockSides = False
        Me.TabControl1.PositionTop = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowDropSelect = False
        Me.TabControl1.Size = New System.Drawing.Size(523, 458)
        Me.TabControl1.TabIndex = 6
        Me.TabControl1.TabPages.AddRange(New Crownwood.DotNetMagic.Controls.TabPage() {Me.TabPage1, Me.TabPage2, Me.TabPage3})
        Me.TabControl1.TextTips = True
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.Pict2)
        Me.TabPage1.Controls.Add(Me.BtnListWhoReportToMe)
        Me.TabPage1.Controls.Add(Me.Pict1)
        Me.TabPage1.Controls.Add(Me.cbManager)
        Me.TabPage1.Controls.Add(Me.btnGroup)
        Me.TabPage1.Controls.Add(Me.cboReviewPeriod)
        Me.TabPage1.Controls.Add(Me.txtLastReview)
        Me.TabPage1.Controls.Add(Me.dtNextReview)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.btnForm)
        Me.TabPage1.Controls.Add(Me.cbDeleted)
        Me.TabPage1.Controls.Add(Me.btnSelEmployee)
        Me.TabPage1.Controls.Add(Me.txtGroup)
        Me.TabPage1.Controls.Add(Me.txtDivision)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.cboFormName)
        Me.TabPage1.Controls.Add(Me.dtlastReview)
        Me.TabPage1.Controls.Add(Me.dtDOB)
        Me.TabPage1.Controls.Add(Me.txtEmail)
        Me.TabPage1.Controls.Add(Me.txtJobTitle)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.txtDepartment)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.rbFemale)
        Me.TabPage1.Controls.Add(Me.rbMale)
        Me.TabPage1.Controls.Add(Me.txtFirstName)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtLastName)
        Me.TabPage1.Controls.Add(Me.txtID)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Location = New System.Drawing.Point(1, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage1.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Size = New System.Drawing.Size(521, 433)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Title = "General"
        Me.TabPage1.ToolTip = "General Information"
        '
        'Pict2
        '
        Me.Pict2.Image = CType(resources.GetObject("Pict2.Image"), System.Drawing.Image)
        Me.Pict2.Location = New System.Drawing.Point(226, 397)
        Me.Pict2.Name = "Pict2"
        Me.Pict2.Size = New System.Drawing.Size(19, 20)
        Me.Pict2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pict2.TabIndex = 61
        Me.Pict2.TabStop = False
        '
        'BtnListWhoReportToMe
        '
        Me.BtnListWhoReportToMe.Location = New System.Drawing.Point(113, 395)
        Me.BtnListWhoReportToMe.Name = "BtnListWhoReportToMe"
        Me.BtnListWhoReportToMe.Size = New System.Drawing.Size(113, 23)
        Me.BtnListWhoReportToMe.TabIndex = 60
        Me.BtnListWhoReportToMe.Text = "Manager Rights"
        Me.BtnListWhoReportToMe.UseVisualStyleBackColor = True
        '
        'Pict1
        '
        Me.Pict1.Image = CType(resources.GetObject("Pict1.Image"), System.Drawing.Image)
        Me.Pict1.Location = New System.Drawing.Point(226, 371)
        Me.Pict1.Name = "Pict1"
        Me.Pict1.Size = New System.Drawing.Size(19, 20)
        Me.Pict1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pict1.TabIndex = 59
        Me.Pict1.TabStop = False
        '
        'cbManager
        '
        Me.cbManager.AutoSize = True
        Me.cbManager.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbManager.Location = New System.Drawing.Point(60, 349)
        Me.cbManager.Name = "cbManager"
        Me.cbManager.Size = New System.Drawing.Size(68, 17)
        Me.cbManager.TabIndex = 58
        Me.cbManager.Text = "Manager"
        Me.cbManager.UseVisualStyleBackColor = True
        '
        'btnGroup
        '
        Me.btnGroup.Location = New System.Drawing.Point(405, 323)
        Me.btnGroup.Name = "btnGroup"
        Me.btnGroup.Size = New System.Drawing.Size(87, 20)
        Me.btnGroup.TabIndex = 57
        Me.btnGroup.Text = "Change Group"
        Me.btnGroup.UseVisualStyleBackColor = True
        '
        'cboReviewPeriod
        '
        Me.cboReviewPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReviewPeriod.FormattingEnabled = True
        Me.cboReviewPeriod.Items.AddRange(New Object() {"3 Month", "6 Month", "12 Month", "Custom"})
        Me.cboReviewPeriod.Location = New System.Drawing.Point(114, 269)
        Me.cboReviewPeriod.Name = "cboReviewPeriod"
        Me.cboReviewPeriod.Size = New System.Drawing.Size(89, 21)
        Me.cboReviewPeriod.TabIndex = 56
        '
        'txtLastReview
        '
        Me.txtLastReview.Enabled = False
        Me.txtLastReview.Location = New System.Drawing.Point(114, 243)
        Me.txtLastReview.Name = "txtLastReview"
        Me.txtLastReview.Size = New System.Drawing.Size(89, 21)
        Me.txtLastReview.TabIndex = 55
        '
        'dtNextReview
        '
        Me.dtNextReview.CustomFormat = "dd - MM - yyyy"
        Me.dtNextReview.Enabled = False
        Me.dtNextReview.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtNextReview.Location = New System.Drawing.Point(209, 270)
        Me.dtNextReview.Name = "dtNextReview"
        Me.dtNextReview.Size = New System.Drawing.Size(94, 21)
        Me.dtNextReview.TabIndex = 53
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(-1, 269)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(113, 23)
        Me.Label20.TabIndex = 54
        Me.Label20.Text = "Next Review Date"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnForm
        '
        Me.btnForm.Location = New System.Drawing.Point(405, 295)
        Me.btnForm.Name = "btnForm"
        Me.btnForm.Size = New System.Drawing.Size(30, 20)
        Me.btnForm.TabIndex = 52
        Me.btnForm.Text = "..."
        Me.btnForm.UseVisualStyleBackColor = True
        '
        'cbDeleted
        '
        Me.cbDeleted.AutoSize = True
        Me.cbDeleted.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbDeleted.Location = New System.Drawing.Point(341, 8)
        Me.cbDeleted.Name = "cbDeleted"
        Me.cbDeleted.Size = New System.Drawing.Size(63, 17)
        Me.cbDeleted.TabIndex = 50
        Me.cbDeleted.Text = "Deleted"
        Me.cbDeleted.UseVisualStyleBackColor = True
        '
        'btnSelEmployee
        '
        Me.btnSelEmployee.Location = New System.Drawing.Point(113, 370)
        Me.btnSelEmployee.Name = "btnSelEmployee"
        Me.btnSelEmployee.Size = New System.Drawing.Size(113, 23)
        Me.btnSelEmployee.TabIndex = 48
        Me.btnSelEmployee.Text = "Set Reviewer"
        Me.btnSelEmployee.UseVisualStyleBackColor = True
        '
        'txtGroup
        '
        Me.txtGroup.Location = New System.Drawing.Point(114, 322)
        Me.txtGroup.Name = "txtGroup"
        Me.txtGroup.ReadOnly = True
        Me.txtGroup.Size = New System.Drawing.Size(290, 21)
        Me.txtGroup.TabIndex = 16
        '
        'txtDivision
        '
        Me.txtDivision.Location = New System.Drawing.Point(114, 217)
        Me.txtDivision.Name = "txtDivision"
        Me.txtDivision.Size = New System.Drawing.Size(290, 21)
        Me.txtDivision.TabIndex = 13
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(-1, 215)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(113, 23)
        Me.Label24.TabIndex = 34
        Me.Label24.Text = "Division"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboFormName
        '
        Me.cboFormName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormName.FormattingEnabled = True
        Me.cboFormName.Location = New System.Drawing.Point(114, 295)
        Me.cboFormName.Name = "cboFormName"
        Me.cboFormName.Size = New System.Drawing.Size(290, 21)
        Me.cboFormName.TabIndex = 15
        '
        'dtlastReview
        '
        Me.dtlastReview.CustomFormat = "dd - MM - yyyy"
        Me.dtlastReview.Enabled = False
        Me.dtlastReview.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtlastReview.Location = New System.Drawing.Point(209, 244)
        Me.dtlastReview.Name = "dtlastReview"
        Me.dtlastReview.Size = New System.Drawing.Size(94, 21)
        Me.dtlastReview.TabIndex = 14
        Me.dtlastReview.Visible = False
        '
        'dtDOB
        '
        Me.dtDOB.CustomFormat = "dd - MM - yyyy"
        Me.dtDOB.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDOB.Location = New System.Drawing.Point(114, 107)
        Me.dtDOB.Name = "dtDOB"
        Me.dtDOB.Size = New System.Drawing.Size(94, 21)
        Me.dtDOB.TabIndex = 6
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(114, 161)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(290, 21)
        Me.txtEmail.TabIndex = 8
        '
        'txtJobTitle
        '
        Me.txtJobTitle.Location = New System.Drawing.Point(114, 134)
        Me.txtJobTitle.Name = "txtJobTitle"
        Me.txtJobTitle.Size = New System.Drawing.Size(290, 21)
        Me.txtJobTitle.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(-4, 132)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(113, 23)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Job Title"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(-1, 293)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 23)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Appraisal Criteria"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(-5, 320)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 23)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Group"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(-1, 243)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 23)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Last Review Date"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDepartment
        '
        Me.txtDepartment.Location = New System.Drawing.Point(114, 189)
        Me.txtDepartment.Name = "txtDepartment"
        Me.txtDepartment.Size = New System.Drawing.Size(290, 21)
        Me.txtDepartment.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(-1, 187)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 23)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Department"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 159)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 23)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Email"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 23)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Date of Birth"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 30)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Gender"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbFemale
        '
        Me.rbFemale.AutoSize = True
        Me.rbFemale.Location = New System.Drawing.Point(178, 85)
        Me.rbFemale.Name = "rbFemale"
        Me.rbFemale.Size = New System.Drawing.Size(59, 17)
        Me.rbFemale.TabIndex = 5
        Me.rbFemale.Text = "Female"
        Me.rbFemale.UseVisualStyleBackColor = True
        '
        'rbMale
        '
        Me.rbMale.AutoSize = True
        Me.rbMale.Checked = True
        Me.rbMale.Location = New System.Drawing.Point(114, 85)
        Me.rbMale.Name = "rbMale"
        Me.rbMale.Size = New System.Drawing.Size(47, 17)
        Me.rbMale.TabIndex = 4
        Me.rbMale.TabStop = True
        Me.rbMale.Text = "Male"
        Me.rbMale.UseVisualStyleBackColor = True
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(114, 60)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(290, 21)
        Me.txtFirstName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "First Name"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(114, 33)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(290, 21)
        Me.txtLastName.TabIndex = 2
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(114, 6)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(135, 21)
        Me.txtID.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Last Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "ID Employee"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.lblJDTitleMsg)
        Me.TabPage2.Controls.Add(Me.btnCurr)
        Me.TabPage2.Controls.Add(Me.btnFreq)
        Me.TabPage2.Controls.Add(Me.btnTax)
        Me.TabPage2.Controls.Add(Me.btnJDTitle)
        Me.TabPage2.Controls.Add(Me.cboJDTitle)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.cboTaxStatus)
        Me.TabPage2.Controls.Add(Me.cboPayFreq)
        Me.TabPage2.Controls.Add(Me.cboCurrency)
        Me.TabPage2.Controls.Add(Me.txtUDField4)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.txtUDField3)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.txtUDField2)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.txtUDField1)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.txtSalaryGrade)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.txtJobCode)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.txtSalary)
        Me.TabPage2.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Location = New System.Drawing.Point(1, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage2.Selected = False
        Me.TabPage2.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Size = New System.Drawing.Size(521, 433)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.Title = "Additional"
        Me.TabPage2.ToolTip = "Additional Information"
        '
        'lblJDTitleMsg
        '
        Me.lblJDTitleMsg.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblJDTitleMsg.Location = New System.Drawing.Point(120, 277)
        Me.lblJDTitleMsg.Name = "lblJDTitleMsg"
        Me.lblJDTitleMsg.Size = New System.Drawing.Size(211, 32)
        Me.lblJDTitleMsg.TabIndex = 55
        Me.lblJDTitleMsg.Text = "Use Job Description Application to add or modified Job Title."
        '
        'btnCurr
        '
        Me.btnCurr.Location = New System.Drawing.Point(414, 68)
        Me.btnCurr.Name = "btnCurr"
        Me.btnCurr.Size = New System.Drawing.Size(30, 20)
        Me.btnCurr.TabIndex = 54
        Me.btnCurr.Text = "..."
        Me.btnCurr.UseVisualStyleBackColor = True
        '
        'btnFreq
        '
        Me.btnFreq.Location = New System.Drawing.Point(332, 95)
        Me.btnFreq.Name = "btnFreq"
        Me.btnFreq.Size = New System.Drawing.Size(33, 21)
        Me.btnFreq.TabIndex = 53
        Me.btnFreq.Text = ". . ."
        Me.btnFreq.UseVisualStyleBackColor = True
        '
        'btnTax
        '
        Me.btnTax.Location = New System.Drawing.Point(332, 119)
        Me.btnTax.Name = "btnTax"
        Me.btnTax.Size = New System.Drawing.Size(33, 21)
        Me.btnTax.TabIndex = 52
        Me.btnTax.Text = ". . ."
        Me.btnTax.UseVisualStyleBackColor = True
        '
        'btnJDTitle
        '
        Me.btnJDTitle.Location = New System.Drawing.Point(332, 253)
        Me.btnJDTitle.Name = "btnJDTitle"
        Me.btnJDTitle.Size = New System.Drawing.Size(33, 21)
        Me.btnJDTitle.TabIndex = 51
        Me.btnJDTitle.Text = ". . ."
        Me.btnJDTitle.UseVisualStyleBackColor = True
        '
        'cboJDTitle
        '
        Me.cboJDTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJDTitle.FormattingEnabled = True
        Me.cboJDTitle.Location = New System.Drawing.Point(123, 253)
        Me.cboJDTitle.Name = "cboJDTitle"
        Me.cboJDTitle.Size = New System.Drawing.Size(208, 21)
        Me.cboJDTitle.TabIndex = 49
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 253)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(113, 23)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "Job Description - Title"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboTaxStatus
        '
        Me.cboTaxStatus.FormattingEnabled = True
        Me.cboTaxStatus.Location = New System.Drawing.Point(123, 120)
        Me.cboTaxStatus.Name = "cboTaxStatus"
        Me.cboTaxStatus.Size = New System.Drawing.Size(208, 21)
        Me.cboTaxStatus.TabIndex = 22
        '
        'cboPayFreq
        '
        Me.cboPayFreq.FormattingEnabled = True
        Me.cboPayFreq.Location = New System.Drawing.Point(123, 95)
        Me.cboPayFreq.Name = "cboPayFreq"
        Me.cboPayFreq.Size = New System.Drawing.Size(208, 21)
        Me.cboPayFreq.TabIndex = 21
        '
        'cboCurrency
        '
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Location = New System.Drawing.Point(337, 68)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(76, 21)
        Me.cboCurrency.TabIndex = 20
        '
        'txtUDField4
        '
        Me.txtUDField4.Location = New System.Drawing.Point(123, 226)
        Me.txtUDField4.Name = "txtUDField4"
        Me.txtUDField4.Size = New System.Drawing.Size(208, 21)
        Me.txtUDField4.TabIndex = 27
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 224)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(113, 23)
        Me.Label25.TabIndex = 48
        Me.Label25.Text = "User-Defined 4"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUDField3
        '
        Me.txtUDField3.Location = New System.Drawing.Point(123, 199)
        Me.txtUDField3.Name = "txtUDField3"
        Me.txtUDField3.Size = New System.Drawing.Size(208, 21)
        Me.txtUDField3.TabIndex = 26
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 197)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(113, 23)
        Me.Label23.TabIndex = 46
        Me.Label23.Text = "User-Defined 3"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUDField2
        '
        Me.txtUDField2.Location = New System.Drawing.Point(123, 172)
        Me.txtUDField2.Name = "txtUDField2"
        Me.txtUDField2.Size = New System.Drawing.Size(208, 21)
        Me.txtUDField2.TabIndex = 25
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 170)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(113, 23)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "User-Defined 2"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUDField1
        '
        Me.txtUDField1.Location = New System.Drawing.Point(123, 145)
        Me.txtUDField1.Name = "txtUDField1"
        Me.txtUDField1.Size = New System.Drawing.Size(208, 21)
        Me.txtUDField1.TabIndex = 24
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 143)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 23)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "User-Defined 1"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 120)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(113, 23)
        Me.Label19.TabIndex = 38
        Me.Label19.Text = "TAX Status"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 93)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(113, 23)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "Pay Frequency"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 66)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(113, 23)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Salary"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSalaryGrade
        '
        Me.txtSalaryGrade.Location = New System.Drawing.Point(123, 41)
        Me.txtSalaryGrade.Name = "txtSalaryGrade"
        Me.txtSalaryGrade.Size = New System.Drawing.Size(208, 21)
        Me.txtSalaryGrade.TabIndex = 18
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 39)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(113, 23)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Salary Grade"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJobCode
        '
        Me.txtJobCode.Location = New System.Drawing.Point(123, 14)
        Me.txtJobCode.Name = "txtJobCode"
        Me.txtJobCode.Size = New System.Drawing.Size(208, 21)
        Me.txtJobCode.TabIndex = 17
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(113, 23)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Job Code"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.TabControl2)
        Me.TabPage3.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage3.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage3.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage3.Location = New System.Drawing.Point(1, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage3.Selected = False
        Me.TabPage3.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage3.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage3.Size = New System.Drawing.Size(521, 433)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Title = "Logon Info"
        Me.TabPage3.ToolTip = "Page"
        '
        'TabControl2
        '
        Me.TabControl2.Location = New System.Drawing.Point(4, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.OfficeDockSides = False
        Me.TabControl2.PositionTop = True
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.ShowDropSelect = False
        Me.TabControl2.Size = New System.Drawing.Size(513, 259)
        Me.TabControl2.TabIndex = 0
        Me.TabControl2.TabPages.AddRange(New Crownwood.DotNetMagic.Controls.TabPage() {Me.TabPage4, Me.TabPage5})
        Me.TabControl2.TextTips = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.cbAdmin)
        Me.TabPage4.Controls.Add(Me.cbActive)
        Me.TabPage4.Controls.Add(Me.txtPassword)
        Me.TabPage4.Controls.Add(Me.txtUserID)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage4.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage4.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage4.Location = New System.Drawing.Point(1, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage4.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage4.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage4.Size = New System.Drawing.Size(511, 234)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Title = "General"
        Me.TabPage4.ToolTip = "Page"
        '
        'cbAdmin
        '
        Me.cbAdmin.AutoSize = True
        Me.cbAdmin.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbAdmin.Location = New System.Drawing.Point(34, 87)
        Me.cbAdmin.Name = "cbAdmin"
        Me.cbAdmin.Size = New System.Drawing.Size(55, 17)
        Me.cbAdmin.TabIndex = 22
        Me.cbAdmin.Text = "Admin"
        Me.cbAdmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbAdmin.UseVisualStyleBackColor = True
        '
        'cbActive
        '
        Me.cbActive.AutoSize = True
        Me.cbActive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbActive.Location = New System.Drawing.Point(33, 64)
        Me.cbActive.Name = "cbActive"
        Me.cbActive.Size = New System.Drawing.Size(56, 17)
        Me.cbActive.TabIndex = 21
        Me.cbActive.Text = "Active"
        Me.cbActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbActive.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(75, 40)
        Me.txtPassword.MaxLength = 20
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(156, 21)
        Me.txtPassword.TabIndex = 16
        '
        'txtUserID
        '
        Me.txtUserID.Location = New System.Drawing.Point(75, 15)
        Me.txtUserID.MaxLength = 30
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(156, 21)
        Me.txtUserID.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(4, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Password"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(4, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "User ID"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage5.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage5.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage5.Location = New System.Drawing.Point(1, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage5.Selected = False
        Me.TabPage5.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage5.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage5.Size = New System.Drawing.Size(511, 234)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Title = "Authorization"
        Me.TabPage5.ToolTip = "Page"
        '
        'txtSalary
        '
        Me.txtSalary.AllowSpace = False
        Me.txtSalary.Location = New System.Drawing.Point(123, 68)
        Me.txtSalary.Name = "txtSalary"
        Me.txtSalary.Size = New System.Drawing.Size(208, 21)
        Me.txtSalary.TabIndex = 19
        '
        'FrmEmployee
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(547, 498)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEmployee"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Employee Information"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.Pict2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As Crownwood.DotNetMagic.Controls.TabControl
    Friend WithEvents TabPage1 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents rbFemale As System.Windows.Forms.RadioButton
    Friend WithEvents rbMale As System.Windows.Forms.RadioButton
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDepartment As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtJobTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtJobCode As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtUDField3 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtUDField2 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtUDField1 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSalaryGrade As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dtDOB As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtlastReview As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboFormName As System.Windows.Forms.ComboBox
    Friend WithEvents txtDivision As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtUDField4 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtGroup As System.Windows.Forms.TextBox
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents txtSalary As ValnoNor.NumericTextBox
    Friend WithEvents cboPayFreq As System.Windows.Forms.ComboBox
    Friend WithEvents cboTaxStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboJDTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents btnSelEmployee As System.Windows.Forms.Button
    Friend WithEvents cbDeleted As System.Windows.Forms.CheckBox
    Friend WithEvents btnJDTitle As System.Windows.Forms.Button
    Friend WithEvents btnTax As System.Windows.Forms.Button
    Friend WithEvents btnCurr As System.Windows.Forms.Button
    Friend WithEvents btnFreq As System.Windows.Forms.Button
    Friend WithEvents btnForm As System.Windows.Forms.Button
    Friend WithEvents lblJDTitleMsg As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents TabControl2 As Crownwood.DotNetMagic.Controls.TabControl
    Friend WithEvents TabPage4 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents TabPage5 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbAdmin As System.Windows.Forms.CheckBox
    Friend WithEvents cbActive As System.Windows.Forms.CheckBox
    Friend WithEvents dtNextReview As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtLastReview As System.Windows.Forms.TextBox
    Friend WithEvents cboReviewPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents btnGroup As System.Windows.Forms.Button
    Friend WithEvents cbManager As System.Windows.Forms.CheckBox
    Friend WithEvents Pict1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict2 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnListWhoReportToMe As System.Windows.Forms.Button
End Class
