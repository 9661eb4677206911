' Stands in for Crownwood.DotNetMagic.Forms.DotNetMagicForm and the Common enums: a plain Form whose
' visual style is only stored.
Namespace Crownwood.DotNetMagic.Common
    Public Enum VisualStyle
        IDE
    End Enum

    Public Enum ButtonStyle
        Standalone
        ListItem
        Office2003
        Office2007
    End Enum

    Public Enum TextEdge
        Inset
    End Enum
End Namespace

Namespace Crownwood.DotNetMagic.Forms
    Public Class DotNetMagicForm
        Inherits Form
        Public Property Style As Crownwood.DotNetMagic.Common.VisualStyle
    End Class
End Namespace
