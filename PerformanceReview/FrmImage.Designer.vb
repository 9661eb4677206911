<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImage
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImage))
        Me.ImageListEmployee = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListLight = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListOther = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ImageListEmployee
        '
        Me.ImageListEmployee.ImageStream = CType(resources.GetObject("ImageListEmployee.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListEmployee.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListEmployee.Images.SetKeyName(0, "realvista_business_partners_24.png")
        Me.ImageListEmployee.Images.SetKeyName(1, "realvista_database_administrator_24.png")
        Me.ImageListEmployee.Images.SetKeyName(2, "Person.ico")
        Me.ImageListEmployee.Images.SetKeyName(3, "group-icon.png")
        Me.ImageListEmployee.Images.SetKeyName(4, "PersonGroup.ico")
        Me.ImageListEmployee.Images.SetKeyName(5, "user-icon.png")
        Me.ImageListEmployee.Images.SetKeyName(6, "realvista_educationicons_parent_coordinator_24.png")
        Me.ImageListEmployee.Images.SetKeyName(7, "realvista_database_administrator_24.png")
        '
        'ImageListLight
        '
        Me.ImageListLight.ImageStream = CType(resources.GetObject("ImageListLight.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListLight.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListLight.Images.SetKeyName(0, "led-circle-red-th.png")
        Me.ImageListLight.Images.SetKeyName(1, "led-circle-green-th.png")
        '
        'ImageListMenu
        '
        Me.ImageListMenu.ImageStream = CType(resources.GetObject("ImageListMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListMenu.Images.SetKeyName(0, "page_add.png")
        Me.ImageListMenu.Images.SetKeyName(1, "pencil.png")
        Me.ImageListMenu.Images.SetKeyName(2, "bin_empty.png")
        Me.ImageListMenu.Images.SetKeyName(3, "the_documents_icon2.ico")
        Me.ImageListMenu.Images.SetKeyName(4, "delete_04.ico")
        Me.ImageListMenu.Images.SetKeyName(5, "windows7_general_recycle_bin_16.png")
        Me.ImageListMenu.Images.SetKeyName(6, "graphic_design1.ico")
        Me.ImageListMenu.Images.SetKeyName(7, "document_new2.ico")
        Me.ImageListMenu.Images.SetKeyName(8, "windows7_general_recycle_bin_24.png")
        '
        'ImageListOther
        '
        Me.ImageListOther.ImageStream = CType(resources.GetObject("ImageListOther.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListOther.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListOther.Images.SetKeyName(0, "CheckMark.jpg")
        '
        'FrmImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Name = "FrmImage"
        Me.Text = "FrmImage"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageListEmployee As System.Windows.Forms.ImageList
    Friend WithEvents ImageListLight As System.Windows.Forms.ImageList
    Friend WithEvents ImageListMenu As System.Windows.Forms.ImageList
    Friend WithEvents ImageListOther As System.Windows.Forms.ImageList
End Class
