<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMainMenu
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMainMenu))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewSetupDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeWorkingDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.EmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateDataEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoalsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogEventsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmployeeInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NextReviewDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RevieweeListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SystemConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FormAvailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CurrencyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PayFrequencyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TAXStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JobDescTitleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoalCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserLogonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActionMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowPeerNameMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolFormReviewDesigner = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangePasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReleaseLockedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompactAndRepairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddManagerRightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportAndImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportPAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportPAFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DisplayHelpToolStripMnuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FeedBackMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ProductActivationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.txtDateTime = New System.Windows.Forms.ToolStripStatusLabel
        Me.txtUser = New System.Windows.Forms.ToolStripStatusLabel
        Me.txtSysMsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.FormDesignMainToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ConfigurationToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.PnlAppraisalRpt = New System.Windows.Forms.Panel
        Me.btnGraph1 = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnSummary = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnFinalAppraisal = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnCalAppraisal = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnList1 = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.TitleBar1 = New Crownwood.DotNetMagic.Controls.TitleBar
        Me.btnPerformanceAppraisal = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnGoal = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnLog = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnEmployee = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.TimerCK1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerCK2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerActivation = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.PnlAppraisalRpt.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EmployeeToolStripMenuItem, Me.SetupToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(714, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewSetupDatabase, Me.SaveDatabase, Me.ChangeWorkingDirectoryToolStripMenuItem, Me.ToolStripSeparator4, Me.NewToolStripMenuItem, Me.ToolStripSeparator5, Me.PrintSetupToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewSetupDatabase
        '
        Me.NewSetupDatabase.Name = "NewSetupDatabase"
        Me.NewSetupDatabase.Size = New System.Drawing.Size(218, 22)
        Me.NewSetupDatabase.Text = "New Database Directory "
        '
        'SaveDatabase
        '
        Me.SaveDatabase.Name = "SaveDatabase"
        Me.SaveDatabase.Size = New System.Drawing.Size(218, 22)
        Me.SaveDatabase.Text = "Save Database Directory"
        '
        'ChangeWorkingDirectoryToolStripMenuItem
        '
        Me.ChangeWorkingDirectoryToolStripMenuItem.Name = "ChangeWorkingDirectoryToolStripMenuItem"
        Me.ChangeWorkingDirectoryToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ChangeWorkingDirectoryToolStripMenuItem.Text = "Change Database Directory"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(215, 6)
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.NewToolStripMenuItem.Text = "New Activity"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(215, 6)
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.PrintSetupToolStripMenuItem.Text = "Print Setup"
        Me.PrintSetupToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem1.Text = "Exit"
        '
        'EmployeeToolStripMenuItem
        '
        Me.EmployeeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewEmployeeToolStripMenuItem, Me.UpdateDataEmployeeToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.RevieweeListToolStripMenuItem})
        Me.EmployeeToolStripMenuItem.Name = "EmployeeToolStripMenuItem"
        Me.EmployeeToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.EmployeeToolStripMenuItem.Text = "Employee"
        '
        'NewEmployeeToolStripMenuItem
        '
        Me.NewEmployeeToolStripMenuItem.Name = "NewEmployeeToolStripMenuItem"
        Me.NewEmployeeToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.NewEmployeeToolStripMenuItem.Text = "New Employee"
        Me.NewEmployeeToolStripMenuItem.Visible = False
        '
        'UpdateDataEmployeeToolStripMenuItem
        '
        Me.UpdateDataEmployeeToolStripMenuItem.Name = "UpdateDataEmployeeToolStripMenuItem"
        Me.UpdateDataEmployeeToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.UpdateDataEmployeeToolStripMenuItem.Text = "Update Data Employee"
        Me.UpdateDataEmployeeToolStripMenuItem.Visible = False
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoalsToolStripMenuItem, Me.LogEventsToolStripMenuItem, Me.EmployeeInformationToolStripMenuItem, Me.NextReviewDateToolStripMenuItem})
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ReportsToolStripMenuItem.Text = "Reports"
        '
        'GoalsToolStripMenuItem
        '
        Me.GoalsToolStripMenuItem.Name = "GoalsToolStripMenuItem"
        Me.GoalsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.GoalsToolStripMenuItem.Text = "Goals"
        '
        'LogEventsToolStripMenuItem
        '
        Me.LogEventsToolStripMenuItem.Name = "LogEventsToolStripMenuItem"
        Me.LogEventsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.LogEventsToolStripMenuItem.Text = "Log Events"
        '
        'EmployeeInformationToolStripMenuItem
        '
        Me.EmployeeInformationToolStripMenuItem.Name = "EmployeeInformationToolStripMenuItem"
        Me.EmployeeInformationToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.EmployeeInformationToolStripMenuItem.Text = "Employee Information"
        '
        'NextReviewDateToolStripMenuItem
        '
        Me.NextReviewDateToolStripMenuItem.Name = "NextReviewDateToolStripMenuItem"
        Me.NextReviewDateToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.NextReviewDateToolStripMenuItem.Text = "Next Review Date"
        '
        'RevieweeListToolStripMenuItem
        '
        Me.RevieweeListToolStripMenuItem.Name = "RevieweeListToolStripMenuItem"
        Me.RevieweeListToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.RevieweeListToolStripMenuItem.Text = "Reviewee List"
        '
        'SetupToolStripMenuItem
        '
        Me.SetupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SystemConfigurationToolStripMenuItem, Me.FormAvailToolStripMenuItem, Me.MToolStripMenuItem, Me.UserLogonToolStripMenuItem})
        Me.SetupToolStripMenuItem.Name = "SetupToolStripMenuItem"
        Me.SetupToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.SetupToolStripMenuItem.Text = "Setup"
        '
        'SystemConfigurationToolStripMenuItem
        '
        Me.SystemConfigurationToolStripMenuItem.Name = "SystemConfigurationToolStripMenuItem"
        Me.SystemConfigurationToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.SystemConfigurationToolStripMenuItem.Text = "System Configuration"
        '
        'FormAvailToolStripMenuItem
        '
        Me.FormAvailToolStripMenuItem.Name = "FormAvailToolStripMenuItem"
        Me.FormAvailToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.FormAvailToolStripMenuItem.Text = "Review Form Availability"
        '
        'MToolStripMenuItem
        '
        Me.MToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrencyToolStripMenuItem, Me.PayFrequencyToolStripMenuItem, Me.TAXStatusToolStripMenuItem, Me.JobDescTitleToolStripMenuItem, Me.LogCategoryToolStripMenuItem, Me.GoalCategoryToolStripMenuItem})
        Me.MToolStripMenuItem.Name = "MToolStripMenuItem"
        Me.MToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.MToolStripMenuItem.Text = "Master"
        '
        'CurrencyToolStripMenuItem
        '
        Me.CurrencyToolStripMenuItem.Name = "CurrencyToolStripMenuItem"
        Me.CurrencyToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.CurrencyToolStripMenuItem.Text = "Currency"
        '
        'PayFrequencyToolStripMenuItem
        '
        Me.PayFrequencyToolStripMenuItem.Name = "PayFrequencyToolStripMenuItem"
        Me.PayFrequencyToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.PayFrequencyToolStripMenuItem.Text = "Pay Frequency"
        '
        'TAXStatusToolStripMenuItem
        '
        Me.TAXStatusToolStripMenuItem.Name = "TAXStatusToolStripMenuItem"
        Me.TAXStatusToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.TAXStatusToolStripMenuItem.Text = "TAX Status"
        '
        'JobDescTitleToolStripMenuItem
        '
        Me.JobDescTitleToolStripMenuItem.Name = "JobDescTitleToolStripMenuItem"
        Me.JobDescTitleToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.JobDescTitleToolStripMenuItem.Text = "Job Desc Title"
        '
        'LogCategoryToolStripMenuItem
        '
        Me.LogCategoryToolStripMenuItem.Name = "LogCategoryToolStripMenuItem"
        Me.LogCategoryToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.LogCategoryToolStripMenuItem.Text = "Log Category"
        '
        'GoalCategoryToolStripMenuItem
        '
        Me.GoalCategoryToolStripMenuItem.Name = "GoalCategoryToolStripMenuItem"
        Me.GoalCategoryToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.GoalCategoryToolStripMenuItem.Text = "Goal Category"
        '
        'UserLogonToolStripMenuItem
        '
        Me.UserLogonToolStripMenuItem.Name = "UserLogonToolStripMenuItem"
        Me.UserLogonToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.UserLogonToolStripMenuItem.Text = "User Logon"
        Me.UserLogonToolStripMenuItem.Visible = False
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActionMenuItem, Me.ShowPeerNameMenuItem, Me.ToolFormReviewDesigner, Me.ChangeUserToolStripMenuItem, Me.ChangePasswordToolStripMenuItem, Me.ReleaseLockedToolStripMenuItem, Me.CompactAndRepairToolStripMenuItem, Me.AddManagerRightToolStripMenuItem, Me.ExportAndImportToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ActionMenuItem
        '
        Me.ActionMenuItem.Name = "ActionMenuItem"
        Me.ActionMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ActionMenuItem.Text = "Action"
        Me.ActionMenuItem.Visible = False
        '
        'ShowPeerNameMenuItem
        '
        Me.ShowPeerNameMenuItem.Name = "ShowPeerNameMenuItem"
        Me.ShowPeerNameMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ShowPeerNameMenuItem.Text = "Show Peer Name"
        '
        'ToolFormReviewDesigner
        '
        Me.ToolFormReviewDesigner.Name = "ToolFormReviewDesigner"
        Me.ToolFormReviewDesigner.Size = New System.Drawing.Size(192, 22)
        Me.ToolFormReviewDesigner.Text = "Form Review Designer"
        '
        'ChangeUserToolStripMenuItem
        '
        Me.ChangeUserToolStripMenuItem.Name = "ChangeUserToolStripMenuItem"
        Me.ChangeUserToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ChangeUserToolStripMenuItem.Text = "Change User"
        '
        'ChangePasswordToolStripMenuItem
        '
        Me.ChangePasswordToolStripMenuItem.Name = "ChangePasswordToolStripMenuItem"
        Me.ChangePasswordToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ChangePasswordToolStripMenuItem.Text = "Change Password"
        '
        'ReleaseLockedToolStripMenuItem
        '
        Me.ReleaseLockedToolStripMenuItem.Name = "ReleaseLockedToolStripMenuItem"
        Me.ReleaseLockedToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ReleaseLockedToolStripMenuItem.Text = "Release Locked"
        '
        'CompactAndRepairToolStripMenuItem
        '
        Me.CompactAndRepairToolStripMenuItem.Name = "CompactAndRepairToolStripMenuItem"
        Me.CompactAndRepairToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.CompactAndRepairToolStripMenuItem.Text = "Compact and Repair"
        '
        'AddManagerRightToolStripMenuItem
        '
        Me.AddManagerRightToolStripMenuItem.Name = "AddManagerRightToolStripMenuItem"
        Me.AddManagerRightToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AddManagerRightToolStripMenuItem.Text = "Add Manager right"
        '
        'ExportAndImportToolStripMenuItem
        '
        Me.ExportAndImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportPAToolStripMenuItem, Me.ImportPAFormToolStripMenuItem})
        Me.ExportAndImportToolStripMenuItem.Name = "ExportAndImportToolStripMenuItem"
        Me.ExportAndImportToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ExportAndImportToolStripMenuItem.Text = "Export and Import"
        '
        'ExportPAToolStripMenuItem
        '
        Me.ExportPAToolStripMenuItem.Name = "ExportPAToolStripMenuItem"
        Me.ExportPAToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ExportPAToolStripMenuItem.Text = "Export empty PA form"
        '
        'ImportPAFormToolStripMenuItem
        '
        Me.ImportPAFormToolStripMenuItem.Name = "ImportPAFormToolStripMenuItem"
        Me.ImportPAFormToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ImportPAFormToolStripMenuItem.Text = "Import PA form"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisplayHelpToolStripMnuItem, Me.ToolStripSeparator6, Me.AboutToolStripMenuItem, Me.FeedBackMenuItem, Me.ToolStripSeparator2, Me.ProductActivationToolStripMenuItem, Me.ToolStripSeparator3, Me.CheckForUpdatesToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'DisplayHelpToolStripMnuItem
        '
        Me.DisplayHelpToolStripMnuItem.Name = "DisplayHelpToolStripMnuItem"
        Me.DisplayHelpToolStripMnuItem.Size = New System.Drawing.Size(186, 22)
        Me.DisplayHelpToolStripMnuItem.Text = "Help..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(183, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'FeedBackMenuItem
        '
        Me.FeedBackMenuItem.Name = "FeedBackMenuItem"
        Me.FeedBackMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.FeedBackMenuItem.Text = "Feedback..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(183, 6)
        '
        'ProductActivationToolStripMenuItem
        '
        Me.ProductActivationToolStripMenuItem.Name = "ProductActivationToolStripMenuItem"
        Me.ProductActivationToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ProductActivationToolStripMenuItem.Text = "&Product Activation..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(183, 6)
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "&Check for Updates..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtDateTime, Me.txtUser, Me.txtSysMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 644)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(714, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'txtDateTime
        '
        Me.txtDateTime.Name = "txtDateTime"
        Me.txtDateTime.Size = New System.Drawing.Size(66, 17)
        Me.txtDateTime.Text = "txtDateTime"
        '
        'txtUser
        '
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(43, 17)
        Me.txtUser.Text = "txtUser"
        '
        'txtSysMsg
        '
        Me.txtSysMsg.Name = "txtSysMsg"
        Me.txtSysMsg.Size = New System.Drawing.Size(57, 17)
        Me.txtSysMsg.Text = "txtSysMsg"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer1.Size = New System.Drawing.Size(714, 620)
        Me.SplitContainer1.SplitterDistance = 25
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 8
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer2.Size = New System.Drawing.Size(714, 25)
        Me.SplitContainer2.SplitterDistance = 150
        Me.SplitContainer2.SplitterWidth = 1
        Me.SplitContainer2.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.FormDesignMainToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.PrintToolStripButton, Me.HelpToolStripButton, Me.ToolStripSeparator1, Me.ConfigurationToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(150, 25)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "New Activity"
        '
        'FormDesignMainToolStripButton
        '
        Me.FormDesignMainToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FormDesignMainToolStripButton.Image = CType(resources.GetObject("FormDesignMainToolStripButton.Image"), System.Drawing.Image)
        Me.FormDesignMainToolStripButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FormDesignMainToolStripButton.Name = "FormDesignMainToolStripButton"
        Me.FormDesignMainToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.FormDesignMainToolStripButton.Text = "Form Review Designer"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "Open"
        Me.OpenToolStripButton.Visible = False
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "Save"
        Me.SaveToolStripButton.Visible = False
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "Print"
        Me.PrintToolStripButton.Visible = False
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "Help"
        Me.HelpToolStripButton.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ConfigurationToolStripButton
        '
        Me.ConfigurationToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ConfigurationToolStripButton.Image = CType(resources.GetObject("ConfigurationToolStripButton.Image"), System.Drawing.Image)
        Me.ConfigurationToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConfigurationToolStripButton.Name = "ConfigurationToolStripButton"
        Me.ConfigurationToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ConfigurationToolStripButton.Text = "ToolStripButton1"
        Me.ConfigurationToolStripButton.ToolTipText = "Configuration"
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer3.Panel1.Controls.Add(Me.PnlAppraisalRpt)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TitleBar1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnPerformanceAppraisal)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnGoal)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnLog)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnEmployee)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer3.Size = New System.Drawing.Size(714, 593)
        Me.SplitContainer3.SplitterDistance = 150
        Me.SplitContainer3.SplitterWidth = 1
        Me.SplitContainer3.TabIndex = 0
        '
        'PnlAppraisalRpt
        '
        Me.PnlAppraisalRpt.Controls.Add(Me.btnGraph1)
        Me.PnlAppraisalRpt.Controls.Add(Me.btnSummary)
        Me.PnlAppraisalRpt.Controls.Add(Me.btnFinalAppraisal)
        Me.PnlAppraisalRpt.Controls.Add(Me.btnCalAppraisal)
        Me.PnlAppraisalRpt.Controls.Add(Me.btnList1)
        Me.PnlAppraisalRpt.Location = New System.Drawing.Point(6, 349)
        Me.PnlAppraisalRpt.Name = "PnlAppraisalRpt"
        Me.PnlAppraisalRpt.Size = New System.Drawing.Size(144, 150)
        Me.PnlAppraisalRpt.TabIndex = 14
        '
        'btnGraph1
        '
        Me.btnGraph1.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Standalone
        Me.btnGraph1.Image = CType(resources.GetObject("btnGraph1.Image"), System.Drawing.Image)
        Me.btnGraph1.Location = New System.Drawing.Point(6, 4)
        Me.btnGraph1.Name = "btnGraph1"
        Me.btnGraph1.Size = New System.Drawing.Size(134, 25)
        Me.btnGraph1.Style = Crownwood.DotNetMagic.Common.VisualStyle.IDE
        Me.btnGraph1.TabIndex = 10
        Me.btnGraph1.Text = "Appraisal Graph"
        Me.btnGraph1.TextAlignH = System.Drawing.StringAlignment.Near
        Me.btnGraph1.TextEdge = Crownwood.DotNetMagic.Common.TextEdge.Inset
        '
        'btnSummary
        '
        Me.btnSummary.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Standalone
        Me.btnSummary.Image = CType(resources.GetObject("btnSummary.Image"), System.Drawing.Image)
        Me.btnSummary.Location = New System.Drawing.Point(6, 32)
        Me.btnSummary.Name = "btnSummary"
        Me.btnSummary.Size = New System.Drawing.Size(134, 25)
        Me.btnSummary.Style = Crownwood.DotNetMagic.Common.VisualStyle.IDE
        Me.btnSummary.TabIndex = 11
        Me.btnSummary.Text = "Appraisal Summary"
        Me.btnSummary.TextAlignH = System.Drawing.StringAlignment.Near
        Me.btnSummary.TextEdge = Crownwood.DotNetMagic.Common.TextEdge.Inset
        '
        'btnFinalAppraisal
        '
        Me.btnFinalAppraisal.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Standalone
        Me.btnFinalAppraisal.Image = CType(resources.GetObject("btnFinalAppraisal.Image"), System.Drawing.Image)
        Me.btnFinalAppraisal.Location = New System.Drawing.Point(6, 118)
        Me.btnFinalAppraisal.Name = "btnFinalAppraisal"
        Me.btnFinalAppraisal.Size = New System.Drawing.Size(134, 25)
        Me.btnFinalAppraisal.Style = Crownwood.DotNetMagic.Common.VisualStyle.IDE
        Me.btnFinalAppraisal.TabIndex = 12
        Me.btnFinalAppraisal.Text = "Final Appraisal Doc"
        Me.btnFinalAppraisal.TextAlignH = System.Drawing.StringAlignment.Near
        Me.btnFinalAppraisal.TextEdge = Crownwood.DotNetMagic.Common.TextEdge.Inset
        '
        'btnCalAppraisal
        '
        Me.btnCalAppraisal.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Standalone
        Me.btnCalAppraisal.Image = CType(resources.GetObject("btnCalAppraisal.Image"), System.Drawing.Image)
        Me.btnCalAppraisal.Location = New System.Drawing.Point(6, 60)
        Me.btnCalAppraisal.Name = "btnCalAppraisal"
        Me.btnCalAppraisal.Size = New System.Drawing.Size(134, 25)
        Me.btnCalAppraisal.Style = Crownwood.DotNetMagic.Common.VisualStyle.IDE
        Me.btnCalAppraisal.TabIndex = 8
        Me.btnCalAppraisal.Text = "Appraisal Planning"
        Me.btnCalAppraisal.TextAlignH = System.Drawing.StringAlignment.Near
        Me.btnCalAppraisal.TextEdge = Crownwood.DotNetMagic.Common.TextEdge.Inset
        '
        'btnList1
        '
        Me.btnList1.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Standalone
        Me.btnList1.Image = CType(resources.GetObject("btnList1.Image"), System.Drawing.Image)
        Me.btnList1.Location = New System.Drawing.Point(6, 88)
        Me.btnList1.Name = "btnList1"
        Me.btnList1.Size = New System.Drawing.Size(134, 25)
        Me.btnList1.Style = Crownwood.DotNetMagic.Common.VisualStyle.IDE
        Me.btnList1.TabIndex = 9
        Me.btnList1.Text = "Appraisal Due Date"
        Me.btnList1.TextAlignH = System.Drawing.StringAlignment.Near
        Me.btnList1.TextEdge = Crownwood.DotNetMagic.Common.TextEdge.Inset
        '
        'TitleBar1
        '
        Me.TitleBar1.ActAsButton = Crownwood.DotNetMagic.Controls.ActAsButton.ButtonGroup
        Me.TitleBar1.ArrowButton = Crownwood.DotNetMagic.Controls.ArrowButton.Small
        Me.TitleBar1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleBar1.GradientColoring = Crownwood.DotNetMagic.Controls.GradientColoring.FullContainer
        Me.TitleBar1.GradientDirection = CType(-1, Crownwood.DotNetMagic.Controls.GradientDirection)
        Me.TitleBar1.Location = New System.Drawing.Point(7, 299)
        Me.TitleBar1.MouseOverColor = System.Drawing.Color.Empty
        Me.TitleBar1.Name = "TitleBar1"
        Me.TitleBar1.PadLeft = 1
        Me.TitleBar1.Size = New System.Drawing.Size(139, 47)
        Me.TitleBar1.TabIndex = 13
        Me.TitleBar1.Text = "Reports and Docs"
        Me.TitleBar1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnPerformanceAppraisal
        '
        Me.btnPerformanceAppraisal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPerformanceAppraisal.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Standalone
        Me.btnPerformanceAppraisal.Image = CType(resources.GetObject("btnPerformanceAppraisal.Image"), System.Drawing.Image)
        Me.btnPerformanceAppraisal.Location = New System.Drawing.Point(6, 80)
        Me.btnPerformanceAppraisal.Name = "btnPerformanceAppraisal"
        Me.btnPerformanceAppraisal.Size = New System.Drawing.Size(139, 70)
        Me.btnPerformanceAppraisal.TabIndex = 7
        Me.btnPerformanceAppraisal.Text = "Performance Appraisal"
        Me.btnPerformanceAppraisal.TextEdge = CType(2, Crownwood.DotNetMagic.Common.TextEdge)
        '
        'btnGoal
        '
        Me.btnGoal.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Standalone
        Me.btnGoal.Image = CType(resources.GetObject("btnGoal.Image"), System.Drawing.Image)
        Me.btnGoal.Location = New System.Drawing.Point(7, 153)
        Me.btnGoal.Name = "btnGoal"
        Me.btnGoal.Size = New System.Drawing.Size(139, 70)
        Me.btnGoal.TabIndex = 6
        Me.btnGoal.Text = "Annual Goal"
        Me.btnGoal.TextEdge = CType(2, Crownwood.DotNetMagic.Common.TextEdge)
        '
        'btnLog
        '
        Me.btnLog.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Standalone
        Me.btnLog.Image = CType(resources.GetObject("btnLog.Image"), System.Drawing.Image)
        Me.btnLog.Location = New System.Drawing.Point(7, 226)
        Me.btnLog.Name = "btnLog"
        Me.btnLog.Size = New System.Drawing.Size(139, 70)
        Me.btnLog.TabIndex = 5
        Me.btnLog.Text = "Employee Log"
        Me.btnLog.TextEdge = CType(2, Crownwood.DotNetMagic.Common.TextEdge)
        '
        'btnEmployee
        '
        Me.btnEmployee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEmployee.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Standalone
        Me.btnEmployee.Image = CType(resources.GetObject("btnEmployee.Image"), System.Drawing.Image)
        Me.btnEmployee.Location = New System.Drawing.Point(7, 7)
        Me.btnEmployee.Name = "btnEmployee"
        Me.btnEmployee.Size = New System.Drawing.Size(139, 70)
        Me.btnEmployee.TabIndex = 4
        Me.btnEmployee.Text = "Employee Setup"
        Me.btnEmployee.TextEdge = CType(2, Crownwood.DotNetMagic.Common.TextEdge)
        '
        'FrmMainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(714, 666)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMainMenu"
        Me.Text = "Performance Review"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.PnlAppraisalRpt.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewEmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateDataEmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoalsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogEventsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NextReviewDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormAvailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CurrencyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PayFrequencyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TAXStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeUserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReleaseLockedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents txtDateTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtUser As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtSysMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents JobDescTitleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserLogonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangePasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompactAndRepairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoalCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewSetupDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FormDesignMainToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConfigurationToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnList1 As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnCalAppraisal As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnPerformanceAppraisal As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnGoal As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnLog As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnEmployee As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnGraph1 As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnSummary As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents ChangeWorkingDirectoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFinalAppraisal As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProductActivationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerCK1 As System.Windows.Forms.Timer
    Friend WithEvents TimerCK2 As System.Windows.Forms.Timer
    Friend WithEvents TimerActivation As System.Windows.Forms.Timer
    Friend WithEvents ToolFormReviewDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ActionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowPeerNameMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PnlAppraisalRpt As System.Windows.Forms.Panel
    Friend WithEvents TitleBar1 As Crownwood.DotNetMagic.Controls.TitleBar
    Friend WithEvents DisplayHelpToolStripMnuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FeedBackMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportAndImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportPAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportPAFormToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddManagerRightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RevieweeListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
