Option Explicit On

Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports CompPerformanceReview
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmReviewDesigner
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    ''' <summary>
    ''' Field initializers in this class, such as SelectedFormID and the default level wording, run
    ''' before InitializeComponent, so they already hold their starting values while the controls
    ''' are being created; the control fields stay Nothing until InitializeComponent assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is always disposed, even if disposing the
        ' component container throws.
        Try
            ' When disposing is False the call comes from finalization, and other managed objects
            ' must not be touched then; components is also Nothing when no component needing a
            ' container was added.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container also disposes every component registered in it.
                components.Dispose()
            End If
        Finally
            ' The base class releases the window handle and the child controls, so this call has
            ' to run last.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintFormToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUP As System.Windows.Forms.Button
    Friend WithEvents btnDownCompetency As System.Windows.Forms.Button
    Friend WithEvents btnUPCompetency As System.Windows.Forms.Button
    Friend WithEvents btnDownHeading As System.Windows.Forms.Button
    Friend WithEvents btnUpHeading As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can change controls
    ''' without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' SelectedFormID is Public and stored as text, so other code can read or set it, and any
    ''' comparison against it is a string comparison; it starts as "-1" until something assigns it.
    ''' </summary>
    Public SelectedFormID As String = "-1"
    ''' <summary>
    ''' The three flags start with fixed values: isNewSettingValue and isFirstLoadForm are True and
    ''' isChanged is False.
    ''' </summary>
    Dim isNewSettingValue As Boolean = True
    Dim isFirstLoadForm As Boolean = True
    Dim isChanged As Boolean = False
    ''' <summary>
    ''' The company name starts as a single space, so its Length is 1 and a check for empty text
    ''' will not treat it as empty.
    ''' </summary>
    Dim strCompanyName As String = " "
    ''' <summary>
    ''' In Visual Basic the number in an array declaration is the upper bound, so this array holds
    ''' five elements, indexes 0 through 4.
    ''' </summary>
    Dim mastrSignatureArray(4) As String
    ''' <summary>
    ''' The level texts are typed Object, so any value can be assigned to them and member calls on
    ''' them bind at run time; code that needs a String has to convert them.
    ''' </summary>
    Dim strUserFormLevel1Text As Object = "Unsatisfactory"
    Dim strUserFormLevel2Text As Object = "Needs improvement"
    Dim strUserFormLevel3Text As Object = "Meets job requirements"
    Dim strUserFormLevel4Text As Object = "Exceeds job requirements"
    ''' <summary>
    ''' Levels 1 through 5 start with wording that runs from "Unsatisfactory" up to "Outstanding",
    ''' one entry for each of the first five rating rows.
    ''' </summary>
    Dim strUserFormLevel5Text As Object = "Outstanding"
    Dim strUserFormLevel6Text As Object = ""
    ''' <summary>
    ''' The six RateLevel values start at 0 until they are assigned.
    ''' </summary>
    Dim RateLevel1 As Integer
    Dim RateLevel2 As Integer
    Dim RateLevel3 As Integer
    Dim RateLevel4 As Integer
    Dim RateLevel5 As Integer
    Dim RateLevel6 As Integer
    ''' <summary>
    ''' isUsedDefaultRating starts as True.
    ''' </summary>
    Dim isUsedDefaultRating As Boolean = True

    ''' <summary>
    ''' oConfig and oDesigner start as Nothing, so any member access on them before they are
    ''' assigned throws a NullReferenceException.
    ''' </summary>
    Dim oConfig As Configuration = Nothing
    Dim oDesigner As FormReviewDesigner = Nothing
	''' <summary>
	''' TEXT1 ends with two spaces, so TEXT1 &amp; TEXT2 reads as two sentences with a gap between
	''' them instead of running together.
	''' </summary>
	Private Const msEMPLOYEE_ACK_EXP_TEXT1 As String = "I have reviewed this document and discussed the contents with my manager.  "
	Private Const msEMPLOYEE_ACK_EXP_TEXT2 As String = "My signature means that I have been advised of my performance status and does not necessarily imply that I agree with the evaluation."
	''' <summary>
	''' This constant holds the reminder text about average rating ranges.
	''' </summary>
	Private Const msHIGH_LOW_MSG1 As String = "Be sure to review your average rating ranges."

	''' <summary>
	''' intDevPlanPos starts at 0.
	''' </summary>
	Dim intDevPlanPos As Integer = 0
    ''' <summary>
    ''' With no initializer, isFormAvailableInPF starts as False.
    ''' </summary>
    Private isFormAvailableInPF As Boolean
    ''' <summary>
    ''' A Decimal stores base-10 fractions exactly, so a value like 0.1 adds up without binary
    ''' rounding error; tdec starts at 0.
    ''' </summary>
    Dim tdec As Decimal

End Class
