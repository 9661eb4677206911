' Stand-in for SubSystems.TE.Tern, the word-processor control that holds the appraisal document: the
' document (TernDoc.vb) is shown in a RichTextBox, kept as RTF in Data (TernRtf.vb), printed by TernPages.vb.
Imports System.IO

Namespace SubSystems.TE

    ''' <summary>
    ''' Lines are the paragraphs of the document, numbered from 0; a line number past the end means the
    ''' end of the document. The cursor and selection are character offsets.
    ''' </summary>
    Partial Public Class Tern
        Inherits Control

        Private Shared Clip As Doc, LicenceKey As String
        Private ReadOnly Box As New RichTextBox With {.Dock = DockStyle.Fill, .HideSelection = False, .BorderStyle = BorderStyle.None}
        Private D As New Doc, CurF As New Fmt
        Private Cur, SelA, SelB, Cmd As Integer, NextId As Integer = 1, Flags(5) As Integer
        Private ReadOnlyOn, HBar, VBar, Dirty, Hooked, Rendering As Boolean

        Public Sub New()
            Controls.Add(Box)
            AddHandler Box.TextChanged, AddressOf BoxEdited
        End Sub

        ''' <summary>
        ''' Keeps the key; the stand-in has no licence of its own to check.
        ''' </summary>
        Public Shared Sub TerSetLicenseKey(key As String)
            LicenceKey = key
        End Sub

#Region "Settings"
        ' Settings of the original's window (ruler, toolbar, status bar, page view) that the plain box has
        ' no counterpart for are kept as set; scroll bars, word wrap and read-only reach the box.
        Public Property BorderMargin As Boolean
        Public Property DictPath As String = ""
        Public Property DoClassCleanup As Boolean
        Public Property DocX As Byte()
        Public Property FittedView As Boolean
        Public Property HtmlAddOnKey As String = ""
        Public Property InServer As Boolean
        Public Property InWebPage As Boolean
        Public Property PageMode As Boolean
        Public Property PrintViewMode As Boolean
        Public Property RTFOutput As Boolean = True
        Public Property ShowRuler As Boolean
        Public Property ShowStatusBar As Boolean
        Public Property ShowToolBar As Boolean
        Public Property ShowVertRuler As Boolean
        Public Property SpellTimeKey As String = ""
        Public Property TernKey As String = ""
        Public Property UseWindow As Boolean = True

        Public Property HorzScrollBar As Boolean
            Get
                Return HBar
            End Get
            Set(value As Boolean)
                HBar = value
                Box.ScrollBars = CType(If(HBar, 1, 0) Or If(VBar, 2, 0), RichTextBoxScrollBars)
            End Set
        End Property

        Public Property VertScrollBar As Boolean
            Get
                Return VBar
            End Get
            Set(value As Boolean)
                VBar = value
                HorzScrollBar = HBar
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return Box.WordWrap
            End Get
            Set(value As Boolean)
                Box.WordWrap = value
            End Set
        End Property

        Public Property ReadOnlyMode As Boolean
            Get
                Return ReadOnlyOn
            End Get
            Set(value As Boolean)
                ReadOnlyOn = value
                Box.ReadOnly = value OrElse Dirty
            End Set
        End Property

        Public Property Command As Integer
            Get
                Return Cmd
            End Get
            Set(value As Integer)
                Cmd = value
                TerCommand(value)
            End Set
        End Property

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            Box.BackColor = BackColor
        End Sub

        Private Function SetFlags(k As Integer, isOn As Boolean, mask As Integer) As Integer
            Flags(k) = If(isOn, Flags(k) Or mask, Flags(k) And Not mask)
            Return Flags(k)
        End Function

        Public Function TerSetFlags2(isOn As Boolean, mask As Integer) As Integer
            Return SetFlags(2, isOn, mask)
        End Function

        Public Function TerSetFlags4(isOn As Boolean, mask As Integer) As Integer
            Return SetFlags(4, isOn, mask)
        End Function

        Public Function TerSetFlags5(isOn As Boolean, mask As Integer) As Integer
            Return SetFlags(5, isOn, mask)
        End Function

        Public Function TerSetZoom(percent As Integer) As Boolean
            If percent > 0 Then Box.ZoomFactor = percent / 100.0F
            Return percent > 0
        End Function

        ' The border of the non-printable region, the toolbar and the preview mode have nothing to
        ' change in the plain box.
        Public Function TerSetWinBorder(kind As Integer, show As Boolean) As Boolean
            Return False
        End Function

        Public Function TerRecreateToolbar(repaint As Boolean) As Boolean
            Return False
        End Function

        Public Function TerSetPreview(mode As Integer, zoom As Integer, repaint As Boolean) As Boolean
            Return False
        End Function
#End Region

#Region "Showing and typing"
        ''' <summary>
        ''' Every change of the document ends here; the box shows it again once the program is idle, and
        ''' takes no typing until then.
        ''' </summary>
        Private Sub Changed()
            Dirty = True
            Box.ReadOnly = True
            If IsHandleCreated AndAlso Not Hooked Then
                Hooked = True
                AddHandler Application.Idle, AddressOf ShowDoc
            End If
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If Dirty Then Changed()
        End Sub

        Private Sub ShowDoc(sender As Object, e As EventArgs)
            RemoveHandler Application.Idle, AddressOf ShowDoc
            Hooked = False
            If Not Dirty OrElse IsDisposed Then Return
            Rendering = True
            Box.Rtf = RtfOut.Write(D, True)
            If Box.Text.Replace(vbCr, "") <> D.T Then Box.Text = D.T
            Box.Select(Math.Min(Cur, D.T.Length), 0)
            Box.ScrollToCaret()
            Dirty = False
            Box.ReadOnly = ReadOnlyOn
            Rendering = False
        End Sub

        ''' <summary>
        ''' Typing in the box: the changed span, found by comparing the texts, is applied to the document
        ''' so fields, tags and tables keep their places.
        ''' </summary>
        Private Sub BoxEdited(sender As Object, e As EventArgs)
            If Rendering OrElse Dirty Then Return
            Dim n = Box.Text.Replace(vbCr, ""), o = D.T, p = 0, s = 0
            While p < n.Length AndAlso p < o.Length AndAlso n(p) = o(p)
                p += 1
            End While
            While s < n.Length - p AndAlso s < o.Length - p AndAlso n(n.Length - 1 - s) = o(o.Length - 1 - s)
                s += 1
            End While
            Dim f = If(p > 0, D.F(p - 1), CurF)
            D.Delete(p, o.Length - s)
            D.Insert(p, n.Substring(p, n.Length - s - p), f)
            Cur = Math.Min(Box.SelectionStart, D.T.Length)
        End Sub
#End Region

#Region "Text and cursor"
        ''' <summary>
        ''' Offset of (line, col); a line outside the document means its end, a column past the line its end.
        ''' </summary>
        Private Function Pos(line As Integer, col As Integer) As Integer
            Dim s = D.LineStart(line)
            If s < 0 Then Return D.T.Length
            Return s + Math.Max(0, Math.Min(col, D.LineEnd(s) - s))
        End Function

        Private Sub Put(p As Integer)
            Cur = p
            SelA = p
            SelB = p
        End Sub

        ''' <summary>
        ''' Inserts text at the cursor in the current format, or after everything when appending; the
        ''' cursor ends after it. Returns where the text starts.
        ''' </summary>
        Private Function Ins(text As String, Optional atEnd As Boolean = False) As Integer
            text = If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            Dim p = If(atEnd, D.T.Length, Cur)
            D.Insert(p, text, CurF, atEnd)
            Put(p + text.Length)
            Changed()
            Return p
        End Function

        Public Function InsertTerText(text As String, Optional repaint As Boolean = True) As Boolean
            Ins(text)
            Return True
        End Function

        ' The two middle arguments (-1 or 0 at every call) are not used.
        Public Function TerInsertText(text As String, Optional arg2 As Integer = -1, Optional arg3 As Integer = -1, Optional repaint As Boolean = True) As Boolean
            Ins(text)
            Return True
        End Function

        Public Function TerAppendText(text As String, Optional arg2 As Integer = -1, Optional arg3 As Integer = -1, Optional repaint As Boolean = True) As Boolean
            Ins(text, True)
            Return True
        End Function

        Public Function SetTerCursorPos(line As Integer, Optional col As Integer = 0, Optional repaint As Boolean = True) As Boolean
            Put(Pos(line, col))
            Return True
        End Function

        Public Function GetTerCursorPos(ByRef line As Integer, Optional ByRef col As Integer = 0) As Boolean
            line = D.LineOf(Cur)
            col = Cur - D.LineStart(line)
            Return True
        End Function

        Public Function SelectTerText(line1 As Integer, col1 As Integer, line2 As Integer, col2 As Integer, Optional repaint As Boolean = True) As Boolean
            Dim a = Pos(line1, col1), b = Pos(line2, col2)
            SelA = Math.Min(a, b)
            SelB = Math.Max(a, b)
            Cur = SelB
            Return True
        End Function

        Public Function TerDeleteBlock(Optional repaint As Boolean = True) As Boolean
            If SelB <= SelA Then Return False
            D.Delete(SelA, SelB)
            Put(SelA)
            Changed()
            Return True
        End Function

        ''' <summary>
        ''' The text of a line and its character count; objs gets, per character, the id of the picture
        ''' there or -1.
        ''' </summary>
        Public Function TerGetLine(line As Integer, ByRef text As String, ByRef objs As Integer()) As Integer
            Dim s = D.LineStart(line)
            If s < 0 Then s = D.T.Length
            Dim e = D.LineEnd(s)
            text = D.T.Substring(s, e - s)
            objs = Enumerable.Range(s, e - s).Select(AddressOf ObjAt).ToArray()
            Return e - s
        End Function

        Private Function ObjAt(p As Integer) As Integer
            Dim m = D.Marks.FirstOrDefault(Function(x) x.Kind = "P" AndAlso x.S = p)
            Return If(m Is Nothing, -1, m.Id)
        End Function

        ''' <summary>
        ''' Commands used: 625 select all, 629 copy, 630 paste, 606 delete the selection. The copy is
        ''' shared by all editors (the code copies from a hidden editor into the visible one).
        ''' </summary>
        Public Function TerCommand(cmd As Integer) As Boolean
            Select Case cmd
                Case 625
                    SelA = 0
                    SelB = D.T.Length
                    Cur = SelB
                Case 629
                    Clip = D.Copy(SelA, SelB)
                Case 630
                    If Clip Is Nothing Then Return False
                    Dim p = Cur
                    D.Paste(p, Clip, NextId)
                    Put(p + Clip.T.Length)
                    Changed()
                Case 606
                    Return TerDeleteBlock()
                Case Else
                    Return False
            End Select
            Return True
        End Function
#End Region

#Region "Formats"
        Private Function SetF(change As Action(Of Fmt)) As Boolean
            CurF = CurF.Copy()
            change(CurF)
            Return True
        End Function

        Public Function SetTerFont(name As String, Optional repaint As Boolean = True) As Boolean
            Return SetF(Sub(f) f.Font = name)
        End Function

        Public Function SetTerPointSize(points As Integer, Optional repaint As Boolean = True) As Boolean
            Return SetF(Sub(f) f.Size = points)
        End Function

        Public Function SetTerColor(c As Color, Optional repaint As Boolean = True) As Boolean
            Return SetF(Sub(f) f.Argb = c.ToArgb())
        End Function

        ''' <summary>
        ''' Style 2 is bold, 4 underline; it applies to the text inserted from here on.
        ''' </summary>
        Public Function SetTerCharStyle(style As Integer, isOn As Boolean, Optional repaint As Boolean = True) As Boolean
            Select Case style
                Case 2 : Return SetF(Sub(f) f.Bold = isOn)
                Case 4 : Return SetF(Sub(f) f.Under = isOn)
            End Select
            Return False
        End Function

        ''' <summary>
        ''' Aligns the cursor's paragraph and what is typed next: 1024 left, 1 centre, 2 right; switching
        ''' an alignment off leaves the paragraph left-aligned.
        ''' </summary>
        Public Function SetTerParaFmt(flag As Integer, isOn As Boolean, Optional repaint As Boolean = True) As Boolean
            Dim a = Array.IndexOf({1024, 1, 2}, flag)
            If a < 0 Then Return False
            Dim s = D.LineStart(D.LineOf(Cur)), e = Math.Min(D.LineEnd(s), D.T.Length - 1)
            If Not isOn Then a = If(D.FmtAt(s, CurF).Align = a, 0, D.FmtAt(s, CurF).Align)
            Dim done As New Dictionary(Of Fmt, Fmt)
            For i = s To e
                If Not done.ContainsKey(D.F(i)) Then done(D.F(i)) = D.F(i).Copy() : done(D.F(i)).Align = a
                D.F(i) = done(D.F(i))
            Next
            SetF(Sub(f) f.Align = a)
            Changed()
            Return True
        End Function

        ''' <summary>
        ''' The id of the picture at the cursor, -1 on text.
        ''' </summary>
        Public Function TerGetCurFont(arg1 As Integer, arg2 As Integer) As Integer
            Return ObjAt(Cur)
        End Function
#End Region

#Region "Fields, tags and input fields"
        Private Function AddMark(kind As String, name As String, s As Integer, e As Integer, Optional aux As String = "") As Mark
            Dim m As New Mark With {.Kind = kind, .Name = If(name, ""), .Aux = If(aux, ""), .S = s, .E = e, .Id = NextId}
            NextId += 1
            D.Marks.Add(m)
            Return m
        End Function

        Private Function Find(kind As String, name As String, Optional from As Integer = 0, Optional exact As Boolean = True) As Mark
            Return D.Marks.Where(Function(m) m.Kind = kind AndAlso m.S >= from AndAlso
                                     String.Equals(m.Name, name, If(exact, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase))).
                           OrderBy(Function(m) m.S).FirstOrDefault()
        End Function

        Private Function ById(kind As String, id As Integer) As Mark
            Return D.Marks.FirstOrDefault(Function(m) m.Kind = kind AndAlso m.Id = id)
        End Function

        Private Function FieldAt(p As Integer) As Mark
            Return D.Marks.FirstOrDefault(Function(m) m.Kind = "F" AndAlso m.S <= p AndAlso (p < m.E OrElse p = m.S))
        End Function

        ''' <summary>
        ''' Replaces the text of a field or input field, keeping the mark round the new text.
        ''' </summary>
        Private Sub Refill(m As Mark, text As String, f As Fmt)
            D.Marks.Remove(m)
            D.Delete(m.S, m.E)
            text = If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            D.Insert(m.S, text, f)
            m.E = m.S + text.Length
            D.Marks.Add(m)
            Put(m.E)
            Changed()
        End Sub

        Public Function TerInsertField(name As String, text As String, Optional repaint As Boolean = True) As Boolean
            Dim s = Ins(text)
            AddMark("F", name, s, Cur)
            Return True
        End Function

        Public Function TerChangeField(name As String, text As String, Optional repaint As Boolean = True) As Boolean
            Dim m = Find("F", name)
            If m Is Nothing Then Return False
            Refill(m, text, D.FmtAt(m.S, CurF))
            Return True
        End Function

        ''' <summary>
        ''' Puts the cursor at the start of the named field; where 0 searches the whole document, other
        ''' values from the cursor on.
        ''' </summary>
        Public Function TerLocateField(where As Integer, name As String, exact As Boolean, Optional repaint As Boolean = True) As Boolean
            Dim m = Find("F", name, If(where = 0, 0, Cur), exact)
            If m Is Nothing Then Return False
            Put(m.S)
            Return True
        End Function

        ''' <summary>
        ''' Finds the first field (any field when name is "") starting at or after (line, col), and puts
        ''' the cursor and (line, col) there.
        ''' </summary>
        Public Function TerLocateFieldChar(where As Integer, name As String, exact As Boolean, ByRef line As Integer, ByRef col As Integer, Optional repaint As Boolean = True) As Boolean
            Dim from = Pos(line, col)
            Dim m = D.Marks.Where(Function(x) x.Kind = "F" AndAlso x.S >= from AndAlso (name = "" OrElse
                                      String.Equals(x.Name, name, If(exact, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)))).
                             OrderBy(Function(x) x.S).FirstOrDefault()
            If m Is Nothing Then Return False
            Put(m.S)
            GetTerCursorPos(line, col)
            Return True
        End Function

        ''' <summary>
        ''' Deletes the field at the cursor with its text.
        ''' </summary>
        Public Function TerDeleteField(Optional repaint As Boolean = True) As Boolean
            Dim m = FieldAt(Cur)
            If m Is Nothing Then Return False
            D.Marks.Remove(m)
            D.Delete(m.S, m.E)
            Put(m.S)
            Changed()
            Return True
        End Function

        ''' <summary>
        ''' The id of the field at the cursor (0 when there is none), its name in name.
        ''' </summary>
        Public Function TerGetField(arg1 As Integer, arg2 As Integer, arg3 As Integer, ByRef name As String) As Integer
            Dim m = FieldAt(Cur)
            If m Is Nothing Then Return 0
            name = m.Name
            Return m.Id
        End Function

        ''' <summary>
        ''' Tags a line (several tags may share one); returns the tag's id.
        ''' </summary>
        Public Function TerSetTag(line As Integer, col As Integer, name As String, Optional aux As String = "", Optional arg5 As Integer = 0) As Integer
            Dim p = Pos(line, col)
            Return AddMark("T", name, p, p, aux).Id
        End Function

        ''' <summary>
        ''' Puts the cursor at the start of the first line tagged name; mode 3 searches the whole
        ''' document, other modes from the cursor's line on.
        ''' </summary>
        Public Function TerPosTag(id As Integer, name As String, mode As Integer, Optional repaint As Boolean = True) As Boolean
            Dim m = Find("T", name, If(mode = 3, 0, D.LineStart(D.LineOf(Cur))))
            If m Is Nothing Then Return False
            Put(D.LineStart(D.LineOf(m.S)))
            Return True
        End Function

        ''' <summary>
        ''' Inserts an input field (a named, editable span) at the cursor in the given font and size
        ''' (twips); returns its id, counted from 1.
        ''' </summary>
        Public Function TerInsertTextInputField(name As String, text As String, Optional width As Integer = 0, Optional border As Boolean = False,
                                                Optional fontName As String = "", Optional twips As Integer = 0, Optional arg7 As Integer = 0,
                                                Optional color As Color = Nothing, Optional arg9 As Boolean = True, Optional arg10 As Boolean = True) As Integer
            Dim keep = CurF
            SetF(Sub(f)
                     If fontName <> "" Then f.Font = fontName
                     If twips > 0 Then f.Size = twips / 20.0F
                     If Not color.IsEmpty Then f.Argb = color.ToArgb()
                 End Sub)
            Dim s = Ins(text)
            CurF = keep
            Return AddMark("I", name, s, Cur).Id
        End Function

        Public Function TerGetInputFieldId(name As String) As Integer
            Dim m = Find("I", name)
            Return If(m Is Nothing, 0, m.Id)
        End Function

        Public Function TerLocateInputField(id As Integer, Optional repaint As Boolean = True) As Boolean
            Dim m = ById("I", id)
            If m Is Nothing Then Return False
            Put(m.S)
            Return True
        End Function

        ''' <summary>
        ''' An input field's text, font and size (twips); width, flags and style are not kept (0).
        ''' </summary>
        Public Function TerGetTextFieldInfo(id As Integer, ByRef text As String, ByRef width As Integer, ByRef flags As Integer,
                                            ByRef fontName As String, ByRef twips As Integer, ByRef style As Integer) As Boolean
            Dim m = ById("I", id)
            If m Is Nothing Then Return False
            Dim f = D.FmtAt(m.S, CurF)
            text = D.T.Substring(m.S, m.E - m.S).Replace(vbLf, vbCrLf)
            fontName = f.Font
            twips = CInt(f.Size * 20)
            width = 0
            flags = 0
            style = 0
            Return True
        End Function

        Public Function TerSetTextFieldInfo(id As Integer, text As String, width As Integer, flags As Integer,
                                            fontName As String, twips As Integer, style As Integer) As Boolean
            Dim m = ById("I", id)
            If m Is Nothing Then Return False
            Dim f = D.FmtAt(m.S, CurF).Copy()
            If fontName <> "" Then f.Font = fontName
            If twips > 0 Then f.Size = twips / 20.0F
            Refill(m, text, f)
            Return True
        End Function
#End Region

#Region "Tables"
        Private Function TableNo(table As Integer) As Table
            If table < 0 Then Return D.TableAt(Cur)
            Return If(table < D.Tables.Count, D.Tables(table), Nothing)
        End Function

        ''' <summary>
        ''' Inserts a table at the cursor (at the start of a paragraph) and puts the cursor in its first
        ''' cell. Tables are numbered from 0 in document order.
        ''' </summary>
        Public Function TerCreateTable(rows As Integer, Optional cols As Integer = 2, Optional repaint As Boolean = True) As Boolean
            If rows < 1 OrElse cols < 1 Then Return False
            If Cur > 0 AndAlso D.T(Cur - 1) <> vbLf Then Ins(vbLf)
            Dim s = Ins(New String(vbLf(0), rows * cols))
            D.Tables.Add(New Table With {.S = s, .Cols = cols, .Ends = Enumerable.Range(s, rows * cols).ToList(),
                                         .Widths = Enumerable.Repeat(9360 \ cols, cols).ToList()})
            D.Tables = D.Tables.OrderBy(Function(t) t.S).ToList()
            Put(s)
            Return True
        End Function

        Public Function TerCreateTable2(rows As Integer, cols As Integer, arg3 As Boolean, Optional repaint As Boolean = True) As Boolean
            Return TerCreateTable(rows, cols)
        End Function

        ''' <summary>
        ''' Puts the cursor in a cell of a table (-1: the cursor's table): at the start of its text, or at
        ''' the end when pos is 1.
        ''' </summary>
        Public Function TerPosTable(Optional table As Integer = 0, Optional row As Integer = 0, Optional col As Integer = 0,
                                    Optional pos As Integer = 0, Optional repaint As Boolean = True) As Boolean
            Dim t = TableNo(table)
            If t Is Nothing OrElse row < 0 OrElse col < 0 OrElse col >= t.Cols OrElse row >= t.Rows() Then Return False
            Dim i = row * t.Cols + col
            Put(If(pos = 1, t.Ends(i), t.CellStart(i)))
            Return True
        End Function

        Public Function TerGetTablePos(ByRef table As Integer, ByRef row As Integer, ByRef col As Integer) As Boolean
            Dim t = D.TableAt(Cur)
            table = -1 : row = -1 : col = -1
            If t Is Nothing Then Return False
            Dim i = t.Ends.FindIndex(Function(x) Cur <= x)
            table = D.Tables.IndexOf(t)
            row = i \ t.Cols
            col = i Mod t.Cols
            Return True
        End Function

        Public Function TerPosAfterTable(Optional arg1 As Boolean = True, Optional repaint As Boolean = True) As Boolean
            Dim t = D.TableAt(Cur)
            If t Is Nothing Then Return False
            Put(t.Ends.Last() + 1)
            Return True
        End Function

        Public Function TerSelectTable(table As Integer, Optional repaint As Boolean = True) As Boolean
            Dim t = TableNo(table)
            If t Is Nothing Then Return False
            Put(t.S)
            SelB = t.Ends.Last() + 1
            Return True
        End Function

        ''' <summary>
        ''' Empties every cell of the selected table.
        ''' </summary>
        Public Function TerDeleteCellText(arg1 As Integer, Optional repaint As Boolean = True) As Boolean
            Dim t = D.TableAt(SelA)
            If t Is Nothing Then Return False
            For i = t.Ends.Count - 1 To 0 Step -1
                D.Delete(t.CellStart(i), t.Ends(i))
            Next
            Put(t.S)
            Changed()
            Return True
        End Function

        ''' <summary>
        ''' Sets the width (twips) of the column of the cursor's cell.
        ''' </summary>
        Public Function TerCellWidth(arg1 As Integer, twips As Integer, arg3 As Integer, Optional repaint As Boolean = True) As Boolean
            Dim t = D.TableAt(Cur)
            If t Is Nothing OrElse twips <= 0 Then Return False
            t.Widths(t.Ends.FindIndex(Function(x) Cur <= x) Mod t.Cols) = twips
            Return True
        End Function
#End Region

#Region "Pictures"
        ''' <summary>
        ''' Inserts a copy of the picture file at the cursor (JPEG and PNG as they are, other kinds as
        ''' PNG); returns its id, or -1 when the file cannot be read as a picture.
        ''' </summary>
        Public Function TerInsertPictureFile(path As String, embed As Boolean, align As Integer, Optional repaint As Boolean = True) As Integer
            Dim bytes As Byte(), img As Image
            Try
                bytes = File.ReadAllBytes(path)
                img = Image.FromStream(New MemoryStream(bytes))
                If Not ((bytes(0) = &HFF AndAlso bytes(1) = &HD8) OrElse bytes(0) = &H89) Then
                    Using ms As New MemoryStream
                        img.Save(ms, Imaging.ImageFormat.Png)
                        bytes = ms.ToArray()
                    End Using
                End If
            Catch ex As Exception
                Return -1
            End Try
            Dim s = Ins(ChrW(&HFFFC))
            Dim m = AddMark("P", "", s, s + 1)
            m.Pic = bytes
            m.Img = img
            Return m.Id
        End Function

        ''' <summary>
        ''' The id of the n-th picture in the document, -1 when there are fewer.
        ''' </summary>
        Public Function TerGetControlId(n As Integer) As Integer
            Dim pics = D.Marks.Where(Function(m) m.Kind = "P").OrderBy(Function(m) m.S).ToList()
            Return If(n >= 0 AndAlso n < pics.Count, pics(n).Id, -1)
        End Function

        Public Function TerDeleteObject(id As Integer) As Boolean
            Dim m = ById("P", id)
            If m Is Nothing Then Return False
            Dim c = Cur
            D.Delete(m.S, m.E)
            Put(If(c > m.S, c - 1, c))
            Changed()
            Return True
        End Function
#End Region

#Region "Whole document"
        ''' <summary>
        ''' The document as RTF; fields, input fields, tags and tables survive setting it back.
        ''' </summary>
        Public Property Data As String
            Get
                Return RtfOut.Write(D)
            End Get
            Set(value As String)
                D = New Doc
                Put(0)
                InsertRtfBuf(value, 0, 0)
                Changed()
            End Set
        End Property

        ''' <summary>
        ''' Inserts RTF (or plain text) at (line, col), or at the cursor when line is -1.
        ''' </summary>
        Public Function InsertRtfBuf(buf As String, Optional line As Integer = -1, Optional col As Integer = 0, Optional repaint As Boolean = True) As Boolean
            If String.IsNullOrEmpty(buf) Then Return False
            Dim part = RtfIn.Read(buf), p = If(line < 0, Cur, Pos(line, col))
            D.Paste(p, part, NextId)
            Put(p + part.T.Length)
            Changed()
            Return True
        End Function

        Public Function SaveTerFile(fileName As String) As Boolean
            Try
                File.WriteAllText(fileName, Data, System.Text.Encoding.ASCII)
                Return True
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is ArgumentException
                Return False
            End Try
        End Function
#End Region

    End Class

End Namespace
