<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTestInteliText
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblCompetency = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ColorSlider1 = New MB.Controls.ColorSlider
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtSupport = New System.Windows.Forms.TextBox
        Me.btnAdvice = New System.Windows.Forms.Button
        Me.lblResult = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbv1 = New System.Windows.Forms.Label
        Me.lbv2 = New System.Windows.Forms.Label
        Me.lbv3 = New System.Windows.Forms.Label
        Me.lbv4 = New System.Windows.Forms.Label
        Me.lbv5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbFemale = New System.Windows.Forms.RadioButton
        Me.rbMale = New System.Windows.Forms.RadioButton
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblCompetency)
        Me.Panel1.Location = New System.Drawing.Point(5, 51)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(336, 43)
        Me.Panel1.TabIndex = 7
        '
        'lblCompetency
        '
        Me.lblCompetency.AutoEllipsis = True
        Me.lblCompetency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompetency.Location = New System.Drawing.Point(3, 11)
        Me.lblCompetency.Name = "lblCompetency"
        Me.lblCompetency.Size = New System.Drawing.Size(320, 14)
        Me.lblCompetency.TabIndex = 0
        Me.lblCompetency.Text = "lblCompetency"
        Me.lblCompetency.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.ColorSlider1)
        Me.Panel2.Location = New System.Drawing.Point(5, 96)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(565, 174)
        Me.Panel2.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(532, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 14)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(5, 27)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(335, 22)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Visible = False
        '
        'ColorSlider1
        '
        Me.ColorSlider1.BackColor = System.Drawing.Color.Transparent
        Me.ColorSlider1.BarInnerColor = System.Drawing.Color.DarkRed
        Me.ColorSlider1.BarOuterColor = System.Drawing.Color.Red
        Me.ColorSlider1.BarPenColor = System.Drawing.Color.DarkBlue
        Me.ColorSlider1.BorderRoundRectSize = New System.Drawing.Size(8, 8)
        Me.ColorSlider1.LargeChange = CType(5, UInteger)
        Me.ColorSlider1.Location = New System.Drawing.Point(346, 28)
        Me.ColorSlider1.Maximum = 5
        Me.ColorSlider1.Name = "ColorSlider1"
        Me.ColorSlider1.Size = New System.Drawing.Size(190, 15)
        Me.ColorSlider1.SmallChange = CType(1, UInteger)
        Me.ColorSlider1.TabIndex = 6
        Me.ColorSlider1.ThumbInnerColor = System.Drawing.Color.LightCyan
        Me.ColorSlider1.ThumbRoundRectSize = New System.Drawing.Size(8, 8)
        Me.ColorSlider1.Value = 2
        Me.ColorSlider1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 276)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(565, 111)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Employee Supporting Text"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.txtSupport)
        Me.Panel3.Controls.Add(Me.btnAdvice)
        Me.Panel3.Location = New System.Drawing.Point(8, 20)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(546, 84)
        Me.Panel3.TabIndex = 0
        '
        'txtSupport
        '
        Me.txtSupport.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSupport.CausesValidation = False
        Me.txtSupport.HideSelection = False
        Me.txtSupport.Location = New System.Drawing.Point(3, 4)
        Me.txtSupport.Multiline = True
        Me.txtSupport.Name = "txtSupport"
        Me.txtSupport.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSupport.Size = New System.Drawing.Size(536, 74)
        Me.txtSupport.TabIndex = 0
        '
        'btnAdvice
        '
        Me.btnAdvice.Location = New System.Drawing.Point(433, 54)
        Me.btnAdvice.Name = "btnAdvice"
        Me.btnAdvice.Size = New System.Drawing.Size(75, 23)
        Me.btnAdvice.TabIndex = 13
        Me.btnAdvice.Text = "&Advice"
        Me.btnAdvice.UseVisualStyleBackColor = True
        Me.btnAdvice.Visible = False
        '
        'lblResult
        '
        Me.lblResult.AutoEllipsis = True
        Me.lblResult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResult.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResult.Location = New System.Drawing.Point(5, 390)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(565, 24)
        Me.lblResult.TabIndex = 1
        Me.lblResult.Text = "lblResult"
        Me.lblResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(495, 424)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "&Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(347, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 19)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "N/A"
        '
        'lbv1
        '
        Me.lbv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv1.Location = New System.Drawing.Point(384, 74)
        Me.lbv1.Name = "lbv1"
        Me.lbv1.Size = New System.Drawing.Size(24, 19)
        Me.lbv1.TabIndex = 17
        Me.lbv1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbv2
        '
        Me.lbv2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv2.Location = New System.Drawing.Point(418, 74)
        Me.lbv2.Name = "lbv2"
        Me.lbv2.Size = New System.Drawing.Size(24, 19)
        Me.lbv2.TabIndex = 18
        Me.lbv2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbv3
        '
        Me.lbv3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv3.Location = New System.Drawing.Point(453, 74)
        Me.lbv3.Name = "lbv3"
        Me.lbv3.Size = New System.Drawing.Size(24, 19)
        Me.lbv3.TabIndex = 19
        Me.lbv3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbv4
        '
        Me.lbv4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv4.Location = New System.Drawing.Point(487, 74)
        Me.lbv4.Name = "lbv4"
        Me.lbv4.Size = New System.Drawing.Size(24, 19)
        Me.lbv4.TabIndex = 20
        Me.lbv4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbv5
        '
        Me.lbv5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv5.Location = New System.Drawing.Point(520, 74)
        Me.lbv5.Name = "lbv5"
        Me.lbv5.Size = New System.Drawing.Size(24, 19)
        Me.lbv5.TabIndex = 21
        Me.lbv5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(382, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 14)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtName)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.rbFemale)
        Me.GroupBox2.Controls.Add(Me.rbMale)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(542, 38)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Testing Information"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(283, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 14)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Gender :"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(110, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(100, 22)
        Me.txtName.TabIndex = 3
        Me.txtName.Text = "Person"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(58, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 14)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Name :"
        '
        'rbFemale
        '
        Me.rbFemale.AutoSize = True
        Me.rbFemale.Location = New System.Drawing.Point(396, 14)
        Me.rbFemale.Name = "rbFemale"
        Me.rbFemale.Size = New System.Drawing.Size(63, 18)
        Me.rbFemale.TabIndex = 1
        Me.rbFemale.Text = "Female"
        Me.rbFemale.UseVisualStyleBackColor = True
        '
        'rbMale
        '
        Me.rbMale.AutoSize = True
        Me.rbMale.Checked = True
        Me.rbMale.Location = New System.Drawing.Point(341, 14)
        Me.rbMale.Name = "rbMale"
        Me.rbMale.Size = New System.Drawing.Size(49, 18)
        Me.rbMale.TabIndex = 0
        Me.rbMale.TabStop = True
        Me.rbMale.Text = "Male"
        Me.rbMale.UseVisualStyleBackColor = True
        '
        'FrmTestInteliText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(582, 462)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbv5)
        Me.Controls.Add(Me.lbv4)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lbv3)
        Me.Controls.Add(Me.lbv2)
        Me.Controls.Add(Me.lbv1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblResult)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTestInteliText"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Test Intelli-Text - Competency Rating"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblCompetency As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtSupport As System.Windows.Forms.TextBox
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAdvice As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ColorSlider1 As MB.Controls.ColorSlider
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbv1 As System.Windows.Forms.Label
    Friend WithEvents lbv2 As System.Windows.Forms.Label
    Friend WithEvents lbv3 As System.Windows.Forms.Label
    Friend WithEvents lbv4 As System.Windows.Forms.Label
    Friend WithEvents lbv5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbMale As System.Windows.Forms.RadioButton
    Friend WithEvents rbFemale As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
End Class
