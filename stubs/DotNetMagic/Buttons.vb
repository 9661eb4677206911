' Stands in for Crownwood.DotNetMagic.Controls.ButtonWithStyle and TitleBar: a push-like CheckBox whose
' Pushed state only code changes, and a caption Label.
Imports Crownwood.DotNetMagic.Common

Namespace Crownwood.DotNetMagic.Controls
    Public Enum GradientColoring
        FullContainer
    End Enum
    Public Enum GradientDirection
        None
    End Enum
    Public Enum ArrowButton
        Small
    End Enum
    Public Enum ActAsButton
        ButtonGroup
    End Enum

    Public Class ButtonWithStyle
        Inherits CheckBox

        Public Sub New()
            Appearance = Appearance.Button
            AutoCheck = False
            TextAlign = ContentAlignment.MiddleCenter
        End Sub

        Public Property Pushed As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        ' Raises Click even when the button is hidden or disabled (callers click buttons on unselected pages).
        Public Sub PerformClick()
            OnClick(EventArgs.Empty)
        End Sub

        Public WriteOnly Property TextAlignH As StringAlignment
            Set(value As StringAlignment)
                TextAlign = {ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight}(value)
            End Set
        End Property

        ''' <summary>
        ''' These style settings are only stored here and do not change how the button is drawn,
        ''' unlike the library's button, which draws itself in the chosen style.
        ''' </summary>
        Public Property ButtonStyle As ButtonStyle
        Public Property Style As VisualStyle
        Public Property TextEdge As TextEdge
    End Class

    Public Class TitleBar
        Inherits Label

        Public WriteOnly Property TextAlignment As StringAlignment
            Set(value As StringAlignment)
                TextAlign = {ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight}(value)
            End Set
        End Property

        Public Property ActAsButton As ActAsButton
        Public Property ArrowButton As ArrowButton
        Public Property GradientColoring As GradientColoring
        Public Property GradientDirection As GradientDirection
        Public Property MouseOverColor As Color
        Public Property PadLeft As Integer
    End Class
End Namespace
