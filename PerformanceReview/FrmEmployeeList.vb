Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports Crownwood.DotNetMagic.Common
Imports Crownwood.DotNetMagic.Controls
Imports Crownwood.DotNetMagic.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmEmployeeList
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents AddGroupToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddEmployeeToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasteAtRoot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents employeeCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEmpNewAppraisal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppraisalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditAppraisalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteReviewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewReviewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompetencyGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FactorGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryAndGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FactorResultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditDocumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewAppraisal As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewGoal As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtnNewGroup As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' TimerDragDrop is a System.Windows.Forms.Timer, whose Tick event runs on the UI thread.
    ''' Tick handlers can therefore change tvEmp directly, without Invoke.
    ''' </summary>
    Friend WithEvents TimerDragDrop As System.Windows.Forms.Timer

    ''' <summary>
    ''' isFirstLoad is an instance field set to True when the form is constructed, so every new
    ''' FrmEmployeeList starts in its first-load state.
    ''' </summary>
    Private isFirstLoad As Boolean = True
    ''' <summary>
    ''' oNodeDrag and oNodeDest hold tree Node references and start as Nothing. Any code that
    ''' reads them must allow for Nothing until a node has been stored.
    ''' </summary>
    Private oNodeDrag As Node = Nothing
    Private oNodeDest As Node = Nothing

    ''' <summary>
    ''' The constructor only calls InitializeComponent, which creates the designer controls and
    ''' wires their events. Until that call returns, the WithEvents fields above are still
    ''' Nothing, so any code that uses them must come after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws. The base form then still releases its window handle and child controls.
        Try
            ' components is disposed only on an explicit Dispose call (disposing True), not on
            ' the finalizer path, where the managed objects it holds may already have been
            ' finalized. The IsNot Nothing check covers a form whose designer never created
            ' the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the DotNetMagicForm base class tell explicit
            ' disposal apart from finalization and clean up accordingly.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
