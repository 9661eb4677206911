' Stands in for AltaVim.WinForms.Tables: the grid of cells (NormalTable / SelectedTable of a NodeBase)
' that places text and picture objects by (column, row) with percentage column widths.
Imports AltaVim.WinForms.NodeObjects

Namespace AltaVim.WinForms.Tables

    Public Class NodeCell
        Public Property Padding As Integer = 2
        Public Property HorizontalAlignment As AltaVim.WinForms.HorizontalAlignment = AltaVim.WinForms.HorizontalAlignment.Left
        Public Property VerticalAlignment As AltaVim.WinForms.VerticalAlignment = AltaVim.WinForms.VerticalAlignment.Center
    End Class

    Public Class NodeObjectList
        Private ReadOnly _table As NodeTable
        Friend ReadOnly Items As New List(Of NodeObject)

        Friend Sub New(table As NodeTable)
            _table = table
        End Sub

        Public Sub Add(obj As NodeObject, column As Integer, row As Integer)
            obj._node = _table.Owner
            obj.Column = column
            obj.Row = row
            Items.Add(obj)
        End Sub
    End Class

    Public Class NodeTable
        Friend ReadOnly Owner As NodeBase
        Public Property ColumnCount As Integer = 1
        Public Property RowCount As Integer = 1
        Public ReadOnly Property DefaultCell As New NodeCell
        Public ReadOnly Property Objects As NodeObjectList
        Public ReadOnly Property ColumnStyles As New List(Of ColumnStyle)

        Friend Sub New(owner As NodeBase)
            Me.Owner = owner
            Objects = New NodeObjectList(Me)
        End Sub

        Public Sub SetPadding(obj As NodeObject, all As Integer)
            obj.Padding = New Padding(all)
        End Sub

        Public Sub SetPadding(obj As NodeObject, left As Integer, top As Integer, right As Integer, bottom As Integer)
            obj.Padding = New Padding(left, top, right, bottom)
        End Sub

        Private Function PaddingOf(o As NodeObject) As Padding
            Return If(o.Padding, New Padding(DefaultCell.Padding))
        End Function

        ''' <summary>
        ''' Cell rectangles of every object within the row rectangle r (padding not yet removed).
        ''' Columns take their percentage styles scaled to r's width; without styles, columns holding
        ''' only pictures take the picture's width and the others share the rest equally.
        ''' </summary>
        Private Function Cells(r As Rectangle) As Dictionary(Of NodeObject, Rectangle)
            Dim n As Integer = ColumnCount, rows As Integer = RowCount
            For Each o In Objects.Items
                n = Math.Max(n, o.Column + 1)
                rows = Math.Max(rows, o.Row + 1)
            Next
            Dim px(n - 1) As Single, fixedCol(n - 1) As Boolean
            If ColumnStyles.Count > 0 Then
                Dim total As Single = ColumnStyles.Take(n).Sum(Function(s) s.Width)
                For i = 0 To Math.Min(n, ColumnStyles.Count) - 1
                    px(i) = If(total > 0, ColumnStyles(i).Width / total * r.Width, 0)
                Next
            Else
                Dim rest As Single = r.Width, flex As Integer = 0
                For i = 0 To n - 1
                    Dim col = i
                    Dim objs = Objects.Items.Where(Function(o) o.Column = col).ToList()
                    If objs.Count > 0 AndAlso objs.All(Function(o) TypeOf o Is ImageNodeObject) Then
                        fixedCol(i) = True
                        px(i) = objs.Max(Function(o) If(DirectCast(o, ImageNodeObject).Image?.Width, 0) + PaddingOf(o).Horizontal)
                        rest -= px(i)
                    Else
                        flex += 1
                    End If
                Next
                For i = 0 To n - 1
                    If Not fixedCol(i) Then px(i) = Math.Max(rest, 0) / flex
                Next
            End If
            Dim result As New Dictionary(Of NodeObject, Rectangle)
            For Each o In Objects.Items
                Dim x As Single = r.X + px.Take(o.Column).Sum()
                Dim y As Integer = r.Y + r.Height * o.Row \ rows
                result(o) = New Rectangle(CInt(x), y, CInt(px(o.Column)), r.Y + r.Height * (o.Row + 1) \ rows - y)
            Next
            Return result
        End Function

        Friend Sub Paint(g As Graphics, r As Rectangle, selected As Boolean, treeFont As Font)
            For Each kv In Cells(r)
                Dim p = PaddingOf(kv.Key)
                Dim c = kv.Value
                c = New Rectangle(c.X + p.Left, c.Y + p.Top, c.Width - p.Horizontal, c.Height - p.Vertical)
                If c.Width > 0 AndAlso c.Height > 0 Then kv.Key.Paint(g, c, selected, Me, treeFont)
            Next
        End Sub

        Friend Function HitTest(r As Rectangle, pt As Point) As NodeObject
            Return Cells(r).FirstOrDefault(Function(kv) kv.Value.Contains(pt)).Key
        End Function
    End Class

End Namespace
