' Stand-in for the RTF of SubSystems.TE: writes the document as RTF that word processors open and
' reads it back. Fields, input fields and line tags travel as ignorable groups ({\*\tefield NAME} ...
' {\*\tefldend}, {\*\teinput NAME} ... {\*\teinpend}, {\*\tetag NAME|AUX}) that word processors skip.
Imports System.Text

Namespace SubSystems.TE

    Friend Class RtfOut
        Private ReadOnly D As Doc, Sb As New StringBuilder, Fonts, Colors As List(Of String)
        Private ReadOnly Starts, Ends As ILookup(Of Integer, Mark)
        Private Last As Fmt, ForBox As Boolean
        Private Shared ReadOnly Aligns As String() = {"\ql", "\qc", "\qr"}

        ''' <summary>
        ''' The RTF of d; forBox writes it for the RichTextBox on screen, which keeps each character
        ''' as it is: table cells as plain paragraphs and pictures as their placeholder character.
        ''' </summary>
        Public Shared Function Write(d As Doc, Optional forBox As Boolean = False) As String
            Return New RtfOut(d, forBox).Sb.ToString()
        End Function

        Private Sub New(d As Doc, forBox As Boolean)
            Me.D = d
            Me.ForBox = forBox
            Fonts = d.F.Select(Function(f) f.Font).Concat({"Tahoma"}).Distinct().ToList()
            Colors = d.F.Select(Function(f) Rgb(f.Argb)).Distinct().ToList()
            Starts = d.Marks.OrderBy(Function(m) m.S).ToLookup(Function(m) m.S)
            Ends = d.Marks.Where(Function(m) (m.Kind = "F" OrElse m.Kind = "I") AndAlso m.E > m.S).ToLookup(Function(m) m.E)
            Sb.Append("{\rtf1\ansi\ansicpg1252\deff0\uc1{\fonttbl")
            For i = 0 To Fonts.Count - 1
                Sb.Append("{\f" & i & "\fnil " & Esc(Fonts(i)) & ";}")
            Next
            Sb.Append("}{\colortbl;" & String.Concat(Colors) & "}" & vbCrLf)
            Sb.Append("\paperw12240\paperh15840\margl1440\margr1440\margt1440\margb1440" & vbCrLf)
            Dim p = 0
            Do
                Dim t = d.Tables.FirstOrDefault(Function(x) x.S = p AndAlso x.Cols > 0)
                If t IsNot Nothing AndAlso Not forBox Then
                    For r = 0 To t.Rows() - 1
                        Sb.Append("\trowd\trgaph108")
                        Dim x = 0
                        For c = 0 To t.Cols - 1
                            x += t.Widths(c)
                            Sb.Append("\cellx" & x)
                        Next
                        For c = 0 To t.Cols - 1
                            Dim i = r * t.Cols + c
                            Para(t.CellStart(i), t.Ends(i), "\intbl")
                            Sb.Append("\cell ")
                        Next
                        Sb.Append("\row" & vbCrLf)
                    Next
                    p = t.Ends.Last() + 1
                    Continue Do
                End If
                Dim e = d.LineEnd(p)
                Para(p, e, "")
                If e >= d.T.Length Then Exit Do
                Sb.Append("\par" & vbCrLf)
                p = e + 1
            Loop
            Sb.Append("}")
        End Sub

        Private Shared Function Rgb(argb As Integer) As String
            Dim c = Color.FromArgb(argb)
            Return "\red" & c.R & "\green" & c.G & "\blue" & c.B & ";"
        End Function

        ''' <summary>
        ''' Writes [a, b) as a paragraph (line breaks inside a cell become paragraphs of the cell), with
        ''' the marks anchored at each position, b included; the format of the closing break goes last.
        ''' </summary>
        Private Sub Para(a As Integer, b As Integer, tbl As String)
            Sb.Append("\pard" & tbl & Aligns(D.FmtAt(a, New Fmt).Align) & " ")
            For p = a To b
                For Each m In Ends(p)
                    Sb.Append(If(m.Kind = "F", "{\*\tefldend}", "{\*\teinpend}"))
                Next
                For Each m In Starts(p)
                    Select Case m.Kind
                        Case "F", "I"
                            Sb.Append(If(m.Kind = "F", "{\*\tefield ", "{\*\teinput ") & Esc(m.Name) & "}")
                            If m.E = m.S Then Sb.Append(If(m.Kind = "F", "{\*\tefldend}", "{\*\teinpend}"))
                        Case "T"
                            Sb.Append("{\*\tetag " & Esc(m.Name & "|" & m.Aux) & "}")
                    End Select
                Next
                If p < D.T.Length Then Format(D.F(p))
                If p = b Then Exit For
                Dim pic = Starts(p).FirstOrDefault(Function(m) m.Kind = "P")
                If pic IsNot Nothing AndAlso Not ForBox Then
                    Picture(pic)
                ElseIf D.T(p) = vbLf Then
                    Sb.Append("\par ")
                Else
                    Sb.Append(If(ForBox AndAlso D.T(p) = ChrW(&HFFFC), "\u-4?", Esc(D.T(p))))
                End If
            Next
        End Sub

        Private Sub Format(f As Fmt)
            If Last IsNot Nothing AndAlso (f Is Last OrElse f.Key() = Last.Key()) Then Return
            Last = f
            Sb.Append("\plain\f" & Fonts.IndexOf(f.Font) & "\fs" & CInt(f.Size * 2) & "\cf" & (Colors.IndexOf(Rgb(f.Argb)) + 1) &
                      If(f.Bold, "\b", "") & If(f.Under, "\ul", "") & " ")
        End Sub

        Private Sub Picture(m As Mark)
            Dim img = D.Picture(m)
            If img Is Nothing Then Return
            Dim pt = Doc.Points(img)
            Sb.Append("{\pict" & If(m.Pic(0) = &HFF, "\jpegblip", "\pngblip") & "\picw" & img.Width & "\pich" & img.Height &
                      "\picwgoal" & CInt(pt.Width * 20) & "\pichgoal" & CInt(pt.Height * 20) & vbCrLf)
            Sb.Append(BitConverter.ToString(m.Pic).Replace("-", "") & "}")
        End Sub

        Private Shared Function Esc(s As String) As String
            Dim b As New StringBuilder
            For Each c In s
                Select Case c
                    Case "\"c, "{"c, "}"c : b.Append("\" & c)
                    Case vbTab(0) : b.Append("\tab ")
                    Case ChrW(&HFFFC) : b.Append(" ")
                    Case Else
                        If AscW(c) < 128 Then b.Append(c) Else b.Append("\u" & CShort(AscW(c) - If(AscW(c) > 32767, 65536, 0)) & "?")
                End Select
            Next
            Return b.ToString()
        End Function
    End Class

    ''' <summary>
    ''' Reads RTF (as RtfOut writes it, and plain RTF of other writers as far as text, fonts, bold,
    ''' underline, colours, alignment, tables and JPEG/PNG pictures go) into a document.
    ''' </summary>
    Friend Class RtfIn
        Private Class St
            Public F As Fmt, Dest As String = "", InTbl, Skip As Boolean

            Public Function Copy() As St
                Return DirectCast(MemberwiseClone(), St)
            End Function
        End Class

        Private Shared ReadOnly Own As String() = {"tefield", "teinput", "tetag", "tefldend", "teinpend"}
        Private Shared ReadOnly Skipped As String() = {"stylesheet", "info", "header", "footer", "headerl", "headerr", "headerf",
            "footerl", "footerr", "footerf", "fldinst", "pntext", "listtable", "listoverridetable", "object", "nonshppict"}
        Private ReadOnly D As New Doc, Txt As New StringBuilder, Buf As New StringBuilder
        Private ReadOnly Fonts As New Dictionary(Of Integer, String), Colors As New List(Of Integer), Stack As New Stack(Of St)
        Private S As New St With {.F = New Fmt With {.Size = 12}}
        Private FontNo, Deff, R, G, B, USkip As Integer, Uc As Integer = 1, Star As Boolean
        Private Tbl As Table, RowX As New List(Of Integer), OpenF, OpenI As Mark

        Public Shared Function Read(rtf As String) As Doc
            Dim x As New RtfIn
            If Not rtf.TrimStart().StartsWith("{\rtf") Then
                x.D.Insert(0, rtf.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), New Fmt)
                Return x.D
            End If
            Dim i = 0
            While i < rtf.Length
                Dim c = rtf(i)
                i += 1
                Select Case c
                    Case "{"c
                        x.Stack.Push(x.S)
                        x.S = x.S.Copy()
                    Case "}"c
                        x.Close()
                    Case "\"c
                        i = x.Control(rtf, i)
                    Case vbCr(0), vbLf(0)
                    Case Else
                        x.Text(c)
                End Select
            End While
            x.EndTable()
            If x.OpenF IsNot Nothing Then x.OpenF.E = x.Txt.Length : x.D.Marks.Add(x.OpenF)
            If x.OpenI IsNot Nothing Then x.OpenI.E = x.Txt.Length : x.D.Marks.Add(x.OpenI)
            x.D.T = x.Txt.ToString()
            Return x.D
        End Function

        Private Function Control(src As String, i As Integer) As Integer
            If i >= src.Length Then Return i
            Dim c = src(i)
            If Char.IsLetter(c) Then
                Dim j = i
                While j < src.Length AndAlso Char.IsLetter(src(j))
                    j += 1
                End While
                Dim k = j
                If k < src.Length AndAlso (src(k) = "-"c OrElse Char.IsDigit(src(k))) Then k += 1
                While k < src.Length AndAlso Char.IsDigit(src(k))
                    k += 1
                End While
                Dim n = 1
                If k > j AndAlso Not Integer.TryParse(src.Substring(j, k - j), n) Then n = 0
                If k < src.Length AndAlso src(k) = " "c Then k += 1
                Word(src.Substring(i, j - i), n)
                Return k
            ElseIf c = "'"c AndAlso i + 2 < src.Length Then
                Text(Encoding.GetEncoding(1252).GetString({Convert.ToByte(src.Substring(i + 1, 2), 16)})(0))
                Return i + 3
            End If
            Select Case c
                Case "*"c : Star = True
                Case "~"c : Text(" "c)
                Case "_"c : Text("-"c)
                Case "\"c, "{"c, "}"c : Text(c)
                Case vbCr(0), vbLf(0) : Word("par", 1)
            End Select
            Return i + 1
        End Function

        Private Sub SetF(change As Action(Of Fmt))
            S.F = S.F.Copy()
            change(S.F)
        End Sub

        Private Function FontName(n As Integer) As String
            Return If(Fonts.ContainsKey(n), Fonts(n), "Tahoma")
        End Function

        Private Sub Word(w As String, n As Integer)
            If S.Skip Then Return
            If Star Then
                Star = False
                If Not Own.Contains(w) Then S.Skip = True : Return
            End If
            If Skipped.Contains(w) Then S.Skip = True : Return
            Select Case w
                Case "fonttbl", "colortbl", "pict", "tefield", "teinput", "tetag"
                    S.Dest = w
                    Buf.Clear()
                Case "tefldend"
                    If OpenF IsNot Nothing Then OpenF.E = Txt.Length : D.Marks.Add(OpenF) : OpenF = Nothing
                Case "teinpend"
                    If OpenI IsNot Nothing Then OpenI.E = Txt.Length : D.Marks.Add(OpenI) : OpenI = Nothing
                Case "f" : If S.Dest = "fonttbl" Then FontNo = n Else SetF(Sub(f) f.Font = FontName(n))
                Case "deff" : Deff = n
                Case "red" : R = n
                Case "green" : G = n
                Case "blue" : B = n
                Case "plain" : SetF(Sub(f)
                                         f.Font = FontName(Deff) : f.Size = 12 : f.Bold = False : f.Under = False
                                         f.Argb = Color.Black.ToArgb()
                                     End Sub)
                Case "fs" : SetF(Sub(f) f.Size = n / 2.0F)
                Case "b" : SetF(Sub(f) f.Bold = n <> 0)
                Case "ul" : SetF(Sub(f) f.Under = n <> 0)
                Case "ulnone" : SetF(Sub(f) f.Under = False)
                Case "cf" : SetF(Sub(f) f.Argb = If(n < Colors.Count, Colors(n), Color.Black.ToArgb()))
                Case "ql", "qj" : SetF(Sub(f) f.Align = 0)
                Case "qc" : SetF(Sub(f) f.Align = 1)
                Case "qr" : SetF(Sub(f) f.Align = 2)
                Case "pard"
                    SetF(Sub(f) f.Align = 0)
                    S.InTbl = False
                Case "intbl" : S.InTbl = True
                Case "par", "line" : Add(vbLf(0))
                Case "tab" : Add(vbTab(0))
                Case "u"
                    Add(ChrW(n And &HFFFF))
                    USkip = Uc
                Case "uc" : Uc = n
                Case "trowd"
                    If Tbl Is Nothing Then Tbl = New Table With {.S = Txt.Length}
                    RowX.Clear()
                Case "cellx" : RowX.Add(n)
                Case "cell"
                    If Tbl Is Nothing Then
                        Add(vbLf(0))
                    Else
                        Txt.Append(vbLf)
                        D.F.Add(S.F)
                        Tbl.Ends.Add(Txt.Length - 1)
                    End If
                Case "row"
                    If Tbl IsNot Nothing AndAlso Tbl.Cols = 0 Then
                        Tbl.Cols = Tbl.Ends.Count
                        Tbl.Widths = RowX.Select(Function(x, k) x - If(k = 0, 0, RowX(k - 1))).Take(Tbl.Cols).ToList()
                    End If
            End Select
        End Sub

        Private Sub Text(c As Char)
            If S.Skip Then Return
            Select Case S.Dest
                Case ""
                    If USkip > 0 Then USkip -= 1 Else Add(c)
                Case "fonttbl"
                    If c = ";"c Then Fonts(FontNo) = Buf.ToString().Trim() : Buf.Clear() Else Buf.Append(c)
                Case "colortbl"
                    If c = ";"c Then Colors.Add(Color.FromArgb(R, G, B).ToArgb()) : R = 0 : G = 0 : B = 0
                Case Else
                    Buf.Append(c)
            End Select
        End Sub

        Private Sub Add(c As Char)
            If Tbl IsNot Nothing AndAlso Not S.InTbl Then EndTable()
            Txt.Append(c)
            D.F.Add(S.F)
        End Sub

        ''' <summary>
        ''' Ends a group; a group that opened a picture, field, input field or tag adds it here.
        ''' </summary>
        Private Sub Close()
            If Stack.Count = 0 Then Return
            Dim parent = Stack.Pop()
            If Not S.Skip AndAlso parent.Dest <> S.Dest Then
                Dim name = Buf.ToString()
                Select Case S.Dest
                    Case "pict"
                        Dim hex = New String(name.Where(AddressOf Uri.IsHexDigit).ToArray())
                        Dim bytes = Enumerable.Range(0, hex.Length \ 2).Select(Function(k) Convert.ToByte(hex.Substring(k * 2, 2), 16)).ToArray()
                        If bytes.Length > 0 Then
                            D.Marks.Add(New Mark With {.Kind = "P", .S = Txt.Length, .E = Txt.Length + 1, .Pic = bytes})
                            Add(ChrW(&HFFFC))
                        End If
                    Case "tefield" : OpenF = New Mark With {.Kind = "F", .Name = name, .S = Txt.Length}
                    Case "teinput" : OpenI = New Mark With {.Kind = "I", .Name = name, .S = Txt.Length}
                    Case "tetag"
                        Dim parts = name.Split({"|"c}, 2)
                        D.Marks.Add(New Mark With {.Kind = "T", .Name = parts(0), .Aux = If(parts.Length > 1, parts(1), ""), .S = Txt.Length, .E = Txt.Length})
                End Select
            End If
            S = parent
        End Sub

        Private Sub EndTable()
            If Tbl Is Nothing Then Return
            If Tbl.Cols > 0 AndAlso Tbl.Ends.Count > 0 AndAlso Tbl.Ends.Count Mod Tbl.Cols = 0 Then
                While Tbl.Widths.Count < Tbl.Cols
                    Tbl.Widths.Add(9360 \ Tbl.Cols)
                End While
                D.Tables.Add(Tbl)
            End If
            Tbl = Nothing
        End Sub
    End Class

End Namespace
