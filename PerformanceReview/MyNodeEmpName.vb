Imports Microsoft.VisualBasic
Imports System
Imports System.Runtime.InteropServices
Imports AltaVim.WinForms


''' <summary>
''' Draws one employee entry in an ExtendedTreeView as a NodeBase whose cells are laid out once,
''' at construction, from three settings: whether a second row is wanted, a title type and a
''' title style. InitilizeObject reads those fields and fills NormalTable and SelectedTable with
''' the picture, the name and fixed header labels. Every constructor must therefore set those
''' fields before calling InitilizeObject, and may set the name only after it. The name lives in
''' textobject and, in the two-row layout, also in a second object tobj, which EmployeeFullName
''' keeps in step. OnPaint draws an optional outline and a solid or gradient background before
''' letting the base class paint on top.
''' </summary>
Public Class MyNodeEmpName
    Inherits NodeBase

    ''' <summary>
    ''' Holds the Color structure's default, Color.Empty, until BackColor is set; OnPaint treats
    ''' Empty as "no background fill".
    ''' </summary>
    Dim _BackColor As Color

    ''' <summary>
    ''' Chooses a flat fill over the left-to-right gradient; OnPaint reads it only when
    ''' _BackColor is not Empty.
    ''' </summary>
    Dim isSolidBackColor As Boolean = False

    ''' <summary>
    ''' Holds the employee name shown in NormalTable; every constructor creates it through
    ''' InitilizeObject, and the appearance properties below read and write it directly.
    ''' </summary>
    Private textobject As NodeObjects.TextNodeObject
    ''' <summary>
    ''' Second copy of the name, placed in SelectedTable; it is created only in the two-row
    ''' layout and stays Nothing otherwise, which is why EmployeeFullName checks it.
    ''' </summary>
    Private tobj As NodeObjects.TextNodeObject
    ''' <summary>
    ''' Picture cell; it is created on every construction but placed in a table only in the
    ''' two-row layout and in title style 0, so Image shows nothing in the header-style layouts.
    ''' </summary>
    Private imageobject As NodeObjects.ImageNodeObject

    ''' <summary>
    ''' Stays -1 when the parameterless constructor is used and nothing sets EmployeeTreeID
    ''' afterwards.
    ''' </summary>
    Dim _EmployeeTreeID As Long = -1

    ''' <summary>
    ''' When True, OnPaint outlines the clip rectangle with _LineBoxColor before any background
    ''' fill.
    ''' </summary>
    Dim _isDrawBox As Boolean = False
    Dim _LineBoxColor As Color = Color.Black
    ''' <summary>
    ''' Fixed at construction; when True, InitilizeObject builds the two-table layout and
    ''' ignores _TitleStyle entirely.
    ''' </summary>
    Dim _isDisplaySecondRow As Boolean = False

    ''' <summary>
    ''' InitilizeObject recognises APR, APR1, LOG and GOAL; only the constructors set this
    ''' field, so a different layout needs a new node.
    ''' </summary>
    Dim _TitleType As String = "APR"
    ''' <summary>
    ''' 0 gives the picture-and-name row; any other value turns NormalTable into a header row
    ''' for _TitleType. It is read only when _isDisplaySecondRow is False.
    ''' </summary>
    Dim _TitleStyle As Integer = 0

    Public Property LineBoxColor() As Color
        Get
            Return _LineBoxColor
        End Get
        Set(ByVal value As Color)
            _LineBoxColor = value
        End Set

    End Property

    Public Property isDrawBox() As Boolean
        Get
            Return _isDrawBox
        End Get
        Set(ByVal value As Boolean)
            _isDrawBox = value
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to imageobject, which exists once any constructor has run.
    ''' </summary>
    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appeareance")> Public Property Image() As Image
        Get
            Return imageobject.Image
        End Get
        Set(value As Image)

            imageobject.Image = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appeareance")> _
    Public Property EmployeeFullName() As String
        Get
            Return textobject.Text
        End Get
        Set(ByVal value As String)
            ' Writes to textobject first, then copies the same text into tobj when the two-row
            ' layout created it, so both tables show the same name.
            textobject.Text = IIf(IsDBNull(value), String.Empty, value)
            If Not tobj Is Nothing Then
                tobj.Text = IIf(IsDBNull(value), String.Empty, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Changes only textobject's font; tobj and the header labels took textobject's font during
    ''' InitilizeObject and are not touched here.
    ''' </summary>
    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appeareance")> Public Property TextFont() As Font
        Get
            Return textobject.NodeFont
        End Get
        Set(ByVal value As Font)
            textobject.NodeFont = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appeareance")> _
    Public Property TextForeColor() As Color
        Get
            Return textobject.ForeColor
        End Get
        Set(ByVal value As Color)
            textobject.ForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' Affects textobject only; tobj and every header label keep the black selected colour that
    ''' InitilizeObject assigned.
    ''' </summary>
    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appeareance")> _
    Public Property SelectedTextForeColor() As Color
        Get
            Return textobject.SelectedForeColor
        End Get
        Set(ByVal value As Color)
            textobject.SelectedForeColor = value
        End Set
    End Property

    Public Property EmployeeTreeID() As Long
        Get
            Return _EmployeeTreeID
        End Get
        Set(ByVal value As Long)
            _EmployeeTreeID = value
        End Set
    End Property

    ''' <summary>
    ''' Setting Color.Empty here turns the background fill off again in OnPaint.
    ''' </summary>
    Public Property BackColor() As Color
        Get
            Return _BackColor
        End Get
        Set(ByVal value As Color)
            _BackColor = value
        End Set
    End Property

    Public Property SolidBackColor() As Boolean
        Get
            Return isSolidBackColor
        End Get
        Set(ByVal value As Boolean)
            isSolidBackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Paints in a fixed order: first the optional outline, then the background fill, then
    ''' whatever the base class draws on top, so text and picture always end up above the fill.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The gradient runs horizontally across e.ClipRectangle, from _BackColor at its left
        ' edge to white at its right, so its extent follows whatever rectangle the paint call
        ' passes in.
        Dim GradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush(e.ClipRectangle, _BackColor, Color.White, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Dim mysolidbrushbackcolor As New SolidBrush(_BackColor)
        Dim pn As Pen
        ' Runs regardless of _BackColor, so an outline is drawn even when no fill follows.
        If isDrawBox = True Then
            pn = New Pen(LineBoxColor)
            e.Graphics.DrawRectangle(pn, e.ClipRectangle)
            pn.Dispose()
        End If

        ' Color.Empty, the value _BackColor has until BackColor is set, means only the base
        ' painting happens.
        If _BackColor = Color.Empty Then
            MyBase.OnPaint(e)
        Else

            ' Example: BackColor = LightBlue with SolidBackColor False gives a fill fading
            ' from light blue at the left to white at the right; with True, the whole
            ' rectangle is light blue.
            If SolidBackColor = True Then
                e.Graphics.FillRectangle(mysolidbrushbackcolor, e.ClipRectangle)
            Else
                e.Graphics.FillRectangle(GradientBrush, e.ClipRectangle)
            End If
            MyBase.OnPaint(e)
        End If
        GradientBrush.Dispose()
        mysolidbrushbackcolor.Dispose()
    End Sub


    ''' <summary>
    ''' Builds the node's cells once, reading _isDisplaySecondRow, _TitleType and _TitleStyle,
    ''' which the constructors must set first. It also creates textobject and imageobject, which
    ''' the property setters rely on. The two-row check comes first, so it wins over any title
    ''' style.
    ''' </summary>
    Private Sub InitilizeObject()
        textobject = New AltaVim.WinForms.NodeObjects.TextNodeObject()
        ' Every header label later copies this font from textobject, so this line sets the
        ' font for the whole node.
        textobject.NodeFont = New Font("Calibri", 8.5)
        imageobject = New AltaVim.WinForms.NodeObjects.ImageNodeObject()
        ' Cell defaults for NormalTable; the picture and the name then get their own padding
        ' through SetPadding.
        NormalTable.DefaultCell.Padding = 2
        NormalTable.DefaultCell.HorizontalAlignment = AltaVim.WinForms.HorizontalAlignment.Left
        NormalTable.DefaultCell.VerticalAlignment = VerticalAlignment.Central

        ' Two-row layout: NormalTable shows the picture and the name, while SelectedTable gets
        ' a separate grid holding tobj and the header labels.
        If _isDisplaySecondRow = True Then

            With NormalTable
                .ColumnCount = 2
                .RowCount = 1
                .Objects.Add(imageobject, 0, 0)
                ' Picture padding is 4 on all sides, and the name gets 4, 4, 4 and 2, in place
                ' of the default padding of 2.
                .SetPadding(imageobject, 4)
                .Objects.Add(textobject, 1, 0)
                .SetPadding(textobject, 4, 4, 4, 2)
            End With

            Dim tmp As AltaVim.WinForms.NodeObjects.TextNodeObject
            With SelectedTable

                ' Column counts per type are APR 5, APR1 8, LOG 7, and GOAL or any other value
                ' 8; for the four named types, the highest column index filled below is one
                ' less than the count.
                If _TitleType = "APR" Then
                    .ColumnCount = 5
                ElseIf _TitleType = "APR1" Then
                    .ColumnCount = 8
                ElseIf _TitleType = "LOG" Then
                    .ColumnCount = 7
                Else
                    .ColumnCount = 8
                End If

                ' Two rows: APR and APR1 put everything in row 1 and leave row 0 empty, while
                ' the other types put tobj in row 0 and the labels in row 1.
                .RowCount = 2


                tmp = Nothing
                ' tobj is created only here, so it exists only in this layout; it takes
                ' textobject's font so both copies of the name look alike.
                tobj = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                tobj.NodeFont = textobject.NodeFont
                tobj.SelectedForeColor = Color.Black

                ' APR puts the name in column 1, then Start Period, End Period and Status in
                ' columns 2 to 4; column 0 stays empty, and neither APR nor APR1 adds any
                ' ColumnStyles in this layout.
                If _TitleType = "APR" Then
                    .Objects.Add(tobj, 1, 1)
                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Start Period"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 2, 1)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "End Period"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 3, 1)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Status"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 4, 1)
                ElseIf _TitleType = "APR1" Then
                    ' APR1 puts the name in column 1, followed by six labels in columns 2 to
                    ' 7.
                    .Objects.Add(tobj, 1, 1)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Overall"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 2, 1)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Competency"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 3, 1)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Goal"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 4, 1)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Start Period"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 5, 1)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "End Period"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 6, 1)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Status"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 7, 1)

                Else
                    ' GOAL, LOG and any other type put the name in row 0, column 1, above the
                    ' title label in the same column of row 1.
                    .Objects.Add(tobj, 1, 0)
                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    ' A type other than GOAL or LOG leaves this label's text unset.
                    If _TitleType = "GOAL" Then
                        tmp.Text = "Goal Title"
                    ElseIf _TitleType = "LOG" Then
                        tmp.Text = "Log Title"
                    End If
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 1, 1)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Date"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 2, 1)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Category"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 3, 1)

                    ' Columns 4 and 5 carry Target and Actual for GOAL; every other type gets
                    ' Discussion Date and Status.
                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    If _TitleType = "GOAL" Then
                        tmp.Text = "Target"
                    Else
                        tmp.Text = "Discussion Date"
                    End If
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 4, 1)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    If _TitleType = "GOAL" Then
                        tmp.Text = "Actual"
                    Else
                        tmp.Text = "Status"
                    End If
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 5, 1)

                    ' GOAL adds PCT and Status in columns 6 and 7, LOG adds Attachment in
                    ' column 6, and other types add nothing here.
                    If _TitleType = "GOAL" Then
                        tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                        tmp.Text = "PCT"
                        tmp.NodeFont = textobject.NodeFont
                        tmp.SelectedForeColor = Color.Black
                        .Objects.Add(tmp, 6, 1)

                        tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                        tmp.Text = "Status"
                        tmp.NodeFont = textobject.NodeFont
                        tmp.SelectedForeColor = Color.Black
                        .Objects.Add(tmp, 7, 1)
                    ElseIf _TitleType = "LOG" Then
                        tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                        tmp.Text = "Attachment"
                        tmp.NodeFont = textobject.NodeFont
                        tmp.SelectedForeColor = Color.Black
                        .Objects.Add(tmp, 6, 1)
                    End If

                    ' Adds one percent style per column, in column order: LOG gets seven (1,
                    ' 35, 10, 15, 15, 15, 10) and the rest get eight. Column 0 holds no object
                    ' in this layout and is given only 1 percent.
                    If _TitleType = "LOG" Then
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 1))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 35))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
                    Else
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 1))

                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 30))

                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 20))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 5))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))
                        'goal list
                    End If
                End If

            End With
        ElseIf _TitleStyle = 0 Then
            ' Title style 0 without a second row builds the same picture-and-name grid as
            ' above, then assigns NormalTable to SelectedTable so both refer to one layout.
            NormalTable.ColumnCount = 2
            NormalTable.RowCount = 1

            NormalTable.Objects.Add(imageobject, 0, 0)
            NormalTable.SetPadding(imageobject, 4)
            NormalTable.Objects.Add(textobject, 1, 0)
            NormalTable.SetPadding(textobject, 4, 4, 4, 2)
            SelectedTable = NormalTable
        Else
            ' Any non-zero style makes NormalTable a single header row, and SelectedTable is
            ' set to it at the end. No picture is placed, LOG and GOAL place no name, and APR
            ' or any other type adds nothing at all.
            If _TitleType = "APR1" Then
                Dim tmp As NodeObjects.TextNodeObject
                With NormalTable
                    ' The APR1 header has the name in column 0 and six labels in columns 1 to
                    ' 6, with widths of 17, 15, 12, 13, 14, 15 and 15 percent in column order.
                    .ColumnCount = 7
                    .RowCount = 1
                    .Objects.Add(textobject, 0, 0)
                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Overall"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 1, 0)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Competency"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 2, 0)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Goal"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 3, 0)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Start Period"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 4, 0)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "End Period"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 5, 0)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Status"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 6, 0)

                    .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 17))
                    .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))

                    .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 12))
                    .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 13))
                    .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 14))
                    .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))
                    .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))

                End With
            ElseIf _TitleType = "LOG" Or _TitleType = "GOAL" Then
                Dim tmp As NodeObjects.TextNodeObject
                With NormalTable
                    ' Seven columns for LOG and eight for GOAL; column 0 receives no object,
                    ' so the labels start at column 1 and textobject is not shown in this row.
                    .ColumnCount = IIf(_TitleType = "LOG", 7, 8)
                    .RowCount = 1
                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    If _TitleType = "GOAL" Then
                        tmp.Text = "Goal Title"
                    ElseIf _TitleType = "LOG" Then
                        tmp.Text = "Log Title"
                    End If
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 1, 0)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Date"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 2, 0)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    tmp.Text = "Category"
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 3, 0)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    If _TitleType = "GOAL" Then
                        tmp.Text = "Target"
                    Else
                        tmp.Text = "Discussion Date"
                    End If
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 4, 0)

                    tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                    If _TitleType = "GOAL" Then
                        tmp.Text = "Actual"
                    Else
                        tmp.Text = "Status"
                    End If
                    tmp.NodeFont = textobject.NodeFont
                    tmp.SelectedForeColor = Color.Black
                    .Objects.Add(tmp, 5, 0)

                    If _TitleType = "GOAL" Then
                        tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                        tmp.Text = "PCT"
                        tmp.NodeFont = textobject.NodeFont
                        tmp.SelectedForeColor = Color.Black
                        .Objects.Add(tmp, 6, 0)

                        tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                        tmp.Text = "Status"
                        tmp.NodeFont = textobject.NodeFont
                        tmp.SelectedForeColor = Color.Black
                        .Objects.Add(tmp, 7, 0)
                    ElseIf _TitleType = "LOG" Then
                        tmp = New AltaVim.WinForms.NodeObjects.TextNodeObject()
                        tmp.Text = "Attachment"
                        tmp.NodeFont = textobject.NodeFont
                        tmp.SelectedForeColor = Color.Black
                        .Objects.Add(tmp, 6, 0)
                    End If

                    ' Uses the same width sets as the two-row branch: LOG gets 1, 35, 10, 15,
                    ' 15, 15 and 10, and GOAL gets the eight widths starting 1, 30.
                    If _TitleType = "LOG" Then
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 1))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 35))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
                    Else
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 1))

                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 30))

                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 20))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 10))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 5))
                        .ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 15))
                        'goal list
                    End If
                End With
            End If
            ' Reached for every non-zero style, including types that added nothing, so in this
            ' branch SelectedTable always refers to NormalTable.
            SelectedTable = NormalTable
        End If
    End Sub

    ''' <summary>
    ''' Uses the defaults of no second row, style 0 and type APR, so the node gets the
    ''' picture-and-name layout, with no name assigned and EmployeeTreeID at -1.
    ''' </summary>
    Public Sub New()
        InitilizeObject()


    End Sub

    ''' <summary>
    ''' The layout fields are stored before InitilizeObject reads them, and the name is assigned
    ''' after it, because EmployeeFullName writes to textobject, which does not exist until
    ''' InitilizeObject has run.
    ''' </summary>
    Public Sub New(ByVal FullName As String, ByVal EmployeeTreeID As Long, Optional ByVal isDisplaySecondRow As Boolean = False, Optional ByVal TitleType As String = "APR")
        _isDisplaySecondRow = isDisplaySecondRow
        _TitleType = TitleType
        InitilizeObject()
        EmployeeFullName = FullName
        Me.EmployeeTreeID = EmployeeTreeID
    End Sub
    ''' <summary>
    ''' Adds the title style, which matters only when isDisplaySecondRow is False. Example:
    ''' New(name, id, 1, False, "LOG") gives a seven-column header row with no picture and no
    ''' name, while New(name, id, 1, True, "LOG") ignores the 1 and builds the two-row layout.
    ''' </summary>
    Public Sub New(ByVal FullName As String, ByVal EmployeeTreeID As Long, ByVal iStyle As Integer, Optional ByVal isDisplaySecondRow As Boolean = False, Optional ByVal TitleType As String = "APR")
        _isDisplaySecondRow = isDisplaySecondRow
        _TitleType = TitleType
        _TitleStyle = iStyle
        InitilizeObject()
        EmployeeFullName = FullName
        Me.EmployeeTreeID = EmployeeTreeID
    End Sub
End Class
