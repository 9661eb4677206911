<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAppraisalByEmployee4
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAppraisalByEmployee4))

        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.CollapseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ExpandToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.NewAppraisal = New System.Windows.Forms.ToolStripButton
        Me.EditAppraisal = New System.Windows.Forms.ToolStripButton
        Me.RemoveAppraisal = New System.Windows.Forms.ToolStripButton
        Me.ViewAppraisal = New System.Windows.Forms.ToolStripDropDownButton
        Me.DocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GraphicsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Graph = New System.Windows.Forms.ToolStripButton
        Me.ViewDocument = New System.Windows.Forms.ToolStripButton
        Me.Summary = New System.Windows.Forms.ToolStripButton
        Me.EditDocument = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnALL = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnOther = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnMy = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnSub = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.tv = New AltaVim.WinForms.ExtendedTreeView
        Me.cmsAppraisal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditAppraisalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteAppraisalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsNewAppraisal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewAppraisalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddLogEventToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddNewGoalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsAppraisalMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AppraisalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteReviewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewReviewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.EditDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SummaryGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompetencyGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FactorGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SummarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SummaryAndGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.FactorResultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.tv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsAppraisal.SuspendLayout()
        Me.cmsNewAppraisal.SuspendLayout()
        Me.cmsAppraisalMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CollapseToolStripButton, Me.ExpandToolStripButton, Me.NewAppraisal, Me.EditAppraisal, Me.RemoveAppraisal, Me.ViewAppraisal, Me.Graph, Me.ViewDocument, Me.Summary, Me.EditDocument})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(869, 25)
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
        'NewAppraisal
        '
        Me.NewAppraisal.Image = CType(resources.GetObject("NewAppraisal.Image"), System.Drawing.Image)
        Me.NewAppraisal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewAppraisal.Name = "NewAppraisal"
        Me.NewAppraisal.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.NewAppraisal.Size = New System.Drawing.Size(113, 22)
        Me.NewAppraisal.Text = " New Appraisal"
        Me.NewAppraisal.ToolTipText = "New Appraisal"
        '
        'EditAppraisal
        '
        Me.EditAppraisal.Image = CType(resources.GetObject("EditAppraisal.Image"), System.Drawing.Image)
        Me.EditAppraisal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditAppraisal.Name = "EditAppraisal"
        Me.EditAppraisal.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.EditAppraisal.Size = New System.Drawing.Size(110, 22)
        Me.EditAppraisal.Text = " Edit Appraisal"
        '
        'RemoveAppraisal
        '
        Me.RemoveAppraisal.Image = CType(resources.GetObject("RemoveAppraisal.Image"), System.Drawing.Image)
        Me.RemoveAppraisal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveAppraisal.Name = "RemoveAppraisal"
        Me.RemoveAppraisal.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.RemoveAppraisal.Size = New System.Drawing.Size(123, 22)
        Me.RemoveAppraisal.Text = " Delete Appraisal"
        '
        'ViewAppraisal
        '
        Me.ViewAppraisal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DocumentToolStripMenuItem, Me.GraphicsToolStripMenuItem})
        Me.ViewAppraisal.Image = CType(resources.GetObject("ViewAppraisal.Image"), System.Drawing.Image)
        Me.ViewAppraisal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ViewAppraisal.Name = "ViewAppraisal"
        Me.ViewAppraisal.Size = New System.Drawing.Size(105, 22)
        Me.ViewAppraisal.Text = "View Appraisal"
        Me.ViewAppraisal.Visible = False
        '
        'DocumentToolStripMenuItem
        '
        Me.DocumentToolStripMenuItem.Name = "DocumentToolStripMenuItem"
        Me.DocumentToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.DocumentToolStripMenuItem.Text = "Document"
        '
        'GraphicsToolStripMenuItem
        '
        Me.GraphicsToolStripMenuItem.Name = "GraphicsToolStripMenuItem"
        Me.GraphicsToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.GraphicsToolStripMenuItem.Text = "Graphics"
        '
        'Graph
        '
        Me.Graph.Image = CType(resources.GetObject("Graph.Image"), System.Drawing.Image)
        Me.Graph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Graph.Name = "Graph"
        Me.Graph.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.Graph.Size = New System.Drawing.Size(74, 22)
        Me.Graph.Text = " Graph"
        '
        'ViewDocument
        '
        Me.ViewDocument.Image = CType(resources.GetObject("ViewDocument.Image"), System.Drawing.Image)
        Me.ViewDocument.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ViewDocument.Name = "ViewDocument"
        Me.ViewDocument.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.ViewDocument.Size = New System.Drawing.Size(118, 22)
        Me.ViewDocument.Text = " View Document"
        '
        'Summary
        '
        Me.Summary.Image = CType(resources.GetObject("Summary.Image"), System.Drawing.Image)
        Me.Summary.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.Summary.Name = "Summary"
        Me.Summary.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.Summary.Size = New System.Drawing.Size(86, 22)
        Me.Summary.Text = "Summary"
        '
        'EditDocument
        '
        Me.EditDocument.Image = CType(resources.GetObject("EditDocument.Image"), System.Drawing.Image)
        Me.EditDocument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditDocument.Name = "EditDocument"
        Me.EditDocument.Size = New System.Drawing.Size(99, 22)
        Me.EditDocument.Text = " Edit Document"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btnALL)
        Me.Panel1.Controls.Add(Me.btnOther)
        Me.Panel1.Controls.Add(Me.btnMy)
        Me.Panel1.Controls.Add(Me.btnSub)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(869, 30)
        Me.Panel1.TabIndex = 10
        '
        'btnALL
        '
        Me.btnALL.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Office2003
        Me.btnALL.Location = New System.Drawing.Point(3, 3)
        Me.btnALL.Name = "btnALL"
        Me.btnALL.Size = New System.Drawing.Size(63, 23)
        Me.btnALL.TabIndex = 7
        Me.btnALL.Text = "All"
        '
        'btnOther
        '
        Me.btnOther.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Office2003
        Me.btnOther.Location = New System.Drawing.Point(296, 3)
        Me.btnOther.Name = "btnOther"
        Me.btnOther.Size = New System.Drawing.Size(124, 23)
        Me.btnOther.TabIndex = 6
        Me.btnOther.Text = "Appraisals For Other"
        '
        'btnMy
        '
        Me.btnMy.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Office2003
        Me.btnMy.Location = New System.Drawing.Point(67, 3)
        Me.btnMy.Name = "btnMy"
        Me.btnMy.Pushed = True
        Me.btnMy.Size = New System.Drawing.Size(109, 23)
        Me.btnMy.TabIndex = 4
        Me.btnMy.Text = "Appraisals For Me"
        '
        'btnSub
        '
        Me.btnSub.ButtonStyle = Crownwood.DotNetMagic.Common.ButtonStyle.Office2003
        Me.btnSub.Location = New System.Drawing.Point(177, 3)
        Me.btnSub.Name = "btnSub"
        Me.btnSub.Size = New System.Drawing.Size(118, 23)
        Me.btnSub.TabIndex = 5
        Me.btnSub.Text = "Appraisals For Staff"
        '
        'tv
        '
        Me.tv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tv.Location = New System.Drawing.Point(0, 55)
        Me.tv.Name = "tv"
        Me.tv.Size = New System.Drawing.Size(869, 253)
        Me.tv.TabIndex = 11
        Me.tv.Theme = New AltaVim.WinForms.Themes.DefaultTreeViewTheme
        DirectCast(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).CollapseImage = CType(resources.GetObject("DefaultTreeViewTheme1.CollapseImage"), System.Drawing.Image)
        DirectCast(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).ExpandImage = CType(resources.GetObject("DefaultTreeViewTheme1.ExpandImage"), System.Drawing.Image)
        DirectCast(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).LineDashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        DirectCast(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).Tree = Me.tv
        '
        'cmsAppraisal
        '
        Me.cmsAppraisal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditAppraisalToolStripMenuItem, Me.DeleteAppraisalToolStripMenuItem, Me.GraphToolStripMenuItem, Me.ViewDocumentToolStripMenuItem, Me.SummaryToolStripMenuItem})
        Me.cmsAppraisal.Name = "cmsAppraisal"
        Me.cmsAppraisal.Size = New System.Drawing.Size(164, 114)
        '
        'EditAppraisalToolStripMenuItem
        '
        Me.EditAppraisalToolStripMenuItem.Name = "EditAppraisalToolStripMenuItem"
        Me.EditAppraisalToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.EditAppraisalToolStripMenuItem.Text = "Edit Appraisal"
        '
        'DeleteAppraisalToolStripMenuItem
        '
        Me.DeleteAppraisalToolStripMenuItem.Name = "DeleteAppraisalToolStripMenuItem"
        Me.DeleteAppraisalToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.DeleteAppraisalToolStripMenuItem.Text = "Delete Appraisal"
        '
        'GraphToolStripMenuItem
        '
        Me.GraphToolStripMenuItem.Name = "GraphToolStripMenuItem"
        Me.GraphToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.GraphToolStripMenuItem.Text = "Graph"
        '
        'ViewDocumentToolStripMenuItem
        '
        Me.ViewDocumentToolStripMenuItem.Name = "ViewDocumentToolStripMenuItem"
        Me.ViewDocumentToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.ViewDocumentToolStripMenuItem.Text = "View Document"
        '
        'SummaryToolStripMenuItem
        '
        Me.SummaryToolStripMenuItem.Name = "SummaryToolStripMenuItem"
        Me.SummaryToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.SummaryToolStripMenuItem.Text = "Summary"
        '
        'cmsNewAppraisal
        '
        Me.cmsNewAppraisal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewAppraisalToolStripMenuItem, Me.AddLogEventToolStripMenuItem, Me.AddNewGoalToolStripMenuItem})
        Me.cmsNewAppraisal.Name = "cmsNewAppraisal"
        Me.cmsNewAppraisal.Size = New System.Drawing.Size(156, 70)
        '
        'NewAppraisalToolStripMenuItem
        '
        Me.NewAppraisalToolStripMenuItem.Name = "NewAppraisalToolStripMenuItem"
        Me.NewAppraisalToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.NewAppraisalToolStripMenuItem.Text = "New Appraisal"
        '
        'AddLogEventToolStripMenuItem
        '
        Me.AddLogEventToolStripMenuItem.Name = "AddLogEventToolStripMenuItem"
        Me.AddLogEventToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.AddLogEventToolStripMenuItem.Text = "Add Log Event"
        '
        'AddNewGoalToolStripMenuItem
        '
        Me.AddNewGoalToolStripMenuItem.Name = "AddNewGoalToolStripMenuItem"
        Me.AddNewGoalToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.AddNewGoalToolStripMenuItem.Text = "Add New Goal"
        '
        'cmsAppraisalMenu
        '
        Me.cmsAppraisalMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AppraisalToolStripMenuItem, Me.ToolStripMenuItem1, Me.SummarToolStripMenuItem})
        Me.cmsAppraisalMenu.Name = "ContextMenuReview"
        Me.cmsAppraisalMenu.Size = New System.Drawing.Size(130, 70)
        '
        'AppraisalToolStripMenuItem
        '
        Me.AppraisalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.DeleteReviewToolStripMenuItem1, Me.ViewReviewToolStripMenuItem1, Me.EditDocumentToolStripMenuItem})
        Me.AppraisalToolStripMenuItem.Name = "AppraisalToolStripMenuItem"
        Me.AppraisalToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.AppraisalToolStripMenuItem.Text = "Appraisal"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripMenuItem3.Text = "Edit Appraisal"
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
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SummaryGraphToolStripMenuItem, Me.CompetencyGraphToolStripMenuItem, Me.FactorGraphToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(129, 22)
        Me.ToolStripMenuItem1.Text = "Graph"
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
        Me.SummarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SummaryAndGraphToolStripMenuItem, Me.ToolStripMenuItem2, Me.FactorResultToolStripMenuItem})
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
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem2.Text = "Summary"
        '
        'FactorResultToolStripMenuItem
        '
        Me.FactorResultToolStripMenuItem.Name = "FactorResultToolStripMenuItem"
        Me.FactorResultToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.FactorResultToolStripMenuItem.Text = "Factor Result"
        '
        'FrmAppraisalByEmployee4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(869, 308)
        Me.Controls.Add(Me.tv)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FrmAppraisalByEmployee4"
        Me.Text = "FrmAppraisalByEmployee4"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.tv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsAppraisal.ResumeLayout(False)
        Me.cmsNewAppraisal.ResumeLayout(False)
        Me.cmsAppraisalMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewAppraisal As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditAppraisal As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveAppraisal As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnMy As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnSub As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents tv As AltaVim.WinForms.ExtendedTreeView
    Friend WithEvents ViewAppraisal As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DocumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphicsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOther As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents ViewDocument As System.Windows.Forms.ToolStripButton
    Friend WithEvents Summary As System.Windows.Forms.ToolStripButton
    Friend WithEvents Graph As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmsAppraisal As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditAppraisalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAppraisalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewDocumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsNewAppraisal As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewAppraisalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddLogEventToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddNewGoalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditDocument As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmsAppraisalMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompetencyGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FactorGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryAndGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FactorResultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppraisalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteReviewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewReviewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditDocumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnALL As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents CollapseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExpandToolStripButton As System.Windows.Forms.ToolStripButton
End Class
