Partial Class FrmReviewTrsEntry
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReviewTrsEntry))
        Me.txtPeriod = New System.Windows.Forms.TextBox()
        Me.txtEmployee = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New Crownwood.DotNetMagic.Controls.TabControl()
        Me.TabPage2 = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.cbOther = New System.Windows.Forms.CheckBox()
        Me.btnAdjustWgtCompetency = New System.Windows.Forms.Button()
        Me.lblResultCompetency = New System.Windows.Forms.Label()
        Me.dgCompetency = New System.Windows.Forms.DataGridView()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnRateCompetency = New System.Windows.Forms.Button()
        Me.TabPage3 = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.pb = New System.Windows.Forms.PictureBox()
        Me.btnAddCurGoal = New System.Windows.Forms.Button()
        Me.btnAdjustWgtGoal = New System.Windows.Forms.Button()
        Me.lblResultCurrentGoals = New System.Windows.Forms.Label()
        Me.btnRateEditGoal = New System.Windows.Forms.Button()
        Me.dgCurGoal = New System.Windows.Forms.DataGridView()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TabPage4 = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.dgFutureGoal = New System.Windows.Forms.DataGridView()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblReviewDt1 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btnAddFutureGoal = New System.Windows.Forms.Button()
        Me.btnEditFutureGoal = New System.Windows.Forms.Button()
        Me.btnToFormFutureGoal = New System.Windows.Forms.Button()
        Me.TabPage5 = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.PnlCoachingIdea = New System.Windows.Forms.Panel()
        Me.tvCoach = New AltaVim.WinForms.ExtendedTreeView()
        Me.btnCloseCoaching = New System.Windows.Forms.Button()
        Me.btnCopyToForm = New System.Windows.Forms.Button()
        Me.dgDevPlan = New System.Windows.Forms.DataGridView()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnCoachingIdea = New System.Windows.Forms.Button()
        Me.TabPage6 = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.lblResultRatingReview = New System.Windows.Forms.Label()
        Me.btnAdjustWeighting = New System.Windows.Forms.Button()
        Me.dgSummary = New System.Windows.Forms.DataGridView()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnSummaryExample = New System.Windows.Forms.Button()
        Me.btnCopyRating = New System.Windows.Forms.Button()
        Me.TabPage8 = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.txtReviewerComment = New System.Windows.Forms.TextBox()
        Me.txtEmpComment = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TabPage1 = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.txtReviewerTitle = New System.Windows.Forms.TextBox()
        Me.txtReviewer = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboCurr = New System.Windows.Forms.ComboBox()
        Me.dtNextReview = New System.Windows.Forms.DateTimePicker()
        Me.dtLastReview = New System.Windows.Forms.DateTimePicker()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtUDF4 = New System.Windows.Forms.TextBox()
        Me.txtUDF3 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtUDF2 = New System.Windows.Forms.TextBox()
        Me.txtUDF1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.txtDivision = New System.Windows.Forms.TextBox()
        Me.txtDepartment = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtJobTitle = New System.Windows.Forms.TextBox()
        Me.cboTaxStatus = New System.Windows.Forms.ComboBox()
        Me.cboPayFreq = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSalaryGrade = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtJobCode = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblFormName = New System.Windows.Forms.Label()
        Me.lblGender = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnForm = New System.Windows.Forms.Button()
        Me.txtSalary = New ValnoNor.NumericTextBox()
        Me.TabPage7 = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.dgvReviewer = New System.Windows.Forms.DataGridView()
        Me.btnAssign = New System.Windows.Forms.Button()
        Me.btnAdvice = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cbComplete = New System.Windows.Forms.CheckBox()
        Me.btnPeriod = New System.Windows.Forms.Button()
        Me.btnReformat = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgCompetency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCurGoal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgFutureGoal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.PnlCoachingIdea.SuspendLayout()
        CType(Me.tvCoach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDevPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.dgSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.dgvReviewer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPeriod
        '
        Me.txtPeriod.Location = New System.Drawing.Point(640, 12)
        Me.txtPeriod.Name = "txtPeriod"
        Me.txtPeriod.ReadOnly = True
        Me.txtPeriod.Size = New System.Drawing.Size(149, 20)
        Me.txtPeriod.TabIndex = 8
        '
        'txtEmployee
        '
        Me.txtEmployee.Location = New System.Drawing.Point(173, 12)
        Me.txtEmployee.Name = "txtEmployee"
        Me.txtEmployee.ReadOnly = True
        Me.txtEmployee.Size = New System.Drawing.Size(319, 20)
        Me.txtEmployee.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(555, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Review Period :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(169, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Person to be reviewed / ID :"
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.Azure
        Me.TabControl1.HotTrack = True
        Me.TabControl1.IDE2005Style = Crownwood.DotNetMagic.Controls.IDE2005Style.Enhanced
        Me.TabControl1.Location = New System.Drawing.Point(6, 38)
        Me.TabControl1.Multiline = True
        Me.TabControl1.MultilineFullWidth = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.OfficeDockSides = False
        Me.TabControl1.PositionTop = True
        Me.TabControl1.SelectedIndex = 6
        Me.TabControl1.ShowDropSelect = False
        Me.TabControl1.Size = New System.Drawing.Size(784, 267)
        Me.TabControl1.TabIndex = 9
        Me.TabControl1.TabPages.AddRange(New Crownwood.DotNetMagic.Controls.TabPage() {Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage5, Me.TabPage6, Me.TabPage8, Me.TabPage1, Me.TabPage7})
        Me.TabControl1.TextTips = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cbOther)
        Me.TabPage2.Controls.Add(Me.btnAdjustWgtCompetency)
        Me.TabPage2.Controls.Add(Me.lblResultCompetency)
        Me.TabPage2.Controls.Add(Me.dgCompetency)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.btnRateCompetency)
        Me.TabPage2.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Location = New System.Drawing.Point(1, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage2.Selected = False
        Me.TabPage2.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Size = New System.Drawing.Size(782, 242)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.Title = "Competencies"
        Me.TabPage2.ToolTip = "Page"
        '
        'cbOther
        '
        Me.cbOther.AutoSize = True
        Me.cbOther.Location = New System.Drawing.Point(411, 214)
        Me.cbOther.Name = "cbOther"
        Me.cbOther.Size = New System.Drawing.Size(116, 17)
        Me.cbOther.TabIndex = 16
        Me.cbOther.Text = "Show Other Result"
        Me.cbOther.UseVisualStyleBackColor = True
        '
        'btnAdjustWgtCompetency
        '
        Me.btnAdjustWgtCompetency.Location = New System.Drawing.Point(93, 210)
        Me.btnAdjustWgtCompetency.Name = "btnAdjustWgtCompetency"
        Me.btnAdjustWgtCompetency.Size = New System.Drawing.Size(115, 23)
        Me.btnAdjustWgtCompetency.TabIndex = 14
        Me.btnAdjustWgtCompetency.Text = "Adjust &Weighting"
        Me.btnAdjustWgtCompetency.UseVisualStyleBackColor = True
        Me.btnAdjustWgtCompetency.Visible = False
        '
        'lblResultCompetency
        '
        Me.lblResultCompetency.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResultCompetency.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultCompetency.Location = New System.Drawing.Point(13, 181)
        Me.lblResultCompetency.Name = "lblResultCompetency"
        Me.lblResultCompetency.Size = New System.Drawing.Size(514, 19)
        Me.lblResultCompetency.TabIndex = 13
        Me.lblResultCompetency.Text = "lblResultCompetency"
        '
        'dgCompetency
        '
        Me.dgCompetency.AllowUserToAddRows = False
        Me.dgCompetency.AllowUserToDeleteRows = False
        Me.dgCompetency.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCompetency.Location = New System.Drawing.Point(14, 23)
        Me.dgCompetency.MultiSelect = False
        Me.dgCompetency.Name = "dgCompetency"
        Me.dgCompetency.ReadOnly = True
        Me.dgCompetency.RowHeadersVisible = False
        Me.dgCompetency.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCompetency.Size = New System.Drawing.Size(513, 155)
        Me.dgCompetency.TabIndex = 12
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(96, 7)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(431, 13)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "To evaluate an area of performance, select a competency from the list and click th" & _
            "e rate"
        '
        'btnRateCompetency
        '
        Me.btnRateCompetency.Location = New System.Drawing.Point(13, 210)
        Me.btnRateCompetency.Name = "btnRateCompetency"
        Me.btnRateCompetency.Size = New System.Drawing.Size(75, 23)
        Me.btnRateCompetency.TabIndex = 10
        Me.btnRateCompetency.Text = "&Rate"
        Me.btnRateCompetency.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.pb)
        Me.TabPage3.Controls.Add(Me.btnAddCurGoal)
        Me.TabPage3.Controls.Add(Me.btnAdjustWgtGoal)
        Me.TabPage3.Controls.Add(Me.lblResultCurrentGoals)
        Me.TabPage3.Controls.Add(Me.btnRateEditGoal)
        Me.TabPage3.Controls.Add(Me.dgCurGoal)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage3.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage3.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage3.Location = New System.Drawing.Point(1, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage3.Selected = False
        Me.TabPage3.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage3.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage3.Size = New System.Drawing.Size(782, 242)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Title = "Current Goals"
        Me.TabPage3.ToolTip = "Page"
        '
        'pb
        '
        Me.pb.Location = New System.Drawing.Point(608, 23)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(175, 177)
        Me.pb.TabIndex = 19
        Me.pb.TabStop = False
        '
        'btnAddCurGoal
        '
        Me.btnAddCurGoal.Location = New System.Drawing.Point(124, 210)
        Me.btnAddCurGoal.Name = "btnAddCurGoal"
        Me.btnAddCurGoal.Size = New System.Drawing.Size(86, 23)
        Me.btnAddCurGoal.TabIndex = 18
        Me.btnAddCurGoal.Text = "Add Goal"
        Me.btnAddCurGoal.UseVisualStyleBackColor = True
        '
        'btnAdjustWgtGoal
        '
        Me.btnAdjustWgtGoal.Location = New System.Drawing.Point(342, 210)
        Me.btnAdjustWgtGoal.Name = "btnAdjustWgtGoal"
        Me.btnAdjustWgtGoal.Size = New System.Drawing.Size(115, 23)
        Me.btnAdjustWgtGoal.TabIndex = 15
        Me.btnAdjustWgtGoal.Text = "Adjust &Weighting"
        Me.btnAdjustWgtGoal.UseVisualStyleBackColor = True
        Me.btnAdjustWgtGoal.Visible = False
        '
        'lblResultCurrentGoals
        '
        Me.lblResultCurrentGoals.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResultCurrentGoals.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultCurrentGoals.Location = New System.Drawing.Point(13, 184)
        Me.lblResultCurrentGoals.Name = "lblResultCurrentGoals"
        Me.lblResultCurrentGoals.Size = New System.Drawing.Size(563, 16)
        Me.lblResultCurrentGoals.TabIndex = 16
        Me.lblResultCurrentGoals.Text = "lblResultCurrentGoals"
        '
        'btnRateEditGoal
        '
        Me.btnRateEditGoal.Location = New System.Drawing.Point(14, 210)
        Me.btnRateEditGoal.Name = "btnRateEditGoal"
        Me.btnRateEditGoal.Size = New System.Drawing.Size(104, 23)
        Me.btnRateEditGoal.TabIndex = 11
        Me.btnRateEditGoal.Text = "&Rate / Edit Goal"
        Me.btnRateEditGoal.UseVisualStyleBackColor = True
        '
        'dgCurGoal
        '
        Me.dgCurGoal.AllowUserToAddRows = False
        Me.dgCurGoal.AllowUserToDeleteRows = False
        Me.dgCurGoal.AllowUserToResizeRows = False
        Me.dgCurGoal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCurGoal.Location = New System.Drawing.Point(14, 23)
        Me.dgCurGoal.Name = "dgCurGoal"
        Me.dgCurGoal.ReadOnly = True
        Me.dgCurGoal.RowHeadersVisible = False
        Me.dgCurGoal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCurGoal.Size = New System.Drawing.Size(562, 156)
        Me.dgCurGoal.TabIndex = 15
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(11, 5)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(358, 13)
        Me.Label28.TabIndex = 14
        Me.Label28.Text = "The following current goals have due dates within this reviewew's period."
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgFutureGoal)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.lblReviewDt1)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.btnAddFutureGoal)
        Me.TabPage4.Controls.Add(Me.btnEditFutureGoal)
        Me.TabPage4.Controls.Add(Me.btnToFormFutureGoal)
        Me.TabPage4.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage4.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage4.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage4.Location = New System.Drawing.Point(1, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage4.Selected = False
        Me.TabPage4.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage4.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage4.Size = New System.Drawing.Size(782, 242)
        Me.TabPage4.TabIndex = 7
        Me.TabPage4.Title = "Future Goals"
        Me.TabPage4.ToolTip = "Page"
        '
        'dgFutureGoal
        '
        Me.dgFutureGoal.AllowUserToAddRows = False
        Me.dgFutureGoal.AllowUserToDeleteRows = False
        Me.dgFutureGoal.AllowUserToResizeRows = False
        Me.dgFutureGoal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFutureGoal.Location = New System.Drawing.Point(14, 44)
        Me.dgFutureGoal.MultiSelect = False
        Me.dgFutureGoal.Name = "dgFutureGoal"
        Me.dgFutureGoal.ReadOnly = True
        Me.dgFutureGoal.RowHeadersVisible = False
        Me.dgFutureGoal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgFutureGoal.Size = New System.Drawing.Size(382, 150)
        Me.dgFutureGoal.TabIndex = 19
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(11, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(273, 13)
        Me.Label30.TabIndex = 18
        Me.Label30.Text = "To copy a future goal to the review, click Copy To Form"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(411, 5)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(278, 13)
        Me.Label29.TabIndex = 17
        Me.Label29.Text = "To edit or view a goals, select from the list and click Edit."
        '
        'lblReviewDt1
        '
        Me.lblReviewDt1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReviewDt1.Location = New System.Drawing.Point(342, 5)
        Me.lblReviewDt1.Name = "lblReviewDt1"
        Me.lblReviewDt1.Size = New System.Drawing.Size(70, 13)
        Me.lblReviewDt1.TabIndex = 16
        Me.lblReviewDt1.Text = "lblReviewDt1"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(11, 5)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(334, 13)
        Me.Label27.TabIndex = 15
        Me.Label27.Text = "The following goals have due dates later than this review's period of"
        '
        'btnAddFutureGoal
        '
        Me.btnAddFutureGoal.Location = New System.Drawing.Point(198, 210)
        Me.btnAddFutureGoal.Name = "btnAddFutureGoal"
        Me.btnAddFutureGoal.Size = New System.Drawing.Size(86, 23)
        Me.btnAddFutureGoal.TabIndex = 14
        Me.btnAddFutureGoal.Text = "Add"
        Me.btnAddFutureGoal.UseVisualStyleBackColor = True
        Me.btnAddFutureGoal.Visible = False
        '
        'btnEditFutureGoal
        '
        Me.btnEditFutureGoal.Location = New System.Drawing.Point(106, 210)
        Me.btnEditFutureGoal.Name = "btnEditFutureGoal"
        Me.btnEditFutureGoal.Size = New System.Drawing.Size(86, 23)
        Me.btnEditFutureGoal.TabIndex = 13
        Me.btnEditFutureGoal.Text = "Edit "
        Me.btnEditFutureGoal.UseVisualStyleBackColor = True
        Me.btnEditFutureGoal.Visible = False
        '
        'btnToFormFutureGoal
        '
        Me.btnToFormFutureGoal.Location = New System.Drawing.Point(14, 210)
        Me.btnToFormFutureGoal.Name = "btnToFormFutureGoal"
        Me.btnToFormFutureGoal.Size = New System.Drawing.Size(86, 23)
        Me.btnToFormFutureGoal.TabIndex = 12
        Me.btnToFormFutureGoal.Text = "Copy To Form"
        Me.btnToFormFutureGoal.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.PnlCoachingIdea)
        Me.TabPage5.Controls.Add(Me.dgDevPlan)
        Me.TabPage5.Controls.Add(Me.Label31)
        Me.TabPage5.Controls.Add(Me.btnCoachingIdea)
        Me.TabPage5.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage5.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage5.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage5.Location = New System.Drawing.Point(1, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage5.Selected = False
        Me.TabPage5.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage5.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage5.Size = New System.Drawing.Size(782, 242)
        Me.TabPage5.TabIndex = 8
        Me.TabPage5.Title = "Development Plans"
        Me.TabPage5.ToolTip = "Page"
        '
        'PnlCoachingIdea
        '
        Me.PnlCoachingIdea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlCoachingIdea.Controls.Add(Me.tvCoach)
        Me.PnlCoachingIdea.Controls.Add(Me.btnCloseCoaching)
        Me.PnlCoachingIdea.Controls.Add(Me.btnCopyToForm)
        Me.PnlCoachingIdea.Location = New System.Drawing.Point(291, 5)
        Me.PnlCoachingIdea.Name = "PnlCoachingIdea"
        Me.PnlCoachingIdea.Size = New System.Drawing.Size(473, 199)
        Me.PnlCoachingIdea.TabIndex = 18
        Me.PnlCoachingIdea.Visible = False
        '
        'tvCoach
        '
        Me.tvCoach.Location = New System.Drawing.Point(9, 24)
        Me.tvCoach.Name = "tvCoach"
        Me.tvCoach.Size = New System.Drawing.Size(442, 139)
        Me.tvCoach.TabIndex = 3
        Me.tvCoach.Theme = CType((New AltaVim.WinForms.Themes.DefaultTreeViewTheme), AltaVim.WinForms.Themes.TreeViewThemeBase)
        Me.tvCoach.Theme.CollapseImage = CType(resources.GetObject("DefaultTreeViewTheme1.CollapseImage"), System.Drawing.Image)
        Me.tvCoach.Theme.ExpandImage = CType(resources.GetObject("DefaultTreeViewTheme1.ExpandImage"), System.Drawing.Image)
        Me.tvCoach.Theme.LineDashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.tvCoach.Theme.Tree = Me.tvCoach
        '
        'btnCloseCoaching
        '
        Me.btnCloseCoaching.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseCoaching.Location = New System.Drawing.Point(448, -1)
        Me.btnCloseCoaching.Name = "btnCloseCoaching"
        Me.btnCloseCoaching.Size = New System.Drawing.Size(20, 21)
        Me.btnCloseCoaching.TabIndex = 2
        Me.btnCloseCoaching.Text = "X"
        Me.btnCloseCoaching.UseVisualStyleBackColor = True
        '
        'btnCopyToForm
        '
        Me.btnCopyToForm.Location = New System.Drawing.Point(9, 169)
        Me.btnCopyToForm.Name = "btnCopyToForm"
        Me.btnCopyToForm.Size = New System.Drawing.Size(190, 23)
        Me.btnCopyToForm.TabIndex = 1
        Me.btnCopyToForm.Text = "Copy Ideas to the Review Form"
        Me.btnCopyToForm.UseVisualStyleBackColor = True
        '
        'dgDevPlan
        '
        Me.dgDevPlan.AllowUserToAddRows = False
        Me.dgDevPlan.AllowUserToDeleteRows = False
        Me.dgDevPlan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDevPlan.Location = New System.Drawing.Point(14, 31)
        Me.dgDevPlan.MultiSelect = False
        Me.dgDevPlan.Name = "dgDevPlan"
        Me.dgDevPlan.ReadOnly = True
        Me.dgDevPlan.RowHeadersVisible = False
        Me.dgDevPlan.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDevPlan.Size = New System.Drawing.Size(499, 150)
        Me.dgDevPlan.TabIndex = 17
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(11, 5)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(543, 13)
        Me.Label31.TabIndex = 16
        Me.Label31.Text = "Click Advice for help writing this section. Click Coaching Ideas for ways to impr" & _
            "ove performance by competency."
        '
        'btnCoachingIdea
        '
        Me.btnCoachingIdea.Location = New System.Drawing.Point(14, 210)
        Me.btnCoachingIdea.Name = "btnCoachingIdea"
        Me.btnCoachingIdea.Size = New System.Drawing.Size(86, 23)
        Me.btnCoachingIdea.TabIndex = 13
        Me.btnCoachingIdea.Text = "Coaching Idea"
        Me.btnCoachingIdea.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.lblResultRatingReview)
        Me.TabPage6.Controls.Add(Me.btnAdjustWeighting)
        Me.TabPage6.Controls.Add(Me.dgSummary)
        Me.TabPage6.Controls.Add(Me.Label32)
        Me.TabPage6.Controls.Add(Me.btnSummaryExample)
        Me.TabPage6.Controls.Add(Me.btnCopyRating)
        Me.TabPage6.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage6.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage6.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage6.Location = New System.Drawing.Point(1, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage6.Selected = False
        Me.TabPage6.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage6.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage6.Size = New System.Drawing.Size(782, 242)
        Me.TabPage6.TabIndex = 9
        Me.TabPage6.Title = "Summary"
        Me.TabPage6.ToolTip = "Page"
        '
        'lblResultRatingReview
        '
        Me.lblResultRatingReview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResultRatingReview.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultRatingReview.Location = New System.Drawing.Point(14, 149)
        Me.lblResultRatingReview.Name = "lblResultRatingReview"
        Me.lblResultRatingReview.Size = New System.Drawing.Size(401, 37)
        Me.lblResultRatingReview.TabIndex = 17
        '
        'btnAdjustWeighting
        '
        Me.btnAdjustWeighting.Location = New System.Drawing.Point(14, 119)
        Me.btnAdjustWeighting.Name = "btnAdjustWeighting"
        Me.btnAdjustWeighting.Size = New System.Drawing.Size(118, 23)
        Me.btnAdjustWeighting.TabIndex = 19
        Me.btnAdjustWeighting.Text = "Adjust &Weighting"
        Me.btnAdjustWeighting.UseVisualStyleBackColor = True
        '
        'dgSummary
        '
        Me.dgSummary.AllowUserToAddRows = False
        Me.dgSummary.AllowUserToDeleteRows = False
        Me.dgSummary.AllowUserToResizeRows = False
        Me.dgSummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSummary.Location = New System.Drawing.Point(14, 30)
        Me.dgSummary.MultiSelect = False
        Me.dgSummary.Name = "dgSummary"
        Me.dgSummary.ReadOnly = True
        Me.dgSummary.RowHeadersVisible = False
        Me.dgSummary.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSummary.Size = New System.Drawing.Size(401, 83)
        Me.dgSummary.TabIndex = 18
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(11, 5)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(581, 13)
        Me.Label32.TabIndex = 17
        Me.Label32.Text = "Click Advice for Assistance with creating the Summary section. Click Summary Exam" & _
            "ples for  text you can copy and Edit."
        '
        'btnSummaryExample
        '
        Me.btnSummaryExample.Location = New System.Drawing.Point(139, 210)
        Me.btnSummaryExample.Name = "btnSummaryExample"
        Me.btnSummaryExample.Size = New System.Drawing.Size(118, 23)
        Me.btnSummaryExample.TabIndex = 15
        Me.btnSummaryExample.Text = "Summary Example"
        Me.btnSummaryExample.UseVisualStyleBackColor = True
        '
        'btnCopyRating
        '
        Me.btnCopyRating.Location = New System.Drawing.Point(14, 210)
        Me.btnCopyRating.Name = "btnCopyRating"
        Me.btnCopyRating.Size = New System.Drawing.Size(118, 23)
        Me.btnCopyRating.TabIndex = 14
        Me.btnCopyRating.Text = "Copy Rating To Form"
        Me.btnCopyRating.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.txtReviewerComment)
        Me.TabPage8.Controls.Add(Me.txtEmpComment)
        Me.TabPage8.Controls.Add(Me.Label34)
        Me.TabPage8.Controls.Add(Me.Label33)
        Me.TabPage8.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage8.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage8.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage8.Location = New System.Drawing.Point(1, 24)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage8.Selected = False
        Me.TabPage8.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage8.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage8.Size = New System.Drawing.Size(782, 242)
        Me.TabPage8.TabIndex = 10
        Me.TabPage8.Title = "Comment"
        Me.TabPage8.ToolTip = "Page"
        '
        'txtReviewerComment
        '
        Me.txtReviewerComment.Location = New System.Drawing.Point(5, 145)
        Me.txtReviewerComment.Multiline = True
        Me.txtReviewerComment.Name = "txtReviewerComment"
        Me.txtReviewerComment.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtReviewerComment.Size = New System.Drawing.Size(689, 90)
        Me.txtReviewerComment.TabIndex = 3
        '
        'txtEmpComment
        '
        Me.txtEmpComment.Location = New System.Drawing.Point(6, 29)
        Me.txtEmpComment.Multiline = True
        Me.txtEmpComment.Name = "txtEmpComment"
        Me.txtEmpComment.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtEmpComment.Size = New System.Drawing.Size(688, 90)
        Me.txtEmpComment.TabIndex = 2
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(5, 129)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(104, 13)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "Reviewer Comment:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(3, 13)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(105, 13)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Employee Comment:"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtReviewerTitle)
        Me.TabPage1.Controls.Add(Me.txtReviewer)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.cboCurr)
        Me.TabPage1.Controls.Add(Me.dtNextReview)
        Me.TabPage1.Controls.Add(Me.dtLastReview)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.txtUDF4)
        Me.TabPage1.Controls.Add(Me.txtUDF3)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.txtUDF2)
        Me.TabPage1.Controls.Add(Me.txtUDF1)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.txtLocation)
        Me.TabPage1.Controls.Add(Me.txtDivision)
        Me.TabPage1.Controls.Add(Me.txtDepartment)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.txtJobTitle)
        Me.TabPage1.Controls.Add(Me.cboTaxStatus)
        Me.TabPage1.Controls.Add(Me.cboPayFreq)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.txtSalaryGrade)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtJobCode)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.btnForm)
        Me.TabPage1.Controls.Add(Me.txtSalary)
        Me.TabPage1.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Location = New System.Drawing.Point(1, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage1.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Size = New System.Drawing.Size(782, 242)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Title = "Review Info"
        Me.TabPage1.ToolTip = "Page"
        '
        'txtReviewerTitle
        '
        Me.txtReviewerTitle.Enabled = False
        Me.txtReviewerTitle.Location = New System.Drawing.Point(356, 79)
        Me.txtReviewerTitle.Name = "txtReviewerTitle"
        Me.txtReviewerTitle.Size = New System.Drawing.Size(141, 21)
        Me.txtReviewerTitle.TabIndex = 50
        '
        'txtReviewer
        '
        Me.txtReviewer.Enabled = False
        Me.txtReviewer.Location = New System.Drawing.Point(356, 55)
        Me.txtReviewer.Name = "txtReviewer"
        Me.txtReviewer.Size = New System.Drawing.Size(141, 21)
        Me.txtReviewer.TabIndex = 49
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(272, 82)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(83, 13)
        Me.Label16.TabIndex = 48
        Me.Label16.Text = "Reviewer Title"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(272, 58)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(83, 13)
        Me.Label15.TabIndex = 47
        Me.Label15.Text = "Reviewer Name"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboCurr
        '
        Me.cboCurr.FormattingEnabled = True
        Me.cboCurr.Location = New System.Drawing.Point(199, 126)
        Me.cboCurr.Name = "cboCurr"
        Me.cboCurr.Size = New System.Drawing.Size(66, 21)
        Me.cboCurr.TabIndex = 46
        '
        'dtNextReview
        '
        Me.dtNextReview.CustomFormat = "dd/MM/yyyy"
        Me.dtNextReview.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtNextReview.Location = New System.Drawing.Point(634, 173)
        Me.dtNextReview.Name = "dtNextReview"
        Me.dtNextReview.Size = New System.Drawing.Size(86, 21)
        Me.dtNextReview.TabIndex = 44
        '
        'dtLastReview
        '
        Me.dtLastReview.CustomFormat = "dd/MM/yyyy"
        Me.dtLastReview.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtLastReview.Location = New System.Drawing.Point(634, 150)
        Me.dtLastReview.Name = "dtLastReview"
        Me.dtLastReview.Size = New System.Drawing.Size(86, 21)
        Me.dtLastReview.TabIndex = 43
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(502, 174)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(130, 13)
        Me.Label25.TabIndex = 42
        Me.Label25.Text = "Next Review Date"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(502, 153)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(130, 13)
        Me.Label24.TabIndex = 41
        Me.Label24.Text = "Last Review Date"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUDF4
        '
        Me.txtUDF4.Location = New System.Drawing.Point(634, 127)
        Me.txtUDF4.Name = "txtUDF4"
        Me.txtUDF4.Size = New System.Drawing.Size(141, 21)
        Me.txtUDF4.TabIndex = 40
        '
        'txtUDF3
        '
        Me.txtUDF3.Location = New System.Drawing.Point(634, 103)
        Me.txtUDF3.Name = "txtUDF3"
        Me.txtUDF3.Size = New System.Drawing.Size(141, 21)
        Me.txtUDF3.TabIndex = 39
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(502, 106)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(130, 13)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "User-Defined 3"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(502, 130)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(130, 13)
        Me.Label23.TabIndex = 37
        Me.Label23.Text = "User-Defined 4"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUDF2
        '
        Me.txtUDF2.Location = New System.Drawing.Point(634, 79)
        Me.txtUDF2.Name = "txtUDF2"
        Me.txtUDF2.Size = New System.Drawing.Size(141, 21)
        Me.txtUDF2.TabIndex = 36
        '
        'txtUDF1
        '
        Me.txtUDF1.Location = New System.Drawing.Point(634, 55)
        Me.txtUDF1.Name = "txtUDF1"
        Me.txtUDF1.Size = New System.Drawing.Size(141, 21)
        Me.txtUDF1.TabIndex = 35
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(502, 58)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(130, 13)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "User-Defined 1"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(502, 82)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(130, 13)
        Me.Label21.TabIndex = 33
        Me.Label21.Text = "User-Defined 2"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(356, 151)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(141, 21)
        Me.txtLocation.TabIndex = 32
        '
        'txtDivision
        '
        Me.txtDivision.Location = New System.Drawing.Point(356, 127)
        Me.txtDivision.Name = "txtDivision"
        Me.txtDivision.Size = New System.Drawing.Size(141, 21)
        Me.txtDivision.TabIndex = 31
        '
        'txtDepartment
        '
        Me.txtDepartment.Location = New System.Drawing.Point(356, 103)
        Me.txtDepartment.Name = "txtDepartment"
        Me.txtDepartment.Size = New System.Drawing.Size(141, 21)
        Me.txtDepartment.TabIndex = 30
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(272, 130)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(83, 13)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "Division"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(272, 154)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 13)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Location"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(272, 106)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(83, 13)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "Department"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJobTitle
        '
        Me.txtJobTitle.Location = New System.Drawing.Point(96, 79)
        Me.txtJobTitle.Name = "txtJobTitle"
        Me.txtJobTitle.Size = New System.Drawing.Size(141, 21)
        Me.txtJobTitle.TabIndex = 13
        '
        'cboTaxStatus
        '
        Me.cboTaxStatus.FormattingEnabled = True
        Me.cboTaxStatus.Location = New System.Drawing.Point(96, 175)
        Me.cboTaxStatus.Name = "cboTaxStatus"
        Me.cboTaxStatus.Size = New System.Drawing.Size(100, 21)
        Me.cboTaxStatus.TabIndex = 22
        '
        'cboPayFreq
        '
        Me.cboPayFreq.FormattingEnabled = True
        Me.cboPayFreq.Location = New System.Drawing.Point(96, 151)
        Me.cboPayFreq.Name = "cboPayFreq"
        Me.cboPayFreq.Size = New System.Drawing.Size(100, 21)
        Me.cboPayFreq.TabIndex = 21
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 175)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 13)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "TAX Status"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 154)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(83, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Pay Frequency"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Salary"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSalaryGrade
        '
        Me.txtSalaryGrade.Location = New System.Drawing.Point(96, 103)
        Me.txtSalaryGrade.Name = "txtSalaryGrade"
        Me.txtSalaryGrade.Size = New System.Drawing.Size(100, 21)
        Me.txtSalaryGrade.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Salary Grade"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 82)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Job Title"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJobCode
        '
        Me.txtJobCode.Location = New System.Drawing.Point(96, 55)
        Me.txtJobCode.Name = "txtJobCode"
        Me.txtJobCode.Size = New System.Drawing.Size(100, 21)
        Me.txtJobCode.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Job Code"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(241, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(249, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "indicate which fields appear on the review heading"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(213, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "bold"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(114, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Field name below in"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblFormName)
        Me.Panel1.Controls.Add(Me.lblGender)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblFirstName)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(772, 24)
        Me.Panel1.TabIndex = 7
        '
        'lblFormName
        '
        Me.lblFormName.AutoSize = True
        Me.lblFormName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormName.Location = New System.Drawing.Point(480, 4)
        Me.lblFormName.Name = "lblFormName"
        Me.lblFormName.Size = New System.Drawing.Size(68, 13)
        Me.lblFormName.TabIndex = 5
        Me.lblFormName.Text = "lblFormName"
        '
        'lblGender
        '
        Me.lblGender.AutoSize = True
        Me.lblGender.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGender.Location = New System.Drawing.Point(283, 4)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(52, 13)
        Me.lblGender.TabIndex = 4
        Me.lblGender.Text = "lblGender"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(365, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Review Form Name : "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(234, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Gender : "
        '
        'lblFirstName
        '
        Me.lblFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstName.Location = New System.Drawing.Point(80, 4)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(143, 13)
        Me.lblFirstName.TabIndex = 1
        Me.lblFirstName.Text = "lblFirstName"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "First Name : "
        '
        'btnForm
        '
        Me.btnForm.Location = New System.Drawing.Point(14, 210)
        Me.btnForm.Name = "btnForm"
        Me.btnForm.Size = New System.Drawing.Size(146, 23)
        Me.btnForm.TabIndex = 5
        Me.btnForm.Text = "Copy Changes to &Form"
        Me.btnForm.UseVisualStyleBackColor = True
        '
        'txtSalary
        '
        Me.txtSalary.AllowSpace = False
        Me.txtSalary.Location = New System.Drawing.Point(96, 126)
        Me.txtSalary.Name = "txtSalary"
        Me.txtSalary.Size = New System.Drawing.Size(100, 21)
        Me.txtSalary.TabIndex = 45
        Me.txtSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.dgvReviewer)
        Me.TabPage7.Controls.Add(Me.btnAssign)
        Me.TabPage7.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage7.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage7.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage7.Location = New System.Drawing.Point(1, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage7.Selected = False
        Me.TabPage7.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage7.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage7.Size = New System.Drawing.Size(782, 242)
        Me.TabPage7.TabIndex = 11
        Me.TabPage7.Title = "Reviewer"
        Me.TabPage7.ToolTip = "Reviewer"
        '
        'dgvReviewer
        '
        Me.dgvReviewer.AllowUserToAddRows = False
        Me.dgvReviewer.AllowUserToDeleteRows = False
        Me.dgvReviewer.AllowUserToResizeRows = False
        Me.dgvReviewer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReviewer.Location = New System.Drawing.Point(5, 3)
        Me.dgvReviewer.MultiSelect = False
        Me.dgvReviewer.Name = "dgvReviewer"
        Me.dgvReviewer.ReadOnly = True
        Me.dgvReviewer.RowHeadersVisible = False
        Me.dgvReviewer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvReviewer.Size = New System.Drawing.Size(591, 207)
        Me.dgvReviewer.TabIndex = 50
        '
        'btnAssign
        '
        Me.btnAssign.Location = New System.Drawing.Point(5, 216)
        Me.btnAssign.Name = "btnAssign"
        Me.btnAssign.Size = New System.Drawing.Size(146, 23)
        Me.btnAssign.TabIndex = 49
        Me.btnAssign.Text = "Assign Other Reviewer"
        Me.btnAssign.UseVisualStyleBackColor = True
        Me.btnAssign.Visible = False
        '
        'btnAdvice
        '
        Me.btnAdvice.Location = New System.Drawing.Point(317, 315)
        Me.btnAdvice.Name = "btnAdvice"
        Me.btnAdvice.Size = New System.Drawing.Size(75, 23)
        Me.btnAdvice.TabIndex = 10
        Me.btnAdvice.Text = "&Advice"
        Me.btnAdvice.UseVisualStyleBackColor = True
        Me.btnAdvice.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(626, 311)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(5, 315)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 11
        Me.btnHelp.Text = "&Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(713, 311)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(77, 23)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "&OK"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cbComplete
        '
        Me.cbComplete.AutoSize = True
        Me.cbComplete.Location = New System.Drawing.Point(494, 315)
        Me.cbComplete.Name = "cbComplete"
        Me.cbComplete.Size = New System.Drawing.Size(109, 17)
        Me.cbComplete.TabIndex = 15
        Me.cbComplete.Text = "Complete Review"
        Me.cbComplete.UseVisualStyleBackColor = True
        '
        'btnPeriod
        '
        Me.btnPeriod.Location = New System.Drawing.Point(88, 315)
        Me.btnPeriod.Name = "btnPeriod"
        Me.btnPeriod.Size = New System.Drawing.Size(89, 23)
        Me.btnPeriod.TabIndex = 16
        Me.btnPeriod.Text = "Change Period"
        Me.btnPeriod.UseVisualStyleBackColor = True
        '
        'btnReformat
        '
        Me.btnReformat.Location = New System.Drawing.Point(183, 315)
        Me.btnReformat.Name = "btnReformat"
        Me.btnReformat.Size = New System.Drawing.Size(119, 23)
        Me.btnReformat.TabIndex = 18
        Me.btnReformat.Text = "Reformat Document"
        Me.btnReformat.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Location = New System.Drawing.Point(6, 344)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(783, 16)
        Me.Panel2.TabIndex = 19
        '
        'FrmReviewTrsEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(793, 366)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnReformat)
        Me.Controls.Add(Me.btnPeriod)
        Me.Controls.Add(Me.cbComplete)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnAdvice)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.txtPeriod)
        Me.Controls.Add(Me.txtEmployee)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "FrmReviewTrsEntry"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Review Sections"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgCompetency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCurGoal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.dgFutureGoal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.PnlCoachingIdea.ResumeLayout(False)
        CType(Me.tvCoach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDevPlan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.dgSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        CType(Me.dgvReviewer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
