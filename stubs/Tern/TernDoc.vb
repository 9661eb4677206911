' Stand-in for the document inside SubSystems.TE.Tern: text with a format per character, plus fields,
' input fields, line tags, pictures and tables kept as character offsets that follow every edit.
Namespace SubSystems.TE

    ''' <summary>
    ''' Format of one character; Align is the alignment of its paragraph (0 left, 1 centre, 2 right).
    ''' </summary>
    Friend Class Fmt
        Public Font As String = "Tahoma", Size As Single = 10, Bold, Under As Boolean
        Public Argb As Integer = Color.Black.ToArgb(), Align As Integer

        Public Function Copy() As Fmt
            Return DirectCast(MemberwiseClone(), Fmt)
        End Function

        Public Function Key() As String
            Return String.Join("|", Font, Size, Bold, Under, Argb, Align)
        End Function
    End Class

    ''' <summary>
    ''' Something anchored in the text. Kind "F" is a data field and "I" an input field, both covering
    ''' [S, E); "T" is a line tag at S; "P" is a picture, the character at S.
    ''' </summary>
    Friend Class Mark
        Public Kind As String, Name As String = "", Aux As String = "", S, E, Id As Integer
        Public Pic As Byte(), Img As Image

        Public Function Clone(shift As Integer) As Mark
            Dim m = DirectCast(MemberwiseClone(), Mark)
            m.S += shift
            m.E += shift
            Return m
        End Function
    End Class

    ''' <summary>
    ''' A table of Rows x Cols cells, row by row. Each cell is a run of paragraphs closed by the line
    ''' break at Ends(i); Widths are the column widths in twips.
    ''' </summary>
    Friend Class Table
        Public S, Cols As Integer, Ends As New List(Of Integer), Widths As New List(Of Integer)

        Public Function Rows() As Integer
            Return Ends.Count \ Math.Max(Cols, 1)
        End Function

        Public Function CellStart(i As Integer) As Integer
            Return If(i = 0, S, Ends(i - 1) + 1)
        End Function

        Public Function Clone(shift As Integer) As Table
            Return New Table With {.S = S + shift, .Cols = Cols, .Ends = Ends.Select(Function(x) x + shift).ToList(),
                                   .Widths = New List(Of Integer)(Widths)}
        End Function
    End Class

    ''' <summary>
    ''' The document: lines are the paragraphs between line breaks (vbLf), numbered from 0.
    ''' </summary>
    Friend Class Doc
        Public T As String = "", F As New List(Of Fmt), Marks As New List(Of Mark), Tables As New List(Of Table)

        ''' <summary>
        ''' Inserts s at pos. Marks at pos move behind the new text (it goes before them), except when
        ''' appending (atEnd), where the text goes after everything already at the end. A table whose
        ''' first cell starts at pos takes the text into that cell.
        ''' </summary>
        Public Sub Insert(pos As Integer, s As String, fs As List(Of Fmt), Optional atEnd As Boolean = False)
            Dim n = s.Length
            If n = 0 Then Return
            For Each m In Marks
                If m.S > pos OrElse (m.S = pos AndAlso Not atEnd) Then m.S += n
                If m.E > pos Then m.E += n
                m.E = Math.Max(m.E, m.S)
            Next
            For Each tb In Tables
                If tb.S > pos Then tb.S += n
                For i = 0 To tb.Ends.Count - 1
                    If tb.Ends(i) >= pos Then tb.Ends(i) += n
                Next
            Next
            T = T.Insert(pos, s)
            F.InsertRange(pos, fs)
        End Sub

        Public Sub Insert(pos As Integer, s As String, f As Fmt, Optional atEnd As Boolean = False)
            Insert(pos, s, Enumerable.Repeat(f, s.Length).ToList(), atEnd)
        End Sub

        ''' <summary>
        ''' Deletes [a, b): marks inside it go, and so does a table that loses a cell's line break.
        ''' </summary>
        Public Sub Delete(a As Integer, b As Integer)
            If b <= a Then Return
            Dim n = b - a
            Marks.RemoveAll(Function(m) m.S >= a AndAlso m.S < b AndAlso m.E <= b)
            Tables.RemoveAll(Function(t) t.Ends.Exists(Function(x) x >= a AndAlso x < b))
            Dim fix As Func(Of Integer, Integer) = Function(x) If(x >= b, x - n, Math.Min(x, a))
            For Each m In Marks
                m.S = fix(m.S)
                m.E = fix(m.E)
            Next
            For Each tb In Tables
                tb.S = fix(tb.S)
                tb.Ends = tb.Ends.Select(fix).ToList()
            Next
            T = T.Remove(a, n)
            F.RemoveRange(a, n)
        End Sub

        ''' <summary>
        ''' The part [a, b) as a document of its own, with the marks and tables lying wholly inside.
        ''' </summary>
        Public Function Copy(a As Integer, b As Integer) As Doc
            Return New Doc With {.T = T.Substring(a, b - a), .F = F.GetRange(a, b - a),
                .Marks = Marks.Where(Function(m) m.S >= a AndAlso m.S < b AndAlso m.E <= b).Select(Function(m) m.Clone(-a)).ToList(),
                .Tables = Tables.Where(Function(t) t.S >= a AndAlso t.Ends.Last() < b).Select(Function(t) t.Clone(-a)).ToList()}
        End Function

        ''' <summary>
        ''' Inserts document d at pos; its pictures and input fields get new ids from nextId.
        ''' </summary>
        Public Sub Paste(pos As Integer, d As Doc, ByRef nextId As Integer)
            Insert(pos, d.T, d.F)
            For Each m In d.Marks.Select(Function(x) x.Clone(pos))
                If m.Kind = "P" OrElse m.Kind = "I" Then m.Id = nextId : nextId += 1
                Marks.Add(m)
            Next
            Tables.AddRange(d.Tables.Select(Function(t) t.Clone(pos)))
            Tables = Tables.OrderBy(Function(t) t.S).ToList()
        End Sub

        Public Function LineCount() As Integer
            Return T.Count(Function(c) c = vbLf) + 1
        End Function

        Public Function LineOf(p As Integer) As Integer
            Dim n = 0
            For i = 0 To Math.Min(p, T.Length) - 1
                If T(i) = vbLf Then n += 1
            Next
            Return n
        End Function

        ''' <summary>
        ''' Offset where the line starts, or -1 when there is no such line.
        ''' </summary>
        Public Function LineStart(line As Integer) As Integer
            If line < 0 Then Return -1
            Dim p = 0
            For i = 1 To line
                p = T.IndexOf(vbLf, p) + 1
                If p = 0 Then Return -1
            Next
            Return p
        End Function

        ''' <summary>
        ''' Offset of the line break that ends the line holding p, or the text length.
        ''' </summary>
        Public Function LineEnd(p As Integer) As Integer
            Dim e = T.IndexOf(vbLf, Math.Min(p, T.Length))
            Return If(e < 0, T.Length, e)
        End Function

        Public Function FmtAt(p As Integer, dflt As Fmt) As Fmt
            Return If(p < F.Count, F(p), If(p > 0, F(p - 1), dflt))
        End Function

        Public Function TableAt(p As Integer) As Table
            Return Tables.FirstOrDefault(Function(t) t.S <= p AndAlso p <= t.Ends.Last())
        End Function

        Public Function Picture(m As Mark) As Image
            If m.Img Is Nothing Then
                Try
                    m.Img = Image.FromStream(New IO.MemoryStream(m.Pic))
                Catch ex As ArgumentException
                End Try
            End If
            Return m.Img
        End Function

        ''' <summary>
        ''' A picture's size in points, from its resolution (96 dpi when it has none).
        ''' </summary>
        Public Shared Function Points(img As Image) As SizeF
            Return New SizeF(img.Width * 72.0F / If(img.HorizontalResolution > 0, img.HorizontalResolution, 96),
                             img.Height * 72.0F / If(img.VerticalResolution > 0, img.VerticalResolution, 96))
        End Function
    End Class

End Namespace
