' Stands in for AltaVim.WinForms.ExtendedTreeView (with TreeEventArgs and ObjectClickEventArgs): a TreeView
' whose NodeBase rows draw themselves as cells, selected on mouse-down by either button, with ObjectClick.
Imports AltaVim.WinForms.NodeObjects
Imports AltaVim.WinForms.Themes

Namespace AltaVim.WinForms

    Public Class TreeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Node As NodeBase

        Public Sub New(node As NodeBase)
            Me.Node = node
        End Sub
    End Class

    Public Class ObjectClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property NodeObject As NodeObject
        Public ReadOnly Property MouseArgs As MouseEventArgs

        Public Sub New(nodeObject As NodeObject, mouseArgs As MouseEventArgs)
            Me.NodeObject = nodeObject
            Me.MouseArgs = mouseArgs
        End Sub
    End Class

    Public Class ExtendedTreeView
        Inherits TreeView
        Implements System.ComponentModel.ISupportInitialize

        Public Shadows Event AfterExpand(sender As Object, e As TreeEventArgs)
        Public Shadows Event AfterCollapse(sender As Object, e As TreeEventArgs)
        ''' <summary>Raised when a cell object of a row is clicked, after that row became SelectedNode.</summary>
        Public Event ObjectClick(sender As Object, e As ObjectClickEventArgs)

        Private _theme As TreeViewThemeBase = New DefaultTreeViewTheme

        Public Sub New()
            DrawMode = TreeViewDrawMode.OwnerDrawAll
            ShowLines = False
            ShowPlusMinus = False
            FullRowSelect = True
            HideSelection = False
            ItemHeight = 22
        End Sub

        Public Property Theme As TreeViewThemeBase
            Get
                Return _theme
            End Get
            Set(value As TreeViewThemeBase)
                _theme = value
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnAfterExpand(e As TreeViewEventArgs)
            MyBase.OnAfterExpand(e)
            RaiseEvent AfterExpand(Me, New TreeEventArgs(TryCast(e.Node, NodeBase)))
            Invalidate()
        End Sub

        Protected Overrides Sub OnAfterCollapse(e As TreeViewEventArgs)
            MyBase.OnAfterCollapse(e)
            RaiseEvent AfterCollapse(Me, New TreeEventArgs(TryCast(e.Node, NodeBase)))
            Invalidate()
        End Sub

        ''' <summary>The part of a row's full width that its cells take: right of the indent and expander.</summary>
        Private Function CellArea(node As TreeNode, y As Integer) As Rectangle
            Dim x As Integer = (node.Level + 1) * Indent
            Return New Rectangle(x, y, ClientSize.Width - x - 1, ItemHeight - 1)
        End Function

        Private Function RowAt(y As Integer) As TreeNode
            Dim n As TreeNode = TopNode
            While n IsNot Nothing AndAlso Not (n.Bounds.Top <= y AndAlso y < n.Bounds.Top + ItemHeight)
                n = n.NextVisibleNode
            End While
            Return n
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Dim node = RowAt(e.Y)
            If node IsNot Nothing Then
                ' The object is looked up in the table as drawn before this click selects the row.
                Dim obj = TryCast(node, NodeBase)?.CurrentTable.HitTest(CellArea(node, node.Bounds.Y), e.Location)
                SelectedNode = node
                If e.X < (node.Level + 1) * Indent AndAlso e.X >= node.Level * Indent AndAlso node.Nodes.Count > 0 Then
                    node.Toggle()
                ElseIf obj IsNot Nothing Then
                    RaiseEvent ObjectClick(Me, New ObjectClickEventArgs(obj, e))
                End If
            End If
            KeepSelection(Sub() MyBase.OnMouseDown(e))
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            KeepSelection(Sub() MyBase.OnMouseUp(e))
        End Sub

        ''' <summary>
        ''' Mono's TreeView selects the row under the pointer in its own mouse handling (on mouse-up,
        ''' after Click); that would undo what mouse-down and the ObjectClick/AfterCollapse handlers chose.
        ''' </summary>
        Private Sub KeepSelection(baseCall As Action)
            Dim keep = SelectedNode
            baseCall()
            If SelectedNode IsNot keep Then SelectedNode = keep
        End Sub

        Protected Overrides Sub OnDrawNode(e As DrawTreeNodeEventArgs)
            Dim row As New Rectangle(0, e.Bounds.Y, ClientSize.Width, ItemHeight)
            If row.Height <= 0 Then Return
            Dim g = e.Graphics
            Using b As New SolidBrush(BackColor)
                g.FillRectangle(b, row)
            End Using
            Dim cells = CellArea(e.Node, row.Y)
            Dim selected = e.Node.IsSelected
            If selected Then
                Using b As New SolidBrush(_theme.SelectionFill)
                    g.FillRectangle(b, cells)
                End Using
            End If
            Dim nb = TryCast(e.Node, NodeBase)
            If nb IsNot Nothing AndAlso cells.Width > 0 AndAlso cells.Height > 0 Then
                ' Two-row tables need room for two lines; the tree grows its (single) row height once.
                Dim need = Math.Max(nb.NormalTable.RowCount, nb.SelectedTable.RowCount) * (Font.Height + 6)
                If need > ItemHeight Then BeginInvoke(Sub() ItemHeight = Math.Max(ItemHeight, need))
                nb.PaintRow(New PaintEventArgs(g, cells))
            End If
            If selected Then
                Using p As New Pen(_theme.SelectionBorder)
                    g.DrawRectangle(p, cells)
                End Using
            End If
            If e.Node.Nodes.Count > 0 Then DrawExpander(g, e.Node, row)
        End Sub

        Private Sub DrawExpander(g As Graphics, node As TreeNode, row As Rectangle)
            Dim img = If(node.IsExpanded, _theme.CollapseImage, _theme.ExpandImage)
            Dim cx = node.Level * Indent + Indent \ 2, cy = row.Y + row.Height \ 2
            If img IsNot Nothing Then
                g.DrawImage(img, cx - img.Width \ 2, cy - img.Height \ 2, img.Width, img.Height)
                Return
            End If
            Dim box As New Rectangle(cx - 4, cy - 4, 8, 8)
            g.FillRectangle(Brushes.White, box)
            g.DrawRectangle(Pens.Gray, box)
            g.DrawLine(Pens.Black, cx - 2, cy, cx + 2, cy)
            If Not node.IsExpanded Then g.DrawLine(Pens.Black, cx, cy - 2, cx, cy + 2)
        End Sub
    End Class

End Namespace
