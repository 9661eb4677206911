Imports CompPerformanceReview
Imports System.Windows.Forms


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmReviewTrsEntry
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's cleanup still runs even if disposing the
        ' component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so the managed container
            ' is left alone. The container is Nothing when the designer created no non-control
            ' components, which is why it is checked first.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base class disposes the form's own window and its child controls, so this must
            ' run in every case.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The coaching tree is an ExtendedTreeView, declared beside the coaching panel and the buttons
    ''' that close it or copy to the form.
    ''' </summary>
    Friend WithEvents tvCoach As AltaVim.WinForms.ExtendedTreeView
    Friend WithEvents btnCloseCoaching As System.Windows.Forms.Button
    Friend WithEvents btnCopyToForm As System.Windows.Forms.Button
    Friend WithEvents dgDevPlan As System.Windows.Forms.DataGridView
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnCoachingIdea As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents lblResultRatingReview As System.Windows.Forms.Label
    Friend WithEvents btnAdjustWeighting As System.Windows.Forms.Button
    Friend WithEvents dgSummary As System.Windows.Forms.DataGridView
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents btnSummaryExample As System.Windows.Forms.Button
    Friend WithEvents btnCopyRating As System.Windows.Forms.Button
    Friend WithEvents btnAdvice As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents btnAssign As System.Windows.Forms.Button
    Friend WithEvents dgvReviewer As System.Windows.Forms.DataGridView
    Friend WithEvents txtReviewerTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtReviewer As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnAddCurGoal As System.Windows.Forms.Button
    ''' <summary>
    ''' This check box is a separate control from the CompleteReview event declared below; nothing
    ''' shown links the two.
    ''' </summary>
    Friend WithEvents cbComplete As System.Windows.Forms.CheckBox
    Friend WithEvents btnPeriod As System.Windows.Forms.Button
    Friend WithEvents pb As System.Windows.Forms.PictureBox
    Friend WithEvents btnReformat As System.Windows.Forms.Button
    Friend WithEvents cbOther As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TabPage8 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents txtReviewerComment As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpComment As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because it creates and lays
    ''' out every control declared above.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "PrivateVariables"
    ''' <summary>
    ''' Despite the region name, most of these fields are Public, so code outside the class can read
    ''' and set them; only the ones marked Private are hidden. idEmployee is 0 until it is assigned.
    ''' </summary>
    Public idEmployee As Long
    ''' <summary>
    ''' Both dates are declared on one line as DateTime and hold DateTime.MinValue until they are
    ''' assigned.
    ''' </summary>
    Public dtStart, dtEnd As DateTime
    ''' <summary>
    ''' Every new instance starts in the "NEW" mode unless outside code changes it.
    ''' </summary>
    Public sMode As String = "NEW"
    ''' <summary>
    ''' ReviewID and Seq both start at 0 for a new instance.
    ''' </summary>
    Public ReviewID As Integer
    Public Seq As Integer
    ''' <summary>
    ''' The DataTable fields start as Nothing, so code that reads them before they are filled must
    ''' check for that first.
    ''' </summary>
    Public dtSummary As DataTable
    ''' <summary>
    ''' The name fields start as empty strings rather than Nothing, so they can be joined or
    ''' compared without a null check.
    ''' </summary>
    Public FirstName As String = ""
    Public LastName As String = ""
    Public rec As Employee.RecEmpTree
    Public dtrating As DataTable
    Public dtcompetency As DataTable
    Public dtReviewer As DataTable
    ''' <summary>
    ''' This flag starts False on every new instance.
    ''' </summary>
    Public isManualClose As Boolean = False
    ''' <summary>
    ''' The public overall rating starts at 0 and its text form starts empty, so a review that has
    ''' not been rated reads as 0 with no text.
    ''' </summary>
    Public OverallRating As Double = 0
    Public OverallRatingText As String = ""
    ''' <summary>
    ''' The competency and current-goal ratings are Private, kept apart from the public overall
    ''' rating, and both start at 0.
    ''' </summary>
    Private OverallRatingCompetency As Double = 0
    Private OverallRatingCurrentGoal As Double = 0
    ''' <summary>
    ''' Both counters are declared on one line as Integer and start at 0.
    ''' </summary>
    Private iRatedGoal, iRatedCompetency As Integer
    Private isAddGoal As Boolean
    ''' <summary>
    ''' The explicit Nothing matches the default value a DataTable field would get anyway.
    ''' </summary>
    Private dt As DataTable = Nothing
    ''' <summary>
    ''' The period length starts at 0 until it is set.
    ''' </summary>
    Public iPeriodMth As Integer = 0
#End Region

#Region "RaiseEventCloseForm"
    ''' <summary>
    ''' Raising an event with no handler attached does nothing in Visual Basic, so the form works
    ''' even when its owner subscribes to none of these events.
    ''' </summary>
    Public Event CloseReview As CloseReviewEventHandler
#End Region

#Region "RaiseEventSaveReview"
    ''' <summary>
    ''' The handler's signature comes from SaveReviewEventHandler, a delegate type declared outside
    ''' this class.
    ''' </summary>
    Public Event SaveReview As SaveReviewEventHandler
#End Region

#Region "RaiseEventReviewComplete"
    ''' <summary>
    ''' The handler's signature comes from CompleteReviewEventHandler, a delegate type declared
    ''' outside this class.
    ''' </summary>
    Public Event CompleteReview As CompleteReviewEventHandler
#End Region

#Region "RaiseEventReformat"
    ''' <summary>
    ''' The handler's signature comes from ReformatDocumentEventHandler, a delegate type declared
    ''' outside this class.
    ''' </summary>
    Public Event ReformatDocument As ReformatDocumentEventHandler
#End Region

End Class
