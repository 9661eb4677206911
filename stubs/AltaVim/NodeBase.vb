' Stands in for AltaVim.WinForms.NodeBase: a tree row drawn from a table of cells (NormalTable, or
' SelectedTable while selected), plus the alignment enums, SizeTypes and AppendChild it comes with.
Imports System.Runtime.CompilerServices
Imports AltaVim.WinForms.Tables

Namespace AltaVim.WinForms

    Public Enum HorizontalAlignment
        Left = 0
        Center = 1
        Right = 2
    End Enum

    Public Enum VerticalAlignment
        Top = 0
        Center = 1
        Central = 1
        Bottom = 2
    End Enum

    ''' <summary>Percent equals System.Windows.Forms.SizeType.Percent, for New ColumnStyle(SizeTypes.Percent, n).</summary>
    Public Enum SizeTypes
        Percent = SizeType.Percent
    End Enum

    Public Class NodeBase
        Inherits TreeNode

        Public ReadOnly Property NormalTable As NodeTable
        Public Property SelectedTable As NodeTable

        Public Sub New()
            NormalTable = New NodeTable(Me)
            SelectedTable = New NodeTable(Me)
        End Sub

        Public Sub [Select]()
            If TreeView IsNot Nothing Then TreeView.SelectedNode = Me
        End Sub

        Friend ReadOnly Property CurrentTable As NodeTable
            Get
                Return If(IsSelected, SelectedTable, NormalTable)
            End Get
        End Property

        ''' <summary>Draws the current table's cells within e.ClipRectangle; the background is left as it is.</summary>
        Protected Overridable Sub OnPaint(e As PaintEventArgs)
            CurrentTable.Paint(e.Graphics, e.ClipRectangle, IsSelected, If(NodeFont, TreeView?.Font))
        End Sub

        Friend Sub PaintRow(e As PaintEventArgs)
            OnPaint(e)
        End Sub
    End Class

    Public Module NodeExtensions
        <Extension>
        Public Sub AppendChild(parent As TreeNode, child As TreeNode)
            parent.Nodes.Add(child)
        End Sub
    End Module

End Namespace
