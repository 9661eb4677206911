Imports System.ComponentModel
Imports System.Globalization
''' <summary>
''' Filters keystrokes against the current culture's number symbols and exposes the text parsed as
''' Integer or Decimal.
''' </summary>
Public Class NumericTextBox
    Inherits System.Windows.Forms.TextBox

    Private SpaceOK As Boolean = False
    <DefaultValueAttribute(2), BrowsableAttribute(True), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Visible), EditorBrowsable(EditorBrowsableState.Always)> Public Property DecimalPlace() As Integer
        Get
            Return _DecimalPlace
        End Get
        Set(ByVal Value As Integer)
            _DecimalPlace = Value
        End Set
    End Property
    Private _DecimalPlace As Integer = 2

    ''' <summary>
    ''' A character outside the accepted set is rejected by setting e.Handled, which stops the
    ''' TextBox inserting it; the check is per character only, so the position and count of signs
    ''' and separators are not checked and the value properties can throw FormatException.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        Dim myNumberFormatSymbols As NumberFormatInfo
        Dim decimalSeparator As String
        Dim thousandSeparator As String
        Dim negativeSign As String
        Dim handled As Boolean
        ' Symbols are read on every keystroke, so a culture change applies from the next key;
        ' under en-US the accepted punctuation is ".", "," and "-".
        myNumberFormatSymbols = CultureInfo.CurrentCulture.NumberFormat
        decimalSeparator = myNumberFormatSymbols.NumberDecimalSeparator
        thousandSeparator = myNumberFormatSymbols.NumberGroupSeparator
        negativeSign = myNumberFormatSymbols.NegativeSign

        handled = False
        If Char.IsDigit(e.KeyChar) Then
            handled = True
        ElseIf e.KeyChar.ToString.Equals(decimalSeparator) OrElse e.KeyChar.ToString.Equals(thousandSeparator) Then
            handled = True
        ElseIf e.KeyChar.ToString.Equals(negativeSign) Then
            handled = True
        ElseIf Char.IsControl(e.KeyChar) Then
            handled = True
        ElseIf Me.SpaceOK AndAlso e.KeyChar = " "c Then
            handled = True
        End If
        If handled = False Then
            e.Handled = True
        End If
    End Sub ' OnKeyPress

    Public ReadOnly Property IntValue() As Integer
        Get
            ' Integer.Parse uses the current culture and throws on empty text, a decimal separator
            ' or a value outside Integer range.
            Return Integer.Parse(Me.Text)
        End Get
    End Property ' IntValue

    Public ReadOnly Property DecimalValue() As Decimal
        Get
            If Me.DecimalPlace = 0 Then
                Return Decimal.Parse(Me.Text)
            Else
                ' FormatNumber rounds to DecimalPlace digits and CDec converts the string back;
                ' for example "1234.567" with DecimalPlace 2 gives 1234.57.
                Return CDec(FormatNumber(Decimal.Parse(Me.Text), Me.DecimalPlace))
            End If
        End Get
    End Property ' DecimalValue

    ''' <summary>
    ''' When True, space characters also pass the key filter.
    ''' </summary>
    Public Property AllowSpace() As Boolean
        Get
            Return Me.SpaceOK
        End Get
        Set(ByVal Value As Boolean)
            Me.SpaceOK = Value
        End Set
    End Property ' AllowSpace

End Class ' NumericTextBox
