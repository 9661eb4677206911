Partial Class FrmReviewDesigner
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReviewDesigner))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtFormName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabControl1 = New Crownwood.DotNetMagic.Controls.TabControl
        Me.TabPage1 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.btnDeselSection = New System.Windows.Forms.Button
        Me.btnSelSection = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnDown = New System.Windows.Forms.Button
        Me.btnUP = New System.Windows.Forms.Button
        Me.btnAddExplanatoryText = New System.Windows.Forms.Button
        Me.dgSelectedSection = New System.Windows.Forms.DataGridView
        Me.Button5 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dgAvailSections = New System.Windows.Forms.DataGridView
        Me.btnCustomCoaching = New System.Windows.Forms.Button
        Me.TabPage2 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.btnDeselCompetency = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cbFactor = New System.Windows.Forms.CheckBox
        Me.dgAvailCompetency = New System.Windows.Forms.DataGridView
        Me.btnSelCompetency = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnDownCompetency = New System.Windows.Forms.Button
        Me.btnSubtitutesnames = New System.Windows.Forms.Button
        Me.dgSelectedCompetency = New System.Windows.Forms.DataGridView
        Me.btnUPCompetency = New System.Windows.Forms.Button
        Me.btnCompExplanTxt = New System.Windows.Forms.Button
        Me.TabPage3 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.txtTo6 = New ValnoNor.NumericTextBox
        Me.txtTo5 = New ValnoNor.NumericTextBox
        Me.txtTo4 = New ValnoNor.NumericTextBox
        Me.txtTo3 = New ValnoNor.NumericTextBox
        Me.txtTo2 = New ValnoNor.NumericTextBox
        Me.txtTo1 = New ValnoNor.NumericTextBox
        Me.txtFrom6 = New ValnoNor.NumericTextBox
        Me.txtFrom5 = New ValnoNor.NumericTextBox
        Me.txtFrom4 = New ValnoNor.NumericTextBox
        Me.txtFrom3 = New ValnoNor.NumericTextBox
        Me.txtFrom2 = New ValnoNor.NumericTextBox
        Me.txtFrom1 = New ValnoNor.NumericTextBox
        Me.lblTo6 = New System.Windows.Forms.Label
        Me.lblEQ6 = New System.Windows.Forms.Label
        Me.cboRate6 = New System.Windows.Forms.ComboBox
        Me.txtRate6 = New System.Windows.Forms.TextBox
        Me.lblTo5 = New System.Windows.Forms.Label
        Me.lblEQ5 = New System.Windows.Forms.Label
        Me.cboRate5 = New System.Windows.Forms.ComboBox
        Me.txtRate5 = New System.Windows.Forms.TextBox
        Me.lblTo4 = New System.Windows.Forms.Label
        Me.lblEQ4 = New System.Windows.Forms.Label
        Me.cboRate4 = New System.Windows.Forms.ComboBox
        Me.txtRate4 = New System.Windows.Forms.TextBox
        Me.lblTo3 = New System.Windows.Forms.Label
        Me.lblEQ3 = New System.Windows.Forms.Label
        Me.cboRate3 = New System.Windows.Forms.ComboBox
        Me.txtRate3 = New System.Windows.Forms.TextBox
        Me.lblTo2 = New System.Windows.Forms.Label
        Me.lblEQ2 = New System.Windows.Forms.Label
        Me.cboRate2 = New System.Windows.Forms.ComboBox
        Me.txtRate2 = New System.Windows.Forms.TextBox
        Me.lblTo1 = New System.Windows.Forms.Label
        Me.lblEQ1 = New System.Windows.Forms.Label
        Me.cboRate1 = New System.Windows.Forms.ComboBox
        Me.txtRate1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnResetRatingLevel = New System.Windows.Forms.Button
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.cbIncludeNumeric = New System.Windows.Forms.CheckBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.cbShowNumeric = New System.Windows.Forms.CheckBox
        Me.cbShowDesc = New System.Windows.Forms.CheckBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.rbHigher = New System.Windows.Forms.RadioButton
        Me.rbLower = New System.Windows.Forms.RadioButton
        Me.numLevel = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage4 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.btnDeselHeading = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.dgAvailFields = New System.Windows.Forms.DataGridView
        Me.btnSelHeading = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.btnDownHeading = New System.Windows.Forms.Button
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.btnUpHeading = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.dgSelectedFields = New System.Windows.Forms.DataGridView
        Me.TabPage5 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.dgSectionWeight = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.rbNumber = New System.Windows.Forms.RadioButton
        Me.rbPCT = New System.Windows.Forms.RadioButton
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.lblTotCompWeight = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.dgCompetencyWeights = New System.Windows.Forms.DataGridView
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.cbAdjustSection = New System.Windows.Forms.CheckBox
        Me.cbAdjustCompetency = New System.Windows.Forms.CheckBox
        Me.cbUseCompetency = New System.Windows.Forms.CheckBox
        Me.cbUseGoal = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgSelectedSection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgAvailSections, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgAvailCompetency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgSelectedCompetency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.numLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.dgAvailFields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.dgSelectedFields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.dgSectionWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.dgCompetencyWeights, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenToolStripMenuItem
        '
        OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        OpenToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        OpenToolStripMenuItem.Text = "Open"
        AddHandler OpenToolStripMenuItem.Click, AddressOf Me.OpenToolStripMenuItem_Click
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(741, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, OpenToolStripMenuItem, Me.ToolStripSeparator1, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator2, Me.PrintFormToolStripMenuItem, Me.ToolStripSeparator3, Me.DeleteToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(159, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(159, 6)
        '
        'PrintFormToolStripMenuItem
        '
        Me.PrintFormToolStripMenuItem.Name = "PrintFormToolStripMenuItem"
        Me.PrintFormToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PrintFormToolStripMenuItem.Text = "Print Blank Form"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(159, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(159, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.ToolStripButton1, Me.PrintToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(741, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "New"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "Open"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "Save"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Save As"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "Print"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtFormName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(385, 41)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'txtFormName
        '
        Me.txtFormName.AllowDrop = True
        Me.txtFormName.Enabled = False
        Me.txtFormName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFormName.Location = New System.Drawing.Point(91, 13)
        Me.txtFormName.Name = "txtFormName"
        Me.txtFormName.ReadOnly = True
        Me.txtFormName.Size = New System.Drawing.Size(280, 22)
        Me.txtFormName.TabIndex = 1
        Me.txtFormName.Text = "Untitled"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Form Name"
        '
        'TabControl1
        '
        Me.TabControl1.BoldSelectedPage = True
        Me.TabControl1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabControl1.Location = New System.Drawing.Point(6, 98)
        Me.TabControl1.Multiline = True
        Me.TabControl1.MultilineFullWidth = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.OfficeDockSides = False
        Me.TabControl1.PositionTop = True
        Me.TabControl1.SelectedIndex = 2
        Me.TabControl1.ShowDropSelect = False
        Me.TabControl1.Size = New System.Drawing.Size(728, 362)
        Me.TabControl1.TabIndex = 3
        Me.TabControl1.TabPages.AddRange(New Crownwood.DotNetMagic.Controls.TabPage() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage5})
        Me.TabControl1.TextTips = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnDeselSection)
        Me.TabPage1.Controls.Add(Me.btnSelSection)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Location = New System.Drawing.Point(1, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage1.Selected = False
        Me.TabPage1.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Size = New System.Drawing.Size(726, 337)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Title = "Sections"
        Me.TabPage1.ToolTip = "Page"
        '
        'btnDeselSection
        '
        Me.btnDeselSection.Location = New System.Drawing.Point(290, 126)
        Me.btnDeselSection.Name = "btnDeselSection"
        Me.btnDeselSection.Size = New System.Drawing.Size(31, 23)
        Me.btnDeselSection.TabIndex = 5
        Me.btnDeselSection.Text = "<<"
        Me.btnDeselSection.UseVisualStyleBackColor = True
        '
        'btnSelSection
        '
        Me.btnSelSection.Location = New System.Drawing.Point(290, 90)
        Me.btnSelSection.Name = "btnSelSection"
        Me.btnSelSection.Size = New System.Drawing.Size(31, 23)
        Me.btnSelSection.TabIndex = 4
        Me.btnSelSection.Text = ">>"
        Me.btnSelSection.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnDown)
        Me.GroupBox3.Controls.Add(Me.btnUP)
        Me.GroupBox3.Controls.Add(Me.btnAddExplanatoryText)
        Me.GroupBox3.Controls.Add(Me.dgSelectedSection)
        Me.GroupBox3.Controls.Add(Me.Button5)
        Me.GroupBox3.Location = New System.Drawing.Point(325, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(395, 305)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Selected Sections"
        '
        'btnDown
        '
        Me.btnDown.Image = CType(resources.GetObject("btnDown.Image"), System.Drawing.Image)
        Me.btnDown.Location = New System.Drawing.Point(361, 124)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(33, 37)
        Me.btnDown.TabIndex = 9
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUP
        '
        Me.btnUP.Image = CType(resources.GetObject("btnUP.Image"), System.Drawing.Image)
        Me.btnUP.Location = New System.Drawing.Point(361, 74)
        Me.btnUP.Name = "btnUP"
        Me.btnUP.Size = New System.Drawing.Size(33, 37)
        Me.btnUP.TabIndex = 8
        Me.btnUP.UseVisualStyleBackColor = True
        '
        'btnAddExplanatoryText
        '
        Me.btnAddExplanatoryText.Location = New System.Drawing.Point(6, 272)
        Me.btnAddExplanatoryText.Name = "btnAddExplanatoryText"
        Me.btnAddExplanatoryText.Size = New System.Drawing.Size(133, 23)
        Me.btnAddExplanatoryText.TabIndex = 0
        Me.btnAddExplanatoryText.Text = "Add Explanatory Text"
        Me.btnAddExplanatoryText.UseVisualStyleBackColor = True
        '
        'dgSelectedSection
        '
        Me.dgSelectedSection.AllowUserToAddRows = False
        Me.dgSelectedSection.AllowUserToDeleteRows = False
        Me.dgSelectedSection.AllowUserToResizeColumns = False
        Me.dgSelectedSection.AllowUserToResizeRows = False
        Me.dgSelectedSection.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSelectedSection.Location = New System.Drawing.Point(6, 20)
        Me.dgSelectedSection.MultiSelect = False
        Me.dgSelectedSection.Name = "dgSelectedSection"
        Me.dgSelectedSection.RowHeadersVisible = False
        Me.dgSelectedSection.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSelectedSection.Size = New System.Drawing.Size(355, 246)
        Me.dgSelectedSection.TabIndex = 3
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(231, 272)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(133, 23)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "Edit &Goal Categories"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgAvailSections)
        Me.GroupBox2.Controls.Add(Me.btnCustomCoaching)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(281, 305)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Available Sections"
        '
        'dgAvailSections
        '
        Me.dgAvailSections.AllowUserToAddRows = False
        Me.dgAvailSections.AllowUserToDeleteRows = False
        Me.dgAvailSections.AllowUserToResizeColumns = False
        Me.dgAvailSections.AllowUserToResizeRows = False
        Me.dgAvailSections.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAvailSections.Location = New System.Drawing.Point(6, 19)
        Me.dgAvailSections.MultiSelect = False
        Me.dgAvailSections.Name = "dgAvailSections"
        Me.dgAvailSections.ReadOnly = True
        Me.dgAvailSections.RowHeadersVisible = False
        Me.dgAvailSections.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAvailSections.Size = New System.Drawing.Size(268, 247)
        Me.dgAvailSections.TabIndex = 2
        '
        'btnCustomCoaching
        '
        Me.btnCustomCoaching.Location = New System.Drawing.Point(6, 272)
        Me.btnCustomCoaching.Name = "btnCustomCoaching"
        Me.btnCustomCoaching.Size = New System.Drawing.Size(191, 23)
        Me.btnCustomCoaching.TabIndex = 6
        Me.btnCustomCoaching.Text = "Customise Coaching Idea Placement"
        Me.btnCustomCoaching.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnDeselCompetency)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.btnSelCompetency)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Location = New System.Drawing.Point(1, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage2.Selected = False
        Me.TabPage2.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Size = New System.Drawing.Size(726, 337)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.Title = "Competencies"
        Me.TabPage2.ToolTip = "Page"
        '
        'btnDeselCompetency
        '
        Me.btnDeselCompetency.Location = New System.Drawing.Point(290, 126)
        Me.btnDeselCompetency.Name = "btnDeselCompetency"
        Me.btnDeselCompetency.Size = New System.Drawing.Size(31, 23)
        Me.btnDeselCompetency.TabIndex = 11
        Me.btnDeselCompetency.Text = "<<"
        Me.btnDeselCompetency.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cbFactor)
        Me.GroupBox4.Controls.Add(Me.dgAvailCompetency)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(281, 305)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Available Competencies"
        '
        'cbFactor
        '
        Me.cbFactor.Location = New System.Drawing.Point(42, 270)
        Me.cbFactor.Name = "cbFactor"
        Me.cbFactor.Size = New System.Drawing.Size(169, 33)
        Me.cbFactor.TabIndex = 10
        Me.cbFactor.Text = "Include Performance factor on review form"
        Me.cbFactor.UseVisualStyleBackColor = True
        '
        'dgAvailCompetency
        '
        Me.dgAvailCompetency.AllowUserToAddRows = False
        Me.dgAvailCompetency.AllowUserToDeleteRows = False
        Me.dgAvailCompetency.AllowUserToResizeColumns = False
        Me.dgAvailCompetency.AllowUserToResizeRows = False
        Me.dgAvailCompetency.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAvailCompetency.Location = New System.Drawing.Point(6, 19)
        Me.dgAvailCompetency.MultiSelect = False
        Me.dgAvailCompetency.Name = "dgAvailCompetency"
        Me.dgAvailCompetency.ReadOnly = True
        Me.dgAvailCompetency.RowHeadersVisible = False
        Me.dgAvailCompetency.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAvailCompetency.Size = New System.Drawing.Size(268, 247)
        Me.dgAvailCompetency.TabIndex = 2
        '
        'btnSelCompetency
        '
        Me.btnSelCompetency.Location = New System.Drawing.Point(290, 90)
        Me.btnSelCompetency.Name = "btnSelCompetency"
        Me.btnSelCompetency.Size = New System.Drawing.Size(31, 23)
        Me.btnSelCompetency.TabIndex = 10
        Me.btnSelCompetency.Text = ">>"
        Me.btnSelCompetency.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnDownCompetency)
        Me.GroupBox5.Controls.Add(Me.btnSubtitutesnames)
        Me.GroupBox5.Controls.Add(Me.dgSelectedCompetency)
        Me.GroupBox5.Controls.Add(Me.btnUPCompetency)
        Me.GroupBox5.Controls.Add(Me.btnCompExplanTxt)
        Me.GroupBox5.Location = New System.Drawing.Point(325, 2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(395, 305)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Selected Competencies"
        '
        'btnDownCompetency
        '
        Me.btnDownCompetency.Image = CType(resources.GetObject("btnDownCompetency.Image"), System.Drawing.Image)
        Me.btnDownCompetency.Location = New System.Drawing.Point(361, 124)
        Me.btnDownCompetency.Name = "btnDownCompetency"
        Me.btnDownCompetency.Size = New System.Drawing.Size(33, 37)
        Me.btnDownCompetency.TabIndex = 11
        Me.btnDownCompetency.UseVisualStyleBackColor = True
        '
        'btnSubtitutesnames
        '
        Me.btnSubtitutesnames.Location = New System.Drawing.Point(6, 272)
        Me.btnSubtitutesnames.Name = "btnSubtitutesnames"
        Me.btnSubtitutesnames.Size = New System.Drawing.Size(160, 23)
        Me.btnSubtitutesnames.TabIndex = 0
        Me.btnSubtitutesnames.Text = "Sugested Subtitutes Names..."
        Me.btnSubtitutesnames.UseVisualStyleBackColor = True
        '
        'dgSelectedCompetency
        '
        Me.dgSelectedCompetency.AllowUserToAddRows = False
        Me.dgSelectedCompetency.AllowUserToDeleteRows = False
        Me.dgSelectedCompetency.AllowUserToResizeColumns = False
        Me.dgSelectedCompetency.AllowUserToResizeRows = False
        Me.dgSelectedCompetency.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSelectedCompetency.Location = New System.Drawing.Point(6, 20)
        Me.dgSelectedCompetency.MultiSelect = False
        Me.dgSelectedCompetency.Name = "dgSelectedCompetency"
        Me.dgSelectedCompetency.RowHeadersVisible = False
        Me.dgSelectedCompetency.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSelectedCompetency.Size = New System.Drawing.Size(355, 246)
        Me.dgSelectedCompetency.TabIndex = 3
        '
        'btnUPCompetency
        '
        Me.btnUPCompetency.Image = CType(resources.GetObject("btnUPCompetency.Image"), System.Drawing.Image)
        Me.btnUPCompetency.Location = New System.Drawing.Point(361, 74)
        Me.btnUPCompetency.Name = "btnUPCompetency"
        Me.btnUPCompetency.Size = New System.Drawing.Size(33, 37)
        Me.btnUPCompetency.TabIndex = 10
        Me.btnUPCompetency.UseVisualStyleBackColor = True
        '
        'btnCompExplanTxt
        '
        Me.btnCompExplanTxt.Location = New System.Drawing.Point(204, 272)
        Me.btnCompExplanTxt.Name = "btnCompExplanTxt"
        Me.btnCompExplanTxt.Size = New System.Drawing.Size(160, 23)
        Me.btnCompExplanTxt.TabIndex = 7
        Me.btnCompExplanTxt.Text = "Add Explanatory Text"
        Me.btnCompExplanTxt.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox14)
        Me.TabPage3.Controls.Add(Me.btnResetRatingLevel)
        Me.TabPage3.Controls.Add(Me.GroupBox15)
        Me.TabPage3.Controls.Add(Me.GroupBox13)
        Me.TabPage3.Controls.Add(Me.GroupBox12)
        Me.TabPage3.Controls.Add(Me.numLevel)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage3.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage3.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage3.Location = New System.Drawing.Point(1, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage3.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage3.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage3.Size = New System.Drawing.Size(726, 337)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Title = "Ratings"
        Me.TabPage3.ToolTip = "Page"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.txtTo6)
        Me.GroupBox14.Controls.Add(Me.txtTo5)
        Me.GroupBox14.Controls.Add(Me.txtTo4)
        Me.GroupBox14.Controls.Add(Me.txtTo3)
        Me.GroupBox14.Controls.Add(Me.txtTo2)
        Me.GroupBox14.Controls.Add(Me.txtTo1)
        Me.GroupBox14.Controls.Add(Me.txtFrom6)
        Me.GroupBox14.Controls.Add(Me.txtFrom5)
        Me.GroupBox14.Controls.Add(Me.txtFrom4)
        Me.GroupBox14.Controls.Add(Me.txtFrom3)
        Me.GroupBox14.Controls.Add(Me.txtFrom2)
        Me.GroupBox14.Controls.Add(Me.txtFrom1)
        Me.GroupBox14.Controls.Add(Me.lblTo6)
        Me.GroupBox14.Controls.Add(Me.lblEQ6)
        Me.GroupBox14.Controls.Add(Me.cboRate6)
        Me.GroupBox14.Controls.Add(Me.txtRate6)
        Me.GroupBox14.Controls.Add(Me.lblTo5)
        Me.GroupBox14.Controls.Add(Me.lblEQ5)
        Me.GroupBox14.Controls.Add(Me.cboRate5)
        Me.GroupBox14.Controls.Add(Me.txtRate5)
        Me.GroupBox14.Controls.Add(Me.lblTo4)
        Me.GroupBox14.Controls.Add(Me.lblEQ4)
        Me.GroupBox14.Controls.Add(Me.cboRate4)
        Me.GroupBox14.Controls.Add(Me.txtRate4)
        Me.GroupBox14.Controls.Add(Me.lblTo3)
        Me.GroupBox14.Controls.Add(Me.lblEQ3)
        Me.GroupBox14.Controls.Add(Me.cboRate3)
        Me.GroupBox14.Controls.Add(Me.txtRate3)
        Me.GroupBox14.Controls.Add(Me.lblTo2)
        Me.GroupBox14.Controls.Add(Me.lblEQ2)
        Me.GroupBox14.Controls.Add(Me.cboRate2)
        Me.GroupBox14.Controls.Add(Me.txtRate2)
        Me.GroupBox14.Controls.Add(Me.lblTo1)
        Me.GroupBox14.Controls.Add(Me.lblEQ1)
        Me.GroupBox14.Controls.Add(Me.cboRate1)
        Me.GroupBox14.Controls.Add(Me.txtRate1)
        Me.GroupBox14.Controls.Add(Me.Label10)
        Me.GroupBox14.Controls.Add(Me.Label9)
        Me.GroupBox14.Controls.Add(Me.Label8)
        Me.GroupBox14.Controls.Add(Me.Label7)
        Me.GroupBox14.Location = New System.Drawing.Point(9, 56)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(595, 198)
        Me.GroupBox14.TabIndex = 7
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Change Rating level information"
        '
        'txtTo6
        '
        Me.txtTo6.AllowSpace = False
        Me.txtTo6.Location = New System.Drawing.Point(490, 168)
        Me.txtTo6.Name = "txtTo6"
        Me.txtTo6.ReadOnly = True
        Me.txtTo6.Size = New System.Drawing.Size(64, 21)
        Me.txtTo6.TabIndex = 59
        Me.txtTo6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTo5
        '
        Me.txtTo5.AllowSpace = False
        Me.txtTo5.Location = New System.Drawing.Point(490, 141)
        Me.txtTo5.Name = "txtTo5"
        Me.txtTo5.ReadOnly = True
        Me.txtTo5.Size = New System.Drawing.Size(64, 21)
        Me.txtTo5.TabIndex = 58
        Me.txtTo5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTo4
        '
        Me.txtTo4.AllowSpace = False
        Me.txtTo4.Location = New System.Drawing.Point(490, 114)
        Me.txtTo4.Name = "txtTo4"
        Me.txtTo4.ReadOnly = True
        Me.txtTo4.Size = New System.Drawing.Size(64, 21)
        Me.txtTo4.TabIndex = 57
        Me.txtTo4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTo3
        '
        Me.txtTo3.AllowSpace = False
        Me.txtTo3.Location = New System.Drawing.Point(490, 87)
        Me.txtTo3.Name = "txtTo3"
        Me.txtTo3.ReadOnly = True
        Me.txtTo3.Size = New System.Drawing.Size(64, 21)
        Me.txtTo3.TabIndex = 56
        Me.txtTo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTo2
        '
        Me.txtTo2.AllowSpace = False
        Me.txtTo2.Location = New System.Drawing.Point(490, 60)
        Me.txtTo2.Name = "txtTo2"
        Me.txtTo2.ReadOnly = True
        Me.txtTo2.Size = New System.Drawing.Size(64, 21)
        Me.txtTo2.TabIndex = 55
        Me.txtTo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTo1
        '
        Me.txtTo1.AllowSpace = False
        Me.txtTo1.Location = New System.Drawing.Point(490, 33)
        Me.txtTo1.Name = "txtTo1"
        Me.txtTo1.ReadOnly = True
        Me.txtTo1.Size = New System.Drawing.Size(64, 21)
        Me.txtTo1.TabIndex = 54
        Me.txtTo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFrom6
        '
        Me.txtFrom6.AllowSpace = False
        Me.txtFrom6.Location = New System.Drawing.Point(375, 168)
        Me.txtFrom6.Name = "txtFrom6"
        Me.txtFrom6.ReadOnly = True
        Me.txtFrom6.Size = New System.Drawing.Size(64, 21)
        Me.txtFrom6.TabIndex = 53
        Me.txtFrom6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFrom5
        '
        Me.txtFrom5.AllowSpace = False
        Me.txtFrom5.Location = New System.Drawing.Point(375, 141)
        Me.txtFrom5.Name = "txtFrom5"
        Me.txtFrom5.Size = New System.Drawing.Size(64, 21)
        Me.txtFrom5.TabIndex = 52
        Me.txtFrom5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFrom4
        '
        Me.txtFrom4.AllowSpace = False
        Me.txtFrom4.Location = New System.Drawing.Point(375, 114)
        Me.txtFrom4.Name = "txtFrom4"
        Me.txtFrom4.Size = New System.Drawing.Size(64, 21)
        Me.txtFrom4.TabIndex = 51
        Me.txtFrom4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFrom3
        '
        Me.txtFrom3.AllowSpace = False
        Me.txtFrom3.Location = New System.Drawing.Point(375, 87)
        Me.txtFrom3.Name = "txtFrom3"
        Me.txtFrom3.Size = New System.Drawing.Size(64, 21)
        Me.txtFrom3.TabIndex = 50
        Me.txtFrom3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFrom2
        '
        Me.txtFrom2.AllowSpace = False
        Me.txtFrom2.Location = New System.Drawing.Point(375, 60)
        Me.txtFrom2.Name = "txtFrom2"
        Me.txtFrom2.Size = New System.Drawing.Size(64, 21)
        Me.txtFrom2.TabIndex = 49
        Me.txtFrom2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFrom1
        '
        Me.txtFrom1.AllowSpace = False
        Me.txtFrom1.Location = New System.Drawing.Point(375, 33)
        Me.txtFrom1.Name = "txtFrom1"
        Me.txtFrom1.Size = New System.Drawing.Size(64, 21)
        Me.txtFrom1.TabIndex = 48
        Me.txtFrom1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTo6
        '
        Me.lblTo6.AutoSize = True
        Me.lblTo6.Location = New System.Drawing.Point(455, 171)
        Me.lblTo6.Name = "lblTo6"
        Me.lblTo6.Size = New System.Drawing.Size(17, 13)
        Me.lblTo6.TabIndex = 46
        Me.lblTo6.Text = "to"
        Me.lblTo6.Visible = False
        '
        'lblEQ6
        '
        Me.lblEQ6.AutoSize = True
        Me.lblEQ6.Location = New System.Drawing.Point(342, 171)
        Me.lblEQ6.Name = "lblEQ6"
        Me.lblEQ6.Size = New System.Drawing.Size(15, 13)
        Me.lblEQ6.TabIndex = 44
        Me.lblEQ6.Text = "="
        Me.lblEQ6.Visible = False
        '
        'cboRate6
        '
        Me.cboRate6.DisplayMember = "RatingText"
        Me.cboRate6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRate6.FormattingEnabled = True
        Me.cboRate6.Location = New System.Drawing.Point(54, 168)
        Me.cboRate6.Name = "cboRate6"
        Me.cboRate6.Size = New System.Drawing.Size(270, 21)
        Me.cboRate6.TabIndex = 43
        Me.cboRate6.ValueMember = "Rating"
        Me.cboRate6.Visible = False
        '
        'txtRate6
        '
        Me.txtRate6.Location = New System.Drawing.Point(6, 168)
        Me.txtRate6.Name = "txtRate6"
        Me.txtRate6.Size = New System.Drawing.Size(38, 21)
        Me.txtRate6.TabIndex = 42
        Me.txtRate6.Visible = False
        '
        'lblTo5
        '
        Me.lblTo5.AutoSize = True
        Me.lblTo5.Location = New System.Drawing.Point(455, 144)
        Me.lblTo5.Name = "lblTo5"
        Me.lblTo5.Size = New System.Drawing.Size(17, 13)
        Me.lblTo5.TabIndex = 40
        Me.lblTo5.Text = "to"
        '
        'lblEQ5
        '
        Me.lblEQ5.AutoSize = True
        Me.lblEQ5.Location = New System.Drawing.Point(342, 144)
        Me.lblEQ5.Name = "lblEQ5"
        Me.lblEQ5.Size = New System.Drawing.Size(15, 13)
        Me.lblEQ5.TabIndex = 38
        Me.lblEQ5.Text = "="
        '
        'cboRate5
        '
        Me.cboRate5.DisplayMember = "RatingText"
        Me.cboRate5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRate5.FormattingEnabled = True
        Me.cboRate5.Location = New System.Drawing.Point(54, 141)
        Me.cboRate5.Name = "cboRate5"
        Me.cboRate5.Size = New System.Drawing.Size(270, 21)
        Me.cboRate5.TabIndex = 37
        Me.cboRate5.ValueMember = "Rating"
        '
        'txtRate5
        '
        Me.txtRate5.Location = New System.Drawing.Point(6, 141)
        Me.txtRate5.Name = "txtRate5"
        Me.txtRate5.Size = New System.Drawing.Size(38, 21)
        Me.txtRate5.TabIndex = 36
        '
        'lblTo4
        '
        Me.lblTo4.AutoSize = True
        Me.lblTo4.Location = New System.Drawing.Point(455, 117)
        Me.lblTo4.Name = "lblTo4"
        Me.lblTo4.Size = New System.Drawing.Size(17, 13)
        Me.lblTo4.TabIndex = 34
        Me.lblTo4.Text = "to"
        '
        'lblEQ4
        '
        Me.lblEQ4.AutoSize = True
        Me.lblEQ4.Location = New System.Drawing.Point(342, 117)
        Me.lblEQ4.Name = "lblEQ4"
        Me.lblEQ4.Size = New System.Drawing.Size(15, 13)
        Me.lblEQ4.TabIndex = 32
        Me.lblEQ4.Text = "="
        '
        'cboRate4
        '
        Me.cboRate4.DisplayMember = "RatingText"
        Me.cboRate4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRate4.FormattingEnabled = True
        Me.cboRate4.Location = New System.Drawing.Point(54, 114)
        Me.cboRate4.Name = "cboRate4"
        Me.cboRate4.Size = New System.Drawing.Size(270, 21)
        Me.cboRate4.TabIndex = 31
        Me.cboRate4.ValueMember = "Rating"
        '
        'txtRate4
        '
        Me.txtRate4.Location = New System.Drawing.Point(6, 114)
        Me.txtRate4.Name = "txtRate4"
        Me.txtRate4.Size = New System.Drawing.Size(38, 21)
        Me.txtRate4.TabIndex = 30
        '
        'lblTo3
        '
        Me.lblTo3.AutoSize = True
        Me.lblTo3.Location = New System.Drawing.Point(455, 90)
        Me.lblTo3.Name = "lblTo3"
        Me.lblTo3.Size = New System.Drawing.Size(17, 13)
        Me.lblTo3.TabIndex = 28
        Me.lblTo3.Text = "to"
        '
        'lblEQ3
        '
        Me.lblEQ3.AutoSize = True
        Me.lblEQ3.Location = New System.Drawing.Point(342, 90)
        Me.lblEQ3.Name = "lblEQ3"
        Me.lblEQ3.Size = New System.Drawing.Size(15, 13)
        Me.lblEQ3.TabIndex = 26
        Me.lblEQ3.Text = "="
        '
        'cboRate3
        '
        Me.cboRate3.DisplayMember = "RatingText"
        Me.cboRate3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRate3.FormattingEnabled = True
        Me.cboRate3.Location = New System.Drawing.Point(54, 87)
        Me.cboRate3.Name = "cboRate3"
        Me.cboRate3.Size = New System.Drawing.Size(270, 21)
        Me.cboRate3.TabIndex = 25
        Me.cboRate3.ValueMember = "Rating"
        '
        'txtRate3
        '
        Me.txtRate3.Location = New System.Drawing.Point(6, 87)
        Me.txtRate3.Name = "txtRate3"
        Me.txtRate3.Size = New System.Drawing.Size(38, 21)
        Me.txtRate3.TabIndex = 24
        '
        'lblTo2
        '
        Me.lblTo2.AutoSize = True
        Me.lblTo2.Location = New System.Drawing.Point(455, 63)
        Me.lblTo2.Name = "lblTo2"
        Me.lblTo2.Size = New System.Drawing.Size(17, 13)
        Me.lblTo2.TabIndex = 22
        Me.lblTo2.Text = "to"
        '
        'lblEQ2
        '
        Me.lblEQ2.AutoSize = True
        Me.lblEQ2.Location = New System.Drawing.Point(342, 63)
        Me.lblEQ2.Name = "lblEQ2"
        Me.lblEQ2.Size = New System.Drawing.Size(15, 13)
        Me.lblEQ2.TabIndex = 20
        Me.lblEQ2.Text = "="
        '
        'cboRate2
        '
        Me.cboRate2.DisplayMember = "RatingText"
        Me.cboRate2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRate2.FormattingEnabled = True
        Me.cboRate2.Location = New System.Drawing.Point(54, 60)
        Me.cboRate2.Name = "cboRate2"
        Me.cboRate2.Size = New System.Drawing.Size(270, 21)
        Me.cboRate2.TabIndex = 19
        Me.cboRate2.ValueMember = "Rating"
        '
        'txtRate2
        '
        Me.txtRate2.Location = New System.Drawing.Point(6, 60)
        Me.txtRate2.Name = "txtRate2"
        Me.txtRate2.Size = New System.Drawing.Size(38, 21)
        Me.txtRate2.TabIndex = 18
        '
        'lblTo1
        '
        Me.lblTo1.AutoSize = True
        Me.lblTo1.Location = New System.Drawing.Point(455, 36)
        Me.lblTo1.Name = "lblTo1"
        Me.lblTo1.Size = New System.Drawing.Size(17, 13)
        Me.lblTo1.TabIndex = 16
        Me.lblTo1.Text = "to"
        '
        'lblEQ1
        '
        Me.lblEQ1.AutoSize = True
        Me.lblEQ1.Location = New System.Drawing.Point(342, 36)
        Me.lblEQ1.Name = "lblEQ1"
        Me.lblEQ1.Size = New System.Drawing.Size(15, 13)
        Me.lblEQ1.TabIndex = 14
        Me.lblEQ1.Text = "="
        '
        'cboRate1
        '
        Me.cboRate1.DisplayMember = "RatingText"
        Me.cboRate1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRate1.FormattingEnabled = True
        Me.cboRate1.Location = New System.Drawing.Point(54, 33)
        Me.cboRate1.Name = "cboRate1"
        Me.cboRate1.Size = New System.Drawing.Size(270, 21)
        Me.cboRate1.TabIndex = 13
        Me.cboRate1.ValueMember = "Rating"
        '
        'txtRate1
        '
        Me.txtRate1.Location = New System.Drawing.Point(6, 33)
        Me.txtRate1.Name = "txtRate1"
        Me.txtRate1.Size = New System.Drawing.Size(38, 21)
        Me.txtRate1.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(402, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(126, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Averages Rating Ranges"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(331, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Equals"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(62, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Rating Description"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Rating"
        '
        'btnResetRatingLevel
        '
        Me.btnResetRatingLevel.Location = New System.Drawing.Point(407, 282)
        Me.btnResetRatingLevel.Name = "btnResetRatingLevel"
        Me.btnResetRatingLevel.Size = New System.Drawing.Size(175, 23)
        Me.btnResetRatingLevel.TabIndex = 6
        Me.btnResetRatingLevel.Text = "Reset Default Rating Levels"
        Me.btnResetRatingLevel.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.cbIncludeNumeric)
        Me.GroupBox15.Location = New System.Drawing.Point(279, 266)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(122, 47)
        Me.GroupBox15.TabIndex = 5
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Show on dialog box"
        '
        'cbIncludeNumeric
        '
        Me.cbIncludeNumeric.AutoSize = True
        Me.cbIncludeNumeric.Checked = True
        Me.cbIncludeNumeric.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbIncludeNumeric.Location = New System.Drawing.Point(9, 20)
        Me.cbIncludeNumeric.Name = "cbIncludeNumeric"
        Me.cbIncludeNumeric.Size = New System.Drawing.Size(103, 17)
        Me.cbIncludeNumeric.TabIndex = 0
        Me.cbIncludeNumeric.Text = "Numeric Ratings"
        Me.cbIncludeNumeric.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.cbShowNumeric)
        Me.GroupBox13.Controls.Add(Me.cbShowDesc)
        Me.GroupBox13.Location = New System.Drawing.Point(9, 266)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(250, 47)
        Me.GroupBox13.TabIndex = 3
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Show on reviews"
        '
        'cbShowNumeric
        '
        Me.cbShowNumeric.AutoSize = True
        Me.cbShowNumeric.Location = New System.Drawing.Point(146, 20)
        Me.cbShowNumeric.Name = "cbShowNumeric"
        Me.cbShowNumeric.Size = New System.Drawing.Size(100, 17)
        Me.cbShowNumeric.TabIndex = 1
        Me.cbShowNumeric.Text = "Numeric ratings"
        Me.cbShowNumeric.UseVisualStyleBackColor = True
        '
        'cbShowDesc
        '
        Me.cbShowDesc.AutoSize = True
        Me.cbShowDesc.Checked = True
        Me.cbShowDesc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowDesc.Location = New System.Drawing.Point(6, 20)
        Me.cbShowDesc.Name = "cbShowDesc"
        Me.cbShowDesc.Size = New System.Drawing.Size(118, 17)
        Me.cbShowDesc.TabIndex = 0
        Me.cbShowDesc.Text = "Rating Descriptions"
        Me.cbShowDesc.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.rbHigher)
        Me.GroupBox12.Controls.Add(Me.rbLower)
        Me.GroupBox12.Location = New System.Drawing.Point(220, 2)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(384, 48)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Rating Order"
        '
        'rbHigher
        '
        Me.rbHigher.AutoSize = True
        Me.rbHigher.Location = New System.Drawing.Point(207, 17)
        Me.rbHigher.Name = "rbHigher"
        Me.rbHigher.Size = New System.Drawing.Size(162, 17)
        Me.rbHigher.TabIndex = 1
        Me.rbHigher.Text = "Low rating is highest number"
        Me.rbHigher.UseVisualStyleBackColor = True
        '
        'rbLower
        '
        Me.rbLower.AutoSize = True
        Me.rbLower.Checked = True
        Me.rbLower.Location = New System.Drawing.Point(13, 17)
        Me.rbLower.Name = "rbLower"
        Me.rbLower.Size = New System.Drawing.Size(158, 17)
        Me.rbLower.TabIndex = 0
        Me.rbLower.TabStop = True
        Me.rbLower.Text = "Low rating is lowest number"
        Me.rbLower.UseVisualStyleBackColor = True
        '
        'numLevel
        '
        Me.numLevel.Location = New System.Drawing.Point(143, 19)
        Me.numLevel.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numLevel.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numLevel.Name = "numLevel"
        Me.numLevel.Size = New System.Drawing.Size(37, 21)
        Me.numLevel.TabIndex = 1
        Me.numLevel.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(122, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Number of rating levels:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnDeselHeading)
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.btnSelHeading)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage4.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage4.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage4.Location = New System.Drawing.Point(1, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage4.Selected = False
        Me.TabPage4.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage4.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage4.Size = New System.Drawing.Size(726, 337)
        Me.TabPage4.TabIndex = 7
        Me.TabPage4.Title = "Review Heading"
        Me.TabPage4.ToolTip = "Page"
        '
        'btnDeselHeading
        '
        Me.btnDeselHeading.Location = New System.Drawing.Point(290, 126)
        Me.btnDeselHeading.Name = "btnDeselHeading"
        Me.btnDeselHeading.Size = New System.Drawing.Size(31, 23)
        Me.btnDeselHeading.TabIndex = 15
        Me.btnDeselHeading.Text = "<<"
        Me.btnDeselHeading.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.dgAvailFields)
        Me.GroupBox6.Location = New System.Drawing.Point(5, 2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(281, 305)
        Me.GroupBox6.TabIndex = 13
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Available Heading"
        '
        'dgAvailFields
        '
        Me.dgAvailFields.AllowUserToAddRows = False
        Me.dgAvailFields.AllowUserToDeleteRows = False
        Me.dgAvailFields.AllowUserToResizeColumns = False
        Me.dgAvailFields.AllowUserToResizeRows = False
        Me.dgAvailFields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAvailFields.Location = New System.Drawing.Point(6, 19)
        Me.dgAvailFields.Name = "dgAvailFields"
        Me.dgAvailFields.ReadOnly = True
        Me.dgAvailFields.RowHeadersVisible = False
        Me.dgAvailFields.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAvailFields.Size = New System.Drawing.Size(268, 247)
        Me.dgAvailFields.TabIndex = 2
        '
        'btnSelHeading
        '
        Me.btnSelHeading.Location = New System.Drawing.Point(290, 90)
        Me.btnSelHeading.Name = "btnSelHeading"
        Me.btnSelHeading.Size = New System.Drawing.Size(31, 23)
        Me.btnSelHeading.TabIndex = 14
        Me.btnSelHeading.Text = ">>"
        Me.btnSelHeading.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnDownHeading)
        Me.GroupBox7.Controls.Add(Me.txtTitle)
        Me.GroupBox7.Controls.Add(Me.btnUpHeading)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.dgSelectedFields)
        Me.GroupBox7.Location = New System.Drawing.Point(325, 2)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(395, 305)
        Me.GroupBox7.TabIndex = 12
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Selected Heading"
        '
        'btnDownHeading
        '
        Me.btnDownHeading.Image = CType(resources.GetObject("btnDownHeading.Image"), System.Drawing.Image)
        Me.btnDownHeading.Location = New System.Drawing.Point(361, 124)
        Me.btnDownHeading.Name = "btnDownHeading"
        Me.btnDownHeading.Size = New System.Drawing.Size(33, 37)
        Me.btnDownHeading.TabIndex = 13
        Me.btnDownHeading.UseVisualStyleBackColor = True
        '
        'txtTitle
        '
        Me.txtTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.Location = New System.Drawing.Point(91, 271)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(273, 22)
        Me.txtTitle.TabIndex = 5
        '
        'btnUpHeading
        '
        Me.btnUpHeading.Image = CType(resources.GetObject("btnUpHeading.Image"), System.Drawing.Image)
        Me.btnUpHeading.Location = New System.Drawing.Point(361, 74)
        Me.btnUpHeading.Name = "btnUpHeading"
        Me.btnUpHeading.Size = New System.Drawing.Size(33, 37)
        Me.btnUpHeading.TabIndex = 12
        Me.btnUpHeading.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 274)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Review Title"
        '
        'dgSelectedFields
        '
        Me.dgSelectedFields.AllowUserToAddRows = False
        Me.dgSelectedFields.AllowUserToDeleteRows = False
        Me.dgSelectedFields.AllowUserToResizeColumns = False
        Me.dgSelectedFields.AllowUserToResizeRows = False
        Me.dgSelectedFields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSelectedFields.Location = New System.Drawing.Point(6, 20)
        Me.dgSelectedFields.Name = "dgSelectedFields"
        Me.dgSelectedFields.RowHeadersVisible = False
        Me.dgSelectedFields.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSelectedFields.Size = New System.Drawing.Size(355, 246)
        Me.dgSelectedFields.TabIndex = 3
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox11)
        Me.TabPage5.Controls.Add(Me.GroupBox10)
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.TabPage5.Controls.Add(Me.GroupBox8)
        Me.TabPage5.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage5.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage5.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage5.Location = New System.Drawing.Point(1, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage5.Selected = False
        Me.TabPage5.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage5.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage5.Size = New System.Drawing.Size(726, 337)
        Me.TabPage5.TabIndex = 8
        Me.TabPage5.Title = "Weighting"
        Me.TabPage5.ToolTip = "Page"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.dgSectionWeight)
        Me.GroupBox11.Location = New System.Drawing.Point(304, 211)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(366, 120)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Section Weights"
        '
        'dgSectionWeight
        '
        Me.dgSectionWeight.AllowUserToAddRows = False
        Me.dgSectionWeight.AllowUserToDeleteRows = False
        Me.dgSectionWeight.AllowUserToResizeRows = False
        Me.dgSectionWeight.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSectionWeight.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.dgSectionWeight.Location = New System.Drawing.Point(6, 20)
        Me.dgSectionWeight.MultiSelect = False
        Me.dgSectionWeight.Name = "dgSectionWeight"
        Me.dgSectionWeight.RowHeadersVisible = False
        Me.dgSectionWeight.Size = New System.Drawing.Size(344, 91)
        Me.dgSectionWeight.TabIndex = 4
        '
        'Column1
        '
        Me.Column1.HeaderText = "Section"
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 280
        '
        'Column2
        '
        Me.Column2.HeaderText = "Weight"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 60
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.rbNumber)
        Me.GroupBox10.Controls.Add(Me.rbPCT)
        Me.GroupBox10.Location = New System.Drawing.Point(9, 148)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(260, 57)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Weighting Options"
        '
        'rbNumber
        '
        Me.rbNumber.AutoSize = True
        Me.rbNumber.Location = New System.Drawing.Point(166, 23)
        Me.rbNumber.Name = "rbNumber"
        Me.rbNumber.Size = New System.Drawing.Size(62, 17)
        Me.rbNumber.TabIndex = 1
        Me.rbNumber.Text = "Number"
        Me.rbNumber.UseVisualStyleBackColor = True
        '
        'rbPCT
        '
        Me.rbPCT.AutoSize = True
        Me.rbPCT.Checked = True
        Me.rbPCT.Location = New System.Drawing.Point(22, 23)
        Me.rbPCT.Name = "rbPCT"
        Me.rbPCT.Size = New System.Drawing.Size(80, 17)
        Me.rbPCT.TabIndex = 0
        Me.rbPCT.TabStop = True
        Me.rbPCT.Text = "Percentage"
        Me.rbPCT.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lblTotCompWeight)
        Me.GroupBox9.Controls.Add(Me.Label4)
        Me.GroupBox9.Controls.Add(Me.dgCompetencyWeights)
        Me.GroupBox9.Location = New System.Drawing.Point(304, 16)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(366, 189)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Competency Weights"
        '
        'lblTotCompWeight
        '
        Me.lblTotCompWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotCompWeight.Location = New System.Drawing.Point(286, 165)
        Me.lblTotCompWeight.Name = "lblTotCompWeight"
        Me.lblTotCompWeight.Size = New System.Drawing.Size(64, 17)
        Me.lblTotCompWeight.TabIndex = 3
        Me.lblTotCompWeight.Text = "lblTotCompWeight"
        Me.lblTotCompWeight.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(6, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(281, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Weighting Total"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dgCompetencyWeights
        '
        Me.dgCompetencyWeights.AllowUserToAddRows = False
        Me.dgCompetencyWeights.AllowUserToDeleteRows = False
        Me.dgCompetencyWeights.AllowUserToResizeColumns = False
        Me.dgCompetencyWeights.AllowUserToResizeRows = False
        Me.dgCompetencyWeights.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCompetencyWeights.Location = New System.Drawing.Point(6, 20)
        Me.dgCompetencyWeights.MultiSelect = False
        Me.dgCompetencyWeights.Name = "dgCompetencyWeights"
        Me.dgCompetencyWeights.RowHeadersVisible = False
        Me.dgCompetencyWeights.Size = New System.Drawing.Size(344, 143)
        Me.dgCompetencyWeights.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cbAdjustSection)
        Me.GroupBox8.Controls.Add(Me.cbAdjustCompetency)
        Me.GroupBox8.Controls.Add(Me.cbUseCompetency)
        Me.GroupBox8.Controls.Add(Me.cbUseGoal)
        Me.GroupBox8.Location = New System.Drawing.Point(9, 17)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(260, 125)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Weighting Options"
        '
        'cbAdjustSection
        '
        Me.cbAdjustSection.AutoSize = True
        Me.cbAdjustSection.Location = New System.Drawing.Point(9, 93)
        Me.cbAdjustSection.Name = "cbAdjustSection"
        Me.cbAdjustSection.Size = New System.Drawing.Size(219, 17)
        Me.cbAdjustSection.TabIndex = 7
        Me.cbAdjustSection.Text = "Allow reviewer to adjust section weights"
        Me.cbAdjustSection.UseVisualStyleBackColor = True
        '
        'cbAdjustCompetency
        '
        Me.cbAdjustCompetency.AutoSize = True
        Me.cbAdjustCompetency.Location = New System.Drawing.Point(9, 70)
        Me.cbAdjustCompetency.Name = "cbAdjustCompetency"
        Me.cbAdjustCompetency.Size = New System.Drawing.Size(243, 17)
        Me.cbAdjustCompetency.TabIndex = 6
        Me.cbAdjustCompetency.Text = "Allow reviewer to adjust competency weights"
        Me.cbAdjustCompetency.UseVisualStyleBackColor = True
        '
        'cbUseCompetency
        '
        Me.cbUseCompetency.AutoSize = True
        Me.cbUseCompetency.Checked = True
        Me.cbUseCompetency.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbUseCompetency.Location = New System.Drawing.Point(9, 47)
        Me.cbUseCompetency.Name = "cbUseCompetency"
        Me.cbUseCompetency.Size = New System.Drawing.Size(154, 17)
        Me.cbUseCompetency.TabIndex = 5
        Me.cbUseCompetency.Text = "Use competency weighting"
        Me.cbUseCompetency.UseVisualStyleBackColor = True
        '
        'cbUseGoal
        '
        Me.cbUseGoal.AutoSize = True
        Me.cbUseGoal.Checked = True
        Me.cbUseGoal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbUseGoal.Location = New System.Drawing.Point(9, 24)
        Me.cbUseGoal.Name = "cbUseGoal"
        Me.cbUseGoal.Size = New System.Drawing.Size(116, 17)
        Me.cbUseGoal.TabIndex = 4
        Me.cbUseGoal.Text = "Use goal weighting"
        Me.cbUseGoal.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(659, 473)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(578, 473)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FrmReviewDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(741, 500)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmReviewDesigner"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Review Designer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgSelectedSection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgAvailSections, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgAvailCompetency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.dgSelectedCompetency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.numLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.dgAvailFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.dgSelectedFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.dgSectionWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.dgCompetencyWeights, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
