<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReviewResult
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReviewResult))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.PrintResult = New System.Windows.Forms.ToolStripButton
        Me.ExportResult = New System.Windows.Forms.ToolStripButton
        Me.wbv = New SpreadsheetGear.Windows.Forms.WorkbookView
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintResult, Me.ExportResult})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(739, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'PrintResult
        '
        Me.PrintResult.Image = CType(resources.GetObject("PrintResult.Image"), System.Drawing.Image)
        Me.PrintResult.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintResult.Name = "PrintResult"
        Me.PrintResult.Size = New System.Drawing.Size(49, 22)
        Me.PrintResult.Text = "&Print"
        '
        'ExportResult
        '
        Me.ExportResult.Image = CType(resources.GetObject("ExportResult.Image"), System.Drawing.Image)
        Me.ExportResult.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportResult.Name = "ExportResult"
        Me.ExportResult.Size = New System.Drawing.Size(59, 22)
        Me.ExportResult.Text = "&Export"
        '
        'wbv
        '
        Me.wbv.AllowEditCommands = False
        Me.wbv.AllowWorkbookDesigner = False
        Me.wbv.AllowWorkbookExplorer = False
        Me.wbv.Location = New System.Drawing.Point(35, 50)
        Me.wbv.Name = "wbv"
        Me.wbv.Size = New System.Drawing.Size(668, 330)
        Me.wbv.TabIndex = 3
        Me.wbv.WorkbookSetState = resources.GetString("wbv.WorkbookSetState")
        '
        'FrmReviewResult
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(739, 430)
        Me.Controls.Add(Me.wbv)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FrmReviewResult"
        Me.Text = "Result"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PrintResult As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportResult As System.Windows.Forms.ToolStripButton
    Friend WithEvents wbv As SpreadsheetGear.Windows.Forms.WorkbookView
End Class
