<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsgNoDB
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
        Me.txtMark = New System.Windows.Forms.TextBox
        Me.btnChange = New System.Windows.Forms.Button
        Me.btnCreate = New System.Windows.Forms.Button
        Me.btnEND = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtMark
        '
        Me.txtMark.Location = New System.Drawing.Point(2, 12)
        Me.txtMark.Multiline = True
        Me.txtMark.Name = "txtMark"
        Me.txtMark.ReadOnly = True
        Me.txtMark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMark.Size = New System.Drawing.Size(410, 59)
        Me.txtMark.TabIndex = 0
        '
        'btnChange
        '
        Me.btnChange.Location = New System.Drawing.Point(2, 77)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(152, 23)
        Me.btnChange.TabIndex = 1
        Me.btnChange.Text = "Choose Different Database "
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'btnCreate
        '
        Me.btnCreate.Location = New System.Drawing.Point(160, 77)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(132, 23)
        Me.btnCreate.TabIndex = 2
        Me.btnCreate.Text = "Create New Database"
        Me.btnCreate.UseVisualStyleBackColor = True
        '
        'btnEND
        '
        Me.btnEND.Location = New System.Drawing.Point(298, 77)
        Me.btnEND.Name = "btnEND"
        Me.btnEND.Size = New System.Drawing.Size(114, 23)
        Me.btnEND.TabIndex = 3
        Me.btnEND.Text = "Exit Application"
        Me.btnEND.UseVisualStyleBackColor = True
        '
        'frmMsgNoDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 108)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnEND)
        Me.Controls.Add(Me.btnCreate)
        Me.Controls.Add(Me.btnChange)
        Me.Controls.Add(Me.txtMark)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmMsgNoDB"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fail to locate Database"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtMark As System.Windows.Forms.TextBox
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents btnEND As System.Windows.Forms.Button
End Class
