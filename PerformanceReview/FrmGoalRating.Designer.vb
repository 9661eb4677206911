<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGoalRating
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtpickDue = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblEmployee = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.cboCategory = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtMeasurement = New System.Windows.Forms.TextBox()
        Me.btnCopyToForm = New System.Windows.Forms.Button()
        Me.btnReplicate = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnAdvice = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblWeight = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblRateResult = New System.Windows.Forms.Label()
        Me.lblRateValue = New System.Windows.Forms.Label()
        Me.ColorSlider1 = New MB.Controls.ColorSlider()
        Me.lbv5 = New System.Windows.Forms.Label()
        Me.lbv4 = New System.Windows.Forms.Label()
        Me.lbv3 = New System.Windows.Forms.Label()
        Me.lbv2 = New System.Windows.Forms.Label()
        Me.lbv1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblRatingDesc = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NumPct = New ValnoNor.NumericTextBox()
        Me.NumAchieve = New ValnoNor.NumericTextBox()
        Me.NumTarget = New ValnoNor.NumericTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dtpickDue)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblEmployee)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtTitle)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(692, 71)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'dtpickDue
        '
        Me.dtpickDue.CustomFormat = "dd-MM-yyyy"
        Me.dtpickDue.Enabled = False
        Me.dtpickDue.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpickDue.Location = New System.Drawing.Point(577, 36)
        Me.dtpickDue.Name = "dtpickDue"
        Me.dtpickDue.Size = New System.Drawing.Size(95, 22)
        Me.dtpickDue.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(461, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 14)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Due Date:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(7, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Title:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEmployee
        '
        Me.lblEmployee.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEmployee.Location = New System.Drawing.Point(136, 16)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.Size = New System.Drawing.Size(310, 17)
        Me.lblEmployee.TabIndex = 2
        Me.lblEmployee.Text = "lblEmployee"
        Me.lblEmployee.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Employee Name / ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTitle
        '
        Me.txtTitle.Enabled = False
        Me.txtTitle.Location = New System.Drawing.Point(136, 37)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ReadOnly = True
        Me.txtTitle.Size = New System.Drawing.Size(310, 22)
        Me.txtTitle.TabIndex = 0
        '
        'cboCategory
        '
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(76, 14)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(370, 22)
        Me.cboCategory.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 14)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Category:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(6, 19)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDescription.Size = New System.Drawing.Size(640, 53)
        Me.txtDescription.TabIndex = 8
        '
        'txtMeasurement
        '
        Me.txtMeasurement.Location = New System.Drawing.Point(244, 44)
        Me.txtMeasurement.Multiline = True
        Me.txtMeasurement.Name = "txtMeasurement"
        Me.txtMeasurement.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMeasurement.Size = New System.Drawing.Size(412, 53)
        Me.txtMeasurement.TabIndex = 10
        '
        'btnCopyToForm
        '
        Me.btnCopyToForm.Location = New System.Drawing.Point(624, 445)
        Me.btnCopyToForm.Name = "btnCopyToForm"
        Me.btnCopyToForm.Size = New System.Drawing.Size(75, 23)
        Me.btnCopyToForm.TabIndex = 11
        Me.btnCopyToForm.Text = "&OK"
        Me.btnCopyToForm.UseVisualStyleBackColor = True
        '
        'btnReplicate
        '
        Me.btnReplicate.Location = New System.Drawing.Point(381, 445)
        Me.btnReplicate.Name = "btnReplicate"
        Me.btnReplicate.Size = New System.Drawing.Size(75, 23)
        Me.btnReplicate.TabIndex = 13
        Me.btnReplicate.Text = "&Replicate"
        Me.btnReplicate.UseVisualStyleBackColor = True
        Me.btnReplicate.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(462, 445)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 14
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(543, 445)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 15
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnAdvice
        '
        Me.btnAdvice.Location = New System.Drawing.Point(7, 445)
        Me.btnAdvice.Name = "btnAdvice"
        Me.btnAdvice.Size = New System.Drawing.Size(75, 23)
        Me.btnAdvice.TabIndex = 16
        Me.btnAdvice.Text = "&Advice"
        Me.btnAdvice.UseVisualStyleBackColor = True
        Me.btnAdvice.Visible = False
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(88, 445)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 17
        Me.btnHelp.Text = "&help"
        Me.btnHelp.UseVisualStyleBackColor = True
        Me.btnHelp.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblWeight)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.GroupBox6)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.cboCategory)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 75)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(692, 365)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        '
        'lblWeight
        '
        Me.lblWeight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWeight.Location = New System.Drawing.Point(590, 14)
        Me.lblWeight.Name = "lblWeight"
        Me.lblWeight.Size = New System.Drawing.Size(65, 18)
        Me.lblWeight.TabIndex = 15
        Me.lblWeight.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(527, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 18)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Weight:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblRateResult)
        Me.GroupBox6.Controls.Add(Me.lblRateValue)
        Me.GroupBox6.Controls.Add(Me.ColorSlider1)
        Me.GroupBox6.Controls.Add(Me.lbv5)
        Me.GroupBox6.Controls.Add(Me.lbv4)
        Me.GroupBox6.Controls.Add(Me.lbv3)
        Me.GroupBox6.Controls.Add(Me.lbv2)
        Me.GroupBox6.Controls.Add(Me.lbv1)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.lblRatingDesc)
        Me.GroupBox6.Location = New System.Drawing.Point(387, 240)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(285, 118)
        Me.GroupBox6.TabIndex = 13
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Rating"
        '
        'lblRateResult
        '
        Me.lblRateResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRateResult.Location = New System.Drawing.Point(10, 97)
        Me.lblRateResult.Name = "lblRateResult"
        Me.lblRateResult.Size = New System.Drawing.Size(258, 18)
        Me.lblRateResult.TabIndex = 30
        '
        'lblRateValue
        '
        Me.lblRateValue.Location = New System.Drawing.Point(243, 77)
        Me.lblRateValue.Name = "lblRateValue"
        Me.lblRateValue.Size = New System.Drawing.Size(25, 14)
        Me.lblRateValue.TabIndex = 29
        Me.lblRateValue.Text = "Label7"
        Me.lblRateValue.Visible = False
        '
        'ColorSlider1
        '
        Me.ColorSlider1.BackColor = System.Drawing.Color.Transparent
        Me.ColorSlider1.BarInnerColor = System.Drawing.Color.DarkRed
        Me.ColorSlider1.BarOuterColor = System.Drawing.Color.Red
        Me.ColorSlider1.BarPenColor = System.Drawing.Color.DarkBlue
        Me.ColorSlider1.BorderRoundRectSize = New System.Drawing.Size(8, 8)
        Me.ColorSlider1.LargeChange = CType(5UI, UInteger)
        Me.ColorSlider1.Location = New System.Drawing.Point(47, 76)
        Me.ColorSlider1.Maximum = 5
        Me.ColorSlider1.Name = "ColorSlider1"
        Me.ColorSlider1.Size = New System.Drawing.Size(190, 15)
        Me.ColorSlider1.SmallChange = CType(1UI, UInteger)
        Me.ColorSlider1.TabIndex = 28
        Me.ColorSlider1.ThumbInnerColor = System.Drawing.Color.LightCyan
        Me.ColorSlider1.ThumbRoundRectSize = New System.Drawing.Size(8, 8)
        Me.ColorSlider1.Value = 2
        '
        'lbv5
        '
        Me.lbv5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv5.Location = New System.Drawing.Point(217, 54)
        Me.lbv5.Name = "lbv5"
        Me.lbv5.Size = New System.Drawing.Size(25, 19)
        Me.lbv5.TabIndex = 27
        Me.lbv5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbv4
        '
        Me.lbv4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv4.Location = New System.Drawing.Point(183, 54)
        Me.lbv4.Name = "lbv4"
        Me.lbv4.Size = New System.Drawing.Size(25, 19)
        Me.lbv4.TabIndex = 26
        Me.lbv4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbv3
        '
        Me.lbv3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv3.Location = New System.Drawing.Point(149, 53)
        Me.lbv3.Name = "lbv3"
        Me.lbv3.Size = New System.Drawing.Size(25, 19)
        Me.lbv3.TabIndex = 25
        Me.lbv3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbv2
        '
        Me.lbv2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv2.Location = New System.Drawing.Point(113, 52)
        Me.lbv2.Name = "lbv2"
        Me.lbv2.Size = New System.Drawing.Size(25, 19)
        Me.lbv2.TabIndex = 24
        Me.lbv2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbv1
        '
        Me.lbv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbv1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbv1.Location = New System.Drawing.Point(79, 52)
        Me.lbv1.Name = "lbv1"
        Me.lbv1.Size = New System.Drawing.Size(25, 19)
        Me.lbv1.TabIndex = 23
        Me.lbv1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(45, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 19)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "N/A"
        '
        'lblRatingDesc
        '
        Me.lblRatingDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRatingDesc.Location = New System.Drawing.Point(10, 24)
        Me.lblRatingDesc.Name = "lblRatingDesc"
        Me.lblRatingDesc.Size = New System.Drawing.Size(258, 18)
        Me.lblRatingDesc.TabIndex = 0
        Me.lblRatingDesc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnNext)
        Me.GroupBox5.Controls.Add(Me.txtResult)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 240)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(360, 118)
        Me.GroupBox5.TabIndex = 12
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Goal Result"
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(113, 0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 19
        Me.btnNext.Text = "&Next"
        Me.btnNext.UseVisualStyleBackColor = True
        Me.btnNext.Visible = False
        '
        'txtResult
        '
        Me.txtResult.Location = New System.Drawing.Point(6, 21)
        Me.txtResult.Multiline = True
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResult.Size = New System.Drawing.Size(348, 91)
        Me.txtResult.TabIndex = 10
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.NumPct)
        Me.GroupBox4.Controls.Add(Me.NumAchieve)
        Me.GroupBox4.Controls.Add(Me.NumTarget)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txtMeasurement)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 124)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(662, 110)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Goal Measurement"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(241, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 14)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Note :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NumPct
        '
        Me.NumPct.AllowSpace = False
        Me.NumPct.DecimalPlace = 3
        Me.NumPct.Location = New System.Drawing.Point(103, 74)
        Me.NumPct.Name = "NumPct"
        Me.NumPct.ReadOnly = True
        Me.NumPct.Size = New System.Drawing.Size(110, 22)
        Me.NumPct.TabIndex = 22
        Me.NumPct.Text = "0"
        Me.NumPct.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumAchieve
        '
        Me.NumAchieve.AllowSpace = False
        Me.NumAchieve.DecimalPlace = 3
        Me.NumAchieve.Location = New System.Drawing.Point(103, 44)
        Me.NumAchieve.Name = "NumAchieve"
        Me.NumAchieve.Size = New System.Drawing.Size(110, 22)
        Me.NumAchieve.TabIndex = 21
        Me.NumAchieve.Text = "0"
        Me.NumAchieve.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumTarget
        '
        Me.NumTarget.AllowSpace = False
        Me.NumTarget.DecimalPlace = 3
        Me.NumTarget.Location = New System.Drawing.Point(103, 15)
        Me.NumTarget.Name = "NumTarget"
        Me.NumTarget.Size = New System.Drawing.Size(110, 22)
        Me.NumTarget.TabIndex = 20
        Me.NumTarget.Text = "0"
        Me.NumTarget.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 77)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(87, 14)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Percentage :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 14)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Achievement :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 14)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Target :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDescription)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 41)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(662, 78)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Goal Description"
        '
        'FrmGoalRating
        '
        Me.AcceptButton = Me.btnCopyToForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(711, 477)
        Me.Controls.Add(Me.btnCopyToForm)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnAdvice)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnReplicate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGoalRating"
        Me.ShowInTaskbar = False
        Me.Text = "Employee Goal Rating"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents dtpickDue As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblEmployee As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtMeasurement As System.Windows.Forms.TextBox
    Friend WithEvents btnCopyToForm As System.Windows.Forms.Button
    Friend WithEvents btnReplicate As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnAdvice As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRatingDesc As System.Windows.Forms.Label
    Friend WithEvents lbv5 As System.Windows.Forms.Label
    Friend WithEvents lbv4 As System.Windows.Forms.Label
    Friend WithEvents lbv3 As System.Windows.Forms.Label
    Friend WithEvents lbv2 As System.Windows.Forms.Label
    Friend WithEvents lbv1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblRateValue As System.Windows.Forms.Label
    Friend WithEvents ColorSlider1 As MB.Controls.ColorSlider
    Friend WithEvents lblRateResult As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lblWeight As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumPct As ValnoNor.NumericTextBox
    Friend WithEvents NumAchieve As ValnoNor.NumericTextBox
    Friend WithEvents NumTarget As ValnoNor.NumericTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
