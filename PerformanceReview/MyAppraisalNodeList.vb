Imports AltaVim.WinForms
Imports AltaVim.WinForms.NodeObjects
Imports AltaVim.WinForms.Tables

Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' Shows one appraisal as a seven-cell row: the reviewer name, three scores, the period's start and
''' end dates, and the status. As in the other rows, the setters write the field and its cell
''' together, and the cells must exist before any setter runs.
''' </summary>
Public Class MyAppraisalNodeList
	Inherits NodeBase

#Region "Variable for Item Objects"
	Private _BackColor As Drawing.Color
	Private isSolidBackColor As Boolean = False
	Dim toReviewerName As TextNodeObject
	Dim toStartDate As TextNodeObject
	Dim toEndDate As TextNodeObject
	Dim toStatus As TextNodeObject
	Dim toOverall As TextNodeObject
	Dim toCompetency As TextNodeObject
	Dim toGoal As TextNodeObject
#End Region

#Region "Property Declaration"
	Private _ReviewerName As String = ""
	''' <summary>
	''' Stored only; no cell displays it. It stays -1 unless it is assigned.
	''' </summary>
	Private _ReviewerID As Long = -1
	''' <summary>
	''' No initializer, so both dates hold Date.MinValue until set. Their cells stay empty until
	''' StartDate and EndDate are assigned, because only those setters write the cells.
	''' </summary>
	Private _StartDate As Date
	Private _EndDate As Date
	Private _Status As String = ""
	Private _FormatDate As String = "yyyy-MM-dd"
	''' <summary>
	''' The scores start at 0.0, but their cells stay blank until the matching property is set.
	''' </summary>
	Private _OverAll As Double
	Private _Competency As Double
	Private _Goal As Double

	Private _ForeColor As Drawing.Color
	Private _SelectedColor As Drawing.Color
	Private _Font As Font

	''' <summary>
	''' Neither constructor sets ReviewID or Seq and no cell shows them, so they keep -1 and 0
	''' unless assigned.
	''' </summary>
	Private _ReviewID As Long = -1
	Private _Seq As Integer = 0

#End Region


#Region "Property Define"

	Public Property ReviewID() As Long
		Get
			Return _ReviewID
		End Get
		Set(ByVal Value As Long)
			_ReviewID = Value
		End Set
	End Property

	Public Property Seq() As Integer
		Get
			Return _Seq
		End Get
		Set(ByVal Value As Integer)
			_Seq = Value
		End Set
	End Property


	Public Property ReviewerName() As String
		Get
			Return _ReviewerName
		End Get
		Set(ByVal Value As String)
			_ReviewerName = Value
			toReviewerName.Text = Value
		End Set
	End Property
	Public Property ReviewerID() As Long
		Get
			Return _ReviewerID
		End Get
		Set(ByVal Value As Long)
			_ReviewerID = Value
		End Set
	End Property

	Public Property StartDate() As Date
		Get
			Return _StartDate
		End Get
		Set(ByVal Value As Date)
			Try
				' The cell is written before the field, so if Format throws, both keep their old
				' values and the exception is swallowed.
				toStartDate.Text = Format(Value, FormatDate)
				_StartDate = Value
			Catch ex As Exception

			End Try
		End Set
	End Property
	Public Property EndDate() As Date
		Get
			Return _EndDate
		End Get
		Set(ByVal Value As Date)
			Try
				toEndDate.Text = Format(Value, FormatDate)
				_EndDate = Value
			Catch ex As Exception

			End Try
		End Set
	End Property
	Public Property Status() As String
		Get
			Return _Status
		End Get
		Set(ByVal Value As String)
			Try
				toStatus.Text = Value
				_Status = Value
			Catch ex As Exception

			End Try
		End Set
	End Property

	Public Property Overall() As Double
		Get
			Return _OverAll
		End Get
		Set(ByVal Value As Double)
			' The Double is converted to text implicitly using the current culture, so 3.5 shows
			' as "3.5" or "3,5" depending on the decimal separator, with no fixed number of
			' decimals.
			toOverall.Text = Value
			_OverAll = Value
		End Set
	End Property

	Public Property Competency() As Double
		Get
			Return _Competency
		End Get
		Set(ByVal Value As Double)
			toCompetency.Text = Value
			_Competency = Value
		End Set
	End Property

	Public Property Goal() As Double
		Get
			Return _Goal
		End Get
		Set(ByVal Value As Double)
			toGoal.Text = Value
			_Goal = Value
		End Set
	End Property

	Public Property FormatDate() As String
		Get
			Return _FormatDate
		End Get
		Set(ByVal Value As String)
			Try
				' Both period cells are reformatted before the pattern is stored. If formatting
				' the end date throws, the start cell already shows the new pattern while
				' _FormatDate keeps the old one.
				toStartDate.Text = Format(StartDate, Value)
				toEndDate.Text = Format(EndDate, Value)
				_FormatDate = Value
			Catch
			End Try
		End Set
	End Property
	<System.ComponentModel.Category("Appeareance"), System.ComponentModel.Browsable(True)> _
	Public Overloads Property Font() As Font
		Get
			Return _Font
		End Get
		Set(ByVal Value As Font)
			' Every cell receives the font before _Font is updated, so the getter only reports a
			' font that all seven cells accepted.
			Try
				toReviewerName.NodeFont = Value
				toStartDate.NodeFont = Value
				toEndDate.NodeFont = Value
				toStatus.NodeFont = Value
				toOverall.NodeFont = Value
				toCompetency.NodeFont = Value
				toGoal.NodeFont = Value

				_Font = Value
			Catch ex As Exception

			End Try
		End Set
	End Property
	<System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appeareance")> _
	Public Overloads Property ForeColor() As Drawing.Color
		Get
			Return _ForeColor
		End Get
		Set(ByVal Value As Drawing.Color)
			' The same order holds for colours: all seven cells first, then the field.
			Try
				toReviewerName.ForeColor = Value
				toStartDate.ForeColor = Value
				toEndDate.ForeColor = Value
				toStatus.ForeColor = Value
				toOverall.ForeColor = Value
				toCompetency.ForeColor = Value
				toGoal.ForeColor = Value

				_ForeColor = Value
			Catch ex As Exception

			End Try
		End Set
	End Property

	<System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appeareance")> _
	Public Overloads Property SelectedTextForeColor() As Drawing.Color
		Get
			Return _SelectedColor
		End Get
		Set(ByVal Value As Drawing.Color)
			Try
				toReviewerName.SelectedForeColor = Value
				toStartDate.SelectedForeColor = Value
				toEndDate.SelectedForeColor = Value
				toStatus.SelectedForeColor = Value
				toOverall.SelectedForeColor = Value
				toCompetency.SelectedForeColor = Value
				toGoal.SelectedForeColor = Value

				_SelectedColor = Value
			Catch ex As Exception

			End Try
		End Set
	End Property
	Public Property BackColor() As Drawing.Color
		Get
			Return _BackColor
		End Get
		Set(ByVal Value As Drawing.Color)
			_BackColor = Value
		End Set
	End Property

	Public Property SolidBackColor() As Boolean
		Get
			Return isSolidBackColor
		End Get
		Set(ByVal Value As Boolean)
			isSolidBackColor = Value
		End Set
	End Property
#End Region

#Region "Protected Member"
	Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
		MyBase.OnPaint(e)
	End Sub
#End Region

#Region "Private Member"
	''' <summary>
	''' Creates the seven cells with one shared default font, sets black text and red selected text
	''' through the setters, then places the cells in one row.
	''' </summary>
	Private Sub InitilizeObject()
		_Font = New Font("Calibri", 8.5)
		toReviewerName = New TextNodeObject
		toReviewerName.NodeFont = _Font

		toStartDate = New TextNodeObject
		toStartDate.NodeFont = _Font

		toEndDate = New TextNodeObject
		toEndDate.NodeFont = _Font

		toStatus = New TextNodeObject
		toStatus.NodeFont = _Font

		toOverall = New TextNodeObject
		toOverall.NodeFont = _Font

		toCompetency = New TextNodeObject
		toCompetency.NodeFont = _Font

		toGoal = New TextNodeObject
		toGoal.NodeFont = _Font

		ForeColor = Color.Black
		SelectedTextForeColor = Color.Red

		'create the default cell with content alignment
		NormalTable.DefaultCell.HorizontalAlignment = AltaVim.WinForms.HorizontalAlignment.Left
		NormalTable.DefaultCell.VerticalAlignment = AltaVim.WinForms.VerticalAlignment.Center

		' The row is seven columns by one row; Objects.Add takes (object, column, row).
		NormalTable.ColumnCount = 7
		NormalTable.RowCount = 1

		' The on-screen order differs from the field order: the three scores follow the reviewer,
		' then come the start date, end date and status.
		NormalTable.Objects.Add(toReviewerName, 0, 0)
		NormalTable.Objects.Add(toOverall, 1, 0)
		NormalTable.Objects.Add(toCompetency, 2, 0)
		NormalTable.Objects.Add(toGoal, 3, 0)
		NormalTable.Objects.Add(toStartDate, 4, 0)
		NormalTable.Objects.Add(toEndDate, 5, 0)
		NormalTable.Objects.Add(toStatus, 6, 0)

		' The selected state reuses this layout, so only SelectedForeColor distinguishes a
		' selected row.
		SelectedTable = NormalTable
	End Sub
#End Region

	Sub New()
		InitilizeObject()
	End Sub

	''' <summary>
	''' Sets only the reviewer, the period and the status. The score cells stay blank until Overall,
	''' Competency and Goal are assigned, and InitilizeObject must run first so the setters have
	''' cells to write to.
	''' </summary>
	Sub New(ByVal ReviewerID As Long, ByVal ReviewerName As String, ByVal StartDate As Date, _
			ByVal EndDate As Date, ByVal Status As String)
		InitilizeObject()
		Me.ReviewerID = ReviewerID
		Me.ReviewerName = ReviewerName
		Me.StartDate = StartDate
		Me.EndDate = EndDate
		Me.Status = Status
	End Sub
End Class
