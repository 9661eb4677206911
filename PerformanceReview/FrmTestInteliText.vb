Imports MB.Controls
''' <summary>
''' Rating dialog: the Load handler builds one label, slider and value label per factor; each slider
''' change updates dtCurrRating and calls MakeResult, which rebuilds the narrative and the
''' colour-coded average.
''' </summary>
Public Class FrmTestInteliText

    ''' <summary>
    ''' Filters dtCurrRating rows and fills their elementID column; it must be set along with
    ''' dtFactor and dtInteliText before the form loads.
    ''' </summary>
    Public ElementID As Integer
    ''' <summary>
    ''' Phrase lookup, one row per factor and rating. MakeResult reads FactorID, ratingID, NAME,
    ''' Text1, Text2, Text3, Spen1, Spen2 and alone.
    ''' </summary>
    Public dtInteliText As DataTable
    ''' <summary>
    ''' Factors to rate; DisplayRating reads the factorID and factorName columns.
    ''' </summary>
    Public dtFactor As DataTable
    Private Gender As Boolean = False ' M=True, F=False
    ''' <summary>
    ''' Set to the sentence produced for the factor whose slider last moved.
    ''' </summary>
    Private strSelectedText As String = ""
    Private ResultRating As Double = 0
    Private ResultRatingText As String = ""
    ''' <summary>
    ''' One row per factor holding its current rating; it has no columns until DisplayRating runs,
    ''' and the other handlers use that as a "not built yet" guard.
    ''' </summary>
    Private dtCurrRating As New DataTable
    ''' <summary>
    ''' Shared buffer that holds the narrative first and is then reused for the result line.
    ''' </summary>
    Private str As String = ""

    Private Sub FrmTestInteliText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call DisplayRating()
    End Sub

    Private Sub DisplayRating()
        Try
            lbv1.Text = 1
            lbv2.Text = 2
            lbv3.Text = 3
            lbv4.Text = 4
            lbv5.Text = 5
            Label4.Text = "LOW <-------------------> HIGH"

            ' Processes pending messages so the scale labels repaint before the panel is rebuilt.
            My.Application.DoEvents()

            txtSupport.Text = ""
            lblResult.Text = ""

            Me.SuspendLayout()
            Dim iTop As Integer = 5
            Dim iGapTop As Integer = 3
            ' Clearing also removes the designer placeholder controls; Panel2_ControlRemoved
            ' detaches the handler of each removed slider.
            Panel2.Controls.Clear()
            dtCurrRating = New DataTable
            With dtCurrRating.Columns
                .Add(New DataColumn("elementID", Type.GetType("System.Int32")))
                .Add(New DataColumn("code", Type.GetType("System.Int32")))
                .Add(New DataColumn("desc", Type.GetType("System.String")))
                .Add(New DataColumn("Rate", Type.GetType("System.Int32")))
            End With

            ' Each factor gets one row at vertical offset iTop, and its three controls share the
            ' factor code in Tag so the handlers can map a control back to its row.
            For i1 As Integer = 0 To dtFactor.Rows.Count - 1
                Dim dr As DataRow = dtFactor.Rows(i1)
                Dim drnew As DataRow = dtCurrRating.NewRow
                drnew("elementID") = ElementID
                drnew("code") = dr("factorID")
                ' DataTable column lookup ignores case when the name is unique, so "Desc" resolves
                ' to the "desc" column.
                drnew("Desc") = dr("factorName")
                drnew("Rate") = 0
                dtCurrRating.Rows.Add(drnew)

                Dim txtID As New Label
                With txtID
                    .Name = "txtID" & i1
                    .Tag = drnew("Code")
                    .BorderStyle = BorderStyle.FixedSingle
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Width = 335
                    .Location = New Point(5, iTop)
                    .Text = drnew("Desc")
                End With

                Dim cSlider As New ColorSlider()
                With cSlider
                    .Width = 190
                    .Height = 15
                    .ThumbSize = 15
                    ' ValueSliderChanged reads the index back from the text after "Slider", and
                    ' the index ties this slider to the value label "lbl" & i1.
                    .Name = "Slider" & i1
                    .Tag = drnew("Code")
                    .BarInnerColor = Color.DarkRed
                    .BarOuterColor = Color.Red
                    .BarPenColor = Color.DarkBlue
                    .ElapsedInnerColor = Color.Chartreuse
                    .ElapsedOuterColor = Color.DarkGreen
                    .ThumbInnerColor = Color.LightCyan
                    .Minimum = 0
                    .Maximum = 5
                    ' The value is set before AddHandler, so this initial 0 does not trigger
                    ' MakeResult.
                    .Value = drnew("Rate")
                    .Location = New Point(343, iTop + 3)
                End With

                AddHandler cSlider.ValueChanged, AddressOf ValueSliderChanged

                Dim lblDes As New Label
                With lblDes
                    .Name = "lbl" & i1
                    .Tag = drnew("Code")
                    If drnew("rate") = 0 Then
                        .Text = ""
                    Else
                        .Text = ""
                    End If
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Width = 25
                    .Location = New Point(532, iTop)
                End With

                With Panel2.Controls
                    .Add(txtID)
                    .Add(cSlider)
                    .Add(lblDes)
                End With

                ' Rows stack by the label height plus a 3-pixel gap; Panel2 scrolls once they
                ' overflow.
                iTop += txtID.Height + iGapTop

            Next
            Panel2.Invalidate()

            ' At load ResultRating is 0, so this shows "(0.00)".
            str = "Result for this competency : (" & Format$(ResultRating, "#0.00") & ") " & ResultRatingText

            lblResult.Text = str


            Me.ResumeLayout()

        Catch ex As Exception
            Me.ResumeLayout()
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the whole narrative from scratch on every call. irec is the factor code whose
    ''' sentence gets highlighted in txtSupport.
    ''' </summary>
    Private Sub MakeResult(ByVal irec As Integer)

        Dim drResult As DataRow()

        Dim strEmp As String = txtName.Text.Trim
        Dim dblOverallrateNumber, dblOverallrate As Double
        dblOverallrate = 0
        dblOverallrateNumber = 0

        Dim SelelctStart As Integer = 0
        Dim SelelctLen As Integer = 0
        Dim prevRate As Integer = 0
        Dim rate As Integer


        ' Radio state gives the pronoun set: his/he/He/him/himself, or her/she/She/her/herself.
        Gender = IIf(rbMale.Checked, True, False)

        Dim hName As String = IIf(Gender, "his", "her")
        Dim hName2 As String = IIf(Gender, "he", "she")
        Dim hName4 As String = IIf(Gender, "He", "She")

        Dim hName3 As String = IIf(Gender, "him", "her")
        Dim hName5 As String = IIf(Gender, "himself", "herself")
        ' Subject counter: 1 means the next named sentence opens with the employee's name; larger
        ' values mean a pronoun is used.
        Dim cntstatus As Integer = 1


        Dim check_newone As String = ""
        Dim drSelectTxt As DataRow()
        ' Only rated factors take part, highest rating first. Equal ratings then sit next to each
        ' other, which lets the "and he" joining below work.
        drSelectTxt = dtCurrRating.Select("elementID = " & ElementID & " and Rate > 0", "Rate desc")
        str = ""
        strSelectedText = ""
        dblOverallrateNumber = 0
        dblOverallrate = 0
        txtSupport.Text = ""

        Dim checkAddAndText As Boolean = False
        Dim icntperson As Integer = 0

        For i As Integer = 0 To drSelectTxt.Length - 1

            Dim drTempTxt As DataRow = drSelectTxt(i)
            dblOverallrateNumber += 1
            icntperson += 1
            rate = drTempTxt("RATE")
            dblOverallrate += drTempTxt("rate")

            drResult = dtInteliText.Select("FactorID=" & drTempTxt("code") & " and ratingID=" & rate)

            Dim newTxtLevel1 As String = ""
            Dim chkOneLevel As Boolean = True
            If drResult.Length > 0 Then
                Dim dr As DataRow = drResult(0)

                ' Left side text - first person
                If dr("NAME") = "Y" Then
                    ' Example with all NAME=Y and no Spen: ratings 5,4,3 give "Person …", then "He
                    ' …" (counter reaches 3 and resets), then "Person …" again.
                    If cntstatus > 1 Then

                        ' On the same rating as the previous factor, this clause becomes "and he
                        ' …", and chkOneLevel=False stops it from being capitalised.
                        If rate = prevRate Then
                            newTxtLevel1 &= "and " & hName2
                            chkOneLevel = False
                        Else
                            newTxtLevel1 &= hName4
                        End If
                    Else

                        ' If the previous phrase had alone="N", the first later restart says
                        ' "However, he" once instead of the name.
                        If check_newone = "N" And checkAddAndText = False Then
                            newTxtLevel1 &= "However, " & hName2
                            checkAddAndText = True
                        Else
                            newTxtLevel1 &= strEmp
                        End If

                    End If

                    cntstatus += 1
                End If

                newTxtLevel1 &= IIf(newTxtLevel1.Trim.Length > 0, " ", "") & dr("Text1")

                If chkOneLevel AndAlso newTxtLevel1.Length > 0 Then newTxtLevel1 = newTxtLevel1.Substring(0, 1).ToUpper() & newTxtLevel1.Substring(1)

                ' Left side text - optional
                If IsDBNull(dr("Spen1")) Then dr("Spen1") = "N"

                ' Spen codes choose the word placed before Text2/Text3: E is the name or he/she
                ' (and advances the counter), R is reflexive, S is possessive, P is object. Any
                ' other code adds nothing.
                If dr("Spen1") <> "N" Then
                    If dr("Spen1") = "E" Then

                        If cntstatus = 1 Then
                            newTxtLevel1 &= IIf(newTxtLevel1.Trim.Length > 0, " ", "") & strEmp & " " & dr("Text2")
                        Else
                            newTxtLevel1 &= IIf(newTxtLevel1.Trim.Length > 0, " ", "") & hName2 & " " & dr("Text2")
                        End If

                        cntstatus += 1

                    ElseIf dr("Spen1") = "R" Then

                        newTxtLevel1 &= IIf(newTxtLevel1.Trim.Length > 0, " ", "") & hName5 & " " & dr("Text2")

                    ElseIf dr("Spen1") = "S" Then

                        newTxtLevel1 &= IIf(newTxtLevel1.Trim.Length > 0, " ", "") & hName & " " & dr("Text2")

                    ElseIf dr("Spen1") = "P" Then
                        newTxtLevel1 &= IIf(newTxtLevel1.Trim.Length > 0, " ", "") & hName3 & " " & dr("Text2")
                    End If


                    ' Spen2 is looked at only when Spen1 is not "N"; a null Spen2 is treated as
                    ' empty and skipped.
                    If IsDBNull(dr("Spen2")) Then dr("Spen2") = ""
                    If dr("Spen2") <> "N" And Not dr("Spen2").ToString.Trim = "" Then

                        If dr("Spen2") = "E" Then

                            If cntstatus = 1 Then
                                newTxtLevel1 &= IIf(newTxtLevel1.Trim.Length > 0, " ", "") & strEmp & " " & dr("Text3")
                            Else
                                newTxtLevel1 &= IIf(newTxtLevel1.Trim.Length > 0, " ", "") & hName2 & " " & dr("Text3")
                            End If

                            cntstatus += 1

                        ElseIf dr("Spen2") = "R" Then

                            newTxtLevel1 &= IIf(newTxtLevel1.Trim.Length > 0, " ", "") & hName5 & " " & dr("Text3")

                        ElseIf dr("Spen2") = "S" Then

                            newTxtLevel1 &= IIf(newTxtLevel1.Trim.Length > 0, " ", "") & hName & " " & dr("Text3")

                        ElseIf dr("Spen2") = "P" Then
                            newTxtLevel1 &= IIf(newTxtLevel1.Trim.Length > 0, " ", "") & hName3 & " " & dr("Text3")
                        End If

                    End If

                End If
                check_newone = dr("alone")

                newTxtLevel1 &= "."
            End If

            ' For a joined clause, the final character of the narrative (the previous sentence's
            ' period) is dropped, so "and he …" continues that sentence.
            If rate = prevRate And chkOneLevel = False Then

                str = str.Substring(0, str.Trim.Length - 1)

            End If


            If irec = drTempTxt("code") Then
                strSelectedText = newTxtLevel1
                ' The start is the narrative length plus the separating space, when one is added.
                SelelctStart = str.Length + If(str.Trim.Length > 1, 1, 0)
                SelelctLen = newTxtLevel1.Length
            End If

            ' A space goes between sentences only once the narrative holds more than one non-blank
            ' character.
            str &= IIf(str.Trim.Length > 1, " ", "") & newTxtLevel1

            ' Reset after two named subjects, so the name comes back on the next sentence.
            If (cntstatus >= 3) Then cntstatus = 1

            prevRate = rate

        Next

        txtSupport.Text = str

        txtSupport.SelectionStart = SelelctStart
        txtSupport.SelectionLength = SelelctLen


        ResultRating = 0
        ResultRatingText = ""

        Dim ratResult As String = ""

        str = ""
        If dblOverallrateNumber > 0 Then

            ' Average of the nonzero ratings only. Example: ratings 4, 3 and 0 give 7/2 = 3.50.
            ResultRating = Math.Round(dblOverallrate / dblOverallrateNumber, 2)

            str = "Result for this competency : (" & Format$(ResultRating, "#0.00") & ") " & ResultRatingText

        Else
            str = "Result for this competency :"

        End If

        My.Application.DoEvents()
        lblResult.Text = str

        ' Green at or above LimitHigh, yellow at or above LimitLow. The zero check comes after
        ' these, so a zero average shows white only when it is below LimitLow.
        If ResultRating >= GlobalVariable.oForm.LimitHigh Then
            lblResult.BackColor = Color.Green
        ElseIf ResultRating >= GlobalVariable.oForm.LimitLow Then
            lblResult.BackColor = Color.Yellow
        ElseIf (ResultRating = 0) Then
            lblResult.BackColor = Color.White

        Else
            lblResult.BackColor = Color.Red
        End If

    End Sub

    Private Sub ValueSliderChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim cSlider As MB.Controls.ColorSlider = CType(sender, ColorSlider)
        Dim cLabel As Label = Nothing
        ' "Slider" has six characters, so "Slider12" gives 12.
        Dim icntr As Integer = Convert.ToInt16(cSlider.Name.Substring(6))
        Dim Ctr() As Control = Panel2.Controls.Find("lbl" & icntr, True)
        If Ctr.Length > 0 Then
            cLabel = CType(Ctr(0), Label)
        Else
            MsgBox("Not Found")
            Exit Sub
        End If


        If cSlider.Value > 0 Then
            cLabel.Text = cSlider.Value
        Else
            cLabel.Text = 0
        End If

        ' Writes the new value into this factor's row by its Tag code, and MakeResult then reads
        ' every rating from the table.
        Dim drcurrRate As DataRow() = dtCurrRating.Select("elementID=" & ElementID & " and code = " & cSlider.Tag)
        If drcurrRate.Length > 0 Then
            drcurrRate(0)("rate") = cSlider.Value
        End If

        Call MakeResult(cSlider.Tag)


    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Detaches the slider handler whenever DisplayRating clears the panel, so removed sliders no
    ''' longer call ValueSliderChanged.
    ''' </summary>
    Private Sub Panel2_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Panel2.ControlRemoved
        If TypeOf e.Control Is ColorSlider Then
            Dim R As ColorSlider
            R = CType(e.Control, ColorSlider)
            RemoveHandler R.ValueChanged, AddressOf ValueSliderChanged
        End If

    End Sub

    ''' <summary>
    ''' Fires both when Male is checked and when it is unchecked by choosing Female. Passing 0 as
    ''' the code selects text only if a factor has code 0.
    ''' </summary>
    Private Sub rbMale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMale.CheckedChanged
        If (dtCurrRating.Columns.Count < 1) Then
            Exit Sub
        End If
        Call MakeResult(0)

    End Sub

    ''' <summary>
    ''' Rebuilds the narrative so it uses the edited name.
    ''' </summary>
    Private Sub txtName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.LostFocus
        If dtCurrRating.Columns.Count < 1 Then
            Exit Sub
        End If
        Call MakeResult(0)
    End Sub
End Class
