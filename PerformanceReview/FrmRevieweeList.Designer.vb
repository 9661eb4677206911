<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRevieweeList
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
        Me.tv = New Crownwood.DotNetMagic.Controls.TreeControl
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnSaveList = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'tv
        '
        Me.tv.AutoEdit = False
        Me.tv.FocusNode = Nothing
        Me.tv.HotBackColor = System.Drawing.Color.Empty
        Me.tv.HotForeColor = System.Drawing.Color.Empty
        Me.tv.Location = New System.Drawing.Point(-21, 7)
        Me.tv.Name = "tv"
        Me.tv.SelectedNode = Nothing
        Me.tv.SelectedNoFocusBackColor = System.Drawing.SystemColors.Control
        Me.tv.SelectMode = Crownwood.DotNetMagic.Controls.SelectMode.Extended
        Me.tv.Size = New System.Drawing.Size(517, 303)
        Me.tv.TabIndex = 6
        Me.tv.Text = "TreeControl1"
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Location = New System.Drawing.Point(421, 331)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "&Close"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnSaveList
        '
        Me.btnSaveList.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveList.Location = New System.Drawing.Point(323, 331)
        Me.btnSaveList.Name = "btnSaveList"
        Me.btnSaveList.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveList.TabIndex = 8
        Me.btnSaveList.Text = "&Save"
        Me.btnSaveList.UseVisualStyleBackColor = False
        '
        'FrmRevieweeList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(501, 366)
        Me.Controls.Add(Me.btnSaveList)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tv)
        Me.Name = "FrmRevieweeList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reviewee List"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tv As Crownwood.DotNetMagic.Controls.TreeControl
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnSaveList As System.Windows.Forms.Button
End Class
