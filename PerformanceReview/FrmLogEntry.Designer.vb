<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogEntry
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
        Me.TabControl1 = New Crownwood.DotNetMagic.Controls.TabControl
        Me.TabPage1 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.btnE2 = New System.Windows.Forms.Button
        Me.btnE1 = New System.Windows.Forms.Button
        Me.txtMgrComment = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtEmpComment = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtActionPlan = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboConfidential = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDiscuss = New System.Windows.Forms.TextBox
        Me.txtEvent = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtDiscuss = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtEvent = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.btnRetrive = New System.Windows.Forms.Button
        Me.btnOpen = New System.Windows.Forms.Button
        Me.btnUnattach = New System.Windows.Forms.Button
        Me.btnEditInfo = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.dgAttach = New System.Windows.Forms.DataGridView
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.lblAttachments = New System.Windows.Forms.Label
        Me.btnEmp = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgAttach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.White
        Me.TabControl1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(9, 6)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.OfficeDockSides = False
        Me.TabControl1.PositionTop = True
        Me.TabControl1.SelectedIndex = 1
        Me.TabControl1.ShowDropSelect = False
        Me.TabControl1.Size = New System.Drawing.Size(593, 391)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabPages.AddRange(New Crownwood.DotNetMagic.Controls.TabPage() {Me.TabPage1, Me.TabPage2})
        Me.TabControl1.TextTips = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnE2)
        Me.TabPage1.Controls.Add(Me.btnE1)
        Me.TabPage1.Controls.Add(Me.txtMgrComment)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.txtEmpComment)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.txtActionPlan)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.cboConfidential)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.cboStatus)
        Me.TabPage1.Controls.Add(Me.cboCategory)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtDiscuss)
        Me.TabPage1.Controls.Add(Me.txtEvent)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.dtDiscuss)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.dtEvent)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtTitle)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Location = New System.Drawing.Point(1, 24)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage1.Selected = False
        Me.TabPage1.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Size = New System.Drawing.Size(591, 366)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Title = "General"
        Me.TabPage1.ToolTip = "General"
        '
        'btnE2
        '
        Me.btnE2.Location = New System.Drawing.Point(559, 230)
        Me.btnE2.Name = "btnE2"
        Me.btnE2.Size = New System.Drawing.Size(17, 23)
        Me.btnE2.TabIndex = 25
        Me.btnE2.Tag = "0"
        Me.btnE2.Text = ">"
        Me.btnE2.UseVisualStyleBackColor = True
        '
        'btnE1
        '
        Me.btnE1.Location = New System.Drawing.Point(417, 230)
        Me.btnE1.Name = "btnE1"
        Me.btnE1.Size = New System.Drawing.Size(17, 23)
        Me.btnE1.TabIndex = 24
        Me.btnE1.Tag = "0"
        Me.btnE1.Text = ">"
        Me.btnE1.UseVisualStyleBackColor = True
        '
        'txtMgrComment
        '
        Me.txtMgrComment.Location = New System.Drawing.Point(439, 255)
        Me.txtMgrComment.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtMgrComment.Multiline = True
        Me.txtMgrComment.Name = "txtMgrComment"
        Me.txtMgrComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMgrComment.Size = New System.Drawing.Size(137, 102)
        Me.txtMgrComment.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(439, 229)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(138, 24)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Manager Comment"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtEmpComment
        '
        Me.txtEmpComment.Location = New System.Drawing.Point(297, 255)
        Me.txtEmpComment.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmpComment.Multiline = True
        Me.txtEmpComment.Name = "txtEmpComment"
        Me.txtEmpComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmpComment.Size = New System.Drawing.Size(137, 102)
        Me.txtEmpComment.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(297, 229)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(138, 24)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Employee Comment"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtActionPlan
        '
        Me.txtActionPlan.Location = New System.Drawing.Point(296, 118)
        Me.txtActionPlan.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtActionPlan.Multiline = True
        Me.txtActionPlan.Name = "txtActionPlan"
        Me.txtActionPlan.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtActionPlan.Size = New System.Drawing.Size(284, 102)
        Me.txtActionPlan.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(296, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(285, 24)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Action Plan"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboConfidential
        '
        Me.cboConfidential.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConfidential.FormattingEnabled = True
        Me.cboConfidential.Location = New System.Drawing.Point(129, 67)
        Me.cboConfidential.Name = "cboConfidential"
        Me.cboConfidential.Size = New System.Drawing.Size(158, 21)
        Me.cboConfidential.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(126, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Confidential:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(548, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(33, 21)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = ". . ."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cboStatus
        '
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(437, 68)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(144, 21)
        Me.cboStatus.TabIndex = 14
        '
        'cboCategory
        '
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(297, 25)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(250, 21)
        Me.cboCategory.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(436, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Status:"
        '
        'txtDiscuss
        '
        Me.txtDiscuss.Location = New System.Drawing.Point(3, 255)
        Me.txtDiscuss.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDiscuss.Multiline = True
        Me.txtDiscuss.Name = "txtDiscuss"
        Me.txtDiscuss.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDiscuss.Size = New System.Drawing.Size(284, 102)
        Me.txtDiscuss.TabIndex = 11
        '
        'txtEvent
        '
        Me.txtEvent.Location = New System.Drawing.Point(3, 119)
        Me.txtEvent.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEvent.Multiline = True
        Me.txtEvent.Name = "txtEvent"
        Me.txtEvent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEvent.Size = New System.Drawing.Size(284, 102)
        Me.txtEvent.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(3, 229)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(285, 24)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Discussion with employee"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(3, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(285, 24)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Event Description"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtDiscuss
        '
        Me.dtDiscuss.CustomFormat = "dd-MM-yyyy"
        Me.dtDiscuss.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDiscuss.Location = New System.Drawing.Point(297, 68)
        Me.dtDiscuss.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtDiscuss.Name = "dtDiscuss"
        Me.dtDiscuss.Size = New System.Drawing.Size(103, 21)
        Me.dtDiscuss.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(294, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Discussion Date:"
        '
        'dtEvent
        '
        Me.dtEvent.CustomFormat = "dd-MM-yyyy"
        Me.dtEvent.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtEvent.Location = New System.Drawing.Point(3, 68)
        Me.dtEvent.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtEvent.Name = "dtEvent"
        Me.dtEvent.Size = New System.Drawing.Size(103, 21)
        Me.dtEvent.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Event Date:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(294, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Category:"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(7, 25)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(280, 21)
        Me.txtTitle.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Event Title:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnRetrive)
        Me.TabPage2.Controls.Add(Me.btnOpen)
        Me.TabPage2.Controls.Add(Me.btnUnattach)
        Me.TabPage2.Controls.Add(Me.btnEditInfo)
        Me.TabPage2.Controls.Add(Me.btnAdd)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.dgAttach)
        Me.TabPage2.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Location = New System.Drawing.Point(1, 24)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage2.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Size = New System.Drawing.Size(591, 366)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.Title = "Attachments"
        Me.TabPage2.ToolTip = "Attachments"
        '
        'btnRetrive
        '
        Me.btnRetrive.Location = New System.Drawing.Point(476, 160)
        Me.btnRetrive.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnRetrive.Name = "btnRetrive"
        Me.btnRetrive.Size = New System.Drawing.Size(96, 24)
        Me.btnRetrive.TabIndex = 22
        Me.btnRetrive.Text = "&Retrieve File"
        Me.btnRetrive.UseVisualStyleBackColor = True
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(476, 128)
        Me.btnOpen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(96, 24)
        Me.btnOpen.TabIndex = 21
        Me.btnOpen.Text = "&Open"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'btnUnattach
        '
        Me.btnUnattach.Location = New System.Drawing.Point(476, 96)
        Me.btnUnattach.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnUnattach.Name = "btnUnattach"
        Me.btnUnattach.Size = New System.Drawing.Size(96, 24)
        Me.btnUnattach.TabIndex = 20
        Me.btnUnattach.Text = "&Unattach"
        Me.btnUnattach.UseVisualStyleBackColor = True
        '
        'btnEditInfo
        '
        Me.btnEditInfo.Location = New System.Drawing.Point(476, 64)
        Me.btnEditInfo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnEditInfo.Name = "btnEditInfo"
        Me.btnEditInfo.Size = New System.Drawing.Size(96, 24)
        Me.btnEditInfo.TabIndex = 19
        Me.btnEditInfo.Text = "E&dit Info."
        Me.btnEditInfo.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(476, 32)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(96, 24)
        Me.btnAdd.TabIndex = 18
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Attachments:"
        '
        'dgAttach
        '
        Me.dgAttach.AllowUserToAddRows = False
        Me.dgAttach.AllowUserToDeleteRows = False
        Me.dgAttach.AllowUserToResizeColumns = False
        Me.dgAttach.AllowUserToResizeRows = False
        Me.dgAttach.BackgroundColor = System.Drawing.Color.White
        Me.dgAttach.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAttach.Location = New System.Drawing.Point(3, 32)
        Me.dgAttach.MultiSelect = False
        Me.dgAttach.Name = "dgAttach"
        Me.dgAttach.ReadOnly = True
        Me.dgAttach.RowHeadersVisible = False
        Me.dgAttach.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAttach.Size = New System.Drawing.Size(450, 286)
        Me.dgAttach.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(446, 405)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 24)
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = "&Cancel"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(527, 405)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 24)
        Me.btnSave.TabIndex = 16
        Me.btnSave.Text = "&OK"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblAttachments
        '
        Me.lblAttachments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAttachments.Location = New System.Drawing.Point(8, 405)
        Me.lblAttachments.Name = "lblAttachments"
        Me.lblAttachments.Size = New System.Drawing.Size(291, 24)
        Me.lblAttachments.TabIndex = 15
        Me.lblAttachments.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEmp
        '
        Me.btnEmp.Location = New System.Drawing.Point(308, 405)
        Me.btnEmp.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnEmp.Name = "btnEmp"
        Me.btnEmp.Size = New System.Drawing.Size(132, 24)
        Me.btnEmp.TabIndex = 18
        Me.btnEmp.Text = "&Change Employee"
        Me.btnEmp.UseVisualStyleBackColor = True
        '
        'FrmLogEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(611, 442)
        Me.Controls.Add(Me.btnEmp)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblAttachments)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FrmLogEntry"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log Entry"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgAttach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As Crownwood.DotNetMagic.Controls.TabControl
    Friend WithEvents TabPage1 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents TabPage2 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtEvent As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtDiscuss As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDiscuss As System.Windows.Forms.TextBox
    Friend WithEvents txtEvent As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblAttachments As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dgAttach As System.Windows.Forms.DataGridView
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnUnattach As System.Windows.Forms.Button
    Friend WithEvents btnEditInfo As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRetrive As System.Windows.Forms.Button
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cboConfidential As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnEmp As System.Windows.Forms.Button
    Friend WithEvents txtActionPlan As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtMgrComment As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEmpComment As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnE1 As System.Windows.Forms.Button
    Friend WithEvents btnE2 As System.Windows.Forms.Button
End Class
