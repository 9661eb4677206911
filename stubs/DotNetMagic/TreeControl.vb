' Stands in for Crownwood.DotNetMagic.Controls.TreeControl, Node and NodeEventArgs over the WinForms
' TreeView: typed nodes with Key and Image, check states, selection on mouse-down, node context menus,
' node dragging.
Namespace Crownwood.DotNetMagic.Controls
    Public Enum CheckState
        Unchecked
        Checked
    End Enum
    Public Enum CheckStates
        CheckBox = 1
    End Enum
    Public Enum NodeCheckStates
        None
        TwoStateCheck
        ManyChecked
    End Enum
    Public Enum SelectMode
        [Single]
        SingleSelect
        Multiple
        Extended
    End Enum

    Public Delegate Sub NodeEventHandler(tc As TreeControl, e As NodeEventArgs)
    Public Delegate Sub NodeDragEventHandler(tc As TreeControl, n As Node, e As DragEventArgs)

    Public Class NodeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Node As Node

        Public Sub New(node As Node)
            Me.Node = node
        End Sub
    End Class

    Public Class TreeControl
        Inherits TreeView

        Public Shadows Event AfterCheck As NodeEventHandler
        Public Event NodeDragOver As NodeDragEventHandler
        Private _checkStates As CheckStates

        Public Sub New()
            ImageList = Node.Images
        End Sub

        Public Shadows Property SelectedNode As Node
            Get
                Return CType(MyBase.SelectedNode, Node)
            End Get
            Set(value As Node)
                MyBase.SelectedNode = value
            End Set
        End Property

        ' Menu shown after a right click on a node; the Click handler picks it.
        Public Property ContextMenuNode As ContextMenuStrip

        Public Property CheckStates As CheckStates
            Get
                Return _checkStates
            End Get
            Set(value As CheckStates)
                _checkStates = value
                CheckBoxes = (value = CheckStates.CheckBox)
            End Set
        End Property

        ' Opens the top level once the tree is filled; boxes appear if any node asks for one.
        Public Sub Expand()
            For Each n As Node In Nodes
                n.Expand()
                If WantsBox(n) Then CheckBoxes = True
            Next
        End Sub

        Private Function WantsBox(n As Node) As Boolean
            If n.CheckStates <> NodeCheckStates.None Then Return True
            For Each c As Node In n.Nodes
                If WantsBox(c) Then Return True
            Next
            Return False
        End Function

        ' Both buttons select the node under the pointer before Click handlers read SelectedNode.
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Dim n As TreeNode = GetNodeAt(e.Location)
            If n IsNot Nothing Then MyBase.SelectedNode = n
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim m = TryCast(e, MouseEventArgs)
            If m IsNot Nothing AndAlso m.Button = MouseButtons.Right AndAlso ContextMenuNode IsNot Nothing AndAlso GetNodeAt(m.Location) IsNot Nothing Then
                ContextMenuNode.Show(Me, m.Location)
            End If
        End Sub

        ' A node whose own CheckStates is None cannot be ticked by the user unless the whole tree has boxes.
        Protected Overrides Sub OnBeforeCheck(e As TreeViewCancelEventArgs)
            If e.Action <> TreeViewAction.Unknown AndAlso _checkStates <> CheckStates.CheckBox AndAlso
               CType(e.Node, Node).CheckStates = NodeCheckStates.None Then e.Cancel = True
            MyBase.OnBeforeCheck(e)
        End Sub

        Protected Overrides Sub OnAfterCheck(e As TreeViewEventArgs)
            MyBase.OnAfterCheck(e)
            RaiseEvent AfterCheck(Me, New NodeEventArgs(CType(e.Node, Node)))
        End Sub

        Protected Overrides Sub OnItemDrag(e As ItemDragEventArgs)
            MyBase.OnItemDrag(e)
            If AllowDrop Then DoDragDrop(e.Item, DragDropEffects.Move)
        End Sub

        Protected Overrides Sub OnDragOver(e As DragEventArgs)
            e.Effect = DragDropEffects.Move
            MyBase.OnDragOver(e)
            Dim n As TreeNode = GetNodeAt(PointToClient(New Point(e.X, e.Y)))
            If n IsNot Nothing Then RaiseEvent NodeDragOver(Me, CType(n, Node), e)
        End Sub

        ''' <summary>
        ''' These properties are only stored here and change nothing. The tree keeps WinForms'
        ''' single selection whatever SelectMode says, unlike the library's tree, which also offers
        ''' multiple selection.
        ''' </summary>
        Public Property AutoEdit As Boolean
        Public Property FocusNode As Node
        Public Property HotBackColor As Color
        Public Property HotForeColor As Color
        Public Property SelectedNoFocusBackColor As Color
        Public Property SelectMode As SelectMode
    End Class

    Public Class Node
        Inherits TreeNode

        ' One image list for all trees: index 0 is blank (nodes without an image), the others are keyed by content.
        Friend Shared ReadOnly Images As ImageList = NewImages()
        Private _image As Image

        Public Sub New()
            ImageIndex = 0
            SelectedImageIndex = 0
        End Sub

        Public Sub New(text As String)
            Me.New()
            Me.Text = text
        End Sub

        Private Shared Function NewImages() As ImageList
            Dim list As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(16, 16)}
            list.Images.Add(New Bitmap(16, 16))
            Return list
        End Function

        Public Property Key As String

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                If value Is Nothing Then
                    ImageIndex = 0
                    SelectedImageIndex = 0
                    Return
                End If
                Dim id As String
                Using ms As New IO.MemoryStream
                    value.Save(ms, Imaging.ImageFormat.Png)
                    id = Convert.ToBase64String(Security.Cryptography.MD5.Create().ComputeHash(ms.ToArray()))
                End Using
                If Not Images.Images.ContainsKey(id) Then Images.Images.Add(id, value)
                ImageIndex = Images.Images.IndexOfKey(id)
                SelectedImageIndex = ImageIndex
            End Set
        End Property

        Public Property CheckStates As NodeCheckStates

        Public Property CheckState As CheckState
            Get
                Return If(Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Checked = (value = CheckState.Checked)
            End Set
        End Property

        Public Shadows ReadOnly Property Parent As Node
            Get
                Return CType(MyBase.Parent, Node)
            End Get
        End Property

        Public Sub [Select]()
            If TreeView IsNot Nothing Then TreeView.SelectedNode = Me
        End Sub

        ' Copies what TreeNode.Clone leaves out; children are cloned through this override too.
        Public Overrides Function Clone() As Object
            Dim n = CType(MyBase.Clone(), Node)
            n.Key = Key
            n.Image = Image
            n.CheckStates = CheckStates
            n.Checked = Checked
            n.ForeColor = ForeColor
            Return n
        End Function
    End Class
End Namespace
