' Stand-in for Dundas.Charting.WinControl's object model (chart areas, axes, series, points, legends, titles,
' strip lines, the collections behind them, and the enums the program sets): plain objects the Chart draws.
Imports System.Collections.ObjectModel

Namespace Dundas.Charting.WinControl

    Public Enum BorderSkinStyle
        Emboss = 1
    End Enum
    Public Enum LightStyle
        Realistic = 1
    End Enum
    Public Enum ChartDashStyle
        Dash = 1
    End Enum
    Public Enum ChartColorPalette
        Pastel = 1
    End Enum
    Public Enum DateTimeIntervalType
        Auto
        Number
    End Enum
    <Flags> Public Enum LabelsAutoFitStyle
        IncreaseFont = 1
        DecreaseFont = 2
        OffsetLabels = 4
        LabelsAngleStep30 = 8
        LabelsAngleStep45 = 16
        LabelsAngleStep90 = 32
        WordWrap = 64
    End Enum
    Public Enum LegendDocking
        Bottom
    End Enum
    Public Enum LegendTableStyle
        Auto
    End Enum
    Public Enum LegendImageStyle
        Rectangle
        Line
    End Enum
    Public Enum ChartValueTypes
        [Double] = 1
    End Enum
    Public Enum SeriesChartType
        Column
        StackedBar
    End Enum
    Public Enum ChartHatchStyle
        None
        Percent25
    End Enum
    Public Enum ChartElementType
        [Nothing]
        DataPoint
    End Enum
    Public Enum ChartImageFormat
        Jpeg
    End Enum

    ''' <summary>A list that tells its chart to repaint when it changes and hands new items to the chart.</summary>
    Public Class ChartCollection(Of T)
        Inherits Collection(Of T)
        Friend Chart As Chart

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Changed(item)
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            Changed(item)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Changed(Nothing)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed(Nothing)
        End Sub
        Private Sub Changed(item As T)
            If Chart Is Nothing Then Return
            If item IsNot Nothing Then Chart.Adopt(item)
            Chart.Invalidate()
        End Sub
    End Class

    ''' <summary>Chart areas, series, legends, titles: found by index or by name; adding a name already present replaces that item.</summary>
    Public Class NamedCollection(Of T)
        Inherits ChartCollection(Of T)
        Private ReadOnly _name As Func(Of T, String)
        Private ReadOnly _create As Func(Of String, T)

        Friend Sub New(chart As Chart, name As Func(Of T, String), create As Func(Of String, T))
            Me.Chart = chart
            _name = name
            _create = create
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Return Items.FirstOrDefault(Function(x) _name(x) = name)
            End Get
        End Property

        Public Overloads Function Add(name As String) As T
            Dim x As T = _create(name)
            Add(x)
            Return x
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            Dim n As String = _name(item)
            Dim found As Integer = If(String.IsNullOrEmpty(n), -1, Items.ToList().FindIndex(Function(x) _name(x) = n))
            If found >= 0 Then SetItem(found, item) Else MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits ChartCollection(Of DataPoint)

        Public Function AddY(y As Double) As Integer
            Add(New DataPoint With {.YValues = New Double() {y}})
            Return Count - 1
        End Function

        ''' <summary>The first point whose first Y value equals y, or Nothing.</summary>
        Public Function FindValue(y As Double) As DataPoint
            Return Items.FirstOrDefault(Function(p) p.YValues(0) = y)
        End Function
    End Class

    Public Class LegendItemCollection
        Inherits ChartCollection(Of LegendItem)

        Public Overloads Function Add(image As String, text As String) As Integer
            ' The image argument is never read and only the text is kept, as the item's Name; the
            ' library's Add(image, text) uses that image as the item's legend symbol.
            Add(New LegendItem With {.Name = text})
            Return Count - 1
        End Function
    End Class

    ''' <summary>Appearance shared by a series (its default for every point) and its points; the indexer holds custom attributes.</summary>
    Public Class DataPointAttributes
        Private ReadOnly _custom As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Property Color As Color
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer = 1
        Public Property Label As String
        Public Property AxisLabel As String
        Public Property LegendText As String
        Public Property ToolTip As String
        Public Property BackGradientEndColor As Color
        Public Property BackHatchStyle As ChartHatchStyle

        Default Public Property Item(name As String) As String
            Get
                Dim v As String = Nothing
                Return If(_custom.TryGetValue(name, v), v, Nothing)
            End Get
            Set(value As String)
                _custom(name) = value
            End Set
        End Property

        ''' <summary>All custom attributes as "Name=Value, Name2=Value2".</summary>
        Public Property CustomAttributes As String
            Get
                Return String.Join(", ", _custom.Select(Function(kv) kv.Key & "=" & kv.Value))
            End Get
            Set(value As String)
                _custom.Clear()
                For Each part As String In If(value, "").Split(","c)
                    Dim kv() As String = part.Split("="c)
                    If kv.Length = 2 Then _custom(kv(0).Trim()) = kv(1).Trim()
                Next
            End Set
        End Property
    End Class

    Public Class DataPoint
        Inherits DataPointAttributes
        Public Property YValues As Double() = {0}
    End Class

    Public Class Series
        Inherits DataPointAttributes
        Public Property Name As String
        Public Property Type As SeriesChartType
        Public Property Enabled As Boolean = True
        Public Property ShowInLegend As Boolean = True
        Public Property ShadowOffset As Integer
        Public Property ValueMemberX As String
        Public Property ValueMembersY As String
        Public Property XValueIndexed As Boolean
        Public Property XValueType As ChartValueTypes
        Public ReadOnly Property EmptyPointStyle As New DataPointAttributes
        Public ReadOnly Property Points As New DataPointCollection
        ' The table and members the points were last read from (see Chart.Bind).
        Friend BoundSource As Object, BoundMembers As String
    End Class

    ''' <summary>Interval settings the designer gives labels, grid lines and tick marks.</summary>
    Public Class AxisInterval
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffsetType As DateTimeIntervalType
    End Class

    Public Class Grid
        Inherits AxisInterval
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.Gray
        Public Property LineStyle As ChartDashStyle
    End Class

    Public Class LabelStyle
        Inherits AxisInterval
        Public Property FontAngle As Integer
        Public Property TruncatedLabels As Boolean
    End Class

    Public Class AxisScrollBar
        Public Property ButtonColor As Color
        Public Property Size As Double
    End Class

    Public Class AxisView
        Public Property SizeType As DateTimeIntervalType
    End Class

    Public Class StripLine
        Public Property BorderColor As Color
        ''' <summary>0: one line at IntervalOffset (the only kind the program draws).</summary>
        Public Property Interval As Double
        Public Property IntervalOffset As Double
    End Class

    Public Class Axis
        Public Property Interval As Double
        Public Property Maximum As Double = Double.NaN
        Public Property LabelsAutoFit As Boolean = True
        Public Property LabelsAutoFitStyle As LabelsAutoFitStyle
        Public Property MarksNextToAxis As Boolean = True
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid With {.Enabled = False}
        Public ReadOnly Property MajorTickMark As New Grid
        Public ReadOnly Property ScrollBar As New AxisScrollBar
        Public ReadOnly Property View As New AxisView
        Public ReadOnly Property StripLines As New ChartCollection(Of StripLine)
    End Class

    Public Class ChartArea3DStyle
        Public Property Light As LightStyle
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public Property Visible As Boolean = True
        Public Property BackColor As Color = Color.White
        Public Property BorderColor As Color = Color.Black
        Public Property ShadowOffset As Integer
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY2 As New Axis
    End Class

    Public Class BorderSkin
        Public Property SkinStyle As BorderSkinStyle
        Public Property PageColor As Color
        Public Property FrameBackColor As Color
        Public Property FrameBackGradientEndColor As Color
    End Class

    Public Class LegendItem
        Public Property Name As String
        Public Property Color As Color
        Public Property Style As LegendImageStyle
    End Class

    Public Class Legend
        Public Property Name As String
        Public Property Title As String
        Public Property BackColor As Color = Color.White
        Public Property BorderColor As Color
        Public Property ShadowOffset As Integer
        Public Property Docking As LegendDocking
        Public Property Alignment As StringAlignment
        Public Property EquallySpacedItems As Boolean
        Public Property TableStyle As LegendTableStyle
        Public ReadOnly Property CustomItems As New LegendItemCollection
    End Class

    Public Class Title
        Public Property Name As String
        Public Property Text As String
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType
        Public Property Series As Series
        Public Property PointIndex As Integer = -1
    End Class

End Namespace
