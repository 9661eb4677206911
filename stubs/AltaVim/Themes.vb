' Stands in for AltaVim.WinForms.Themes: the looks an ExtendedTreeView reads when drawing (expand/collapse
' pictures and the colours of the selected row).
Namespace AltaVim.WinForms.Themes

    Public MustInherit Class TreeViewThemeBase
        ''' <summary>Drawn beside a collapsed row that has children (a +/- box when Nothing).</summary>
        Public Property ExpandImage As Image
        ''' <summary>Drawn beside an expanded row.</summary>
        Public Property CollapseImage As Image
        ''' <summary>Kept as set; this stand-in draws no connecting lines.</summary>
        Public Property LineDashStyle As Drawing2D.DashStyle
        Public Property Tree As ExtendedTreeView

        Friend MustOverride ReadOnly Property SelectionFill As Color
        Friend MustOverride ReadOnly Property SelectionBorder As Color
    End Class

    Public Class DefaultTreeViewTheme
        Inherits TreeViewThemeBase

        Public Property BorderColor As Color = SystemColors.Highlight

        Friend Overrides ReadOnly Property SelectionFill As Color
            Get
                Return Color.FromArgb(60, BorderColor)
            End Get
        End Property

        Friend Overrides ReadOnly Property SelectionBorder As Color
            Get
                Return BorderColor
            End Get
        End Property
    End Class

    Public Class VistaTreeViewTheme
        Inherits TreeViewThemeBase

        ''' <summary>Kept as set; this stand-in draws no connecting lines.</summary>
        Public Property ShowLines As Boolean = True
        ''' <summary>Kept as set.</summary>
        Public Property BaseColor As Color
        Public Property SelectedColor As Color = SystemColors.Highlight

        Friend Overrides ReadOnly Property SelectionFill As Color
            Get
                Return SelectedColor
            End Get
        End Property

        Friend Overrides ReadOnly Property SelectionBorder As Color
            Get
                Return SelectedColor
            End Get
        End Property
    End Class

End Namespace
