<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSearchGroup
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
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.tv = New Crownwood.DotNetMagic.Controls.TreeControl
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(364, 298)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(445, 298)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "&Next"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'tv
        '
        Me.tv.AutoEdit = False
        Me.tv.FocusNode = Nothing
        Me.tv.HotBackColor = System.Drawing.Color.Empty
        Me.tv.HotForeColor = System.Drawing.Color.Empty
        Me.tv.Location = New System.Drawing.Point(3, 4)
        Me.tv.Name = "tv"
        Me.tv.SelectedNode = Nothing
        Me.tv.SelectedNoFocusBackColor = System.Drawing.SystemColors.Control
        Me.tv.SelectMode = Crownwood.DotNetMagic.Controls.SelectMode.Multiple
        Me.tv.Size = New System.Drawing.Size(517, 288)
        Me.tv.TabIndex = 8
        Me.tv.Text = "TreeControl1"
        '
        'FrmSearchGroup
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(523, 329)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tv)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSearchGroup"
        Me.Text = "Search Group"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tv As Crownwood.DotNetMagic.Controls.TreeControl
End Class
