Imports AltaVim.WinForms
Imports AltaVim.WinForms.NodeObjects
Imports AltaVim.WinForms.Tables

Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' Shows one logged discussion as a six-cell row. As in the goal row, each property keeps its field
''' and its cell text in step, and every cell is created before any setter runs.
''' </summary>
Public Class MyLogNodeList
	Inherits NodeBase

#Region "Variable for Item Objects"
	Private _BackColor As Drawing.Color
	Private isSolidBackColor As Boolean = False
	Dim toTitle As TextNodeObject
	Dim toDate As TextNodeObject
	Dim toCategory As TextNodeObject
	Dim toWeight As TextNodeObject
	Dim toStatus As TextNodeObject
	Dim toAttach As TextNodeObject
#End Region

#Region "Property Declaration"
	Private _Title As String = ""
	''' <summary>
	''' Stays -1 unless ID is assigned; the parameterless constructor leaves it so.
	''' </summary>
	Private _ID As Long = -1
	Private _Date As Date = System.DateTime.Today
	''' <summary>
	''' No initializer, so Category returns Nothing until it is set.
	''' </summary>
	Private _Category As String
	Private _Status As String = ""
	''' <summary>
	''' Backs dtDiscuss, whose text goes to the toWeight cell; like _Date it starts at today.
	''' </summary>
	Private _dtDiscus As Date = System.DateTime.Today
	Private _FormatDate As String = "yyyy-MM-dd"
	''' <summary>
	''' Neither constructor sets it, so the attachment cell stays blank until Attachment is
	''' assigned.
	''' </summary>
	Private _Attachment As String = ""

	Private _ForeColor As Drawing.Color
	Private _SelectedColor As Drawing.Color
	Private _Font As Font
#End Region


#Region "Property Define"
	Public Property ID() As Long
		Get
			Return _ID
		End Get
		Set(ByVal Value As Long)
			_ID = Value
		End Set
	End Property
	Public Property Title() As String
		Get
			Return _Title
		End Get
		Set(ByVal Value As String)
			_Title = Value
			toTitle.Text = Value
		End Set
	End Property

	''' <summary>
	''' The cell is written first, so a pattern that makes Format throw leaves both cell and field
	''' unchanged and the exception is swallowed.
	''' </summary>
	Public Property oDate() As Date
		Get
			Return _Date
		End Get
		Set(ByVal Value As Date)
			Try
				toDate.Text = Format(Value, FormatDate)
				_Date = Value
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
	''' <summary>
	''' Same order as Status: cell first, then field, inside a Try that swallows failures.
	''' </summary>
	Public Property Attachment() As String
		Get
			Return _Attachment
		End Get
		Set(ByVal Value As String)
			Try
				toAttach.Text = Value
				_Attachment = Value
			Catch ex As Exception

			End Try
		End Set
	End Property

	Public Property Category() As String
		Get
			Return _Category
		End Get
		Set(ByVal Value As String)
			toCategory.Text = Value
			_Category = Value
		End Set
	End Property

	''' <summary>
	''' Formatted with the FormatDate pattern current at the time of the set and shown in the fourth
	''' column, the toWeight cell. Unlike oDate it has no Try, so a Format failure reaches the
	''' caller.
	''' </summary>
	Public Property dtDiscuss() As Date
		Get
			Return _dtDiscus
		End Get
		Set(ByVal Value As Date)
			toWeight.Text = Format(Value, FormatDate)
			_dtDiscus = Value
		End Set
	End Property

	''' <summary>
	''' Reformats the oDate cell with the new pattern; dtDiscuss uses the new pattern the next time
	''' it is set.
	''' </summary>
	Public Property FormatDate() As String
		Get
			Return _FormatDate
		End Get
		Set(ByVal Value As String)
			Try
				toDate.Text = Format(oDate, Value)
				_FormatDate = Value
			Catch
			End Try
		End Set
	End Property
	''' <summary>
	''' Each cell is assigned before _Font, so the getter only reports a font that every listed cell
	''' accepted.
	''' </summary>
	<System.ComponentModel.Category("Appeareance"), System.ComponentModel.Browsable(True)> _
	Public Overloads Property Font() As Font
		Get
			Return _Font
		End Get
		Set(ByVal Value As Font)
			Try
				toTitle.NodeFont = Value
				toDate.NodeFont = Value
				toCategory.NodeFont = Value
				toWeight.NodeFont = Value
				toStatus.NodeFont = Value

				_Font = Value
			Catch ex As Exception

			End Try
		End Set
	End Property
	<System.ComponentModel.Category("Appeareance"), System.ComponentModel.Browsable(True)> _
	Public Overloads Property ForeColor() As Drawing.Color
		Get
			Return _ForeColor
		End Get
		Set(ByVal Value As Drawing.Color)
			Try
				toTitle.ForeColor = Value
				toDate.ForeColor = Value
				toCategory.ForeColor = Value
				toWeight.ForeColor = Value
				toStatus.ForeColor = Value
				_ForeColor = Value
			Catch ex As Exception

			End Try
		End Set
	End Property

	<System.ComponentModel.Category("Appeareance"), System.ComponentModel.Browsable(True)> _
	Public Overloads Property SelectedTextForeColor() As Drawing.Color
		Get
			Return _SelectedColor
		End Get
		Set(ByVal Value As Drawing.Color)
			Try
				toTitle.SelectedForeColor = Value
				toDate.SelectedForeColor = Value
				toCategory.SelectedForeColor = Value
				toWeight.SelectedForeColor = Value
				toStatus.SelectedForeColor = Value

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
	''' Builds the six cells with one shared default font, applies the default colours through their
	''' setters, then places the cells in a single row.
	''' </summary>
	Private Sub InitilizeObject()
		_Font = New Font("Calibri", 8.5)
		toTitle = New TextNodeObject
		toTitle.NodeFont = _Font

		toDate = New TextNodeObject
		toDate.NodeFont = _Font

		toCategory = New TextNodeObject
		toCategory.NodeFont = _Font

		toWeight = New TextNodeObject
		toWeight.NodeFont = _Font

		toStatus = New TextNodeObject
		toStatus.NodeFont = _Font

		toAttach = New TextNodeObject
		toAttach.NodeFont = _Font

		ForeColor = Color.Black
		SelectedTextForeColor = Color.Red

		'create the default cell with content alignment
		NormalTable.DefaultCell.HorizontalAlignment = AltaVim.WinForms.HorizontalAlignment.Left
		NormalTable.DefaultCell.VerticalAlignment = AltaVim.WinForms.VerticalAlignment.Center

		' Objects.Add takes (object, column, row); columns 0 to 5 appear on screen in the order
		' added below.
		NormalTable.ColumnCount = 6
		NormalTable.RowCount = 1

		NormalTable.Objects.Add(toTitle, 0, 0)
		NormalTable.Objects.Add(toDate, 1, 0)
		NormalTable.Objects.Add(toCategory, 2, 0)
		NormalTable.Objects.Add(toWeight, 3, 0)
		NormalTable.Objects.Add(toStatus, 4, 0)
		NormalTable.Objects.Add(toAttach, 5, 0)


		' Percent widths in column order: 35+10+15+15+15+10 = 100, with the title taking over a
		' third of the row.
		NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 35))
		NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
		NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))
		NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))
		NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))
		NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
		' The selected state reuses this layout; only the cells' SelectedForeColor changes the
		' look.
		SelectedTable = NormalTable
	End Sub
#End Region

	Sub New()
		InitilizeObject()
	End Sub

	''' <summary>
	''' InitilizeObject runs first because the setters write into the cells. Attachment is not a
	''' parameter and must be set afterwards.
	''' </summary>
	Sub New(ByVal ID As Long, ByVal Title As String, ByVal TrsDate As Date, _
			ByVal strCategory As String, ByVal dtDisccus As Date, _
			ByVal strStatus As String)
		InitilizeObject()
		Me.ID = ID
		Me.Title = Title
		Me.oDate = TrsDate
		Me.Category = strCategory
		Me.dtDiscuss = dtDisccus
		Me.Status = strStatus
	End Sub
End Class
