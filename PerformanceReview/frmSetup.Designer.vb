<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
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

    'Required by the VB Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.TabControl1 = New Crownwood.DotNetMagic.Controls.TabControl
        Me.TabPage1 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.txtManagerRight = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.numLenSeqEmp = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbIncludeYrMth = New System.Windows.Forms.CheckBox
        Me.txtPrefixEmp = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbAutoEmployeeID = New System.Windows.Forms.CheckBox
        Me.cboFormatDate = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbLogoRight = New System.Windows.Forms.RadioButton
        Me.rbLogoCenter = New System.Windows.Forms.RadioButton
        Me.rbLogoLeft = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbNameRight = New System.Windows.Forms.RadioButton
        Me.rbNameCenter = New System.Windows.Forms.RadioButton
        Me.rbNameLeft = New System.Windows.Forms.RadioButton
        Me.btnSearchLogo = New System.Windows.Forms.Button
        Me.txtLogoPath = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtBusiness = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.TabPage3 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.rbGroupFirst = New System.Windows.Forms.RadioButton
        Me.rbEmpFirst = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DTListOpt2 = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.DTListOpt1 = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage4 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.btnRemoveFromList = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnNewStatus = New System.Windows.Forms.Button
        Me.dgvSts = New System.Windows.Forms.DataGridView
        Me.btnLog = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnGoal = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnReview = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.TabPage5 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cbFormResult = New System.Windows.Forms.CheckBox
        Me.cbEmployeeSupportText = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cbAvgCompetency = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtEmpUD1 = New System.Windows.Forms.TextBox
        Me.txtEmpUD2 = New System.Windows.Forms.TextBox
        Me.txtEmpUD3 = New System.Windows.Forms.TextBox
        Me.txtEmpUD4 = New System.Windows.Forms.TextBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.numLenSeqEmp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvSts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(440, 376)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(67, 25)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&OK"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(367, 376)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 25)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.White
        Me.TabControl1.BoldSelectedPage = True
        Me.TabControl1.IDE2005Style = CType(1, Crownwood.DotNetMagic.Controls.IDE2005Style)
        Me.TabControl1.Location = New System.Drawing.Point(5, 13)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.OfficeDockSides = False
        Me.TabControl1.OfficeStyle = CType(5, Crownwood.DotNetMagic.Controls.OfficeStyle)
        Me.TabControl1.SelectedIndex = 2
        Me.TabControl1.ShowDropSelect = False
        Me.TabControl1.Size = New System.Drawing.Size(500, 357)
        Me.TabControl1.Style = CType(2, Crownwood.DotNetMagic.Common.VisualStyle)
        Me.TabControl1.TabIndex = 6
        Me.TabControl1.TabPages.AddRange(New Crownwood.DotNetMagic.Controls.TabPage() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage5})
        Me.TabControl1.TextTips = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtManagerRight)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.cboFormatDate)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.btnSearchLogo)
        Me.TabPage1.Controls.Add(Me.txtLogoPath)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtBusiness)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Location = New System.Drawing.Point(1, 1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage1.Selected = False
        Me.TabPage1.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Size = New System.Drawing.Size(498, 311)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Title = "Business Information"
        Me.TabPage1.ToolTip = "Page"
        '
        'txtManagerRight
        '
        Me.txtManagerRight.Enabled = False
        Me.txtManagerRight.Location = New System.Drawing.Point(125, 284)
        Me.txtManagerRight.Name = "txtManagerRight"
        Me.txtManagerRight.ReadOnly = True
        Me.txtManagerRight.Size = New System.Drawing.Size(39, 21)
        Me.txtManagerRight.TabIndex = 17
        Me.txtManagerRight.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 289)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Max Manager Right:"
        Me.Label10.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(145, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(356, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Please make sure the logo is small and sized to fit your review document."
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.numLenSeqEmp)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.cbIncludeYrMth)
        Me.GroupBox5.Controls.Add(Me.txtPrefixEmp)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.cbAutoEmployeeID)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 181)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(385, 71)
        Me.GroupBox5.TabIndex = 12
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Employee ID Setting"
        '
        'numLenSeqEmp
        '
        Me.numLenSeqEmp.Location = New System.Drawing.Point(198, 43)
        Me.numLenSeqEmp.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.numLenSeqEmp.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numLenSeqEmp.Name = "numLenSeqEmp"
        Me.numLenSeqEmp.Size = New System.Drawing.Size(35, 21)
        Me.numLenSeqEmp.TabIndex = 16
        Me.numLenSeqEmp.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(132, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Length Seq :"
        '
        'cbIncludeYrMth
        '
        Me.cbIncludeYrMth.AutoSize = True
        Me.cbIncludeYrMth.Location = New System.Drawing.Point(6, 44)
        Me.cbIncludeYrMth.Name = "cbIncludeYrMth"
        Me.cbIncludeYrMth.Size = New System.Drawing.Size(119, 17)
        Me.cbIncludeYrMth.TabIndex = 14
        Me.cbIncludeYrMth.Text = "Include Year Month"
        Me.cbIncludeYrMth.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cbIncludeYrMth.UseVisualStyleBackColor = True
        '
        'txtPrefixEmp
        '
        Me.txtPrefixEmp.Location = New System.Drawing.Point(198, 17)
        Me.txtPrefixEmp.Name = "txtPrefixEmp"
        Me.txtPrefixEmp.Size = New System.Drawing.Size(145, 21)
        Me.txtPrefixEmp.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(158, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Prefix :"
        '
        'cbAutoEmployeeID
        '
        Me.cbAutoEmployeeID.AutoSize = True
        Me.cbAutoEmployeeID.Location = New System.Drawing.Point(6, 17)
        Me.cbAutoEmployeeID.Name = "cbAutoEmployeeID"
        Me.cbAutoEmployeeID.Size = New System.Drawing.Size(52, 17)
        Me.cbAutoEmployeeID.TabIndex = 11
        Me.cbAutoEmployeeID.Text = "Auto "
        Me.cbAutoEmployeeID.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cbAutoEmployeeID.UseVisualStyleBackColor = True
        '
        'cboFormatDate
        '
        Me.cboFormatDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormatDate.FormattingEnabled = True
        Me.cboFormatDate.Location = New System.Drawing.Point(88, 257)
        Me.cboFormatDate.Name = "cboFormatDate"
        Me.cboFormatDate.Size = New System.Drawing.Size(154, 21)
        Me.cboFormatDate.TabIndex = 10
        Me.cboFormatDate.Tag = "*"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 260)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Format date:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbLogoRight)
        Me.GroupBox3.Controls.Add(Me.rbLogoCenter)
        Me.GroupBox3.Controls.Add(Me.rbLogoLeft)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 139)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(387, 36)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Alignment path on review form"
        '
        'rbLogoRight
        '
        Me.rbLogoRight.AutoSize = True
        Me.rbLogoRight.Location = New System.Drawing.Point(282, 14)
        Me.rbLogoRight.Name = "rbLogoRight"
        Me.rbLogoRight.Size = New System.Drawing.Size(50, 17)
        Me.rbLogoRight.TabIndex = 2
        Me.rbLogoRight.TabStop = True
        Me.rbLogoRight.Text = "Right"
        Me.rbLogoRight.UseVisualStyleBackColor = True
        '
        'rbLogoCenter
        '
        Me.rbLogoCenter.AutoSize = True
        Me.rbLogoCenter.Location = New System.Drawing.Point(162, 14)
        Me.rbLogoCenter.Name = "rbLogoCenter"
        Me.rbLogoCenter.Size = New System.Drawing.Size(58, 17)
        Me.rbLogoCenter.TabIndex = 1
        Me.rbLogoCenter.TabStop = True
        Me.rbLogoCenter.Text = "Center"
        Me.rbLogoCenter.UseVisualStyleBackColor = True
        '
        'rbLogoLeft
        '
        Me.rbLogoLeft.AutoSize = True
        Me.rbLogoLeft.Location = New System.Drawing.Point(51, 14)
        Me.rbLogoLeft.Name = "rbLogoLeft"
        Me.rbLogoLeft.Size = New System.Drawing.Size(44, 17)
        Me.rbLogoLeft.TabIndex = 0
        Me.rbLogoLeft.TabStop = True
        Me.rbLogoLeft.Text = "Left"
        Me.rbLogoLeft.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbNameRight)
        Me.GroupBox2.Controls.Add(Me.rbNameCenter)
        Me.GroupBox2.Controls.Add(Me.rbNameLeft)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(387, 36)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Alignment name on review form"
        '
        'rbNameRight
        '
        Me.rbNameRight.AutoSize = True
        Me.rbNameRight.Location = New System.Drawing.Point(282, 14)
        Me.rbNameRight.Name = "rbNameRight"
        Me.rbNameRight.Size = New System.Drawing.Size(50, 17)
        Me.rbNameRight.TabIndex = 2
        Me.rbNameRight.TabStop = True
        Me.rbNameRight.Text = "Right"
        Me.rbNameRight.UseVisualStyleBackColor = True
        '
        'rbNameCenter
        '
        Me.rbNameCenter.AutoSize = True
        Me.rbNameCenter.Location = New System.Drawing.Point(162, 14)
        Me.rbNameCenter.Name = "rbNameCenter"
        Me.rbNameCenter.Size = New System.Drawing.Size(58, 17)
        Me.rbNameCenter.TabIndex = 1
        Me.rbNameCenter.TabStop = True
        Me.rbNameCenter.Text = "Center"
        Me.rbNameCenter.UseVisualStyleBackColor = True
        '
        'rbNameLeft
        '
        Me.rbNameLeft.AutoSize = True
        Me.rbNameLeft.Location = New System.Drawing.Point(51, 14)
        Me.rbNameLeft.Name = "rbNameLeft"
        Me.rbNameLeft.Size = New System.Drawing.Size(44, 17)
        Me.rbNameLeft.TabIndex = 0
        Me.rbNameLeft.TabStop = True
        Me.rbNameLeft.Text = "Left"
        Me.rbNameLeft.UseVisualStyleBackColor = True
        '
        'btnSearchLogo
        '
        Me.btnSearchLogo.Location = New System.Drawing.Point(358, 113)
        Me.btnSearchLogo.Name = "btnSearchLogo"
        Me.btnSearchLogo.Size = New System.Drawing.Size(36, 25)
        Me.btnSearchLogo.TabIndex = 6
        Me.btnSearchLogo.Text = "..."
        Me.btnSearchLogo.UseVisualStyleBackColor = True
        '
        'txtLogoPath
        '
        Me.txtLogoPath.Location = New System.Drawing.Point(8, 116)
        Me.txtLogoPath.Name = "txtLogoPath"
        Me.txtLogoPath.Size = New System.Drawing.Size(344, 21)
        Me.txtLogoPath.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(143, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Enter path to logo (optional)"
        '
        'txtBusiness
        '
        Me.txtBusiness.Location = New System.Drawing.Point(8, 24)
        Me.txtBusiness.Name = "txtBusiness"
        Me.txtBusiness.Size = New System.Drawing.Size(387, 21)
        Me.txtBusiness.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Enter Business Name"
        '
        'TabPage2
        '
        Me.TabPage2.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Location = New System.Drawing.Point(1, 1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage2.Selected = False
        Me.TabPage2.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Size = New System.Drawing.Size(498, 311)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.Title = "Reminder Properties"
        Me.TabPage2.ToolTip = "Page"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage3.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage3.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage3.Location = New System.Drawing.Point(1, 1)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage3.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage3.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage3.Size = New System.Drawing.Size(498, 311)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Title = "Employee List Options"
        Me.TabPage3.ToolTip = "Page"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rbGroupFirst)
        Me.GroupBox7.Controls.Add(Me.rbEmpFirst)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(404, 36)
        Me.GroupBox7.TabIndex = 8
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Employee List Order "
        '
        'rbGroupFirst
        '
        Me.rbGroupFirst.AutoSize = True
        Me.rbGroupFirst.Location = New System.Drawing.Point(248, 14)
        Me.rbGroupFirst.Name = "rbGroupFirst"
        Me.rbGroupFirst.Size = New System.Drawing.Size(150, 17)
        Me.rbGroupFirst.TabIndex = 2
        Me.rbGroupFirst.TabStop = True
        Me.rbGroupFirst.Text = "Group first then employee"
        Me.rbGroupFirst.UseVisualStyleBackColor = True
        '
        'rbEmpFirst
        '
        Me.rbEmpFirst.AutoSize = True
        Me.rbEmpFirst.Location = New System.Drawing.Point(10, 14)
        Me.rbEmpFirst.Name = "rbEmpFirst"
        Me.rbEmpFirst.Size = New System.Drawing.Size(150, 17)
        Me.rbEmpFirst.TabIndex = 1
        Me.rbEmpFirst.TabStop = True
        Me.rbEmpFirst.Text = "Employee first then Group"
        Me.rbEmpFirst.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DTListOpt2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.DTListOpt1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 195)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(404, 113)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Display all items with dates"
        Me.GroupBox1.Visible = False
        '
        'DTListOpt2
        '
        Me.DTListOpt2.Checked = False
        Me.DTListOpt2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTListOpt2.Location = New System.Drawing.Point(55, 87)
        Me.DTListOpt2.Name = "DTListOpt2"
        Me.DTListOpt2.ShowCheckBox = True
        Me.DTListOpt2.Size = New System.Drawing.Size(125, 21)
        Me.DTListOpt2.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(7, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(354, 33)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "To display all items for employees, Leave both dates blank. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To display all" & _
            " item on or after a given date, leave the ""To:"" date blank."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "From:"
        '
        'DTListOpt1
        '
        Me.DTListOpt1.Checked = False
        Me.DTListOpt1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTListOpt1.Location = New System.Drawing.Point(55, 59)
        Me.DTListOpt1.Name = "DTListOpt1"
        Me.DTListOpt1.ShowCheckBox = True
        Me.DTListOpt1.Size = New System.Drawing.Size(125, 21)
        Me.DTListOpt1.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "To:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnRemoveFromList)
        Me.TabPage4.Controls.Add(Me.btnEdit)
        Me.TabPage4.Controls.Add(Me.btnNewStatus)
        Me.TabPage4.Controls.Add(Me.dgvSts)
        Me.TabPage4.Controls.Add(Me.btnLog)
        Me.TabPage4.Controls.Add(Me.btnGoal)
        Me.TabPage4.Controls.Add(Me.btnReview)
        Me.TabPage4.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage4.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage4.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage4.Location = New System.Drawing.Point(1, 1)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage4.Selected = False
        Me.TabPage4.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage4.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage4.Size = New System.Drawing.Size(498, 311)
        Me.TabPage4.TabIndex = 7
        Me.TabPage4.Title = "System Status"
        Me.TabPage4.ToolTip = "Page"
        '
        'btnRemoveFromList
        '
        Me.btnRemoveFromList.Location = New System.Drawing.Point(171, 182)
        Me.btnRemoveFromList.Name = "btnRemoveFromList"
        Me.btnRemoveFromList.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveFromList.TabIndex = 8
        Me.btnRemoveFromList.Text = "&Remove"
        Me.btnRemoveFromList.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(90, 182)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 5
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnNewStatus
        '
        Me.btnNewStatus.Location = New System.Drawing.Point(8, 182)
        Me.btnNewStatus.Name = "btnNewStatus"
        Me.btnNewStatus.Size = New System.Drawing.Size(75, 23)
        Me.btnNewStatus.TabIndex = 4
        Me.btnNewStatus.Text = "&New"
        Me.btnNewStatus.UseVisualStyleBackColor = True
        '
        'dgvSts
        '
        Me.dgvSts.AllowUserToAddRows = False
        Me.dgvSts.AllowUserToDeleteRows = False
        Me.dgvSts.AllowUserToResizeRows = False
        Me.dgvSts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSts.Location = New System.Drawing.Point(8, 36)
        Me.dgvSts.MultiSelect = False
        Me.dgvSts.Name = "dgvSts"
        Me.dgvSts.ReadOnly = True
        Me.dgvSts.RowHeadersVisible = False
        Me.dgvSts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSts.Size = New System.Drawing.Size(452, 140)
        Me.dgvSts.TabIndex = 3
        '
        'btnLog
        '
        Me.btnLog.ButtonStyle = CType(1, Crownwood.DotNetMagic.Common.ButtonStyle)
        Me.btnLog.Location = New System.Drawing.Point(160, 7)
        Me.btnLog.Name = "btnLog"
        Me.btnLog.Size = New System.Drawing.Size(75, 23)
        Me.btnLog.TabIndex = 2
        Me.btnLog.Text = "Log Status"
        '
        'btnGoal
        '
        Me.btnGoal.ButtonStyle = CType(1, Crownwood.DotNetMagic.Common.ButtonStyle)
        Me.btnGoal.Location = New System.Drawing.Point(84, 7)
        Me.btnGoal.Name = "btnGoal"
        Me.btnGoal.Size = New System.Drawing.Size(75, 23)
        Me.btnGoal.TabIndex = 1
        Me.btnGoal.Text = "Goal Status"
        '
        'btnReview
        '
        Me.btnReview.ButtonStyle = CType(1, Crownwood.DotNetMagic.Common.ButtonStyle)
        Me.btnReview.Location = New System.Drawing.Point(8, 7)
        Me.btnReview.Name = "btnReview"
        Me.btnReview.Pushed = True
        Me.btnReview.Size = New System.Drawing.Size(75, 23)
        Me.btnReview.TabIndex = 0
        Me.btnReview.Text = "Review Status"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox6)
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage5.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage5.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage5.Location = New System.Drawing.Point(1, 1)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage5.Selected = False
        Me.TabPage5.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage5.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage5.Size = New System.Drawing.Size(498, 311)
        Me.TabPage5.TabIndex = 8
        Me.TabPage5.Title = "Appraisal Configuration"
        Me.TabPage5.ToolTip = "Page"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cbFormResult)
        Me.GroupBox6.Controls.Add(Me.cbEmployeeSupportText)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 61)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(291, 75)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Appraisal Behaviour"
        '
        'cbFormResult
        '
        Me.cbFormResult.AutoSize = True
        Me.cbFormResult.Location = New System.Drawing.Point(22, 43)
        Me.cbFormResult.Name = "cbFormResult"
        Me.cbFormResult.Size = New System.Drawing.Size(216, 17)
        Me.cbFormResult.TabIndex = 2
        Me.cbFormResult.Text = "View Result Document for Non Manager"
        Me.cbFormResult.UseVisualStyleBackColor = True
        '
        'cbEmployeeSupportText
        '
        Me.cbEmployeeSupportText.AutoSize = True
        Me.cbEmployeeSupportText.Location = New System.Drawing.Point(22, 20)
        Me.cbEmployeeSupportText.Name = "cbEmployeeSupportText"
        Me.cbEmployeeSupportText.Size = New System.Drawing.Size(247, 17)
        Me.cbEmployeeSupportText.TabIndex = 1
        Me.cbEmployeeSupportText.Text = "View Employee Support Text for Non Manager"
        Me.cbEmployeeSupportText.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cbAvgCompetency)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(291, 49)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Average Competency Calculation"
        '
        'cbAvgCompetency
        '
        Me.cbAvgCompetency.AutoSize = True
        Me.cbAvgCompetency.Location = New System.Drawing.Point(22, 20)
        Me.cbAvgCompetency.Name = "cbAvgCompetency"
        Me.cbAvgCompetency.Size = New System.Drawing.Size(132, 17)
        Me.cbAvgCompetency.TabIndex = 1
        Me.cbAvgCompetency.Text = "Not include zero value"
        Me.cbAvgCompetency.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtEmpUD4)
        Me.GroupBox8.Controls.Add(Me.txtEmpUD3)
        Me.GroupBox8.Controls.Add(Me.txtEmpUD2)
        Me.GroupBox8.Controls.Add(Me.txtEmpUD1)
        Me.GroupBox8.Controls.Add(Me.Label14)
        Me.GroupBox8.Controls.Add(Me.Label13)
        Me.GroupBox8.Controls.Add(Me.Label12)
        Me.GroupBox8.Controls.Add(Me.Label11)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 58)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(404, 122)
        Me.GroupBox8.TabIndex = 9
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "User Defined Text"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "User-Defined 1:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 47)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "User-Defined 2:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 71)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(83, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "User-Defined 3:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 95)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "User-Defined 4:"
        '
        'txtEmpUD1
        '
        Me.txtEmpUD1.Location = New System.Drawing.Point(105, 20)
        Me.txtEmpUD1.Name = "txtEmpUD1"
        Me.txtEmpUD1.Size = New System.Drawing.Size(293, 21)
        Me.txtEmpUD1.TabIndex = 7
        '
        'txtEmpUD2
        '
        Me.txtEmpUD2.Location = New System.Drawing.Point(105, 44)
        Me.txtEmpUD2.Name = "txtEmpUD2"
        Me.txtEmpUD2.Size = New System.Drawing.Size(293, 21)
        Me.txtEmpUD2.TabIndex = 8
        '
        'txtEmpUD3
        '
        Me.txtEmpUD3.Location = New System.Drawing.Point(105, 68)
        Me.txtEmpUD3.Name = "txtEmpUD3"
        Me.txtEmpUD3.Size = New System.Drawing.Size(293, 21)
        Me.txtEmpUD3.TabIndex = 9
        '
        'txtEmpUD4
        '
        Me.txtEmpUD4.Location = New System.Drawing.Point(105, 92)
        Me.txtEmpUD4.Name = "txtEmpUD4"
        Me.txtEmpUD4.Size = New System.Drawing.Size(293, 21)
        Me.txtEmpUD4.TabIndex = 10
        '
        'frmSetup
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(511, 413)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Setup"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.numLenSeqEmp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgvSts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As Crownwood.DotNetMagic.Controls.TabControl
    Friend WithEvents TabPage1 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents TabPage2 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents TabPage3 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents btnSearchLogo As System.Windows.Forms.Button
    Friend WithEvents txtLogoPath As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBusiness As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DTListOpt2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DTListOpt1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbNameRight As System.Windows.Forms.RadioButton
    Friend WithEvents rbNameCenter As System.Windows.Forms.RadioButton
    Friend WithEvents rbNameLeft As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbLogoRight As System.Windows.Forms.RadioButton
    Friend WithEvents rbLogoCenter As System.Windows.Forms.RadioButton
    Friend WithEvents rbLogoLeft As System.Windows.Forms.RadioButton
    Friend WithEvents cboFormatDate As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents btnLog As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnGoal As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnReview As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents dgvSts As System.Windows.Forms.DataGridView
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnNewStatus As System.Windows.Forms.Button
    Friend WithEvents btnRemoveFromList As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cbAvgCompetency As System.Windows.Forms.CheckBox
    Friend WithEvents cbAutoEmployeeID As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPrefixEmp As System.Windows.Forms.TextBox
    Friend WithEvents cbIncludeYrMth As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents numLenSeqEmp As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cbEmployeeSupportText As System.Windows.Forms.CheckBox
    Friend WithEvents cbFormResult As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtManagerRight As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents rbGroupFirst As System.Windows.Forms.RadioButton
    Friend WithEvents rbEmpFirst As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtEmpUD4 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpUD3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpUD2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpUD1 As System.Windows.Forms.TextBox
End Class
