<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAssignReviewer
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tv = New Crownwood.DotNetMagic.Controls.TreeControl()
        Me.btnAddPeer = New System.Windows.Forms.Button()
        Me.btnAddManager = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.lv = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(836, 254)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(744, 254)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'tv
        '
        Me.tv.FocusNode = Nothing
        Me.tv.HotBackColor = System.Drawing.Color.Empty
        Me.tv.HotForeColor = System.Drawing.Color.Empty
        Me.tv.Location = New System.Drawing.Point(12, 9)
        Me.tv.Name = "tv"
        Me.tv.SelectedNode = Nothing
        Me.tv.SelectedNoFocusBackColor = System.Drawing.SystemColors.Control
        Me.tv.Size = New System.Drawing.Size(281, 239)
        Me.tv.TabIndex = 4
        Me.tv.Text = "TreeControl1"
        '
        'btnAddPeer
        '
        Me.btnAddPeer.Location = New System.Drawing.Point(299, 83)
        Me.btnAddPeer.Name = "btnAddPeer"
        Me.btnAddPeer.Size = New System.Drawing.Size(148, 23)
        Me.btnAddPeer.TabIndex = 5
        Me.btnAddPeer.Text = "Add As Peer Review >>"
        Me.btnAddPeer.UseVisualStyleBackColor = True
        '
        'btnAddManager
        '
        Me.btnAddManager.Location = New System.Drawing.Point(299, 112)
        Me.btnAddManager.Name = "btnAddManager"
        Me.btnAddManager.Size = New System.Drawing.Size(148, 23)
        Me.btnAddManager.TabIndex = 6
        Me.btnAddManager.Text = "Add As Manager Review >>"
        Me.btnAddManager.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(299, 141)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(148, 23)
        Me.btnRemove.TabIndex = 7
        Me.btnRemove.Text = "<< Remove from list"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'lv
        '
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(453, 9)
        Me.lv.MultiSelect = False
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(458, 239)
        Me.lv.TabIndex = 8
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Reviewer Name"
        Me.ColumnHeader1.Width = 175
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Job Title"
        Me.ColumnHeader2.Width = 175
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Type of Review"
        Me.ColumnHeader3.Width = 100
        '
        'FrmAssignReviewer
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(923, 287)
        Me.Controls.Add(Me.lv)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAddManager)
        Me.Controls.Add(Me.btnAddPeer)
        Me.Controls.Add(Me.tv)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAssignReviewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Assign Reviewer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tv As Crownwood.DotNetMagic.Controls.TreeControl
    Friend WithEvents btnAddPeer As System.Windows.Forms.Button
    Friend WithEvents btnAddManager As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
End Class
