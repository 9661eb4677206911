' Stand-in for the page side of SubSystems.TE.Tern: lays the document out on Letter pages (1 inch
' margins) for the page counts, page moves, printing and print preview (PrintDocument).
Imports System.Drawing.Printing

Namespace SubSystems.TE

    ''' <summary>
    ''' One laid-out piece of a page, in points: a run of text (F set), a picture (Img), or a table cell
    ''' border (neither). P is the document offset it starts at.
    ''' </summary>
    Friend Class Piece
        Public P As Integer, Text As String, F As Fmt, Img As Image, X, Y, W, H As Single
    End Class

    Partial Public Class Tern
        Private Const PageW As Single = 468, PageH As Single = 648
        Private Shared ReadOnly Fonts As New Dictionary(Of String, Font), Widths As New Dictionary(Of String, Single)
        Private Shared ReadOnly Measure As Graphics = NewMeasure()
        Private Shared ReadOnly Typo As New StringFormat(StringFormat.GenericTypographic) With {.FormatFlags = StringFormatFlags.MeasureTrailingSpaces}

        Private Shared Function NewMeasure() As Graphics
            Return Graphics.FromImage(New Bitmap(1, 1))
        End Function

        ' Sizes are measured in pixels (Mono measures text in pixels whatever the page unit) and kept in points.
        Private Shared Function LineH(f As Fmt) As Single
            Return FontOf(f).GetHeight(Measure) * 72 / Measure.DpiX
        End Function

        Friend Shared Function FontOf(f As Fmt) As Font
            Dim k = f.Font & "|" & f.Size & "|" & f.Bold & "|" & f.Under
            If Not Fonts.ContainsKey(k) Then
                Fonts(k) = New Font(f.Font, Math.Max(1, f.Size), CType(If(f.Bold, FontStyle.Bold, 0) Or If(f.Under, FontStyle.Underline, 0), FontStyle))
            End If
            Return Fonts(k)
        End Function

        ''' <summary>
        ''' Flows [a, b) into width w from x0, wrapping at spaces; line breaks inside start new lines.
        ''' Adds the pieces (Y from 0) to out and returns the height used.
        ''' </summary>
        Private Function Flow(a As Integer, b As Integer, x0 As Single, w As Single, out As List(Of Piece)) As Single
            Dim y As Single = 0, lw As Single = 0, lineP = a, line As New List(Of Piece)
            Dim flush = Sub(nextP As Integer)
                            Dim f = D.FmtAt(lineP, CurF)
                            If line.Count = 0 Then line.Add(New Piece With {.P = lineP, .Text = "", .F = f, .H = LineH(f)})
                            Dim lh = line.Max(Function(x) x.H), x1 = x0 + If(f.Align = 1, (w - lw) / 2, If(f.Align = 2, w - lw, 0))
                            For Each pc In line
                                pc.X = x1
                                pc.Y = y + lh - pc.H
                                x1 += pc.W
                                out.Add(pc)
                            Next
                            y += lh
                            lw = 0
                            line.Clear()
                            lineP = nextP
                        End Sub
            Dim p = a
            While p < b
                If D.T(p) = vbLf Then
                    flush(p + 1)
                    p += 1
                    Continue While
                End If
                Dim q = p + 1, pc As New Piece With {.P = p, .F = D.F(p)}
                Dim pic = D.Marks.FirstOrDefault(Function(m) m.Kind = "P" AndAlso m.S = p)
                If pic IsNot Nothing AndAlso D.Picture(pic) IsNot Nothing Then
                    pc.Img = D.Picture(pic)
                    Dim pt = Doc.Points(pc.Img), k = Math.Min(1, w / pt.Width)
                    pc.W = pt.Width * k
                    pc.H = pt.Height * k
                Else
                    Dim blank = Char.IsWhiteSpace(D.T(p))
                    While q < b AndAlso D.T(q) <> vbLf AndAlso Char.IsWhiteSpace(D.T(q)) = blank AndAlso D.F(q).Key() = D.F(p).Key()
                        q += 1
                    End While
                    pc.Text = D.T.Substring(p, q - p).Replace(vbTab, "    ")
                    Dim key = D.F(p).Key() & "|" & pc.Text
                    If Not Widths.ContainsKey(key) Then Widths(key) = Measure.MeasureString(pc.Text, FontOf(pc.F), PointF.Empty, Typo).Width * 72 / Measure.DpiX
                    pc.W = Widths(key)
                    pc.H = LineH(pc.F)
                End If
                If lw + pc.W > w AndAlso line.Count > 0 Then flush(p)
                line.Add(pc)
                lw += pc.W
                p = q
            End While
            flush(b)
            Return y
        End Function

        ''' <summary>
        ''' The pages: paragraphs and table rows are placed whole, a new page starting when one does not fit.
        ''' </summary>
        Private Function Paginate() As List(Of List(Of Piece))
            Dim pages As New List(Of List(Of Piece)) From {New List(Of Piece)}, y As Single = 0
            Dim place = Sub(block As List(Of Piece), h As Single)
                            If y + h > PageH AndAlso pages.Last().Count > 0 Then
                                pages.Add(New List(Of Piece))
                                y = 0
                            End If
                            For Each pc In block
                                pc.Y += y
                            Next
                            pages.Last().AddRange(block)
                            y += h
                        End Sub
            Dim p = 0
            Do
                Dim t = D.Tables.FirstOrDefault(Function(x) x.S = p AndAlso x.Cols > 0)
                If t IsNot Nothing Then
                    For r = 0 To t.Rows() - 1
                        Dim block As New List(Of Piece), h As Single = 0, x As Single = 0
                        For c = 0 To t.Cols - 1
                            Dim i = r * t.Cols + c
                            h = Math.Max(h, Flow(t.CellStart(i), t.Ends(i), x + 3, t.Widths(c) / 20.0F - 6, block))
                            x += t.Widths(c) / 20.0F
                        Next
                        x = 0
                        For c = 0 To t.Cols - 1
                            block.Add(New Piece With {.P = t.CellStart(r * t.Cols + c), .X = x, .W = t.Widths(c) / 20.0F, .H = h})
                            x += t.Widths(c) / 20.0F
                        Next
                        place(block, h)
                    Next
                    p = t.Ends.Last() + 1
                    Continue Do
                End If
                Dim e = D.LineEnd(p), para As New List(Of Piece)
                place(para, Flow(p, e, 0, PageW, para))
                If e >= D.T.Length Then Exit Do
                p = e + 1
            Loop
            Return pages
        End Function

        Public Function GetTerFields(ByRef info As tc.StrTerField) As Boolean
            If info Is Nothing Then info = New tc.StrTerField
            Dim pages = Paginate()
            info.TotalLines = D.LineCount()
            info.TotalPages = pages.Count
            info.CurPage = Math.Max(0, pages.FindLastIndex(Function(pg) pg.Min(Function(pc) pc.P) <= Cur))
            Return True
        End Function

        ''' <summary>
        ''' Puts the cursor at the top of a page (clamped to the pages there are) and shows it.
        ''' </summary>
        Public Function TerPosPage(page As Integer) As Boolean
            Dim pages = Paginate()
            Put(pages(Math.Max(0, Math.Min(page, pages.Count - 1))).Min(Function(pc) pc.P))
            If Not Dirty Then
                Box.Select(Cur, 0)
                Box.ScrollToCaret()
            End If
            Return True
        End Function

        Public Function TerSetPagePos(page As Integer, Optional y As Integer = 0) As Boolean
            Return TerPosPage(page)
        End Function

        Private Function NewPrintDocument() As PrintDocument
            Dim pd As New PrintDocument With {.DocumentName = "Document"}, pages As List(Of List(Of Piece)) = Nothing, n = 0
            AddHandler pd.BeginPrint, Sub()
                                          pages = Paginate()
                                          n = 0
                                      End Sub
            AddHandler pd.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                         ' the page is in hundredths of an inch, the layout in points
                                         Dim g = e.Graphics, k = 100 / 72.0F, x0 = e.MarginBounds.Left, y0 = e.MarginBounds.Top
                                         For Each pc In pages(n)
                                             If pc.Img IsNot Nothing Then
                                                 g.DrawImage(pc.Img, x0 + pc.X * k, y0 + pc.Y * k, pc.W * k, pc.H * k)
                                             ElseIf pc.F Is Nothing Then
                                                 g.DrawRectangle(Pens.Black, x0 + pc.X * k, y0 + pc.Y * k, pc.W * k, pc.H * k)
                                             ElseIf pc.Text <> "" Then
                                                 Using br As New SolidBrush(Color.FromArgb(pc.F.Argb))
                                                     g.DrawString(pc.Text, FontOf(pc.F), br, x0 + pc.X * k, y0 + pc.Y * k, Typo)
                                                 End Using
                                             End If
                                         Next
                                         n += 1
                                         e.HasMorePages = n < pages.Count
                                     End Sub
            Return pd
        End Function

        Public Function TerPrint(showDialog As Boolean) As Boolean
            Dim pd = NewPrintDocument()
            If showDialog Then
                Using dlg As New PrintDialog()
                    dlg.Document = pd
                    If dlg.ShowDialog() <> DialogResult.OK Then Return False
                End Using
            End If
            ' a word processor does not end its host when there is no printer: it says so and the print fails
            Try
                pd.Print()
            Catch ex As InvalidPrinterException
                MessageBox.Show(ex.Message, pd.DocumentName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End Try
            Return True
        End Function

        Public Function TerPrintPreviewDlg() As PrintPreviewDialog
            Dim dlg As New PrintPreviewDialog With {.Document = NewPrintDocument()}
            dlg.ShowDialog()
            Return dlg
        End Function
    End Class

End Namespace
