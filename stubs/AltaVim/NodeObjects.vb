' Stands in for AltaVim.WinForms.NodeObjects: the text and picture cells a NodeBase row lays out
' in its tables (NodeObject is their common base, reached as ObjectClickEventArgs.NodeObject).
Namespace AltaVim.WinForms.NodeObjects

    Public MustInherit Class NodeObject
        ''' <summary>The row whose table holds this object; set by Objects.Add.</summary>
        Public ReadOnly Property Node As NodeBase
            Get
                Return _node
            End Get
        End Property
        Friend _node As NodeBase
        Friend Column, Row As Integer
        Friend Padding As Padding?

        Friend MustOverride Sub Paint(g As Graphics, cell As Rectangle, selected As Boolean, table As Tables.NodeTable, treeFont As Font)
    End Class

    Public Class TextNodeObject
        Inherits NodeObject

        Public Property Text As String = ""
        Public Property NodeFont As Font
        Public Property ForeColor As Color
        Public Property SelectedForeColor As Color

        Friend Overrides Sub Paint(g As Graphics, cell As Rectangle, selected As Boolean, table As Tables.NodeTable, treeFont As Font)
            If String.IsNullOrEmpty(Text) Then Return
            Dim c As Color = If(selected AndAlso Not SelectedForeColor.IsEmpty, SelectedForeColor, ForeColor)
            If c.IsEmpty Then c = Color.Black
            Using sf As New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip), b As New SolidBrush(c)
                sf.Trimming = StringTrimming.EllipsisCharacter
                sf.Alignment = CType(table.DefaultCell.HorizontalAlignment, StringAlignment)
                sf.LineAlignment = CType(table.DefaultCell.VerticalAlignment, StringAlignment)
                g.DrawString(Text, If(NodeFont, treeFont), b, cell, sf)
            End Using
        End Sub
    End Class

    Public Class ImageNodeObject
        Inherits NodeObject

        Public Property Image As Image

        Friend Overrides Sub Paint(g As Graphics, cell As Rectangle, selected As Boolean, table As Tables.NodeTable, treeFont As Font)
            If Image Is Nothing Then Return
            Dim h As Integer = Math.Min(Image.Height, cell.Height)
            Dim w As Integer = Image.Width * h \ Math.Max(Image.Height, 1)
            g.DrawImage(Image, cell.X, cell.Y + (cell.Height - h) \ 2, w, h)
        End Sub
    End Class

End Namespace
