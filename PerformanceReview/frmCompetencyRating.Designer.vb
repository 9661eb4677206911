<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCompetencyRating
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
        Me.btnCoaching = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnCopyToForm = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ColorSlider1 = New MB.Controls.ColorSlider
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtSupport = New System.Windows.Forms.TextBox
        Me.btnAdvice = New System.Windows.Forms.Button
        Me.lblResult = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblWeight = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbv1 = New System.Windows.Forms.Label
        Me.lbv2 = New System.Windows.Forms.Label
        Me.lbv3 = New System.Windows.Forms.Label
        Me.lbv4 = New System.Windows.Forms.Label
        Me.lbv5 = New System.Windows.Forms.Label
        Me.btnPrev = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.PnlOther = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblCompetency)
        Me.Panel1.Location = New System.Drawing.Point(5, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(336, 43)
        Me.Panel1.TabIndex = 7
        '
        'lblCompetency
        '
        Me.lblCompetency.AutoEllipsis = True
        Me.lblCompetency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompetency.Location = New System.Drawing.Point(4, 14)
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
        Me.Panel2.Controls.Add(Me.btnCoaching)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.btnCopyToForm)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.ColorSlider1)
        Me.Panel2.Location = New System.Drawing.Point(5, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(565, 174)
        Me.Panel2.TabIndex = 8
        '
        'btnCoaching
        '
        Me.btnCoaching.Location = New System.Drawing.Point(346, 85)
        Me.btnCoaching.Name = "btnCoaching"
        Me.btnCoaching.Size = New System.Drawing.Size(130, 23)
        Me.btnCoaching.TabIndex = 15
        Me.btnCoaching.Text = "Coaching &Idea"
        Me.btnCoaching.UseVisualStyleBackColor = True
        Me.btnCoaching.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(532, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 14)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = False
        '
        'btnCopyToForm
        '
        Me.btnCopyToForm.Location = New System.Drawing.Point(345, 114)
        Me.btnCopyToForm.Name = "btnCopyToForm"
        Me.btnCopyToForm.Size = New System.Drawing.Size(125, 23)
        Me.btnCopyToForm.TabIndex = 10
        Me.btnCopyToForm.Text = "Copy To &Form"
        Me.btnCopyToForm.UseVisualStyleBackColor = True
        Me.btnCopyToForm.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(5, 2)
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
        Me.ColorSlider1.Location = New System.Drawing.Point(346, 3)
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
        Me.GroupBox1.Location = New System.Drawing.Point(5, 230)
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
        Me.Panel3.Location = New System.Drawing.Point(13, 15)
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
        Me.btnAdvice.Location = New System.Drawing.Point(433, 29)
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
        Me.lblResult.Location = New System.Drawing.Point(5, 344)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(387, 24)
        Me.lblResult.TabIndex = 1
        Me.lblResult.Text = "lblResult"
        Me.lblResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(239, 378)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(118, 23)
        Me.btnNext.TabIndex = 11
        Me.btnNext.Text = "&Next Competency"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(385, 378)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(5, 378)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 14
        Me.btnHelp.Text = "&Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(398, 349)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 14)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Competency Weight"
        Me.Label1.Visible = False
        '
        'lblWeight
        '
        Me.lblWeight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWeight.Location = New System.Drawing.Point(520, 344)
        Me.lblWeight.Name = "lblWeight"
        Me.lblWeight.Size = New System.Drawing.Size(50, 24)
        Me.lblWeight.TabIndex = 16
        Me.lblWeight.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblWeight.Visible = False
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(347, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 19)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "N/A"
        '
        'lbv1
        '
        Me.lbv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv1.Location = New System.Drawing.Point(384, 28)
        Me.lbv1.Name = "lbv1"
        Me.lbv1.Size = New System.Drawing.Size(24, 19)
        Me.lbv1.TabIndex = 17
        Me.lbv1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbv2
        '
        Me.lbv2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv2.Location = New System.Drawing.Point(418, 28)
        Me.lbv2.Name = "lbv2"
        Me.lbv2.Size = New System.Drawing.Size(24, 19)
        Me.lbv2.TabIndex = 18
        Me.lbv2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbv3
        '
        Me.lbv3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv3.Location = New System.Drawing.Point(453, 28)
        Me.lbv3.Name = "lbv3"
        Me.lbv3.Size = New System.Drawing.Size(24, 19)
        Me.lbv3.TabIndex = 19
        Me.lbv3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbv4
        '
        Me.lbv4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv4.Location = New System.Drawing.Point(487, 28)
        Me.lbv4.Name = "lbv4"
        Me.lbv4.Size = New System.Drawing.Size(24, 19)
        Me.lbv4.TabIndex = 20
        Me.lbv4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbv5
        '
        Me.lbv5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv5.Location = New System.Drawing.Point(520, 28)
        Me.lbv5.Name = "lbv5"
        Me.lbv5.Size = New System.Drawing.Size(24, 19)
        Me.lbv5.TabIndex = 21
        Me.lbv5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnPrev
        '
        Me.btnPrev.Location = New System.Drawing.Point(97, 378)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(118, 23)
        Me.btnPrev.TabIndex = 22
        Me.btnPrev.Text = "&Prev Competency"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(382, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 14)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(495, 378)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 23
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'PnlOther
        '
        Me.PnlOther.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlOther.Location = New System.Drawing.Point(5, 407)
        Me.PnlOther.Name = "PnlOther"
        Me.PnlOther.Size = New System.Drawing.Size(562, 27)
        Me.PnlOther.TabIndex = 24
        '
        'FrmCompetencyRating
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(582, 438)
        Me.Controls.Add(Me.PnlOther)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.lbv5)
        Me.Controls.Add(Me.lbv4)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lbv3)
        Me.Controls.Add(Me.lbv2)
        Me.Controls.Add(Me.lbv1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblWeight)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.lblResult)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCompetencyRating"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Competency Rating"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblCompetency As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtSupport As System.Windows.Forms.TextBox
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents btnCoaching As System.Windows.Forms.Button
    Friend WithEvents btnCopyToForm As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAdvice As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ColorSlider1 As MB.Controls.ColorSlider
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblWeight As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbv1 As System.Windows.Forms.Label
    Friend WithEvents lbv2 As System.Windows.Forms.Label
    Friend WithEvents lbv3 As System.Windows.Forms.Label
    Friend WithEvents lbv4 As System.Windows.Forms.Label
    Friend WithEvents lbv5 As System.Windows.Forms.Label
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents PnlOther As System.Windows.Forms.Panel
End Class
