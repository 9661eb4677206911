<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGoalByEmployee3
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGoalByEmployee3))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.CollapseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ExpandToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.NewGoal = New System.Windows.Forms.ToolStripButton
        Me.EditGoal = New System.Windows.Forms.ToolStripButton
        Me.RemoveGoal = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.cboPeriod = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.cboGoalStatus = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.cboCategory = New System.Windows.Forms.ToolStripComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnALL = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnOther = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.dtTo = New System.Windows.Forms.DateTimePicker
        Me.dtFrom = New System.Windows.Forms.DateTimePicker
        Me.btnMy = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnSub = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.tv = New AltaVim.WinForms.ExtendedTreeView
        Me.GoalMnu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditGoalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddNewGoalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteGoalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lvList = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.GoalStatusMnu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.tv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GoalMnu.SuspendLayout()
        Me.GoalStatusMnu.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CollapseToolStripButton, Me.ExpandToolStripButton, Me.NewGoal, Me.EditGoal, Me.RemoveGoal, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.cboPeriod, Me.ToolStripSeparator2, Me.ToolStripLabel2, Me.cboGoalStatus, Me.ToolStripSeparator3, Me.ToolStripLabel3, Me.cboCategory})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(829, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'CollapseToolStripButton
        '
        Me.CollapseToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CollapseToolStripButton.Image = CType(resources.GetObject("CollapseToolStripButton.Image"), System.Drawing.Image)
        Me.CollapseToolStripButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.CollapseToolStripButton.Name = "CollapseToolStripButton"
        Me.CollapseToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CollapseToolStripButton.Text = "ToolStripButton1"
        Me.CollapseToolStripButton.ToolTipText = "Colapse Tree"
        '
        'ExpandToolStripButton
        '
        Me.ExpandToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExpandToolStripButton.Image = CType(resources.GetObject("ExpandToolStripButton.Image"), System.Drawing.Image)
        Me.ExpandToolStripButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ExpandToolStripButton.Name = "ExpandToolStripButton"
        Me.ExpandToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ExpandToolStripButton.Text = "ToolStripButton1"
        Me.ExpandToolStripButton.ToolTipText = "Expand Tree"
        '
        'NewGoal
        '
        Me.NewGoal.Image = CType(resources.GetObject("NewGoal.Image"), System.Drawing.Image)
        Me.NewGoal.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.NewGoal.Name = "NewGoal"
        Me.NewGoal.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.NewGoal.Size = New System.Drawing.Size(90, 22)
        Me.NewGoal.Text = " New Goal"
        '
        'EditGoal
        '
        Me.EditGoal.Image = CType(resources.GetObject("EditGoal.Image"), System.Drawing.Image)
        Me.EditGoal.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.EditGoal.Name = "EditGoal"
        Me.EditGoal.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.EditGoal.Size = New System.Drawing.Size(87, 22)
        Me.EditGoal.Text = " Edit Goal"
        '
        'RemoveGoal
        '
        Me.RemoveGoal.Image = CType(resources.GetObject("RemoveGoal.Image"), System.Drawing.Image)
        Me.RemoveGoal.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.RemoveGoal.Name = "RemoveGoal"
        Me.RemoveGoal.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.RemoveGoal.Size = New System.Drawing.Size(100, 22)
        Me.RemoveGoal.Text = " Delete Goal"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(40, 22)
        Me.ToolStripLabel1.Text = " Period"
        '
        'cboPeriod
        '
        Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriod.Font = New System.Drawing.Font("Tahoma", 7.5!)
        Me.cboPeriod.Items.AddRange(New Object() {"current year", "last two years", "last three years", "all", "custom"})
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.cboPeriod.Size = New System.Drawing.Size(75, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(41, 22)
        Me.ToolStripLabel2.Text = "Status "
        '
        'cboGoalStatus
        '
        Me.cboGoalStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGoalStatus.Font = New System.Drawing.Font("Tahoma", 7.5!)
        Me.cboGoalStatus.Items.AddRange(New Object() {"ALL", "NOT COMPLETED GOAL", "COMPLETED GOAL"})
        Me.cboGoalStatus.Name = "cboGoalStatus"
        Me.cboGoalStatus.Size = New System.Drawing.Size(121, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(55, 22)
        Me.ToolStripLabel3.Text = "Category "
        '
        'cboCategory
        '
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.Font = New System.Drawing.Font("Tahoma", 7.5!)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(121, 25)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btnALL)
        Me.Panel1.Controls.Add(Me.btnOther)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.btnMy)
        Me.Panel1.Controls.Add(Me.btnSub)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(829, 30)
        Me.Panel1.TabIndex = 1
        '
        'btnALL
        '
        Me.btnALL.ButtonStyle = CType(1, Crownwood.DotNetMagic.Common.ButtonStyle)
        Me.btnALL.Location = New System.Drawing.Point(3, 3)
        Me.btnALL.Name = "btnALL"
        Me.btnALL.Size = New System.Drawing.Size(60, 23)
        Me.btnALL.TabIndex = 9
        Me.btnALL.Text = "All"
        '
        'btnOther
        '
        Me.btnOther.ButtonStyle = CType(1, Crownwood.DotNetMagic.Common.ButtonStyle)
        Me.btnOther.Location = New System.Drawing.Point(250, 3)
        Me.btnOther.Name = "btnOther"
        Me.btnOther.Size = New System.Drawing.Size(87, 23)
        Me.btnOther.TabIndex = 8
        Me.btnOther.Text = "Others Goal"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSearch)
        Me.GroupBox1.Controls.Add(Me.dtTo)
        Me.GroupBox1.Controls.Add(Me.dtFrom)
        Me.GroupBox1.Location = New System.Drawing.Point(342, -3)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox1.Size = New System.Drawing.Size(290, 32)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(217, 9)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(69, 21)
        Me.btnSearch.TabIndex = 2
        Me.btnSearch.Text = "Update List"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'dtTo
        '
        Me.dtTo.CustomFormat = "yyyy-MM-dd"
        Me.dtTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtTo.Location = New System.Drawing.Point(126, 9)
        Me.dtTo.Name = "dtTo"
        Me.dtTo.Size = New System.Drawing.Size(86, 20)
        Me.dtTo.TabIndex = 1
        '
        'dtFrom
        '
        Me.dtFrom.CustomFormat = "yyyy-MM-dd"
        Me.dtFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtFrom.Location = New System.Drawing.Point(6, 9)
        Me.dtFrom.Name = "dtFrom"
        Me.dtFrom.Size = New System.Drawing.Size(86, 20)
        Me.dtFrom.TabIndex = 0
        '
        'btnMy
        '
        Me.btnMy.ButtonStyle = CType(1, Crownwood.DotNetMagic.Common.ButtonStyle)
        Me.btnMy.Location = New System.Drawing.Point(64, 3)
        Me.btnMy.Name = "btnMy"
        Me.btnMy.Pushed = True
        Me.btnMy.Size = New System.Drawing.Size(75, 23)
        Me.btnMy.TabIndex = 4
        Me.btnMy.Text = "My Goal"
        '
        'btnSub
        '
        Me.btnSub.ButtonStyle = CType(1, Crownwood.DotNetMagic.Common.ButtonStyle)
        Me.btnSub.Location = New System.Drawing.Point(140, 3)
        Me.btnSub.Name = "btnSub"
        Me.btnSub.Size = New System.Drawing.Size(109, 23)
        Me.btnSub.TabIndex = 5
        Me.btnSub.Text = "Subordinate Goal"
        '
        'tv
        '
        Me.tv.Location = New System.Drawing.Point(390, 82)
        Me.tv.Name = "tv"
        Me.tv.Size = New System.Drawing.Size(208, 159)
        Me.tv.TabIndex = 3
        Me.tv.Visible = False
        Me.tv.Theme = New AltaVim.WinForms.Themes.DefaultTreeViewTheme
        CType(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).CollapseImage = CType(resources.GetObject("DefaultTreeViewTheme1.CollapseImage"), System.Drawing.Image)
        CType(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).ExpandImage = CType(resources.GetObject("DefaultTreeViewTheme1.ExpandImage"), System.Drawing.Image)
        CType(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).LineDashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        CType(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).Tree = Me.tv
        '
        'GoalMnu
        '
        Me.GoalMnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditGoalToolStripMenuItem, Me.AddNewGoalToolStripMenuItem, Me.DeleteGoalToolStripMenuItem})
        Me.GoalMnu.Name = "GoalMnu"
        Me.GoalMnu.Size = New System.Drawing.Size(153, 70)
        '
        'EditGoalToolStripMenuItem
        '
        Me.EditGoalToolStripMenuItem.Name = "EditGoalToolStripMenuItem"
        Me.EditGoalToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.EditGoalToolStripMenuItem.Text = "Edit Goal"
        '
        'AddNewGoalToolStripMenuItem
        '
        Me.AddNewGoalToolStripMenuItem.Name = "AddNewGoalToolStripMenuItem"
        Me.AddNewGoalToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AddNewGoalToolStripMenuItem.Text = "Add New Goal"
        '
        'DeleteGoalToolStripMenuItem
        '
        Me.DeleteGoalToolStripMenuItem.Name = "DeleteGoalToolStripMenuItem"
        Me.DeleteGoalToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DeleteGoalToolStripMenuItem.Text = "Delete Goal"
        '
        'lvList
        '
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lvList.ContextMenuStrip = Me.GoalMnu
        Me.lvList.FullRowSelect = True
        Me.lvList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvList.HideSelection = False
        Me.lvList.Location = New System.Drawing.Point(4, 81)
        Me.lvList.MultiSelect = False
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(354, 160)
        Me.lvList.TabIndex = 8
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Goal Title"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Date"
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Category"
        Me.ColumnHeader3.Width = 116
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.DisplayIndex = 4
        Me.ColumnHeader4.Text = "Target"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 70
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.DisplayIndex = 7
        Me.ColumnHeader5.Text = "Status"
        Me.ColumnHeader5.Width = 150
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.DisplayIndex = 3
        Me.ColumnHeader6.Text = "Description"
        Me.ColumnHeader6.Width = 250
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.DisplayIndex = 5
        Me.ColumnHeader7.Text = "Actual"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 70
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.DisplayIndex = 6
        Me.ColumnHeader8.Text = "Pct"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 40
        '
        'GoalStatusMnu
        '
        Me.GoalStatusMnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3})
        Me.GoalStatusMnu.Name = "GoalStatusMnu"
        Me.GoalStatusMnu.Size = New System.Drawing.Size(157, 70)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItem1.Text = "All"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItem2.Text = "Not Completed"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItem3.Text = "Completed"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(619, 81)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(185, 131)
        Me.Panel2.TabIndex = 11
        Me.Panel2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "There is not any data."
        '
        'FrmGoalByEmployee3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(829, 266)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lvList)
        Me.Controls.Add(Me.tv)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FrmGoalByEmployee3"
        Me.Text = "FrmGoalByEmployee3"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.tv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GoalMnu.ResumeLayout(False)
        Me.GoalStatusMnu.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewGoal As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditGoal As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveGoal As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tv As AltaVim.WinForms.ExtendedTreeView
    Friend WithEvents btnMy As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnSub As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dtTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lvList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cboPeriod As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GoalStatusMnu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cboGoalStatus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents GoalMnu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditGoalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddNewGoalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteGoalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnOther As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnALL As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents CollapseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExpandToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cboCategory As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
