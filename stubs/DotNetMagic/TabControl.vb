' Stands in for Crownwood.DotNetMagic.Controls.TabControl and TabPage over the WinForms ones: typed
' pages found by index or caption, selection events with old and new page, hideable tab headers.
Imports Crownwood.DotNetMagic.Common

Namespace Crownwood.DotNetMagic.Controls
    Public Enum HideTabsModes
        HideAlways = 1
    End Enum
    Public Enum IDE2005Style
        Enhanced = 1
    End Enum
    Public Enum OfficeStyle
        WhidbeyDocked
    End Enum

    Public Delegate Sub SelectTabHandler(sender As TabControl, oldPage As TabPage, newPage As TabPage)

    Public Class TabControl
        Inherits System.Windows.Forms.TabControl

        Public Event SelectionChanging As SelectTabHandler
        Public Event SelectionChanged As SelectTabHandler
        Private _pages As Crownwood.DotNetMagic.Controls.TabPageCollection
        Private _old As TabPage

        Public Shadows ReadOnly Property TabPages As Crownwood.DotNetMagic.Controls.TabPageCollection
            Get
                If _pages Is Nothing Then _pages = New Crownwood.DotNetMagic.Controls.TabPageCollection(Me)
                Return _pages
            End Get
        End Property

        ' HideAlways hides the tab headers (wizard pages switched by code).
        Public WriteOnly Property HideTabsMode As HideTabsModes
            Set(value As HideTabsModes)
                If value = HideTabsModes.HideAlways Then
                    Appearance = TabAppearance.FlatButtons
                    ItemSize = New Size(0, 1)
                    SizeMode = TabSizeMode.Fixed
                End If
            End Set
        End Property

        ' Mono raises Deselecting with the page being left (Nothing when a page is removed), then Selecting.
        Protected Overrides Sub OnDeselecting(e As TabControlCancelEventArgs)
            If e.TabPage IsNot Nothing Then _old = CType(e.TabPage, TabPage)
            MyBase.OnDeselecting(e)
        End Sub

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            If e.TabPage IsNot Nothing AndAlso e.TabPage IsNot _old Then RaiseEvent SelectionChanging(Me, _old, CType(e.TabPage, TabPage))
            MyBase.OnSelecting(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            Dim page = CType(SelectedTab, TabPage)
            If page IsNot Nothing AndAlso page IsNot _old Then RaiseEvent SelectionChanged(Me, _old, page)
            _old = page
        End Sub

        ''' <summary>
        ''' These appearance and behaviour settings are only stored here and change nothing, whereas
        ''' the library applies them to how its tabs look and act.
        ''' </summary>
        Public Property BoldSelectedPage As Boolean
        Public Property BorderStyle As BorderStyle
        Public Property HoverSelect As Boolean
        Public Property IDE2005Style As IDE2005Style
        Public Property MultilineFullWidth As Boolean
        Public Property OfficeDockSides As Boolean
        Public Property OfficeHeaderBorder As Boolean
        Public Property OfficeStyle As OfficeStyle
        Public Property PositionTop As Boolean
        Public Property ShowDropSelect As Boolean
        Public Property Style As VisualStyle
        Public Property TextTips As Boolean
    End Class

    Public Class TabPageCollection
        Private ReadOnly _owner As TabControl

        Friend Sub New(owner As TabControl)
            _owner = owner
        End Sub

        Private ReadOnly Property Base As System.Windows.Forms.TabControl.TabPageCollection
            Get
                Return CType(_owner, System.Windows.Forms.TabControl).TabPages
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As TabPage
            Get
                Return CType(Base(index), TabPage)
            End Get
        End Property

        ' Looks a page up by its caption (Title), not by its Name.
        Default Public ReadOnly Property Item(title As String) As TabPage
            Get
                For Each p As TabPage In Base
                    If p.Text = title Then Return p
                Next
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Base.Count
            End Get
        End Property

        Public Sub AddRange(pages As TabPage())
            Base.AddRange(pages)
        End Sub

        Public Sub Remove(page As TabPage)
            Base.Remove(page)
        End Sub
    End Class

    Public Class TabPage
        Inherits System.Windows.Forms.TabPage

        Public Property Title As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return ToolTipText
            End Get
            Set(value As String)
                ToolTipText = value
            End Set
        End Property

        ' True makes this the selected page of its TabControl; False leaves the selection alone.
        Public Property Selected As Boolean
            Get
                Return Parent IsNot Nothing AndAlso CType(Parent, System.Windows.Forms.TabControl).SelectedTab Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso Parent IsNot Nothing Then CType(Parent, System.Windows.Forms.TabControl).SelectedTab = Me
            End Set
        End Property

        ' The page order stays as it is (Mono's SendToBack would move the page to the end).
        Public Shadows Sub SendToBack()
        End Sub

        Public Property InactiveBackColor As Color
        Public Property InactiveTextBackColor As Color
        Public Property InactiveTextColor As Color
        Public Property SelectBackColor As Color
        Public Property SelectTextBackColor As Color
        Public Property SelectTextColor As Color
    End Class
End Namespace
