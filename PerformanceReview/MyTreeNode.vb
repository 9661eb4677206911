' Draws one tree row as a single full-width text cell, painting its own background before the base
' node draws. The constructor builds a one-cell NormalTable holding the TextNodeObject and reuses
' that table when the row is selected. The colour properties either forward to that object or set
' the fields that OnPaint reads.
Imports AltaVim.WinForms
Imports AltaVim.WinForms.NodeObjects

''' <summary>
''' One row of the coaching-idea tree (FrmReviewTrsEntry): a competency, a factor, a DEV/IMP branch or an
''' idea text, shown in a single text cell over an optional solid or left-to-right gradient background.
''' </summary>
Public Class MyTreeNode
    Inherits NodeBase

    ''' <summary>
    ''' Set in the constructor and never replaced, so the forwarding colour properties always reach
    ''' the object that sits in the table.
    ''' </summary>
    Private ReadOnly textobject As New TextNodeObject
    ''' <summary>Color.Empty means no background fill.</summary>
    Private _BackColor As Color
    ''' <summary>
    ''' False by default: a node given a BackColor gets a gradient unless this is switched on.
    ''' </summary>
    Private isSolidBackColor As Boolean = False

    Sub New(ByVal text As String)
        Me.Text = text
        textobject.Text = text
        textobject.NodeFont = New Font("Calibri", 8.5)
        textobject.ForeColor = Color.Black
        textobject.SelectedForeColor = Color.Navy
        NormalTable.ColumnCount = 1
        NormalTable.RowCount = 1
        NormalTable.Objects.Add(textobject, 0, 0)
        NormalTable.ColumnStyles.Add(New ColumnStyle(SizeTypes.Percent, 100))
        ' Selected and normal states share one table, so a selected row differs in the text colour
        ' through SelectedForeColor of the same object.
        SelectedTable = NormalTable
    End Sub

    Public Property TextForeColor() As Color
        Get
            Return textobject.ForeColor
        End Get
        Set(ByVal value As Color)
            textobject.ForeColor = value
        End Set
    End Property

    Public Property SelectedTextForeColor() As Color
        Get
            Return textobject.SelectedForeColor
        End Get
        Set(ByVal value As Color)
            textobject.SelectedForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows, not Overrides: code holding the node as NodeBase reaches the base BackColor instead
    ''' of this field that OnPaint uses.
    ''' </summary>
    Public Shadows Property BackColor() As Color
        Get
            Return _BackColor
        End Get
        Set(ByVal value As Color)
            _BackColor = value
        End Set
    End Property

    Public Property SolidBackColor() As Boolean
        Get
            Return isSolidBackColor
        End Get
        Set(ByVal value As Boolean)
            isSolidBackColor = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Skips the fill for Color.Empty and for a zero-width clip, since a gradient brush cannot
        ' be built over a zero-width rectangle.
        If Not _BackColor.IsEmpty AndAlso e.ClipRectangle.Width > 0 Then
            If isSolidBackColor Then
                Using b As New SolidBrush(_BackColor)
                    e.Graphics.FillRectangle(b, e.ClipRectangle)
                End Using
            Else
                ' The gradient spans the clip rectangle, not the whole node, so a partial repaint
                ' stretches the full BackColor-to-White run over just the invalidated strip.
                Using b As New System.Drawing.Drawing2D.LinearGradientBrush(e.ClipRectangle, _BackColor, Color.White, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
                    e.Graphics.FillRectangle(b, e.ClipRectangle)
                End Using
            End If
        End If
        ' Called after the fill so the base drawing of the text lands on top of the background.
        MyBase.OnPaint(e)
    End Sub
End Class
