Imports System.ComponentModel
Public Class SizeableTextBox
    Inherits TextBox

    ''' <summary>
    ''' Overridden only to show AutoSize in the designer and serialize it; get and set go straight
    ''' to the base.
    ''' </summary>
    <EditorBrowsable(EditorBrowsableState.Always), DefaultValue(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Browsable(True)> _
    Public Overrides Property AutoSize() As Boolean
        Get
            Return MyBase.AutoSize
        End Get
        Set(ByVal Value As Boolean)
            MyBase.AutoSize = Value
        End Set
    End Property ' AutoSize

    Private Sub SizeableTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        Dim textSize As SizeF

        ' Measures the text wrapped at the current width in the control's font, and the height is
        ' set from that, so the control resizes on every text change; CInt rounds, e.g. 31.4
        ' becomes 31.
        Using g As Graphics = Me.CreateGraphics()
            textSize = g.MeasureString(Me.Text, Me.Font, Me.Width)
        End Using
        Me.Height = CInt(textSize.Height)
    End Sub


End Class ' SizeableTextBox
