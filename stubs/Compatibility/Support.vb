' Stands in for Microsoft.VisualBasic.Compatibility (VB6.Format / Support.Format), which Mono does not ship.
' A Module, so that VB6.Format (namespace alias) finds Support.Format as well.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        ' VB6 Format: Null gives "", numbers take the # 0 . , placeholders, dates take VB6 date tokens.
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If Expression Is Nothing OrElse IsDBNull(Expression) Then Return ""
            If TypeOf Expression Is Date Then Return CDate(Expression).ToString(DateStyle(Style))
            If IsNumeric(Expression) Then Return CDbl(Expression).ToString(Style)
            Return CStr(Expression)
        End Function

        ' VB6 date tokens to .NET ones: case-insensitive; m is minute right after an h token, else month;
        ' n is minute; h is 24-hour (no AM/PM); every other character is a literal.
        Private Function DateStyle(ByVal Style As String) As String
            Dim sb As New System.Text.StringBuilder, last As Char = " "c, i As Integer = 0
            While i < Style.Length
                Dim c As Char = Char.ToLowerInvariant(Style(i)), n As Integer = 1
                While i + n < Style.Length AndAlso Char.ToLowerInvariant(Style(i + n)) = c
                    n += 1
                End While
                Select Case c
                    Case "y"c : sb.Append(If(n > 2, "yyyy", "yy"))
                    Case "d"c : sb.Append("d"c, Math.Min(n, 4))
                    Case "m"c : sb.Append(If(last = "h"c, "m"c, "M"c), If(last = "h"c, Math.Min(n, 2), Math.Min(n, 4)))
                    Case "n"c : sb.Append("m"c, Math.Min(n, 2))
                    Case "h"c : sb.Append("H"c, Math.Min(n, 2))
                    Case "s"c : sb.Append("s"c, Math.Min(n, 2))
                    Case Else : For k = 0 To n - 1 : sb.Append("\"c).Append(Style(i + k)) : Next
                End Select
                If "ydmnhs".IndexOf(c) >= 0 Then last = c
                i += n
            End While
            If sb.Length = 1 Then sb.Insert(0, "%"c) ' a lone one-letter token needs % in .NET
            Return sb.ToString()
        End Function
    End Module
End Namespace
