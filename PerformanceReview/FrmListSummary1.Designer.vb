<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmListSummary1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmListSummary1))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.CollapseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ExpandToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.btnSumGraph = New System.Windows.Forms.ToolStripButton
        Me.btnSummary = New System.Windows.Forms.ToolStripButton
        Me.btnFactorResult = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblRemark = New System.Windows.Forms.Label
        Me.tv = New AltaVim.WinForms.ExtendedTreeView
        Me.cmsGraph = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SummaryGraphsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FactorResultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsAppraisalMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AppraisalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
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
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.tv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsGraph.SuspendLayout()
        Me.cmsAppraisalMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CollapseToolStripButton, Me.ExpandToolStripButton, Me.btnSumGraph, Me.btnSummary, Me.btnFactorResult})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(578, 25)
        Me.ToolStrip1.TabIndex = 1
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
        'btnSumGraph
        '
        Me.btnSumGraph.Image = CType(resources.GetObject("btnSumGraph.Image"), System.Drawing.Image)
        Me.btnSumGraph.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.btnSumGraph.Name = "btnSumGraph"
        Me.btnSumGraph.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.btnSumGraph.Size = New System.Drawing.Size(131, 22)
        Me.btnSumGraph.Text = " Summary And Graph"
        '
        'btnSummary
        '
        Me.btnSummary.Image = CType(resources.GetObject("btnSummary.Image"), System.Drawing.Image)
        Me.btnSummary.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.btnSummary.Name = "btnSummary"
        Me.btnSummary.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.btnSummary.Size = New System.Drawing.Size(77, 22)
        Me.btnSummary.Text = " Summary"
        '
        'btnFactorResult
        '
        Me.btnFactorResult.Image = CType(resources.GetObject("btnFactorResult.Image"), System.Drawing.Image)
        Me.btnFactorResult.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.btnFactorResult.Name = "btnFactorResult"
        Me.btnFactorResult.Size = New System.Drawing.Size(94, 22)
        Me.btnFactorResult.Text = " Factor Result"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblRemark)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(578, 48)
        Me.Panel1.TabIndex = 2
        '
        'lblRemark
        '
        Me.lblRemark.AutoSize = True
        Me.lblRemark.Location = New System.Drawing.Point(3, 11)
        Me.lblRemark.Name = "lblRemark"
        Me.lblRemark.Size = New System.Drawing.Size(54, 13)
        Me.lblRemark.TabIndex = 0
        Me.lblRemark.Text = "lblRemark"
        '
        'tv
        '
        Me.tv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tv.Location = New System.Drawing.Point(0, 73)
        Me.tv.Name = "tv"
        Me.tv.Size = New System.Drawing.Size(578, 307)
        Me.tv.TabIndex = 3
        Me.tv.Theme = New AltaVim.WinForms.Themes.DefaultTreeViewTheme
        DirectCast(DirectCast(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme), AltaVim.WinForms.Themes.TreeViewThemeBase).CollapseImage = CType(resources.GetObject("DefaultTreeViewTheme1.CollapseImage"), System.Drawing.Image)
        DirectCast(DirectCast(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme), AltaVim.WinForms.Themes.TreeViewThemeBase).ExpandImage = CType(resources.GetObject("DefaultTreeViewTheme1.ExpandImage"), System.Drawing.Image)
        DirectCast(DirectCast(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme), AltaVim.WinForms.Themes.TreeViewThemeBase).LineDashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        DirectCast(DirectCast(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme), AltaVim.WinForms.Themes.TreeViewThemeBase).Tree = Me.tv
        '
        'cmsGraph
        '
        Me.cmsGraph.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SummaryGraphsToolStripMenuItem, Me.SummaryToolStripMenuItem, Me.FactorResultToolStripMenuItem})
        Me.cmsGraph.Name = "cmsGraph"
        Me.cmsGraph.Size = New System.Drawing.Size(189, 70)
        '
        'SummaryGraphsToolStripMenuItem
        '
        Me.SummaryGraphsToolStripMenuItem.Name = "SummaryGraphsToolStripMenuItem"
        Me.SummaryGraphsToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SummaryGraphsToolStripMenuItem.Text = "Summary And Graphs"
        '
        'SummaryToolStripMenuItem
        '
        Me.SummaryToolStripMenuItem.Name = "SummaryToolStripMenuItem"
        Me.SummaryToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SummaryToolStripMenuItem.Text = "Summary"
        '
        'FactorResultToolStripMenuItem
        '
        Me.FactorResultToolStripMenuItem.Name = "FactorResultToolStripMenuItem"
        Me.FactorResultToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.FactorResultToolStripMenuItem.Text = "Factor Result"
        '
        'cmsAppraisalMenu
        '
        Me.cmsAppraisalMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AppraisalToolStripMenuItem, Me.ToolStripMenuItem1, Me.SummarToolStripMenuItem})
        Me.cmsAppraisalMenu.Name = "ContextMenuReview"
        Me.cmsAppraisalMenu.Size = New System.Drawing.Size(130, 70)
        '
        'AppraisalToolStripMenuItem
        '
        Me.AppraisalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.DeleteReviewToolStripMenuItem1, Me.ViewReviewToolStripMenuItem1, Me.EditDocumentToolStripMenuItem})
        Me.AppraisalToolStripMenuItem.Name = "AppraisalToolStripMenuItem"
        Me.AppraisalToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.AppraisalToolStripMenuItem.Text = "Appraisal"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripMenuItem4.Text = "Edit Appraisal"
        '
        'DeleteReviewToolStripMenuItem1
        '
        Me.DeleteReviewToolStripMenuItem1.Name = "DeleteReviewToolStripMenuItem1"
        Me.DeleteReviewToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.DeleteReviewToolStripMenuItem1.Text = "Delete Appraisal"
        Me.DeleteReviewToolStripMenuItem1.Visible = False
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
        Me.SummarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SummaryAndGraphToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3})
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
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem3.Text = "Factor Result"
        '
        'FrmListSummary1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 380)
        Me.Controls.Add(Me.tv)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FrmListSummary1"
        Me.Text = "FrmListGraph1"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.tv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsGraph.ResumeLayout(False)
        Me.cmsAppraisalMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSumGraph As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSummary As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tv As AltaVim.WinForms.ExtendedTreeView
    Friend WithEvents lblRemark As System.Windows.Forms.Label
    Friend WithEvents cmsGraph As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFactorResult As System.Windows.Forms.ToolStripButton
    Friend WithEvents SummaryGraphsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FactorResultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsAppraisalMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompetencyGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FactorGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryAndGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppraisalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteReviewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewReviewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditDocumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollapseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExpandToolStripButton As System.Windows.Forms.ToolStripButton
End Class
