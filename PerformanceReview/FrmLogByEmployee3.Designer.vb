<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogByEmployee3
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLogByEmployee3))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.CollapseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExpandToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.NewLog = New System.Windows.Forms.ToolStripButton()
        Me.EditLog = New System.Windows.Forms.ToolStripButton()
        Me.RemoveLog = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cboPeriod = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cboLogStatus = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.cboCategory = New System.Windows.Forms.ToolStripComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnALL = New Crownwood.DotNetMagic.Controls.ButtonWithStyle()
        Me.btnOther = New Crownwood.DotNetMagic.Controls.ButtonWithStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dtTo = New System.Windows.Forms.DateTimePicker()
        Me.dtFrom = New System.Windows.Forms.DateTimePicker()
        Me.btnMy = New Crownwood.DotNetMagic.Controls.ButtonWithStyle()
        Me.btnSub = New Crownwood.DotNetMagic.Controls.ButtonWithStyle()
        Me.tv = New AltaVim.WinForms.ExtendedTreeView()
        Me.lvList = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LogMnu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddNewLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.tv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LogMnu.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CollapseToolStripButton, Me.ExpandToolStripButton, Me.NewLog, Me.EditLog, Me.RemoveLog, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.cboPeriod, Me.ToolStripSeparator2, Me.ToolStripLabel2, Me.cboLogStatus, Me.ToolStripSeparator3, Me.ToolStripLabel3, Me.cboCategory})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(859, 25)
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
        'NewLog
        '
        Me.NewLog.Image = CType(resources.GetObject("NewLog.Image"), System.Drawing.Image)
        Me.NewLog.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.NewLog.Name = "NewLog"
        Me.NewLog.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.NewLog.Size = New System.Drawing.Size(86, 22)
        Me.NewLog.Text = " New Log"
        '
        'EditLog
        '
        Me.EditLog.Image = CType(resources.GetObject("EditLog.Image"), System.Drawing.Image)
        Me.EditLog.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.EditLog.Name = "EditLog"
        Me.EditLog.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.EditLog.Size = New System.Drawing.Size(83, 22)
        Me.EditLog.Text = " Edit Log"
        '
        'RemoveLog
        '
        Me.RemoveLog.Image = CType(resources.GetObject("RemoveLog.Image"), System.Drawing.Image)
        Me.RemoveLog.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.RemoveLog.Name = "RemoveLog"
        Me.RemoveLog.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.RemoveLog.Size = New System.Drawing.Size(96, 22)
        Me.RemoveLog.Text = " Delete Log"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(43, 22)
        Me.ToolStripLabel1.Text = " Period "
        '
        'cboPeriod
        '
        Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriod.Items.AddRange(New Object() {"current year", "last two years", "last three years", "all", "custom"})
        Me.cboPeriod.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.cboPeriod.Size = New System.Drawing.Size(79, 25)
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
        'cboLogStatus
        '
        Me.cboLogStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLogStatus.Items.AddRange(New Object() {"ALL", "NOT COMPLETED LOG", "COMPLETED LOG"})
        Me.cboLogStatus.Name = "cboLogStatus"
        Me.cboLogStatus.Size = New System.Drawing.Size(130, 25)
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
        Me.Panel1.Size = New System.Drawing.Size(859, 30)
        Me.Panel1.TabIndex = 1
        '
        'btnALL
        '
        Me.btnALL.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Office2007
        Me.btnALL.Location = New System.Drawing.Point(3, 3)
        Me.btnALL.Name = "btnALL"
        Me.btnALL.Size = New System.Drawing.Size(63, 23)
        Me.btnALL.TabIndex = 9
        Me.btnALL.Text = "All"
        '
        'btnOther
        '
        Me.btnOther.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Office2007
        Me.btnOther.Location = New System.Drawing.Point(253, 3)
        Me.btnOther.Name = "btnOther"
        Me.btnOther.Size = New System.Drawing.Size(75, 23)
        Me.btnOther.TabIndex = 8
        Me.btnOther.Text = "Other Log"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSearch)
        Me.GroupBox1.Controls.Add(Me.dtTo)
        Me.GroupBox1.Controls.Add(Me.dtFrom)
        Me.GroupBox1.Location = New System.Drawing.Point(332, -3)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox1.Size = New System.Drawing.Size(296, 32)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(217, 9)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(77, 21)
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
        Me.btnMy.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Office2007
        Me.btnMy.Location = New System.Drawing.Point(67, 3)
        Me.btnMy.Name = "btnMy"
        Me.btnMy.Pushed = True
        Me.btnMy.Size = New System.Drawing.Size(75, 23)
        Me.btnMy.TabIndex = 4
        Me.btnMy.Text = "My Log"
        '
        'btnSub
        '
        Me.btnSub.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Office2007
        Me.btnSub.Location = New System.Drawing.Point(143, 3)
        Me.btnSub.Name = "btnSub"
        Me.btnSub.Size = New System.Drawing.Size(109, 23)
        Me.btnSub.TabIndex = 5
        Me.btnSub.Text = "Subordinate Log"
        '
        'tv
        '
        Me.tv.Location = New System.Drawing.Point(380, 98)
        Me.tv.Name = "tv"
        Me.tv.Size = New System.Drawing.Size(208, 121)
        Me.tv.TabIndex = 3
        Me.tv.Visible = False
        Me.tv.Theme = New AltaVim.WinForms.Themes.DefaultTreeViewTheme()
        CType(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).CollapseImage = CType(resources.GetObject("DefaultTreeViewTheme1.CollapseImage"), System.Drawing.Image)
        CType(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).ExpandImage = CType(resources.GetObject("DefaultTreeViewTheme1.ExpandImage"), System.Drawing.Image)
        CType(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).LineDashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        CType(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).Tree = Me.tv
        '
        'lvList
        '
        Me.lvList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lvList.ContextMenuStrip = Me.LogMnu
        Me.lvList.FullRowSelect = True
        Me.lvList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvList.HideSelection = False
        Me.lvList.HoverSelection = True
        Me.lvList.Location = New System.Drawing.Point(15, 78)
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(359, 157)
        Me.lvList.TabIndex = 9
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Event Title"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Event Date"
        Me.ColumnHeader2.Width = 78
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Category"
        Me.ColumnHeader3.Width = 116
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.DisplayIndex = 4
        Me.ColumnHeader4.Text = "Discussion Date"
        Me.ColumnHeader4.Width = 95
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.DisplayIndex = 5
        Me.ColumnHeader5.Text = "Status"
        Me.ColumnHeader5.Width = 130
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.DisplayIndex = 3
        Me.ColumnHeader6.Text = "Description"
        Me.ColumnHeader6.Width = 250
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Attachment"
        '
        'LogMnu
        '
        Me.LogMnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditLogToolStripMenuItem, Me.AddNewLogToolStripMenuItem, Me.DeleteLogToolStripMenuItem})
        Me.LogMnu.Name = "LogMnu"
        Me.LogMnu.Size = New System.Drawing.Size(149, 70)
        '
        'EditLogToolStripMenuItem
        '
        Me.EditLogToolStripMenuItem.Name = "EditLogToolStripMenuItem"
        Me.EditLogToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.EditLogToolStripMenuItem.Text = "Edit Log"
        '
        'AddNewLogToolStripMenuItem
        '
        Me.AddNewLogToolStripMenuItem.Name = "AddNewLogToolStripMenuItem"
        Me.AddNewLogToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.AddNewLogToolStripMenuItem.Text = "Add New Log"
        '
        'DeleteLogToolStripMenuItem
        '
        Me.DeleteLogToolStripMenuItem.Name = "DeleteLogToolStripMenuItem"
        Me.DeleteLogToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.DeleteLogToolStripMenuItem.Text = "Delete Log"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(598, 87)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(185, 131)
        Me.Panel2.TabIndex = 10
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
        'FrmLogByEmployee3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(859, 266)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lvList)
        Me.Controls.Add(Me.tv)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FrmLogByEmployee3"
        Me.Text = "Log By Employee 3"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.tv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LogMnu.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tv As AltaVim.WinForms.ExtendedTreeView
    Friend WithEvents btnMy As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnSub As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dtTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cboPeriod As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lvList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cboLogStatus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cboCategory As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents LogMnu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddNewLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnOther As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnALL As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents CollapseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExpandToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
