Partial Class FrmEmployeeList
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEmployeeList))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.EditToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripBtnNewGroup = New System.Windows.Forms.ToolStripButton
        Me.CollapseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ExpandToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ReviewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.cboStsRec = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.NewAppraisal = New System.Windows.Forms.ToolStripButton
        Me.NewGoal = New System.Windows.Forms.ToolStripButton
        Me.NewLog = New System.Windows.Forms.ToolStripButton
        Me.tvEmp = New Crownwood.DotNetMagic.Controls.TreeControl
        Me.ContextMenuAction = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuEmpNewAppraisal = New System.Windows.Forms.ToolStripMenuItem
        Me.AddLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddGoalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.employeeCut = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuGoal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenGoalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddNewGoalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteGoalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuGroup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddEmployeeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.EditGroupMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReactivateGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.GroupCut = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuLog = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddNewLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuReview = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AppraisalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditAppraisalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteReviewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewReviewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.EditDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SummaryGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompetencyGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FactorGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SummarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SummaryAndGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FactorResultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEmptyGoal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddNewGoalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEmptyLog = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddNewLogToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEmptyAppraisal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddNewAppraisalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsRenameBusiness = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddGroupToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AddEmployeeToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.PasteAtRoot = New System.Windows.Forms.ToolStripMenuItem
        Me.TimerDragDrop = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuAction.SuspendLayout()
        Me.ContextMenuGoal.SuspendLayout()
        Me.ContextMenuGroup.SuspendLayout()
        Me.ContextMenuLog.SuspendLayout()
        Me.ContextMenuReview.SuspendLayout()
        Me.mnuEmptyGoal.SuspendLayout()
        Me.mnuEmptyLog.SuspendLayout()
        Me.mnuEmptyAppraisal.SuspendLayout()
        Me.cmsRenameBusiness.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.EditToolStripButton, Me.ToolStripBtnNewGroup, Me.CollapseToolStripButton, Me.ExpandToolStripButton, Me.ReviewToolStripButton, Me.CutToolStripButton, Me.PasteToolStripButton, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.cboStsRec, Me.ToolStripSeparator7, Me.NewAppraisal, Me.NewGoal, Me.NewLog})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(633, 25)
        Me.ToolStrip1.TabIndex = 0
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
        Me.NewToolStripButton.ToolTipText = "New Employee"
        '
        'EditToolStripButton
        '
        Me.EditToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.EditToolStripButton.Image = CType(resources.GetObject("EditToolStripButton.Image"), System.Drawing.Image)
        Me.EditToolStripButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.EditToolStripButton.Name = "EditToolStripButton"
        Me.EditToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.EditToolStripButton.Text = "ToolStripButton1"
        Me.EditToolStripButton.ToolTipText = "Edit Employee"
        '
        'ToolStripBtnNewGroup
        '
        Me.ToolStripBtnNewGroup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtnNewGroup.Image = CType(resources.GetObject("ToolStripBtnNewGroup.Image"), System.Drawing.Image)
        Me.ToolStripBtnNewGroup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnNewGroup.Name = "ToolStripBtnNewGroup"
        Me.ToolStripBtnNewGroup.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripBtnNewGroup.Text = "New Group"
        Me.ToolStripBtnNewGroup.ToolTipText = "New Group"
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
        'ReviewToolStripButton
        '
        Me.ReviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ReviewToolStripButton.Image = CType(resources.GetObject("ReviewToolStripButton.Image"), System.Drawing.Image)
        Me.ReviewToolStripButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ReviewToolStripButton.Name = "ReviewToolStripButton"
        Me.ReviewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ReviewToolStripButton.Text = "ToolStripButton1"
        Me.ReviewToolStripButton.ToolTipText = "New Appraisal for selected employee"
        Me.ReviewToolStripButton.Visible = False
        '
        'CutToolStripButton
        '
        Me.CutToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CutToolStripButton.Image = CType(resources.GetObject("CutToolStripButton.Image"), System.Drawing.Image)
        Me.CutToolStripButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.CutToolStripButton.Name = "CutToolStripButton"
        Me.CutToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CutToolStripButton.Text = "CutToolStripButton"
        Me.CutToolStripButton.ToolTipText = "Cut"
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PasteToolStripButton.Image = CType(resources.GetObject("PasteToolStripButton.Image"), System.Drawing.Image)
        Me.PasteToolStripButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        Me.PasteToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PasteToolStripButton.Text = "PasteToolStripButton"
        Me.PasteToolStripButton.ToolTipText = "Paste"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(0, 1, 2, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripLabel1.Text = "Record Status"
        '
        'cboStsRec
        '
        Me.cboStsRec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStsRec.Font = New System.Drawing.Font("Tahoma", 7.5!)
        Me.cboStsRec.Items.AddRange(New Object() {"ACTIVE", "ALL"})
        Me.cboStsRec.Name = "cboStsRec"
        Me.cboStsRec.Size = New System.Drawing.Size(75, 25)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'NewAppraisal
        '
        Me.NewAppraisal.Image = CType(resources.GetObject("NewAppraisal.Image"), System.Drawing.Image)
        Me.NewAppraisal.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.NewAppraisal.Name = "NewAppraisal"
        Me.NewAppraisal.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.NewAppraisal.Size = New System.Drawing.Size(98, 22)
        Me.NewAppraisal.Text = "New Appraisal"
        '
        'NewGoal
        '
        Me.NewGoal.Image = CType(resources.GetObject("NewGoal.Image"), System.Drawing.Image)
        Me.NewGoal.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.NewGoal.Name = "NewGoal"
        Me.NewGoal.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.NewGoal.Size = New System.Drawing.Size(75, 22)
        Me.NewGoal.Text = "New Goal"
        '
        'NewLog
        '
        Me.NewLog.Image = CType(resources.GetObject("NewLog.Image"), System.Drawing.Image)
        Me.NewLog.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.NewLog.Name = "NewLog"
        Me.NewLog.Size = New System.Drawing.Size(68, 22)
        Me.NewLog.Text = "New Log"
        '
        'tvEmp
        '
        Me.tvEmp.AllowDrop = True
        Me.tvEmp.AutoEdit = False
        Me.tvEmp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvEmp.FocusNode = Nothing
        Me.tvEmp.HotBackColor = System.Drawing.Color.Empty
        Me.tvEmp.HotForeColor = System.Drawing.Color.Empty
        Me.tvEmp.Location = New System.Drawing.Point(0, 25)
        Me.tvEmp.Name = "tvEmp"
        Me.tvEmp.SelectedNode = Nothing
        Me.tvEmp.SelectedNoFocusBackColor = System.Drawing.SystemColors.Control
        Me.tvEmp.SelectMode = Crownwood.DotNetMagic.Controls.SelectMode.Multiple
        Me.tvEmp.Size = New System.Drawing.Size(633, 390)
        Me.tvEmp.TabIndex = 1
        Me.tvEmp.Text = "TreeControl1"
        '
        'ContextMenuAction
        '
        Me.ContextMenuAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenEmployeeToolStripMenuItem, Me.AddEmployeeToolStripMenuItem, Me.DeleteEmployeeToolStripMenuItem, Me.ToolStripSeparator1, Me.MnuEmpNewAppraisal, Me.AddLogToolStripMenuItem, Me.AddGoalToolStripMenuItem, Me.ToolStripSeparator6, Me.employeeCut})
        Me.ContextMenuAction.Name = "ContextMenuAction"
        Me.ContextMenuAction.Size = New System.Drawing.Size(212, 170)
        '
        'OpenEmployeeToolStripMenuItem
        '
        Me.OpenEmployeeToolStripMenuItem.Name = "OpenEmployeeToolStripMenuItem"
        Me.OpenEmployeeToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.OpenEmployeeToolStripMenuItem.Text = "Edit Employee Information"
        '
        'AddEmployeeToolStripMenuItem
        '
        Me.AddEmployeeToolStripMenuItem.Name = "AddEmployeeToolStripMenuItem"
        Me.AddEmployeeToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.AddEmployeeToolStripMenuItem.Text = "Add New Employee"
        '
        'DeleteEmployeeToolStripMenuItem
        '
        Me.DeleteEmployeeToolStripMenuItem.Name = "DeleteEmployeeToolStripMenuItem"
        Me.DeleteEmployeeToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.DeleteEmployeeToolStripMenuItem.Text = "Delete This Employee"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(208, 6)
        '
        'MnuEmpNewAppraisal
        '
        Me.MnuEmpNewAppraisal.Name = "MnuEmpNewAppraisal"
        Me.MnuEmpNewAppraisal.Size = New System.Drawing.Size(211, 22)
        Me.MnuEmpNewAppraisal.Text = "New Appraisal"
        '
        'AddLogToolStripMenuItem
        '
        Me.AddLogToolStripMenuItem.Name = "AddLogToolStripMenuItem"
        Me.AddLogToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.AddLogToolStripMenuItem.Text = "Add Log Event"
        '
        'AddGoalToolStripMenuItem
        '
        Me.AddGoalToolStripMenuItem.Name = "AddGoalToolStripMenuItem"
        Me.AddGoalToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.AddGoalToolStripMenuItem.Text = "Add New Goal"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(208, 6)
        '
        'employeeCut
        '
        Me.employeeCut.Name = "employeeCut"
        Me.employeeCut.Size = New System.Drawing.Size(211, 22)
        Me.employeeCut.Text = "Cut"
        '
        'ContextMenuGoal
        '
        Me.ContextMenuGoal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenGoalToolStripMenuItem, Me.AddNewGoalToolStripMenuItem, Me.DeleteGoalToolStripMenuItem})
        Me.ContextMenuGoal.Name = "ContextMenuGoal"
        Me.ContextMenuGoal.Size = New System.Drawing.Size(153, 70)
        '
        'OpenGoalToolStripMenuItem
        '
        Me.OpenGoalToolStripMenuItem.Name = "OpenGoalToolStripMenuItem"
        Me.OpenGoalToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.OpenGoalToolStripMenuItem.Text = "Open Goal"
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
        'ContextMenuGroup
        '
        Me.ContextMenuGroup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddEmployeeToolStripMenuItem1, Me.ToolStripSeparator4, Me.EditGroupMenuItem, Me.AddGroupToolStripMenuItem, Me.DeleteGroupToolStripMenuItem, Me.ReactivateGroupToolStripMenuItem, Me.ToolStripSeparator2, Me.GroupCut, Me.GroupPaste})
        Me.ContextMenuGroup.Name = "ContextMenuGroup"
        Me.ContextMenuGroup.Size = New System.Drawing.Size(170, 170)
        '
        'AddEmployeeToolStripMenuItem1
        '
        Me.AddEmployeeToolStripMenuItem1.Name = "AddEmployeeToolStripMenuItem1"
        Me.AddEmployeeToolStripMenuItem1.Size = New System.Drawing.Size(169, 22)
        Me.AddEmployeeToolStripMenuItem1.Text = "Add Employee"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(166, 6)
        '
        'EditGroupMenuItem
        '
        Me.EditGroupMenuItem.Name = "EditGroupMenuItem"
        Me.EditGroupMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.EditGroupMenuItem.Text = "Edit Group"
        '
        'AddGroupToolStripMenuItem
        '
        Me.AddGroupToolStripMenuItem.Name = "AddGroupToolStripMenuItem"
        Me.AddGroupToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.AddGroupToolStripMenuItem.Text = "Add Group"
        '
        'DeleteGroupToolStripMenuItem
        '
        Me.DeleteGroupToolStripMenuItem.Name = "DeleteGroupToolStripMenuItem"
        Me.DeleteGroupToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.DeleteGroupToolStripMenuItem.Text = "Delete Group"
        '
        'ReactivateGroupToolStripMenuItem
        '
        Me.ReactivateGroupToolStripMenuItem.Name = "ReactivateGroupToolStripMenuItem"
        Me.ReactivateGroupToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ReactivateGroupToolStripMenuItem.Text = "Reactivate Group"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(166, 6)
        '
        'GroupCut
        '
        Me.GroupCut.Name = "GroupCut"
        Me.GroupCut.Size = New System.Drawing.Size(169, 22)
        Me.GroupCut.Text = "Cut"
        '
        'GroupPaste
        '
        Me.GroupPaste.Name = "GroupPaste"
        Me.GroupPaste.Size = New System.Drawing.Size(169, 22)
        Me.GroupPaste.Text = "Paste"
        '
        'ContextMenuLog
        '
        Me.ContextMenuLog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenLogToolStripMenuItem, Me.AddNewLogToolStripMenuItem, Me.DeleteLogToolStripMenuItem})
        Me.ContextMenuLog.Name = "ContextMenuLog"
        Me.ContextMenuLog.Size = New System.Drawing.Size(149, 70)
        '
        'OpenLogToolStripMenuItem
        '
        Me.OpenLogToolStripMenuItem.Name = "OpenLogToolStripMenuItem"
        Me.OpenLogToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.OpenLogToolStripMenuItem.Text = "Open Log"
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
        'ContextMenuReview
        '
        Me.ContextMenuReview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AppraisalToolStripMenuItem, Me.GraphToolStripMenuItem, Me.SummarToolStripMenuItem})
        Me.ContextMenuReview.Name = "ContextMenuReview"
        Me.ContextMenuReview.Size = New System.Drawing.Size(130, 70)
        '
        'AppraisalToolStripMenuItem
        '
        Me.AppraisalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditAppraisalToolStripMenuItem, Me.DeleteReviewToolStripMenuItem1, Me.ViewReviewToolStripMenuItem1, Me.EditDocumentToolStripMenuItem})
        Me.AppraisalToolStripMenuItem.Name = "AppraisalToolStripMenuItem"
        Me.AppraisalToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.AppraisalToolStripMenuItem.Text = "Appraisal"
        '
        'EditAppraisalToolStripMenuItem
        '
        Me.EditAppraisalToolStripMenuItem.Name = "EditAppraisalToolStripMenuItem"
        Me.EditAppraisalToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.EditAppraisalToolStripMenuItem.Text = "Edit Appraisal"
        '
        'DeleteReviewToolStripMenuItem1
        '
        Me.DeleteReviewToolStripMenuItem1.Name = "DeleteReviewToolStripMenuItem1"
        Me.DeleteReviewToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.DeleteReviewToolStripMenuItem1.Text = "Delete Appraisal"
        '
        'ViewReviewToolStripMenuItem1
        '
        Me.ViewReviewToolStripMenuItem1.Name = "ViewReviewToolStripMenuItem1"
        Me.ViewReviewToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.ViewReviewToolStripMenuItem1.Text = "View Document"
        '
        'EditDocumentToolStripMenuItem
        '
        Me.EditDocumentToolStripMenuItem.Name = "EditDocumentToolStripMenuItem"
        Me.EditDocumentToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.EditDocumentToolStripMenuItem.Text = "Edit Document"
        '
        'GraphToolStripMenuItem
        '
        Me.GraphToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SummaryGraphToolStripMenuItem, Me.CompetencyGraphToolStripMenuItem, Me.FactorGraphToolStripMenuItem})
        Me.GraphToolStripMenuItem.Name = "GraphToolStripMenuItem"
        Me.GraphToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.GraphToolStripMenuItem.Text = "Graph"
        '
        'SummaryGraphToolStripMenuItem
        '
        Me.SummaryGraphToolStripMenuItem.Name = "SummaryGraphToolStripMenuItem"
        Me.SummaryGraphToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.SummaryGraphToolStripMenuItem.Text = "Summary Graph"
        '
        'CompetencyGraphToolStripMenuItem
        '
        Me.CompetencyGraphToolStripMenuItem.Name = "CompetencyGraphToolStripMenuItem"
        Me.CompetencyGraphToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.CompetencyGraphToolStripMenuItem.Text = "Competency Graph"
        '
        'FactorGraphToolStripMenuItem
        '
        Me.FactorGraphToolStripMenuItem.Name = "FactorGraphToolStripMenuItem"
        Me.FactorGraphToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.FactorGraphToolStripMenuItem.Text = "Factor Graph"
        '
        'SummarToolStripMenuItem
        '
        Me.SummarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SummaryAndGraphToolStripMenuItem, Me.SummaryToolStripMenuItem, Me.FactorResultToolStripMenuItem})
        Me.SummarToolStripMenuItem.Name = "SummarToolStripMenuItem"
        Me.SummarToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.SummarToolStripMenuItem.Text = "Summary"
        '
        'SummaryAndGraphToolStripMenuItem
        '
        Me.SummaryAndGraphToolStripMenuItem.Name = "SummaryAndGraphToolStripMenuItem"
        Me.SummaryAndGraphToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SummaryAndGraphToolStripMenuItem.Text = "Summary and Graph"
        '
        'SummaryToolStripMenuItem
        '
        Me.SummaryToolStripMenuItem.Name = "SummaryToolStripMenuItem"
        Me.SummaryToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SummaryToolStripMenuItem.Text = "Summary"
        '
        'FactorResultToolStripMenuItem
        '
        Me.FactorResultToolStripMenuItem.Name = "FactorResultToolStripMenuItem"
        Me.FactorResultToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.FactorResultToolStripMenuItem.Text = "Factor Result"
        '
        'mnuEmptyGoal
        '
        Me.mnuEmptyGoal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewGoalToolStripMenuItem1})
        Me.mnuEmptyGoal.Name = "mnuEmptyGoal"
        Me.mnuEmptyGoal.Size = New System.Drawing.Size(153, 26)
        '
        'AddNewGoalToolStripMenuItem1
        '
        Me.AddNewGoalToolStripMenuItem1.Name = "AddNewGoalToolStripMenuItem1"
        Me.AddNewGoalToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.AddNewGoalToolStripMenuItem1.Text = "Add New Goal"
        '
        'mnuEmptyLog
        '
        Me.mnuEmptyLog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewLogToolStripMenuItem1})
        Me.mnuEmptyLog.Name = "mnuEmptyLog"
        Me.mnuEmptyLog.Size = New System.Drawing.Size(149, 26)
        '
        'AddNewLogToolStripMenuItem1
        '
        Me.AddNewLogToolStripMenuItem1.Name = "AddNewLogToolStripMenuItem1"
        Me.AddNewLogToolStripMenuItem1.Size = New System.Drawing.Size(148, 22)
        Me.AddNewLogToolStripMenuItem1.Text = "Add New Log"
        '
        'mnuEmptyAppraisal
        '
        Me.mnuEmptyAppraisal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewAppraisalToolStripMenuItem})
        Me.mnuEmptyAppraisal.Name = "mnuEmptyAppraisal"
        Me.mnuEmptyAppraisal.Size = New System.Drawing.Size(176, 26)
        '
        'AddNewAppraisalToolStripMenuItem
        '
        Me.AddNewAppraisalToolStripMenuItem.Name = "AddNewAppraisalToolStripMenuItem"
        Me.AddNewAppraisalToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.AddNewAppraisalToolStripMenuItem.Text = "Add New Appraisal"
        '
        'cmsRenameBusiness
        '
        Me.cmsRenameBusiness.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RenameToolStripMenuItem, Me.AddGroupToolStripMenuItem1, Me.AddEmployeeToolStripMenuItem2, Me.ToolStripSeparator5, Me.PasteAtRoot})
        Me.cmsRenameBusiness.Name = "cmsRenameBusiness"
        Me.cmsRenameBusiness.Size = New System.Drawing.Size(199, 98)
        '
        'RenameToolStripMenuItem
        '
        Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
        Me.RenameToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.RenameToolStripMenuItem.Text = "Rename Business Name"
        '
        'AddGroupToolStripMenuItem1
        '
        Me.AddGroupToolStripMenuItem1.Name = "AddGroupToolStripMenuItem1"
        Me.AddGroupToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.AddGroupToolStripMenuItem1.Text = "Add Group"
        '
        'AddEmployeeToolStripMenuItem2
        '
        Me.AddEmployeeToolStripMenuItem2.Name = "AddEmployeeToolStripMenuItem2"
        Me.AddEmployeeToolStripMenuItem2.Size = New System.Drawing.Size(198, 22)
        Me.AddEmployeeToolStripMenuItem2.Text = "Add Employee"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(195, 6)
        '
        'PasteAtRoot
        '
        Me.PasteAtRoot.Name = "PasteAtRoot"
        Me.PasteAtRoot.Size = New System.Drawing.Size(198, 22)
        Me.PasteAtRoot.Text = "Paste"
        '
        'FrmEmployeeList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(633, 415)
        Me.Controls.Add(Me.tvEmp)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmEmployeeList"
        Me.ShowInTaskbar = False
        Me.Text = "FrmEmployeeList"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuAction.ResumeLayout(False)
        Me.ContextMenuGoal.ResumeLayout(False)
        Me.ContextMenuGroup.ResumeLayout(False)
        Me.ContextMenuLog.ResumeLayout(False)
        Me.ContextMenuReview.ResumeLayout(False)
        Me.mnuEmptyGoal.ResumeLayout(False)
        Me.mnuEmptyLog.ResumeLayout(False)
        Me.mnuEmptyAppraisal.ResumeLayout(False)
        Me.cmsRenameBusiness.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
