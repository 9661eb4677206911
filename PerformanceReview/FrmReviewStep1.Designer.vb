<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReviewStep1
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnChangeEmp = New System.Windows.Forms.Button()
        Me.TxtEmployee = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbCustom = New System.Windows.Forms.RadioButton()
        Me.rb12Mth = New System.Windows.Forms.RadioButton()
        Me.rb6Mth = New System.Windows.Forms.RadioButton()
        Me.rb3Mth = New System.Windows.Forms.RadioButton()
        Me.dtEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtStart = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.TabControl1 = New Crownwood.DotNetMagic.Controls.TabControl()
        Me.TabPage1 = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.gbOther = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.cbGroup = New System.Windows.Forms.CheckBox()
        Me.cbMulti = New System.Windows.Forms.CheckBox()
        Me.cbSelf = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New Crownwood.DotNetMagic.Controls.TabPage()
        Me.btnAssign = New System.Windows.Forms.Button()
        Me.dgvReviewer = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gbOther.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvReviewer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(449, 50)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(257, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enter the review period start and end dates"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(263, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Employee that will be reviewed: (Name / ID)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnChangeEmp)
        Me.GroupBox2.Controls.Add(Me.TxtEmployee)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 56)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(449, 67)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnChangeEmp
        '
        Me.btnChangeEmp.Location = New System.Drawing.Point(320, 36)
        Me.btnChangeEmp.Name = "btnChangeEmp"
        Me.btnChangeEmp.Size = New System.Drawing.Size(120, 23)
        Me.btnChangeEmp.TabIndex = 2
        Me.btnChangeEmp.Text = "Change &Employee"
        Me.btnChangeEmp.UseVisualStyleBackColor = True
        '
        'TxtEmployee
        '
        Me.TxtEmployee.Location = New System.Drawing.Point(14, 38)
        Me.TxtEmployee.Name = "TxtEmployee"
        Me.TxtEmployee.ReadOnly = True
        Me.TxtEmployee.Size = New System.Drawing.Size(301, 20)
        Me.TxtEmployee.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbCustom)
        Me.GroupBox3.Controls.Add(Me.rb12Mth)
        Me.GroupBox3.Controls.Add(Me.rb6Mth)
        Me.GroupBox3.Controls.Add(Me.rb3Mth)
        Me.GroupBox3.Controls.Add(Me.dtEnd)
        Me.GroupBox3.Controls.Add(Me.dtStart)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(440, 113)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "This review will cover performance during the following Periods"
        '
        'rbCustom
        '
        Me.rbCustom.AutoSize = True
        Me.rbCustom.Location = New System.Drawing.Point(15, 90)
        Me.rbCustom.Name = "rbCustom"
        Me.rbCustom.Size = New System.Drawing.Size(69, 20)
        Me.rbCustom.TabIndex = 7
        Me.rbCustom.Text = "Custom"
        Me.rbCustom.UseVisualStyleBackColor = True
        '
        'rb12Mth
        '
        Me.rb12Mth.AutoSize = True
        Me.rb12Mth.Location = New System.Drawing.Point(15, 69)
        Me.rb12Mth.Name = "rb12Mth"
        Me.rb12Mth.Size = New System.Drawing.Size(79, 20)
        Me.rb12Mth.TabIndex = 6
        Me.rb12Mth.Text = "12 Month"
        Me.rb12Mth.UseVisualStyleBackColor = True
        '
        'rb6Mth
        '
        Me.rb6Mth.AutoSize = True
        Me.rb6Mth.Location = New System.Drawing.Point(15, 46)
        Me.rb6Mth.Name = "rb6Mth"
        Me.rb6Mth.Size = New System.Drawing.Size(72, 20)
        Me.rb6Mth.TabIndex = 5
        Me.rb6Mth.Text = "6 Month"
        Me.rb6Mth.UseVisualStyleBackColor = True
        '
        'rb3Mth
        '
        Me.rb3Mth.AutoSize = True
        Me.rb3Mth.Location = New System.Drawing.Point(15, 22)
        Me.rb3Mth.Name = "rb3Mth"
        Me.rb3Mth.Size = New System.Drawing.Size(72, 20)
        Me.rb3Mth.TabIndex = 4
        Me.rb3Mth.Text = "3 Month"
        Me.rb3Mth.UseVisualStyleBackColor = True
        '
        'dtEnd
        '
        Me.dtEnd.CustomFormat = "yyyy/MM/dd"
        Me.dtEnd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtEnd.Location = New System.Drawing.Point(279, 45)
        Me.dtEnd.Name = "dtEnd"
        Me.dtEnd.Size = New System.Drawing.Size(100, 22)
        Me.dtEnd.TabIndex = 3
        '
        'dtStart
        '
        Me.dtStart.CustomFormat = "yyyy/MM/dd"
        Me.dtStart.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtStart.Location = New System.Drawing.Point(279, 68)
        Me.dtStart.Name = "dtStart"
        Me.dtStart.Size = New System.Drawing.Size(100, 22)
        Me.dtStart.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(122, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Review Period End Date"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(122, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(151, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Review Period Start Date"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(377, 372)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(295, 372)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(5, 372)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 4
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.White
        Me.TabControl1.Location = New System.Drawing.Point(0, 128)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.OfficeDockSides = False
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowDropSelect = False
        Me.TabControl1.Size = New System.Drawing.Size(452, 238)
        Me.TabControl1.TabIndex = 5
        Me.TabControl1.TabPages.AddRange(New Crownwood.DotNetMagic.Controls.TabPage() {Me.TabPage1, Me.TabPage2})
        Me.TabControl1.TextTips = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.gbOther)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Location = New System.Drawing.Point(1, 1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage1.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Size = New System.Drawing.Size(450, 213)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.ToolTip = "Page"
        '
        'gbOther
        '
        Me.gbOther.Controls.Add(Me.Label5)
        Me.gbOther.Controls.Add(Me.NumericUpDown1)
        Me.gbOther.Controls.Add(Me.cbGroup)
        Me.gbOther.Controls.Add(Me.cbMulti)
        Me.gbOther.Controls.Add(Me.cbSelf)
        Me.gbOther.Location = New System.Drawing.Point(3, 118)
        Me.gbOther.Name = "gbOther"
        Me.gbOther.Size = New System.Drawing.Size(440, 92)
        Me.gbOther.TabIndex = 2
        Me.gbOther.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(304, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "month(s)"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(268, 59)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(36, 21)
        Me.NumericUpDown1.TabIndex = 3
        Me.NumericUpDown1.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'cbGroup
        '
        Me.cbGroup.AutoSize = True
        Me.cbGroup.Checked = True
        Me.cbGroup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbGroup.Location = New System.Drawing.Point(15, 60)
        Me.cbGroup.Name = "cbGroup"
        Me.cbGroup.Size = New System.Drawing.Size(261, 17)
        Me.cbGroup.TabIndex = 2
        Me.cbGroup.Text = "Automatically group all reviews conducted within "
        Me.cbGroup.UseVisualStyleBackColor = True
        '
        'cbMulti
        '
        Me.cbMulti.AutoSize = True
        Me.cbMulti.Location = New System.Drawing.Point(15, 37)
        Me.cbMulti.Name = "cbMulti"
        Me.cbMulti.Size = New System.Drawing.Size(96, 17)
        Me.cbMulti.TabIndex = 1
        Me.cbMulti.Text = "Multi Reviewer"
        Me.cbMulti.UseVisualStyleBackColor = True
        '
        'cbSelf
        '
        Me.cbSelf.AutoSize = True
        Me.cbSelf.Location = New System.Drawing.Point(15, 14)
        Me.cbSelf.Name = "cbSelf"
        Me.cbSelf.Size = New System.Drawing.Size(120, 17)
        Me.cbSelf.TabIndex = 0
        Me.cbSelf.Text = "Include Self Review"
        Me.cbSelf.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnAssign)
        Me.TabPage2.Controls.Add(Me.dgvReviewer)
        Me.TabPage2.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Location = New System.Drawing.Point(1, 1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage2.Selected = False
        Me.TabPage2.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Size = New System.Drawing.Size(450, 213)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.ToolTip = "Page"
        '
        'btnAssign
        '
        Me.btnAssign.Location = New System.Drawing.Point(2, 181)
        Me.btnAssign.Name = "btnAssign"
        Me.btnAssign.Size = New System.Drawing.Size(146, 23)
        Me.btnAssign.TabIndex = 52
        Me.btnAssign.Text = "Assign Reviewer"
        Me.btnAssign.UseVisualStyleBackColor = True
        '
        'dgvReviewer
        '
        Me.dgvReviewer.AllowUserToAddRows = False
        Me.dgvReviewer.AllowUserToDeleteRows = False
        Me.dgvReviewer.AllowUserToResizeRows = False
        Me.dgvReviewer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReviewer.Location = New System.Drawing.Point(3, 3)
        Me.dgvReviewer.MultiSelect = False
        Me.dgvReviewer.Name = "dgvReviewer"
        Me.dgvReviewer.ReadOnly = True
        Me.dgvReviewer.RowHeadersVisible = False
        Me.dgvReviewer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvReviewer.Size = New System.Drawing.Size(442, 172)
        Me.dgvReviewer.TabIndex = 51
        '
        'FrmReviewStep1
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(460, 404)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnHelp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmReviewStep1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Start New Review"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.gbOther.ResumeLayout(False)
        Me.gbOther.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvReviewer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtEmployee As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents dtEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbCustom As System.Windows.Forms.RadioButton
    Friend WithEvents rb12Mth As System.Windows.Forms.RadioButton
    Friend WithEvents rb6Mth As System.Windows.Forms.RadioButton
    Friend WithEvents rb3Mth As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl1 As Crownwood.DotNetMagic.Controls.TabControl
    Friend WithEvents TabPage1 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents TabPage2 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents gbOther As System.Windows.Forms.GroupBox
    Friend WithEvents cbSelf As System.Windows.Forms.CheckBox
    Friend WithEvents cbMulti As System.Windows.Forms.CheckBox
    Friend WithEvents dgvReviewer As System.Windows.Forms.DataGridView
    Friend WithEvents btnAssign As System.Windows.Forms.Button
    Friend WithEvents cbGroup As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnChangeEmp As System.Windows.Forms.Button

End Class
