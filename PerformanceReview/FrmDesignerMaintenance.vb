<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmDesignerMaintenance
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so the DataTables and flags at the end of
    ''' the class are already set up when the controls are built. Code that reads the controls must
    ''' come after this call, because the WithEvents fields hold Nothing until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base form release its own resources even if disposing the
        ' component container throws.
        Try
            ' disposing is False on the finalizer path, where other managed objects may already be
            ' gone, so the container is disposed only on an explicit Dispose. components stays
            ' Nothing when no designer component needed a container, hence the null check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs on both the disposing and finalizer paths, and runs last, after the child
            ' container has been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnRate3 As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnRate2 As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnRate1 As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    ''' <summary>
    ''' Each numbered text box has its own check boxes. Box 1 has only a and b, while boxes 2 and 3
    ''' have a to d.
    ''' </summary>
    Friend WithEvents txtInteli1 As System.Windows.Forms.TextBox
    Friend WithEvents cb1B As System.Windows.Forms.CheckBox
    Friend WithEvents cb1A As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtInteli3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These names differ only in letter case from their siblings (cb1A, cb2A). Visual Basic
    ''' ignores case in identifiers, so cb3a and cb3A would be one and the same field.
    ''' </summary>
    Friend WithEvents cb3b As System.Windows.Forms.CheckBox
    Friend WithEvents cb3a As System.Windows.Forms.CheckBox
    Friend WithEvents txtInteli2 As System.Windows.Forms.TextBox
    Friend WithEvents cb2b As System.Windows.Forms.CheckBox
    Friend WithEvents cb2A As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' txtResultInteli sits with btnTestInteli, btnSaveInteli and cbCombine, apart from the three
    ''' numbered input boxes.
    ''' </summary>
    Friend WithEvents txtResultInteli As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnTestInteli As System.Windows.Forms.Button
    Friend WithEvents btnSaveInteli As System.Windows.Forms.Button
    Friend WithEvents cb3d As System.Windows.Forms.CheckBox
    Friend WithEvents cb3c As System.Windows.Forms.CheckBox
    Friend WithEvents cb2d As System.Windows.Forms.CheckBox
    Friend WithEvents cb2c As System.Windows.Forms.CheckBox
    Friend WithEvents cbCombine As System.Windows.Forms.CheckBox
    Friend WithEvents btnDevPlan As System.Windows.Forms.Button
    Friend WithEvents TabDevPlan As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents lblCompetencyDevPlan As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents dgDevPlan As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' btnDEV and btnIMP use the same ButtonWithStyle type as the rate buttons.
    ''' </summary>
    Friend WithEvents btnDEV As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnIMP As Crownwood.DotNetMagic.Controls.ButtonWithStyle
    Friend WithEvents btnSaveDevPlan As System.Windows.Forms.Button
    Friend WithEvents btnNewDevPlan As System.Windows.Forms.Button
    Friend WithEvents txtIdeaDevPlan As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtSeqDevPlan As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cboFactorDevPlan As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label

    ''' <summary>
    ''' All three tables start with no columns or rows. Because they are created here rather than
    ''' left as Nothing, any handler fired while InitializeComponent runs finds an empty table
    ''' instead of a null reference.
    ''' </summary>
    Private dtElementSrc As System.Data.DataTable = New System.Data.DataTable()
    Private dtFactor As System.Data.DataTable = New System.Data.DataTable()
    Private dtInteliText As System.Data.DataTable = New System.Data.DataTable()
    ''' <summary>
    ''' These flags start False and the counters start at 0 each time the form is constructed.
    ''' </summary>
    Private isNewEditCompetency As Boolean = False
    Private totOriFactor As Integer = 0
    Private isFirstLoadIntelitext As Boolean = False
    Private isShowInteliText As Boolean = False
    ''' <summary>
    ''' oldRating and oldFactorID both start at 0 together with totOriFactor. Code that compares
    ''' against them sees 0 until something assigns a value.
    ''' </summary>
    Private oldRating As Integer = 0
    Private oldFactorID As Integer = 0
    ''' <summary>
    ''' isFirstLoadDevPlan pairs with isFirstLoadIntelitext, one flag for each of the two later
    ''' tabs, and both start False.
    ''' </summary>
    Private isFirstLoadDevPlan As Boolean = False
End Class
