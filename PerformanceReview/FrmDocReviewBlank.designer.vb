<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDocReviewBlank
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
        Me.Tern1 = New SubSystems.TE.Tern
        Me.btnFirstPage = New System.Windows.Forms.Button
        Me.btnPrevPage = New System.Windows.Forms.Button
        Me.btnNextPage = New System.Windows.Forms.Button
        Me.btnLastPage = New System.Windows.Forms.Button
        Me.lblPage = New System.Windows.Forms.Label
        Me.btnZoom = New System.Windows.Forms.Button
        Me.btnZoomOpt = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.ContextMenuZoom = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.P1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.P2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.P3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.P4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.P5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.btnExport = New System.Windows.Forms.Button
        Me.ContextMenuZoom.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tern1
        '
        Me.Tern1.BorderMargin = True
        Me.Tern1.Command = 0
        Me.Tern1.Data = ""
        Me.Tern1.DictPath = ""
        Me.Tern1.DoClassCleanup = False
        Me.Tern1.DocX = CType(Nothing, Byte())
        Me.Tern1.FittedView = False
        Me.Tern1.HorzScrollBar = False
        Me.Tern1.HtmlAddOnKey = ""
        Me.Tern1.InServer = False
        Me.Tern1.InWebPage = False
        Me.Tern1.Location = New System.Drawing.Point(14, 44)
        Me.Tern1.Name = "Tern1"
        Me.Tern1.PageMode = True
        Me.Tern1.PrintViewMode = True
        Me.Tern1.ReadOnlyMode = False
        Me.Tern1.RTFOutput = True
        Me.Tern1.ShowRuler = False
        Me.Tern1.ShowStatusBar = False
        Me.Tern1.ShowToolBar = False
        Me.Tern1.ShowVertRuler = False
        Me.Tern1.Size = New System.Drawing.Size(752, 468)
        Me.Tern1.SpellTimeKey = ""
        Me.Tern1.TabIndex = 1
        Me.Tern1.TernKey = ""
        Me.Tern1.Text = "Tern1"
        Me.Tern1.UseWindow = True
        Me.Tern1.VertScrollBar = True
        Me.Tern1.WordWrap = True
        '
        'btnFirstPage
        '
        Me.btnFirstPage.Location = New System.Drawing.Point(14, 13)
        Me.btnFirstPage.Name = "btnFirstPage"
        Me.btnFirstPage.Size = New System.Drawing.Size(37, 25)
        Me.btnFirstPage.TabIndex = 2
        Me.btnFirstPage.Text = "<<"
        Me.btnFirstPage.UseVisualStyleBackColor = True
        '
        'btnPrevPage
        '
        Me.btnPrevPage.Location = New System.Drawing.Point(52, 13)
        Me.btnPrevPage.Name = "btnPrevPage"
        Me.btnPrevPage.Size = New System.Drawing.Size(37, 25)
        Me.btnPrevPage.TabIndex = 3
        Me.btnPrevPage.Text = "<"
        Me.btnPrevPage.UseVisualStyleBackColor = True
        '
        'btnNextPage
        '
        Me.btnNextPage.Location = New System.Drawing.Point(183, 13)
        Me.btnNextPage.Name = "btnNextPage"
        Me.btnNextPage.Size = New System.Drawing.Size(37, 25)
        Me.btnNextPage.TabIndex = 4
        Me.btnNextPage.Text = ">"
        Me.btnNextPage.UseVisualStyleBackColor = True
        '
        'btnLastPage
        '
        Me.btnLastPage.Location = New System.Drawing.Point(221, 13)
        Me.btnLastPage.Name = "btnLastPage"
        Me.btnLastPage.Size = New System.Drawing.Size(37, 25)
        Me.btnLastPage.TabIndex = 5
        Me.btnLastPage.Text = ">>"
        Me.btnLastPage.UseVisualStyleBackColor = True
        '
        'lblPage
        '
        Me.lblPage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPage.Location = New System.Drawing.Point(94, 15)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(82, 20)
        Me.lblPage.TabIndex = 6
        Me.lblPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnZoom
        '
        Me.btnZoom.Location = New System.Drawing.Point(288, 14)
        Me.btnZoom.Name = "btnZoom"
        Me.btnZoom.Size = New System.Drawing.Size(75, 23)
        Me.btnZoom.TabIndex = 7
        Me.btnZoom.Tag = "0"
        Me.btnZoom.UseVisualStyleBackColor = True
        '
        'btnZoomOpt
        '
        Me.btnZoomOpt.Location = New System.Drawing.Point(362, 13)
        Me.btnZoomOpt.Name = "btnZoomOpt"
        Me.btnZoomOpt.Size = New System.Drawing.Size(27, 25)
        Me.btnZoomOpt.TabIndex = 8
        Me.btnZoomOpt.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(691, 14)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 9
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'ContextMenuZoom
        '
        Me.ContextMenuZoom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.P1ToolStripMenuItem, Me.P2ToolStripMenuItem, Me.P3ToolStripMenuItem, Me.P4ToolStripMenuItem, Me.P5ToolStripMenuItem})
        Me.ContextMenuZoom.Name = "ContextMenuZoom"
        Me.ContextMenuZoom.Size = New System.Drawing.Size(115, 114)
        '
        'P1ToolStripMenuItem
        '
        Me.P1ToolStripMenuItem.Name = "P1ToolStripMenuItem"
        Me.P1ToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.P1ToolStripMenuItem.Text = "150%"
        '
        'P2ToolStripMenuItem
        '
        Me.P2ToolStripMenuItem.Name = "P2ToolStripMenuItem"
        Me.P2ToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.P2ToolStripMenuItem.Text = "100%"
        '
        'P3ToolStripMenuItem
        '
        Me.P3ToolStripMenuItem.Name = "P3ToolStripMenuItem"
        Me.P3ToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.P3ToolStripMenuItem.Text = "75%"
        '
        'P4ToolStripMenuItem
        '
        Me.P4ToolStripMenuItem.Name = "P4ToolStripMenuItem"
        Me.P4ToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.P4ToolStripMenuItem.Text = "50%"
        '
        'P5ToolStripMenuItem
        '
        Me.P5ToolStripMenuItem.Name = "P5ToolStripMenuItem"
        Me.P5ToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.P5ToolStripMenuItem.Text = "25%"
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(597, 14)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(75, 23)
        Me.btnExport.TabIndex = 10
        Me.btnExport.Text = "&Export As"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'FrmDocReviewBlank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 524)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnZoomOpt)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnZoom)
        Me.Controls.Add(Me.lblPage)
        Me.Controls.Add(Me.btnLastPage)
        Me.Controls.Add(Me.btnNextPage)
        Me.Controls.Add(Me.btnPrevPage)
        Me.Controls.Add(Me.btnFirstPage)
        Me.Controls.Add(Me.Tern1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDocReviewBlank"
        Me.Text = "Preview Blank Document"
        Me.ContextMenuZoom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tern1 As SubSystems.TE.Tern
    Friend WithEvents btnFirstPage As System.Windows.Forms.Button
    Friend WithEvents btnPrevPage As System.Windows.Forms.Button
    Friend WithEvents btnNextPage As System.Windows.Forms.Button
    Friend WithEvents btnLastPage As System.Windows.Forms.Button
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents btnZoom As System.Windows.Forms.Button
    Friend WithEvents btnZoomOpt As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents ContextMenuZoom As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents P1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExport As System.Windows.Forms.Button
End Class
