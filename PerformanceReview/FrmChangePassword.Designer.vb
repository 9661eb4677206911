<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmChangePassword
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
        Me.lblOld = New System.Windows.Forms.Label()
        Me.txtOld = New System.Windows.Forms.TextBox()
        Me.lblNew1 = New System.Windows.Forms.Label()
        Me.txtNew1 = New System.Windows.Forms.TextBox()
        Me.lblNew2 = New System.Windows.Forms.Label()
        Me.txtNew2 = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblOld
        '
        Me.lblOld.AutoSize = True
        Me.lblOld.Location = New System.Drawing.Point(12, 15)
        Me.lblOld.Text = "Old Password"
        Me.lblOld.Name = "lblOld"
        Me.lblOld.TabIndex = 0
        '
        'txtOld
        '
        Me.txtOld.Location = New System.Drawing.Point(150, 12)
        Me.txtOld.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOld.Size = New System.Drawing.Size(168, 20)
        Me.txtOld.Name = "txtOld"
        Me.txtOld.TabIndex = 1
        '
        'lblNew1
        '
        Me.lblNew1.AutoSize = True
        Me.lblNew1.Location = New System.Drawing.Point(12, 41)
        Me.lblNew1.Text = "New Password"
        Me.lblNew1.Name = "lblNew1"
        Me.lblNew1.TabIndex = 2
        '
        'txtNew1
        '
        Me.txtNew1.Location = New System.Drawing.Point(150, 38)
        Me.txtNew1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNew1.Size = New System.Drawing.Size(168, 20)
        Me.txtNew1.Name = "txtNew1"
        Me.txtNew1.TabIndex = 3
        '
        'lblNew2
        '
        Me.lblNew2.AutoSize = True
        Me.lblNew2.Location = New System.Drawing.Point(12, 67)
        Me.lblNew2.Text = "Confirm New Password"
        Me.lblNew2.Name = "lblNew2"
        Me.lblNew2.TabIndex = 4
        '
        'txtNew2
        '
        Me.txtNew2.Location = New System.Drawing.Point(150, 64)
        Me.txtNew2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNew2.Size = New System.Drawing.Size(168, 20)
        Me.txtNew2.Name = "txtNew2"
        Me.txtNew2.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(162, 100)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "&OK"
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 6
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(243, 100)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FrmChangePassword
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(330, 136)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtNew2)
        Me.Controls.Add(Me.lblNew2)
        Me.Controls.Add(Me.txtNew1)
        Me.Controls.Add(Me.lblNew1)
        Me.Controls.Add(Me.txtOld)
        Me.Controls.Add(Me.lblOld)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmChangePassword"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Change Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOld As System.Windows.Forms.Label
    Friend WithEvents txtOld As System.Windows.Forms.TextBox
    Friend WithEvents lblNew1 As System.Windows.Forms.Label
    Friend WithEvents txtNew1 As System.Windows.Forms.TextBox
    Friend WithEvents lblNew2 As System.Windows.Forms.Label
    Friend WithEvents txtNew2 As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
