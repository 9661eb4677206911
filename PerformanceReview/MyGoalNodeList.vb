Imports AltaVim.WinForms
Imports AltaVim.WinForms.NodeObjects
Imports AltaVim.WinForms.Tables

Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' Shows one goal as a single-row table of seven text cells inside the tree. Each text property
''' writes both its backing field and the matching cell, so the value read back matches what the row
''' displays.
''' </summary>
Public Class MyGoalNodeList
	Inherits NodeBase

#Region "Variable for Item Objects"
	Private _BackColor As Drawing.Color
	Private isSolidBackColor As Boolean = False
	Dim toTitle As TextNodeObject
	Dim toDate As TextNodeObject
	Dim toCategory As TextNodeObject
	Dim toTarget As TextNodeObject
	Dim toAchieve As TextNodeObject
	Dim toPct As TextNodeObject
	Dim toStatus As TextNodeObject
#End Region

#Region "Property Declaration"
	Private _Title As String = ""
	''' <summary>
	''' Stays -1 unless a caller sets ID; the parameterless constructor never assigns it.
	''' </summary>
	Private _ID As Long = -1
	Private _Date As Date = System.DateTime.Today
	''' <summary>
	''' Has no initializer, so Category returns Nothing until it is set, while the other text fields
	''' start as empty strings.
	''' </summary>
	Private _Category As String
	Private _Status As String = ""
	Private _Target As String = ""
	Private _Achieve As String = ""
	Private _PCT As String = ""
	''' <summary>
	''' Pattern that oDate uses for the date cell; changing it through FormatDate reformats that
	''' cell in place.
	''' </summary>
	Private _FormatDate As String = "yyyy-MM-dd"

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
	''' The cell text is written before the field, so if Format throws for the current pattern, the
	''' exception is swallowed and both keep their previous values.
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

	Public Property Category() As String
		Get
			Return _Category
		End Get
		Set(ByVal Value As String)
			toCategory.Text = Value
			_Category = Value
		End Set
	End Property

	Public Property Target() As String
		Get
			Return _Target
		End Get
		Set(ByVal Value As String)
			toTarget.Text = Value
			_Target = Value
		End Set
	End Property

	Public Property Achieve() As String
		Get
			Return _Achieve
		End Get
		Set(ByVal Value As String)
			toAchieve.Text = Value
			_Achieve = Value
		End Set
	End Property
	Public Property PCT() As String
		Get
			Return _PCT
		End Get
		Set(ByVal Value As String)
			toPct.Text = Value
			_PCT = Value
		End Set
	End Property
	''' <summary>
	''' Formats the stored date with the new pattern before saving the pattern. Switching from
	''' "yyyy-MM-dd" to "dd/MM/yyyy" turns a year-first cell into a day-first one. A pattern that
	''' makes Format throw leaves both the cell and the old pattern in place.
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
	''' Gives all seven cells the same font so the row renders uniformly; _Font changes only after
	''' every cell has accepted the value.
	''' </summary>
	<System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appeareance")> _
	Public Overloads Property Font() As Font
		Get
			Return _Font
		End Get
		Set(ByVal Value As Font)
			Try
				toTitle.NodeFont = Value
				toDate.NodeFont = Value
				toCategory.NodeFont = Value
				toTarget.NodeFont = Value
				toStatus.NodeFont = Value
				toAchieve.NodeFont = Value
				toPct.NodeFont = Value

				_Font = Value
			Catch ex As Exception

			End Try
		End Set
	End Property
	''' <summary>
	''' Colour of every cell while the row is not selected; as with Font, the field is written last.
	''' </summary>
	<System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appeareance")> _
	Public Overloads Property ForeColor() As Drawing.Color
		Get
			Return _ForeColor
		End Get
		Set(ByVal Value As Drawing.Color)
			Try
				toTitle.ForeColor = Value
				toDate.ForeColor = Value
				toCategory.ForeColor = Value
				toTarget.ForeColor = Value
				toStatus.ForeColor = Value
				toAchieve.ForeColor = Value
				toPct.ForeColor = Value

				_ForeColor = Value
			Catch ex As Exception

			End Try
		End Set
	End Property

	''' <summary>
	''' Colour every cell uses while the row is selected; InitilizeObject sets it to red.
	''' </summary>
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
				toTarget.SelectedForeColor = Value
				toStatus.SelectedForeColor = Value
				toAchieve.SelectedForeColor = Value
				toPct.SelectedForeColor = Value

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
	''' Creates the seven cells and gives each the same default font object, then sets the default
	''' colours and lays the cells out left to right in a single row.
	''' </summary>
	Private Sub InitilizeObject()
		_Font = New Font("Calibri", 8.5)
		toTitle = New TextNodeObject
		toTitle.NodeFont = _Font

		toDate = New TextNodeObject
		toDate.NodeFont = _Font

		toCategory = New TextNodeObject
		toCategory.NodeFont = _Font

		toTarget = New TextNodeObject
		toTarget.NodeFont = _Font

		toStatus = New TextNodeObject
		toStatus.NodeFont = _Font

		toAchieve = New TextNodeObject
		toAchieve.NodeFont = _Font

		toPct = New TextNodeObject
		toPct.NodeFont = _Font

		' Assigned through the ForeColor and SelectedTextForeColor setters rather than the fields,
		' so the colours reach every cell and the getters report them.
		ForeColor = Color.Black
		SelectedTextForeColor = Color.Red

		'create the default cell with content alignment
		NormalTable.DefaultCell.HorizontalAlignment = AltaVim.WinForms.HorizontalAlignment.Left
		NormalTable.DefaultCell.VerticalAlignment = AltaVim.WinForms.VerticalAlignment.Center

		' Objects.Add takes (object, column, row). The order below is the on-screen column order,
		' with Achieve and PCT placed before Status.
		NormalTable.ColumnCount = 7
		NormalTable.RowCount = 1

		NormalTable.Objects.Add(toTitle, 0, 0)
		NormalTable.Objects.Add(toDate, 1, 0)
		NormalTable.Objects.Add(toCategory, 2, 0)
		NormalTable.Objects.Add(toTarget, 3, 0)
		NormalTable.Objects.Add(toAchieve, 4, 0)
		NormalTable.Objects.Add(toPct, 5, 0)
		NormalTable.Objects.Add(toStatus, 6, 0)

		' Widths are percentages in column order: 30+10+20+10+10+5+15 = 100. The title gets almost
		' a third of the row and the percent column the narrowest share.
		NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 30))
		NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
		NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 20))
		NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
		NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
		NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 5))
		NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))
		' The selected state reuses this layout, so selection changes only what each cell's
		' SelectedForeColor gives.
		SelectedTable = NormalTable
	End Sub
#End Region

	Sub New()
		InitilizeObject()
	End Sub

	''' <summary>
	''' InitilizeObject must run first because every setter writes to a cell object. Before it runs
	''' the cells are Nothing, and the Title setter, which has no Try, would throw. oDate is set
	''' after it, so the date is formatted with the default "yyyy-MM-dd".
	''' </summary>
	Sub New(ByVal ID As Long, ByVal Title As String, ByVal TrsDate As Date, _
			ByVal strCategory As String, ByVal strTarget As String, ByVal strAchieve As String, ByVal strPCT As String, _
			ByVal strStatus As String)
		InitilizeObject()
		Me.ID = ID
		Me.Title = Title
		Me.oDate = TrsDate
		Me.Category = strCategory
		Me.Target = strTarget
		Me.Achieve = strAchieve
		Me.PCT = strPCT
		Me.Status = strStatus
	End Sub
End Class
