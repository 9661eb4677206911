Partial Class FrmDesignerMaintenance
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New Crownwood.DotNetMagic.Controls.TabControl()
        Me.TabSection = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.chkSuppliedSection = New System.Windows.Forms.CheckBox()
        Me.btnSaveSection = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDescSection = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtIDSection = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgSection = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabField = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnSaveField = New System.Windows.Forms.Button()
        Me.txtDescField = New System.Windows.Forms.TextBox()
        Me.dgField = New System.Windows.Forms.DataGridView()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtIDField = New System.Windows.Forms.TextBox()
        Me.TabRating = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.chkSuppliedRating = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnSaveRating = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtDescRating = New System.Windows.Forms.TextBox()
        Me.dgRating = New System.Windows.Forms.DataGridView()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtIDRating = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabCompetency = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnCopyCompetency = New System.Windows.Forms.Button()
        Me.btnSaveCompetency = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtElementID = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtElementName = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtAlter3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAlter2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAlter1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.btnDevPlan = New System.Windows.Forms.Button()
        Me.btnIntelitext = New System.Windows.Forms.Button()
        Me.btnRemoveFromList = New System.Windows.Forms.Button()
        Me.btnSaveToList = New System.Windows.Forms.Button()
        Me.btnNewFactor = New System.Windows.Forms.Button()
        Me.txtFactorName = New System.Windows.Forms.TextBox()
        Me.txtFactorID = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dgFactor = New System.Windows.Forms.DataGridView()
        Me.dgCompetency = New System.Windows.Forms.DataGridView()
        Me.btnNewCompetency = New System.Windows.Forms.Button()
        Me.TabIntelitext = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.cbCombine = New System.Windows.Forms.CheckBox()
        Me.btnTestInteli = New System.Windows.Forms.Button()
        Me.btnSaveInteli = New System.Windows.Forms.Button()
        Me.txtResultInteli = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cb3d = New System.Windows.Forms.CheckBox()
        Me.cb3c = New System.Windows.Forms.CheckBox()
        Me.cb2d = New System.Windows.Forms.CheckBox()
        Me.cb2c = New System.Windows.Forms.CheckBox()
        Me.txtInteli3 = New System.Windows.Forms.TextBox()
        Me.cb3b = New System.Windows.Forms.CheckBox()
        Me.cb3a = New System.Windows.Forms.CheckBox()
        Me.txtInteli2 = New System.Windows.Forms.TextBox()
        Me.cb2b = New System.Windows.Forms.CheckBox()
        Me.cb2A = New System.Windows.Forms.CheckBox()
        Me.txtInteli1 = New System.Windows.Forms.TextBox()
        Me.cb1B = New System.Windows.Forms.CheckBox()
        Me.cb1A = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupRate = New System.Windows.Forms.GroupBox()
        Me.btnRate5 = New Crownwood.DotNetMagic.Controls.ButtonWithStyle()
        Me.btnRate4 = New Crownwood.DotNetMagic.Controls.ButtonWithStyle()
        Me.btnRate3 = New Crownwood.DotNetMagic.Controls.ButtonWithStyle()
        Me.btnRate2 = New Crownwood.DotNetMagic.Controls.ButtonWithStyle()
        Me.btnRate1 = New Crownwood.DotNetMagic.Controls.ButtonWithStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cboFactorInteli = New System.Windows.Forms.ComboBox()
        Me.lblCompetencyInteli = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabDevPlan = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.txtIdeaDevPlan = New System.Windows.Forms.TextBox()
        Me.btnSaveDevPlan = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnNewDevPlan = New System.Windows.Forms.Button()
        Me.txtSeqDevPlan = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.dgDevPlan = New System.Windows.Forms.DataGridView()
        Me.btnDEV = New Crownwood.DotNetMagic.Controls.ButtonWithStyle()
        Me.btnIMP = New Crownwood.DotNetMagic.Controls.ButtonWithStyle()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cboFactorDevPlan = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblCompetencyDevPlan = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabSection.SuspendLayout()
        CType(Me.dgSection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabField.SuspendLayout()
        CType(Me.dgField, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabRating.SuspendLayout()
        CType(Me.dgRating, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCompetency.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCompetency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabIntelitext.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupRate.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabDevPlan.SuspendLayout()
        CType(Me.dgDevPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.White
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.OfficeDockSides = False
        Me.TabControl1.PositionTop = True
        Me.TabControl1.SelectedIndex = 4
        Me.TabControl1.ShowDropSelect = False
        Me.TabControl1.Size = New System.Drawing.Size(655, 593)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabPages.AddRange(New Crownwood.DotNetMagic.Controls.TabPage() {Me.TabSection, Me.TabField, Me.TabRating, Me.TabCompetency, Me.TabIntelitext, Me.TabDevPlan})
        Me.TabControl1.TextTips = True
        '
        'TabSection
        '
        Me.TabSection.Controls.Add(Me.chkSuppliedSection)
        Me.TabSection.Controls.Add(Me.btnSaveSection)
        Me.TabSection.Controls.Add(Me.Label19)
        Me.TabSection.Controls.Add(Me.txtDescSection)
        Me.TabSection.Controls.Add(Me.Label2)
        Me.TabSection.Controls.Add(Me.txtIDSection)
        Me.TabSection.Controls.Add(Me.Label3)
        Me.TabSection.Controls.Add(Me.dgSection)
        Me.TabSection.Controls.Add(Me.Label1)
        Me.TabSection.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabSection.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabSection.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabSection.Location = New System.Drawing.Point(1, 24)
        Me.TabSection.Name = "TabSection"
        Me.TabSection.SelectBackColor = System.Drawing.Color.Empty
        Me.TabSection.Selected = False
        Me.TabSection.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabSection.SelectTextColor = System.Drawing.Color.Empty
        Me.TabSection.Size = New System.Drawing.Size(653, 568)
        Me.TabSection.TabIndex = 4
        Me.TabSection.Title = "Section"
        Me.TabSection.ToolTip = "Page"
        '
        'chkSuppliedSection
        '
        Me.chkSuppliedSection.AutoSize = True
        Me.chkSuppliedSection.Location = New System.Drawing.Point(83, 460)
        Me.chkSuppliedSection.Name = "chkSuppliedSection"
        Me.chkSuppliedSection.Size = New System.Drawing.Size(15, 14)
        Me.chkSuppliedSection.TabIndex = 8
        Me.chkSuppliedSection.UseVisualStyleBackColor = True
        Me.chkSuppliedSection.Visible = False
        '
        'btnSaveSection
        '
        Me.btnSaveSection.Location = New System.Drawing.Point(14, 494)
        Me.btnSaveSection.Name = "btnSaveSection"
        Me.btnSaveSection.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveSection.TabIndex = 12
        Me.btnSaveSection.Text = "&Save"
        Me.btnSaveSection.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 460)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(47, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Supplied"
        Me.Label19.Visible = False
        '
        'txtDescSection
        '
        Me.txtDescSection.Location = New System.Drawing.Point(83, 433)
        Me.txtDescSection.Name = "txtDescSection"
        Me.txtDescSection.Size = New System.Drawing.Size(246, 21)
        Me.txtDescSection.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 436)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Description"
        '
        'txtIDSection
        '
        Me.txtIDSection.Location = New System.Drawing.Point(83, 409)
        Me.txtIDSection.Name = "txtIDSection"
        Me.txtIDSection.ReadOnly = True
        Me.txtIDSection.Size = New System.Drawing.Size(57, 21)
        Me.txtIDSection.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 412)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Section ID"
        '
        'dgSection
        '
        Me.dgSection.AllowUserToAddRows = False
        Me.dgSection.AllowUserToDeleteRows = False
        Me.dgSection.AllowUserToResizeRows = False
        Me.dgSection.BackgroundColor = System.Drawing.Color.White
        Me.dgSection.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSection.Location = New System.Drawing.Point(14, 60)
        Me.dgSection.MultiSelect = False
        Me.dgSection.Name = "dgSection"
        Me.dgSection.ReadOnly = True
        Me.dgSection.RowHeadersVisible = False
        Me.dgSection.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSection.Size = New System.Drawing.Size(482, 321)
        Me.dgSection.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(403, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Use this screen to maintain 'Section' that listed in Review Designer, in 'Section" & _
            "' tab."
        '
        'TabField
        '
        Me.TabField.Controls.Add(Me.Label14)
        Me.TabField.Controls.Add(Me.btnSaveField)
        Me.TabField.Controls.Add(Me.txtDescField)
        Me.TabField.Controls.Add(Me.dgField)
        Me.TabField.Controls.Add(Me.Label12)
        Me.TabField.Controls.Add(Me.Label13)
        Me.TabField.Controls.Add(Me.txtIDField)
        Me.TabField.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabField.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabField.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabField.Location = New System.Drawing.Point(1, 24)
        Me.TabField.Name = "TabField"
        Me.TabField.SelectBackColor = System.Drawing.Color.Empty
        Me.TabField.Selected = False
        Me.TabField.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabField.SelectTextColor = System.Drawing.Color.Empty
        Me.TabField.Size = New System.Drawing.Size(653, 568)
        Me.TabField.TabIndex = 6
        Me.TabField.Title = "Heading"
        Me.TabField.ToolTip = "Page"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(449, 13)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Use this screen to maintain 'Review Heading' that listed in Review Designer, in '" & _
            "Heading' tab."
        '
        'btnSaveField
        '
        Me.btnSaveField.Location = New System.Drawing.Point(14, 494)
        Me.btnSaveField.Name = "btnSaveField"
        Me.btnSaveField.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveField.TabIndex = 14
        Me.btnSaveField.Text = "&Save"
        Me.btnSaveField.UseVisualStyleBackColor = True
        '
        'txtDescField
        '
        Me.txtDescField.Location = New System.Drawing.Point(83, 433)
        Me.txtDescField.Name = "txtDescField"
        Me.txtDescField.Size = New System.Drawing.Size(246, 21)
        Me.txtDescField.TabIndex = 13
        '
        'dgField
        '
        Me.dgField.AllowUserToAddRows = False
        Me.dgField.AllowUserToDeleteRows = False
        Me.dgField.AllowUserToResizeRows = False
        Me.dgField.BackgroundColor = System.Drawing.Color.White
        Me.dgField.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgField.Location = New System.Drawing.Point(14, 60)
        Me.dgField.MultiSelect = False
        Me.dgField.Name = "dgField"
        Me.dgField.ReadOnly = True
        Me.dgField.RowHeadersVisible = False
        Me.dgField.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgField.Size = New System.Drawing.Size(482, 321)
        Me.dgField.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 436)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Description"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 412)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Field ID"
        '
        'txtIDField
        '
        Me.txtIDField.Location = New System.Drawing.Point(83, 409)
        Me.txtIDField.Name = "txtIDField"
        Me.txtIDField.ReadOnly = True
        Me.txtIDField.Size = New System.Drawing.Size(57, 21)
        Me.txtIDField.TabIndex = 11
        '
        'TabRating
        '
        Me.TabRating.Controls.Add(Me.chkSuppliedRating)
        Me.TabRating.Controls.Add(Me.Label18)
        Me.TabRating.Controls.Add(Me.btnSaveRating)
        Me.TabRating.Controls.Add(Me.Label15)
        Me.TabRating.Controls.Add(Me.txtDescRating)
        Me.TabRating.Controls.Add(Me.dgRating)
        Me.TabRating.Controls.Add(Me.Label16)
        Me.TabRating.Controls.Add(Me.txtIDRating)
        Me.TabRating.Controls.Add(Me.Label17)
        Me.TabRating.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabRating.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabRating.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabRating.Location = New System.Drawing.Point(1, 24)
        Me.TabRating.Name = "TabRating"
        Me.TabRating.SelectBackColor = System.Drawing.Color.Empty
        Me.TabRating.Selected = False
        Me.TabRating.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabRating.SelectTextColor = System.Drawing.Color.Empty
        Me.TabRating.Size = New System.Drawing.Size(653, 568)
        Me.TabRating.TabIndex = 7
        Me.TabRating.Title = "Rating"
        Me.TabRating.ToolTip = "Page"
        '
        'chkSuppliedRating
        '
        Me.chkSuppliedRating.AutoSize = True
        Me.chkSuppliedRating.Enabled = False
        Me.chkSuppliedRating.Location = New System.Drawing.Point(83, 460)
        Me.chkSuppliedRating.Name = "chkSuppliedRating"
        Me.chkSuppliedRating.Size = New System.Drawing.Size(15, 14)
        Me.chkSuppliedRating.TabIndex = 19
        Me.chkSuppliedRating.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(11, 460)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(47, 13)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Supplied"
        '
        'btnSaveRating
        '
        Me.btnSaveRating.Location = New System.Drawing.Point(14, 494)
        Me.btnSaveRating.Name = "btnSaveRating"
        Me.btnSaveRating.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveRating.TabIndex = 13
        Me.btnSaveRating.Text = "&Save"
        Me.btnSaveRating.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(446, 13)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Use this screen to maintain rating description that used in Review Designer, in '" & _
            "Ratings' tab."
        '
        'txtDescRating
        '
        Me.txtDescRating.Location = New System.Drawing.Point(83, 433)
        Me.txtDescRating.Name = "txtDescRating"
        Me.txtDescRating.Size = New System.Drawing.Size(246, 21)
        Me.txtDescRating.TabIndex = 12
        '
        'dgRating
        '
        Me.dgRating.AllowUserToAddRows = False
        Me.dgRating.AllowUserToDeleteRows = False
        Me.dgRating.AllowUserToResizeRows = False
        Me.dgRating.BackgroundColor = System.Drawing.Color.White
        Me.dgRating.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgRating.Location = New System.Drawing.Point(14, 60)
        Me.dgRating.MultiSelect = False
        Me.dgRating.Name = "dgRating"
        Me.dgRating.ReadOnly = True
        Me.dgRating.RowHeadersVisible = False
        Me.dgRating.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgRating.Size = New System.Drawing.Size(482, 321)
        Me.dgRating.TabIndex = 16
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(11, 436)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Text"
        '
        'txtIDRating
        '
        Me.txtIDRating.Location = New System.Drawing.Point(83, 409)
        Me.txtIDRating.Name = "txtIDRating"
        Me.txtIDRating.ReadOnly = True
        Me.txtIDRating.Size = New System.Drawing.Size(57, 21)
        Me.txtIDRating.TabIndex = 10
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(11, 412)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(52, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Rating ID"
        '
        'TabCompetency
        '
        Me.TabCompetency.Controls.Add(Me.Label28)
        Me.TabCompetency.Controls.Add(Me.btnCopyCompetency)
        Me.TabCompetency.Controls.Add(Me.btnSaveCompetency)
        Me.TabCompetency.Controls.Add(Me.Label4)
        Me.TabCompetency.Controls.Add(Me.Panel1)
        Me.TabCompetency.Controls.Add(Me.dgCompetency)
        Me.TabCompetency.Controls.Add(Me.btnNewCompetency)
        Me.TabCompetency.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabCompetency.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabCompetency.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabCompetency.Location = New System.Drawing.Point(1, 24)
        Me.TabCompetency.Name = "TabCompetency"
        Me.TabCompetency.SelectBackColor = System.Drawing.Color.Empty
        Me.TabCompetency.Selected = False
        Me.TabCompetency.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabCompetency.SelectTextColor = System.Drawing.Color.Empty
        Me.TabCompetency.Size = New System.Drawing.Size(653, 568)
        Me.TabCompetency.TabIndex = 5
        Me.TabCompetency.Title = "Competency"
        Me.TabCompetency.ToolTip = "Competency"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Blue
        Me.Label28.Location = New System.Drawing.Point(296, 260)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(200, 13)
        Me.Label28.TabIndex = 12
        Me.Label28.Text = "--> Click this to save data into database"
        '
        'btnCopyCompetency
        '
        Me.btnCopyCompetency.Location = New System.Drawing.Point(502, 255)
        Me.btnCopyCompetency.Name = "btnCopyCompetency"
        Me.btnCopyCompetency.Size = New System.Drawing.Size(140, 23)
        Me.btnCopyCompetency.TabIndex = 13
        Me.btnCopyCompetency.Text = "&Copy to New Competency"
        Me.btnCopyCompetency.UseVisualStyleBackColor = True
        '
        'btnSaveCompetency
        '
        Me.btnSaveCompetency.Location = New System.Drawing.Point(157, 255)
        Me.btnSaveCompetency.Name = "btnSaveCompetency"
        Me.btnSaveCompetency.Size = New System.Drawing.Size(140, 23)
        Me.btnSaveCompetency.TabIndex = 12
        Me.btnSaveCompetency.Text = "&Save Competency"
        Me.btnSaveCompetency.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(538, 32)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Use this screen to maintain 'Competency' that listed in Review Designer, in 'Comp" & _
            "etencies' tab and competency factor that will be used to review employee performa" & _
            "nce related with selected competency."
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Location = New System.Drawing.Point(7, 281)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(635, 281)
        Me.Panel1.TabIndex = 11
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtElementID)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txtElementName)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(317, 88)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Competency"
        '
        'txtElementID
        '
        Me.txtElementID.Location = New System.Drawing.Point(81, 16)
        Me.txtElementID.Name = "txtElementID"
        Me.txtElementID.ReadOnly = True
        Me.txtElementID.Size = New System.Drawing.Size(83, 21)
        Me.txtElementID.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "ID"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Description"
        '
        'txtElementName
        '
        Me.txtElementName.Location = New System.Drawing.Point(81, 38)
        Me.txtElementName.Name = "txtElementName"
        Me.txtElementName.Size = New System.Drawing.Size(225, 21)
        Me.txtElementName.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtAlter3)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtAlter2)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtAlter1)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(324, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(304, 89)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Alternate Description"
        '
        'txtAlter3
        '
        Me.txtAlter3.Location = New System.Drawing.Point(78, 63)
        Me.txtAlter3.Name = "txtAlter3"
        Me.txtAlter3.Size = New System.Drawing.Size(221, 21)
        Me.txtAlter3.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Alternate 3"
        '
        'txtAlter2
        '
        Me.txtAlter2.Location = New System.Drawing.Point(78, 41)
        Me.txtAlter2.Name = "txtAlter2"
        Me.txtAlter2.Size = New System.Drawing.Size(221, 21)
        Me.txtAlter2.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Alternate 2"
        '
        'txtAlter1
        '
        Me.txtAlter1.Location = New System.Drawing.Point(78, 19)
        Me.txtAlter1.Name = "txtAlter1"
        Me.txtAlter1.Size = New System.Drawing.Size(221, 21)
        Me.txtAlter1.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Alternate 1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.btnDevPlan)
        Me.GroupBox1.Controls.Add(Me.btnIntelitext)
        Me.GroupBox1.Controls.Add(Me.btnRemoveFromList)
        Me.GroupBox1.Controls.Add(Me.btnSaveToList)
        Me.GroupBox1.Controls.Add(Me.btnNewFactor)
        Me.GroupBox1.Controls.Add(Me.txtFactorName)
        Me.GroupBox1.Controls.Add(Me.txtFactorID)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.dgFactor)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 95)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(625, 178)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Factor list of competency"
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(432, 102)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(189, 30)
        Me.Label29.TabIndex = 14
        Me.Label29.Text = "** You can not remove factor that already saved into database."
        '
        'btnDevPlan
        '
        Me.btnDevPlan.Location = New System.Drawing.Point(512, 148)
        Me.btnDevPlan.Name = "btnDevPlan"
        Me.btnDevPlan.Size = New System.Drawing.Size(108, 23)
        Me.btnDevPlan.TabIndex = 10
        Me.btnDevPlan.Text = "&Development Plans"
        Me.btnDevPlan.UseVisualStyleBackColor = True
        '
        'btnIntelitext
        '
        Me.btnIntelitext.Location = New System.Drawing.Point(336, 148)
        Me.btnIntelitext.Name = "btnIntelitext"
        Me.btnIntelitext.Size = New System.Drawing.Size(108, 23)
        Me.btnIntelitext.TabIndex = 9
        Me.btnIntelitext.Text = "&Intelitext"
        Me.btnIntelitext.UseVisualStyleBackColor = True
        '
        'btnRemoveFromList
        '
        Me.btnRemoveFromList.Location = New System.Drawing.Point(545, 76)
        Me.btnRemoveFromList.Name = "btnRemoveFromList"
        Me.btnRemoveFromList.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveFromList.TabIndex = 8
        Me.btnRemoveFromList.Text = "&Remove from list"
        Me.btnRemoveFromList.UseVisualStyleBackColor = True
        '
        'btnSaveToList
        '
        Me.btnSaveToList.Location = New System.Drawing.Point(441, 76)
        Me.btnSaveToList.Name = "btnSaveToList"
        Me.btnSaveToList.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveToList.TabIndex = 7
        Me.btnSaveToList.Text = "&Save to list"
        Me.btnSaveToList.UseVisualStyleBackColor = True
        '
        'btnNewFactor
        '
        Me.btnNewFactor.Location = New System.Drawing.Point(336, 76)
        Me.btnNewFactor.Name = "btnNewFactor"
        Me.btnNewFactor.Size = New System.Drawing.Size(75, 23)
        Me.btnNewFactor.TabIndex = 6
        Me.btnNewFactor.Text = "&New Factor"
        Me.btnNewFactor.UseVisualStyleBackColor = True
        '
        'txtFactorName
        '
        Me.txtFactorName.Location = New System.Drawing.Point(399, 44)
        Me.txtFactorName.Name = "txtFactorName"
        Me.txtFactorName.Size = New System.Drawing.Size(221, 21)
        Me.txtFactorName.TabIndex = 7
        '
        'txtFactorID
        '
        Me.txtFactorID.Location = New System.Drawing.Point(399, 20)
        Me.txtFactorID.Name = "txtFactorID"
        Me.txtFactorID.ReadOnly = True
        Me.txtFactorID.Size = New System.Drawing.Size(76, 21)
        Me.txtFactorID.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(336, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Description"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(336, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "ID"
        '
        'dgFactor
        '
        Me.dgFactor.AllowUserToAddRows = False
        Me.dgFactor.AllowUserToDeleteRows = False
        Me.dgFactor.BackgroundColor = System.Drawing.Color.White
        Me.dgFactor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFactor.Location = New System.Drawing.Point(4, 16)
        Me.dgFactor.MultiSelect = False
        Me.dgFactor.Name = "dgFactor"
        Me.dgFactor.ReadOnly = True
        Me.dgFactor.RowHeadersVisible = False
        Me.dgFactor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgFactor.Size = New System.Drawing.Size(330, 157)
        Me.dgFactor.TabIndex = 0
        '
        'dgCompetency
        '
        Me.dgCompetency.AllowUserToAddRows = False
        Me.dgCompetency.AllowUserToDeleteRows = False
        Me.dgCompetency.AllowUserToResizeRows = False
        Me.dgCompetency.BackgroundColor = System.Drawing.Color.White
        Me.dgCompetency.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCompetency.Location = New System.Drawing.Point(6, 57)
        Me.dgCompetency.MultiSelect = False
        Me.dgCompetency.Name = "dgCompetency"
        Me.dgCompetency.ReadOnly = True
        Me.dgCompetency.RowHeadersVisible = False
        Me.dgCompetency.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCompetency.Size = New System.Drawing.Size(636, 195)
        Me.dgCompetency.TabIndex = 9
        '
        'btnNewCompetency
        '
        Me.btnNewCompetency.Location = New System.Drawing.Point(6, 255)
        Me.btnNewCompetency.Name = "btnNewCompetency"
        Me.btnNewCompetency.Size = New System.Drawing.Size(140, 23)
        Me.btnNewCompetency.TabIndex = 10
        Me.btnNewCompetency.Text = "&New Competency"
        Me.btnNewCompetency.UseVisualStyleBackColor = True
        '
        'TabIntelitext
        '
        Me.TabIntelitext.Controls.Add(Me.cbCombine)
        Me.TabIntelitext.Controls.Add(Me.btnTestInteli)
        Me.TabIntelitext.Controls.Add(Me.btnSaveInteli)
        Me.TabIntelitext.Controls.Add(Me.txtResultInteli)
        Me.TabIntelitext.Controls.Add(Me.Label23)
        Me.TabIntelitext.Controls.Add(Me.Panel3)
        Me.TabIntelitext.Controls.Add(Me.Panel2)
        Me.TabIntelitext.Enabled = False
        Me.TabIntelitext.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabIntelitext.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabIntelitext.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabIntelitext.Location = New System.Drawing.Point(1, 24)
        Me.TabIntelitext.Name = "TabIntelitext"
        Me.TabIntelitext.SelectBackColor = System.Drawing.Color.Empty
        Me.TabIntelitext.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabIntelitext.SelectTextColor = System.Drawing.Color.Empty
        Me.TabIntelitext.Size = New System.Drawing.Size(653, 568)
        Me.TabIntelitext.TabIndex = 8
        Me.TabIntelitext.Title = "Inteli Text"
        Me.TabIntelitext.ToolTip = "Page"
        '
        'cbCombine
        '
        Me.cbCombine.AutoSize = True
        Me.cbCombine.Location = New System.Drawing.Point(4, 468)
        Me.cbCombine.Name = "cbCombine"
        Me.cbCombine.Size = New System.Drawing.Size(444, 17)
        Me.cbCombine.TabIndex = 15
        Me.cbCombine.Text = "Combine resulting statement with other statements that have the same numeric ratin" & _
            "g."
        Me.cbCombine.UseVisualStyleBackColor = True
        '
        'btnTestInteli
        '
        Me.btnTestInteli.Location = New System.Drawing.Point(324, 523)
        Me.btnTestInteli.Name = "btnTestInteli"
        Me.btnTestInteli.Size = New System.Drawing.Size(124, 23)
        Me.btnTestInteli.TabIndex = 13
        Me.btnTestInteli.Text = "&Test Intelli-Text"
        Me.btnTestInteli.UseVisualStyleBackColor = True
        '
        'btnSaveInteli
        '
        Me.btnSaveInteli.Location = New System.Drawing.Point(474, 523)
        Me.btnSaveInteli.Name = "btnSaveInteli"
        Me.btnSaveInteli.Size = New System.Drawing.Size(124, 23)
        Me.btnSaveInteli.TabIndex = 12
        Me.btnSaveInteli.Text = "&Save"
        Me.btnSaveInteli.UseVisualStyleBackColor = True
        '
        'txtResultInteli
        '
        Me.txtResultInteli.Location = New System.Drawing.Point(54, 402)
        Me.txtResultInteli.Multiline = True
        Me.txtResultInteli.Name = "txtResultInteli"
        Me.txtResultInteli.ReadOnly = True
        Me.txtResultInteli.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResultInteli.Size = New System.Drawing.Size(544, 60)
        Me.txtResultInteli.TabIndex = 11
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(5, 402)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(51, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "RESULT :"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cb3d)
        Me.Panel3.Controls.Add(Me.cb3c)
        Me.Panel3.Controls.Add(Me.cb2d)
        Me.Panel3.Controls.Add(Me.cb2c)
        Me.Panel3.Controls.Add(Me.txtInteli3)
        Me.Panel3.Controls.Add(Me.cb3b)
        Me.Panel3.Controls.Add(Me.cb3a)
        Me.Panel3.Controls.Add(Me.txtInteli2)
        Me.Panel3.Controls.Add(Me.cb2b)
        Me.Panel3.Controls.Add(Me.cb2A)
        Me.Panel3.Controls.Add(Me.txtInteli1)
        Me.Panel3.Controls.Add(Me.cb1B)
        Me.Panel3.Controls.Add(Me.cb1A)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.GroupRate)
        Me.Panel3.Location = New System.Drawing.Point(4, 94)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(594, 293)
        Me.Panel3.TabIndex = 1
        '
        'cb3d
        '
        Me.cb3d.AutoSize = True
        Me.cb3d.Location = New System.Drawing.Point(209, 227)
        Me.cb3d.Name = "cb3d"
        Me.cb3d.Size = New System.Drawing.Size(96, 17)
        Me.cb3d.TabIndex = 14
        Me.cb3d.Text = "himself/herself"
        Me.cb3d.UseVisualStyleBackColor = True
        '
        'cb3c
        '
        Me.cb3c.AutoSize = True
        Me.cb3c.Location = New System.Drawing.Point(142, 227)
        Me.cb3c.Name = "cb3c"
        Me.cb3c.Size = New System.Drawing.Size(62, 17)
        Me.cb3c.TabIndex = 13
        Me.cb3c.Text = "him/her"
        Me.cb3c.UseVisualStyleBackColor = True
        '
        'cb2d
        '
        Me.cb2d.AutoSize = True
        Me.cb2d.Location = New System.Drawing.Point(209, 156)
        Me.cb2d.Name = "cb2d"
        Me.cb2d.Size = New System.Drawing.Size(96, 17)
        Me.cb2d.TabIndex = 12
        Me.cb2d.Text = "himself/herself"
        Me.cb2d.UseVisualStyleBackColor = True
        '
        'cb2c
        '
        Me.cb2c.AutoSize = True
        Me.cb2c.Location = New System.Drawing.Point(142, 156)
        Me.cb2c.Name = "cb2c"
        Me.cb2c.Size = New System.Drawing.Size(62, 17)
        Me.cb2c.TabIndex = 11
        Me.cb2c.Text = "him/her"
        Me.cb2c.UseVisualStyleBackColor = True
        '
        'txtInteli3
        '
        Me.txtInteli3.Location = New System.Drawing.Point(6, 244)
        Me.txtInteli3.Multiline = True
        Me.txtInteli3.Name = "txtInteli3"
        Me.txtInteli3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtInteli3.Size = New System.Drawing.Size(574, 38)
        Me.txtInteli3.TabIndex = 10
        '
        'cb3b
        '
        Me.cb3b.AutoSize = True
        Me.cb3b.Location = New System.Drawing.Point(73, 227)
        Me.cb3b.Name = "cb3b"
        Me.cb3b.Size = New System.Drawing.Size(61, 17)
        Me.cb3b.TabIndex = 9
        Me.cb3b.Text = "His/Her"
        Me.cb3b.UseVisualStyleBackColor = True
        '
        'cb3a
        '
        Me.cb3a.AutoSize = True
        Me.cb3a.Location = New System.Drawing.Point(6, 227)
        Me.cb3a.Name = "cb3a"
        Me.cb3a.Size = New System.Drawing.Size(61, 17)
        Me.cb3a.TabIndex = 8
        Me.cb3a.Text = "He/She"
        Me.cb3a.UseVisualStyleBackColor = True
        '
        'txtInteli2
        '
        Me.txtInteli2.Location = New System.Drawing.Point(6, 173)
        Me.txtInteli2.Multiline = True
        Me.txtInteli2.Name = "txtInteli2"
        Me.txtInteli2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtInteli2.Size = New System.Drawing.Size(574, 38)
        Me.txtInteli2.TabIndex = 7
        '
        'cb2b
        '
        Me.cb2b.AutoSize = True
        Me.cb2b.Location = New System.Drawing.Point(73, 156)
        Me.cb2b.Name = "cb2b"
        Me.cb2b.Size = New System.Drawing.Size(61, 17)
        Me.cb2b.TabIndex = 6
        Me.cb2b.Text = "His/Her"
        Me.cb2b.UseVisualStyleBackColor = True
        '
        'cb2A
        '
        Me.cb2A.AutoSize = True
        Me.cb2A.Location = New System.Drawing.Point(6, 156)
        Me.cb2A.Name = "cb2A"
        Me.cb2A.Size = New System.Drawing.Size(61, 17)
        Me.cb2A.TabIndex = 5
        Me.cb2A.Text = "He/She"
        Me.cb2A.UseVisualStyleBackColor = True
        '
        'txtInteli1
        '
        Me.txtInteli1.Location = New System.Drawing.Point(6, 108)
        Me.txtInteli1.Multiline = True
        Me.txtInteli1.Name = "txtInteli1"
        Me.txtInteli1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtInteli1.Size = New System.Drawing.Size(574, 38)
        Me.txtInteli1.TabIndex = 4
        '
        'cb1B
        '
        Me.cb1B.AutoSize = True
        Me.cb1B.Location = New System.Drawing.Point(73, 91)
        Me.cb1B.Name = "cb1B"
        Me.cb1B.Size = New System.Drawing.Size(61, 17)
        Me.cb1B.TabIndex = 3
        Me.cb1B.Text = "His/Her"
        Me.cb1B.UseVisualStyleBackColor = True
        '
        'cb1A
        '
        Me.cb1A.AutoSize = True
        Me.cb1A.Location = New System.Drawing.Point(6, 91)
        Me.cb1A.Name = "cb1A"
        Me.cb1A.Size = New System.Drawing.Size(61, 17)
        Me.cb1A.TabIndex = 2
        Me.cb1A.Text = "He/She"
        Me.cb1A.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(2, 57)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(352, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Select pronouns and enter language to build a statement for this rating."
        '
        'GroupRate
        '
        Me.GroupRate.Controls.Add(Me.btnRate5)
        Me.GroupRate.Controls.Add(Me.btnRate4)
        Me.GroupRate.Controls.Add(Me.btnRate3)
        Me.GroupRate.Controls.Add(Me.btnRate2)
        Me.GroupRate.Controls.Add(Me.btnRate1)
        Me.GroupRate.Location = New System.Drawing.Point(3, 3)
        Me.GroupRate.Name = "GroupRate"
        Me.GroupRate.Size = New System.Drawing.Size(214, 47)
        Me.GroupRate.TabIndex = 0
        Me.GroupRate.TabStop = False
        Me.GroupRate.Text = "Rating"
        '
        'btnRate5
        '
        Me.btnRate5.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.ListItem
        Me.btnRate5.Location = New System.Drawing.Point(166, 17)
        Me.btnRate5.Name = "btnRate5"
        Me.btnRate5.Size = New System.Drawing.Size(34, 23)
        Me.btnRate5.TabIndex = 4
        Me.btnRate5.Text = "5"
        '
        'btnRate4
        '
        Me.btnRate4.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.ListItem
        Me.btnRate4.Location = New System.Drawing.Point(126, 17)
        Me.btnRate4.Name = "btnRate4"
        Me.btnRate4.Size = New System.Drawing.Size(34, 23)
        Me.btnRate4.TabIndex = 3
        Me.btnRate4.Text = "4"
        '
        'btnRate3
        '
        Me.btnRate3.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.ListItem
        Me.btnRate3.Location = New System.Drawing.Point(86, 17)
        Me.btnRate3.Name = "btnRate3"
        Me.btnRate3.Size = New System.Drawing.Size(34, 23)
        Me.btnRate3.TabIndex = 2
        Me.btnRate3.Text = "3"
        '
        'btnRate2
        '
        Me.btnRate2.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.ListItem
        Me.btnRate2.Location = New System.Drawing.Point(46, 17)
        Me.btnRate2.Name = "btnRate2"
        Me.btnRate2.Size = New System.Drawing.Size(34, 23)
        Me.btnRate2.TabIndex = 1
        Me.btnRate2.Text = "2"
        '
        'btnRate1
        '
        Me.btnRate1.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.ListItem
        Me.btnRate1.Location = New System.Drawing.Point(6, 17)
        Me.btnRate1.Name = "btnRate1"
        Me.btnRate1.Size = New System.Drawing.Size(34, 23)
        Me.btnRate1.TabIndex = 0
        Me.btnRate1.Text = "1"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.cboFactorInteli)
        Me.Panel2.Controls.Add(Me.lblCompetencyInteli)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Location = New System.Drawing.Point(3, 15)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(595, 62)
        Me.Panel2.TabIndex = 0
        '
        'cboFactorInteli
        '
        Me.cboFactorInteli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFactorInteli.FormattingEnabled = True
        Me.cboFactorInteli.Location = New System.Drawing.Point(101, 30)
        Me.cboFactorInteli.Name = "cboFactorInteli"
        Me.cboFactorInteli.Size = New System.Drawing.Size(479, 21)
        Me.cboFactorInteli.TabIndex = 3
        '
        'lblCompetencyInteli
        '
        Me.lblCompetencyInteli.AutoSize = True
        Me.lblCompetencyInteli.Location = New System.Drawing.Point(98, 9)
        Me.lblCompetencyInteli.Name = "lblCompetencyInteli"
        Me.lblCompetencyInteli.Size = New System.Drawing.Size(101, 13)
        Me.lblCompetencyInteli.TabIndex = 2
        Me.lblCompetencyInteli.Text = "lblCompetencyInteli"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(33, 33)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "FACTOR"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(74, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "COMPETENCY"
        '
        'TabDevPlan
        '
        Me.TabDevPlan.Controls.Add(Me.txtIdeaDevPlan)
        Me.TabDevPlan.Controls.Add(Me.btnSaveDevPlan)
        Me.TabDevPlan.Controls.Add(Me.Label24)
        Me.TabDevPlan.Controls.Add(Me.btnNewDevPlan)
        Me.TabDevPlan.Controls.Add(Me.txtSeqDevPlan)
        Me.TabDevPlan.Controls.Add(Me.Label27)
        Me.TabDevPlan.Controls.Add(Me.dgDevPlan)
        Me.TabDevPlan.Controls.Add(Me.btnDEV)
        Me.TabDevPlan.Controls.Add(Me.btnIMP)
        Me.TabDevPlan.Controls.Add(Me.Panel4)
        Me.TabDevPlan.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabDevPlan.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabDevPlan.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabDevPlan.Location = New System.Drawing.Point(1, 24)
        Me.TabDevPlan.Name = "TabDevPlan"
        Me.TabDevPlan.SelectBackColor = System.Drawing.Color.Empty
        Me.TabDevPlan.Selected = False
        Me.TabDevPlan.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabDevPlan.SelectTextColor = System.Drawing.Color.Empty
        Me.TabDevPlan.Size = New System.Drawing.Size(653, 568)
        Me.TabDevPlan.TabIndex = 9
        Me.TabDevPlan.Title = "Development Plans"
        Me.TabDevPlan.ToolTip = "Page"
        '
        'txtIdeaDevPlan
        '
        Me.txtIdeaDevPlan.Location = New System.Drawing.Point(73, 479)
        Me.txtIdeaDevPlan.Multiline = True
        Me.txtIdeaDevPlan.Name = "txtIdeaDevPlan"
        Me.txtIdeaDevPlan.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtIdeaDevPlan.Size = New System.Drawing.Size(525, 53)
        Me.txtIdeaDevPlan.TabIndex = 15
        '
        'btnSaveDevPlan
        '
        Me.btnSaveDevPlan.Location = New System.Drawing.Point(168, 413)
        Me.btnSaveDevPlan.Name = "btnSaveDevPlan"
        Me.btnSaveDevPlan.Size = New System.Drawing.Size(128, 23)
        Me.btnSaveDevPlan.TabIndex = 14
        Me.btnSaveDevPlan.Text = "&Save Development Plant"
        Me.btnSaveDevPlan.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 482)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(54, 13)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "Idea Text" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnNewDevPlan
        '
        Me.btnNewDevPlan.Location = New System.Drawing.Point(2, 413)
        Me.btnNewDevPlan.Name = "btnNewDevPlan"
        Me.btnNewDevPlan.Size = New System.Drawing.Size(128, 23)
        Me.btnNewDevPlan.TabIndex = 13
        Me.btnNewDevPlan.Text = "&New Development Plan"
        Me.btnNewDevPlan.UseVisualStyleBackColor = True
        '
        'txtSeqDevPlan
        '
        Me.txtSeqDevPlan.Location = New System.Drawing.Point(73, 455)
        Me.txtSeqDevPlan.Name = "txtSeqDevPlan"
        Me.txtSeqDevPlan.ReadOnly = True
        Me.txtSeqDevPlan.Size = New System.Drawing.Size(57, 21)
        Me.txtSeqDevPlan.TabIndex = 13
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 462)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(54, 13)
        Me.Label27.TabIndex = 12
        Me.Label27.Text = "Sequence"
        '
        'dgDevPlan
        '
        Me.dgDevPlan.AllowUserToAddRows = False
        Me.dgDevPlan.AllowUserToDeleteRows = False
        Me.dgDevPlan.BackgroundColor = System.Drawing.Color.White
        Me.dgDevPlan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDevPlan.Location = New System.Drawing.Point(3, 139)
        Me.dgDevPlan.Name = "dgDevPlan"
        Me.dgDevPlan.ReadOnly = True
        Me.dgDevPlan.RowHeadersVisible = False
        Me.dgDevPlan.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDevPlan.Size = New System.Drawing.Size(595, 258)
        Me.dgDevPlan.TabIndex = 16
        '
        'btnDEV
        '
        Me.btnDEV.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.ListItem
        Me.btnDEV.Location = New System.Drawing.Point(98, 101)
        Me.btnDEV.Name = "btnDEV"
        Me.btnDEV.Size = New System.Drawing.Size(92, 23)
        Me.btnDEV.TabIndex = 15
        Me.btnDEV.Text = "DEVELOPMENT"
        '
        'btnIMP
        '
        Me.btnIMP.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.ListItem
        Me.btnIMP.Location = New System.Drawing.Point(3, 101)
        Me.btnIMP.Name = "btnIMP"
        Me.btnIMP.Size = New System.Drawing.Size(92, 23)
        Me.btnIMP.TabIndex = 14
        Me.btnIMP.Text = "IMPROVEMENT"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.cboFactorDevPlan)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.lblCompetencyDevPlan)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Location = New System.Drawing.Point(3, 15)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(595, 62)
        Me.Panel4.TabIndex = 13
        '
        'cboFactorDevPlan
        '
        Me.cboFactorDevPlan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFactorDevPlan.FormattingEnabled = True
        Me.cboFactorDevPlan.Location = New System.Drawing.Point(101, 30)
        Me.cboFactorDevPlan.Name = "cboFactorDevPlan"
        Me.cboFactorDevPlan.Size = New System.Drawing.Size(479, 21)
        Me.cboFactorDevPlan.TabIndex = 10
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(7, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(74, 13)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "COMPETENCY"
        '
        'lblCompetencyDevPlan
        '
        Me.lblCompetencyDevPlan.AutoSize = True
        Me.lblCompetencyDevPlan.Location = New System.Drawing.Point(98, 9)
        Me.lblCompetencyDevPlan.Name = "lblCompetencyDevPlan"
        Me.lblCompetencyDevPlan.Size = New System.Drawing.Size(116, 13)
        Me.lblCompetencyDevPlan.TabIndex = 12
        Me.lblCompetencyDevPlan.Text = "lblCompetencyDevPlan"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(33, 33)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 13)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "FACTOR"
        '
        'FrmDesignerMaintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(655, 593)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDesignerMaintenance"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Designer Maintenance"
        Me.TabControl1.ResumeLayout(False)
        Me.TabSection.ResumeLayout(False)
        Me.TabSection.PerformLayout()
        CType(Me.dgSection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabField.ResumeLayout(False)
        Me.TabField.PerformLayout()
        CType(Me.dgField, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabRating.ResumeLayout(False)
        Me.TabRating.PerformLayout()
        CType(Me.dgRating, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCompetency.ResumeLayout(False)
        Me.TabCompetency.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCompetency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabIntelitext.ResumeLayout(False)
        Me.TabIntelitext.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupRate.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabDevPlan.ResumeLayout(False)
        Me.TabDevPlan.PerformLayout()
        CType(Me.dgDevPlan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
