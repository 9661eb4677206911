<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucReminderProperty
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucReminderProperty))
        Me.TabControl1 = New Crownwood.DotNetMagic.Controls.TabControl
        Me.TabPage1 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnFutureColor = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.btnDueColor = New Crownwood.DotNetMagic.Controls.ButtonWithStyle
        Me.lblFutureColor = New System.Windows.Forms.Label
        Me.lblDueColor = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cbLog = New System.Windows.Forms.CheckBox
        Me.cbReview = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbEmp = New System.Windows.Forms.RadioButton
        Me.rbDate = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage3 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.numPeriod = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.BoldSelectedPage = True
        Me.TabControl1.HotTrack = True
        Me.TabControl1.HoverSelect = True
        Me.TabControl1.Location = New System.Drawing.Point(7, 5)
        Me.TabControl1.Multiline = True
        Me.TabControl1.MultilineFullWidth = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.OfficeDockSides = False
        Me.TabControl1.OfficeHeaderBorder = True
        Me.TabControl1.PositionTop = True
        Me.TabControl1.SelectedIndex = 2
        Me.TabControl1.ShowDropSelect = False
        Me.TabControl1.Size = New System.Drawing.Size(394, 235)
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.TabPages.AddRange(New Crownwood.DotNetMagic.Controls.TabPage() {Me.TabPage1, Me.TabPage2, Me.TabPage3})
        Me.TabControl1.TextTips = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Location = New System.Drawing.Point(1, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage1.Selected = False
        Me.TabPage1.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Size = New System.Drawing.Size(392, 210)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Title = "General"
        Me.TabPage1.ToolTip = "Page"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnFutureColor)
        Me.GroupBox4.Controls.Add(Me.btnDueColor)
        Me.GroupBox4.Controls.Add(Me.lblFutureColor)
        Me.GroupBox4.Controls.Add(Me.lblDueColor)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 120)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(359, 82)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Color settings for reminder list and callendar"
        '
        'btnFutureColor
        '
        Me.btnFutureColor.Image = CType(resources.GetObject("btnFutureColor.Image"), System.Drawing.Image)
        Me.btnFutureColor.Location = New System.Drawing.Point(194, 47)
        Me.btnFutureColor.Name = "btnFutureColor"
        Me.btnFutureColor.Size = New System.Drawing.Size(23, 19)
        Me.btnFutureColor.TabIndex = 8
        '
        'btnDueColor
        '
        Me.btnDueColor.Image = CType(resources.GetObject("btnDueColor.Image"), System.Drawing.Image)
        Me.btnDueColor.Location = New System.Drawing.Point(194, 25)
        Me.btnDueColor.Name = "btnDueColor"
        Me.btnDueColor.Size = New System.Drawing.Size(23, 19)
        Me.btnDueColor.TabIndex = 7
        '
        'lblFutureColor
        '
        Me.lblFutureColor.AutoSize = True
        Me.lblFutureColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFutureColor.Location = New System.Drawing.Point(167, 48)
        Me.lblFutureColor.Name = "lblFutureColor"
        Me.lblFutureColor.Size = New System.Drawing.Size(21, 15)
        Me.lblFutureColor.TabIndex = 6
        Me.lblFutureColor.Text = "    "
        '
        'lblDueColor
        '
        Me.lblDueColor.AutoSize = True
        Me.lblDueColor.BackColor = System.Drawing.SystemColors.Control
        Me.lblDueColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDueColor.Location = New System.Drawing.Point(167, 26)
        Me.lblDueColor.Name = "lblDueColor"
        Me.lblDueColor.Size = New System.Drawing.Size(21, 15)
        Me.lblDueColor.TabIndex = 5
        Me.lblDueColor.Text = "    "
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(52, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 14)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Future item color:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(51, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Due item color:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.cbLog)
        Me.GroupBox1.Controls.Add(Me.cbReview)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(359, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Reminder List Items"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(70, 42)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 19)
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(70, 66)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 19)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'cbLog
        '
        Me.cbLog.AutoSize = True
        Me.cbLog.Location = New System.Drawing.Point(93, 68)
        Me.cbLog.Name = "cbLog"
        Me.cbLog.Size = New System.Drawing.Size(92, 18)
        Me.cbLog.TabIndex = 2
        Me.cbLog.Text = "Log Events"
        Me.cbLog.UseVisualStyleBackColor = True
        '
        'cbReview
        '
        Me.cbReview.AutoSize = True
        Me.cbReview.Location = New System.Drawing.Point(93, 43)
        Me.cbReview.Name = "cbReview"
        Me.cbReview.Size = New System.Drawing.Size(77, 18)
        Me.cbReview.TabIndex = 1
        Me.cbReview.Text = "Reviews"
        Me.cbReview.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(284, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select which items you wish to appear in the reminder list:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Location = New System.Drawing.Point(1, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage2.Selected = False
        Me.TabPage2.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Size = New System.Drawing.Size(392, 210)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.Title = "Sort Options"
        Me.TabPage2.ToolTip = "Page"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbEmp)
        Me.GroupBox2.Controls.Add(Me.rbDate)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(359, 108)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Reminder List Sort Options"
        '
        'rbEmp
        '
        Me.rbEmp.AutoSize = True
        Me.rbEmp.Location = New System.Drawing.Point(70, 71)
        Me.rbEmp.Name = "rbEmp"
        Me.rbEmp.Size = New System.Drawing.Size(162, 18)
        Me.rbEmp.TabIndex = 3
        Me.rbEmp.TabStop = True
        Me.rbEmp.Text = "Sort by Employee Name"
        Me.rbEmp.UseVisualStyleBackColor = True
        '
        'rbDate
        '
        Me.rbDate.AutoSize = True
        Me.rbDate.Location = New System.Drawing.Point(70, 44)
        Me.rbDate.Name = "rbDate"
        Me.rbDate.Size = New System.Drawing.Size(99, 18)
        Me.rbDate.TabIndex = 2
        Me.rbDate.TabStop = True
        Me.rbDate.Text = "Sort by date"
        Me.rbDate.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(293, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Select the order in which you wish the reminders to appear:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage3.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage3.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage3.Location = New System.Drawing.Point(1, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage3.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage3.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage3.Size = New System.Drawing.Size(392, 210)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Title = "Log Event Reminders"
        Me.TabPage3.ToolTip = "Page"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.numPeriod)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(359, 148)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Default Log event reminder period"
        '
        'numPeriod
        '
        Me.numPeriod.Location = New System.Drawing.Point(125, 60)
        Me.numPeriod.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.numPeriod.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPeriod.Name = "numPeriod"
        Me.numPeriod.Size = New System.Drawing.Size(57, 21)
        Me.numPeriod.TabIndex = 3
        Me.numPeriod.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(181, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 14)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "day(s)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(7, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(342, 39)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Enter the number of days (1 - 365) you wish to pass before being reminded to crea" & _
            "te a new Log event."
        '
        'ucReminderProperty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucReminderProperty"
        Me.Size = New System.Drawing.Size(406, 245)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.numPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As Crownwood.DotNetMagic.Controls.TabControl
    Friend WithEvents TabPage1 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnFutureColor As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnDueColor As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents lblFutureColor As System.Windows.Forms.Label
    Friend WithEvents lblDueColor As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cbLog As System.Windows.Forms.CheckBox
    Friend WithEvents cbReview As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rbDate As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents numPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
