<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmListFinalAppraisal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmListFinalAppraisal))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.CollapseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExpandToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ViewDocument = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblRemark = New System.Windows.Forms.Label()
        Me.tv = New AltaVim.WinForms.ExtendedTreeView()
        Me.cmsGraph = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FactorResultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.tv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsGraph.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CollapseToolStripButton, Me.ExpandToolStripButton, Me.ViewDocument})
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
        'ViewDocument
        '
        Me.ViewDocument.Image = CType(resources.GetObject("ViewDocument.Image"), System.Drawing.Image)
        Me.ViewDocument.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ViewDocument.Name = "ViewDocument"
        Me.ViewDocument.Padding = New System.Windows.Forms.Padding(0, 0, 30, 0)
        Me.ViewDocument.Size = New System.Drawing.Size(133, 22)
        Me.ViewDocument.Text = " View Document"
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
        Me.tv.Theme = New AltaVim.WinForms.Themes.DefaultTreeViewTheme()
        CType(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).CollapseImage = CType(resources.GetObject("DefaultTreeViewTheme1.CollapseImage"), System.Drawing.Image)
        CType(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).ExpandImage = CType(resources.GetObject("DefaultTreeViewTheme1.ExpandImage"), System.Drawing.Image)
        CType(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).LineDashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        CType(Me.tv.Theme, AltaVim.WinForms.Themes.DefaultTreeViewTheme).Tree = Me.tv
        '
        'cmsGraph
        '
        Me.cmsGraph.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SummaryToolStripMenuItem, Me.FactorResultToolStripMenuItem})
        Me.cmsGraph.Name = "cmsGraph"
        Me.cmsGraph.Size = New System.Drawing.Size(147, 48)
        '
        'SummaryToolStripMenuItem
        '
        Me.SummaryToolStripMenuItem.Name = "SummaryToolStripMenuItem"
        Me.SummaryToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SummaryToolStripMenuItem.Text = "Summary"
        '
        'FactorResultToolStripMenuItem
        '
        Me.FactorResultToolStripMenuItem.Name = "FactorResultToolStripMenuItem"
        Me.FactorResultToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.FactorResultToolStripMenuItem.Text = "FactorResult"
        '
        'FrmListFinalAppraisal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 380)
        Me.Controls.Add(Me.tv)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FrmListFinalAppraisal"
        Me.Text = "FrmListFinalAppraisal"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.tv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsGraph.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tv As AltaVim.WinForms.ExtendedTreeView
    Friend WithEvents lblRemark As System.Windows.Forms.Label
    Friend WithEvents cmsGraph As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FactorResultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewDocument As System.Windows.Forms.ToolStripButton
    Friend WithEvents CollapseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExpandToolStripButton As System.Windows.Forms.ToolStripButton
End Class
