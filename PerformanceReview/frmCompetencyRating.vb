Imports CompPerformanceReview

''' <summary>
''' Dialog that steps through the rows of dtCompetency one at a time. For each row it draws a label,
''' a 0–5 slider and a value label for every factor of that competency. Slider moves are held in
''' dtCurrRating until the user navigates away or confirms; only then are they written back to
''' dtRating and the competency row. All state lives in public fields that the caller must set
''' before showing the form: dgv, oForm, dtRating, oDoc, IRecNo, FirstName and Gender.
''' </summary>
Public Class FrmCompetencyRating

    ''' <summary>
    ''' Its DataSource must be the competency DataTable, because Load casts it straight into
    ''' dtCompetency. The grid's current cell is moved to follow IRecNo.
    ''' </summary>
    Public dgv As DataGridView   'Reference to the parent datagridview to work with data and count records
    ''' <summary>
    ''' Index into dtCompetency.Rows. Navigation only moves it within 0 to Rows.Count - 1.
    ''' </summary>
    Public IRecNo As Integer = 0      'reference to diplay this record
    Public FirstName As String = ""
    ''' <summary>
    ''' True selects the male pronouns in MakeResult; False selects the female ones.
    ''' </summary>
    Public Gender As Boolean = False
    Public oForm As FormReviewDesigner
    ''' <summary>
    ''' Holds the factor ratings of every competency visited, with columns elementID, code, Desc and
    ''' Rate. It is handed whole to oDoc, so rows added here for one competency stay for later
    ''' visits.
    ''' </summary>
    Public dtRating As New DataTable
    Public oDoc As clsDocReview
    Dim dtCompetency As DataTable = Nothing
    Dim strSelectedText As String = ""
    Dim ResultRating As Double = 0
    Dim ResultRatingText As String = ""
    ''' <summary>
    ''' Phrase templates for the factors of the competency on screen. DisplayRating reloads it on
    ''' every display, and MakeResult looks sentences up in it by factor and rating.
    ''' </summary>
    Dim dtInteliText As DataTable = Nothing

    ''' <summary>
    ''' Working copy of the current competency's factor rows. Slider changes land here first and
    ''' reach dtRating only through CopyDtCurrRating.
    ''' </summary>
    Dim dtCurrRating As New DataTable
    ''' <summary>
    ''' Shared scratch buffer. MakeResult, DisplayRating, DoWarning and ProcessOtherCompetency each
    ''' overwrite it, so its value does not carry from one call to the next.
    ''' </summary>
    Dim str As String = ""
    Private Sub FrmCompetencyRating_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Raised by DisplayRating after each competency is drawn, passing this form so handlers can
    ''' read IRecNo and the tables.
    ''' </summary>
    Public Event ProcessOtherRecord(ByVal frm As FrmCompetencyRating)
   <STAThread()> _
    Private Sub FrmCompetencyRating_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Requires DataSource to be a DataTable; every later lookup by IRecNo goes through this
        ' table.
        dtCompetency = dgv.DataSource

        'auto resize the competency
        ' set screen based on Group Text visibility
        If Not GlobalVariable.oConfig.Configuration.IsViewEmployeeSupportText And Not GlobalVariable.oUser.isManager Then
            GroupBox1.Visible = False
            lblResult.Top = GroupBox1.Top
            Label1.Top = GroupBox1.Top
            lblWeight.Top = GroupBox1.Top

            ' With the group hidden, the buttons are realigned 15 pixels below the result label,
            ' and the form is shrunk to end 50 pixels below them.
            btnOK.Top = lblResult.Top + lblResult.Height + 15
            btnAdvice.Top = btnOK.Top
            btnHelp.Top = btnOK.Top
            btnPrev.Top = btnOK.Top
            btnNext.Top = btnOK.Top
            btnCancel.Top = btnOK.Top
            Me.Height = btnOK.Top + btnOK.Height + 50
        End If
        Call DisplayRating()

    End Sub
    Private Sub DisplayRating()
        Dim arr() As DataRow
        ' Any exception raised below ends the method with an error message. The form may then be only
        ' partly refreshed.
        Try
            ' FormRatings must have at least two rows. Scale labels 3 to 5 are filled only when
            ' the matching row exists.
            lbv1.Text = CStr(oForm.FormRatings.Rows(0)("RatingNumeric"))
            lbv2.Text = CStr(oForm.FormRatings.Rows(1)("RatingNumeric"))

            If oForm.FormRatings.Rows.Count > 2 Then lbv3.Text = CStr(oForm.FormRatings.Rows(2)("RatingNumeric"))
            If oForm.FormRatings.Rows.Count > 3 Then lbv4.Text = CStr(oForm.FormRatings.Rows(3)("RatingNumeric"))
            If oForm.FormRatings.Rows.Count > 4 Then lbv5.Text = CStr(oForm.FormRatings.Rows(4)("RatingNumeric"))
            Label4.Text = "LOW <-------------------> HIGH"


            btnCopyToForm.Enabled = False

            System.Windows.Forms.Application.DoEvents()
            lblCompetency.Text = dtCompetency.Rows(IRecNo)("Competency")
            txtSupport.Text = dtCompetency.Rows(IRecNo)("EmpSupportText")
            ' The Tag keeps the stored text so ProcessOtherCompetency can tell whether the
            ' narrative changed, and whether the competency had any text before.
            txtSupport.Tag = dtCompetency.Rows(IRecNo)("EmpSupportText")

            'get factor in this competency 
            Dim dtFactor As DataTable = Nothing
            ' The code after these calls relies on them filling dtFactor and dtInteliText for the
            ' competency's elementID.
            GlobalVariable.oConfig.GetListFactors("STD", GlobalVariable.iCompetencyVersion, dtCompetency.Rows(IRecNo)("elementID"), dtFactor)
            GlobalVariable.oConfig.GetListFactorIntellitext("STD", GlobalVariable.iCompetencyVersion, dtCompetency.Rows(IRecNo)("elementID"), dtInteliText)

            ' The elementID value is concatenated into the filter expression, so it is matched as
            ' a number.
            arr = dtRating.Select("elementID = " & dtCompetency.Rows(IRecNo)("elementID"))

            ' On the first visit to a competency, one row per factor is added to dtRating with
            ' Rate 0. Later visits find these rows and show the stored rates instead.
            If arr.Length < 1 Then
                Dim r As DataRow
                'add factor detail to datatable
                For i As Integer = 1 To dtFactor.Rows.Count
                    r = dtRating.NewRow
                    r("elementID") = dtCompetency.Rows(IRecNo)("elementID")
                    r("code") = dtFactor.Rows(i - 1)("FactorID")
                    r("Desc") = dtFactor.Rows(i - 1)("FactorName")
                    r("Rate") = 0
                    dtRating.Rows.Add(r)
                Next
                arr = dtRating.Select("elementID = " & dtCompetency.Rows(IRecNo)("elementID"))
            End If

            'Call Display option to screen
            Me.SuspendLayout()
            Dim pY As Integer = 5
            Dim sp As Integer = 3

            'remove from panel
            Dim oldControls(Panel2.Controls.Count - 1) As Control
            Panel2.Controls.CopyTo(oldControls, 0)
            Panel2.Controls.Clear()
            For Each oldCtl As Control In oldControls
                oldCtl.Dispose()
            Next

            'create current datatable rating
            dtCurrRating = New DataTable
            ' Clone copies only the schema, so the working table starts empty and is filled from
            ' arr below.
            dtCurrRating = dtRating.Clone
            dtCurrRating.Rows.Clear()
            For i As Integer = 0 To arr.Length - 1
                Dim r As DataRow = arr(i)
                Dim r2 As DataRow = dtCurrRating.NewRow
                r2("elementID") = r("elementID")
                r2("code") = r("code")
                r2("Desc") = r("Desc")
                r2("Rate") = r("Rate")
                dtCurrRating.Rows.Add(r2)

                'Label
                Dim lblQ As New Label
                With lblQ
                    ' Controls are named with the row index i: "txtID" & i, "Slider" & i and "lbl"
                    ' & i. ValueSliderChanged finds a slider's value label by this shared index.
                    ' Each Tag holds the factor code.
                    .Name = "txtID" & i
                    .Tag = arr(i)("Code")

                    .BorderStyle = BorderStyle.FixedSingle
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Width = 335
                    .Location = New Point(5, pY)
                    .Text = r("Desc")
                End With

                'Slider
                Dim slider As New MB.Controls.ColorSlider
                With slider
                    .Width = 190
                    .Height = 15
                    .ThumbSize = 15
                    .Name = "Slider" & i
                    .Tag = arr(i)("Code")

                    .BarInnerColor = Color.DarkRed ' Slider Inner Background Color
                    .BarOuterColor = Color.Red ' Slider Outer Background Color
                    .BarPenColor = Color.DarkBlue ' Slider Bar Pen Color

                    .ElapsedInnerColor = Color.Chartreuse ' Elapsed area between Minimun and Current Value Inner Color
                    .ElapsedOuterColor = Color.DarkGreen ' Elapsed area between Minimun and Current Value Outer Color

                    .ThumbInnerColor = Color.LightCyan

                    .Minimum = 0 ' Minimun Slider Value
                    .Maximum = 5 ' Maximun Slider Value
                    ' A Rate of 0 puts the thumb on the N/A position. The value is set before the
                    ' handler is attached, so drawing the panel does not trigger MakeResult.
                    .Value = r("Rate") ' Slider Current Value

                    .Location = New Point(343, pY + 3)
                End With

                AddHandler slider.ValueChanged, AddressOf ValueSliderChanged

                'Text Description
                Dim lbl As New System.Windows.Forms.Label
                With lbl
                    .Name = "lbl" & i
                    .Tag = arr(i)("Code")
                    ' An unrated factor shows "0". Otherwise the slider position is mapped through
                    ' oForm.GetRatingNumeric.
                    If r("rate") = 0 Then
                        .Text = "0"
                    Else
                        .Text = oForm.GetRatingNumeric(r("rate"))
                    End If

                    .TextAlign = ContentAlignment.MiddleLeft
                    .Width = 25
                    .Location = New Point(532, pY)
                End With

                With Panel2.Controls
                    .Add(lblQ)
                    .Add(slider)
                    .Add(lbl)
                End With
                ' Rows stack downwards. If a label is 23 pixels high, rows start at y = 5, 31, 57
                ' and so on.
                pY = pY + lblQ.Height + sp
            Next

            Panel2.Invalidate()

            ' Keeps the parent grid's selection on the same competency. The grid needs at least
            ' two columns.
            dgv.CurrentCell = dgv.Rows(IRecNo).Cells(1)

            RaiseEvent ProcessOtherRecord(Me)

            'call result 
            ResultRating = dtCompetency.Rows(IRecNo)("RatingVal")
            ResultRatingText = dtCompetency.Rows(IRecNo)("RatingText")
            str = "Result for this competency : (" & Format(ResultRating, "#0.00") & ") " & ResultRatingText
            'make result rating
            lblResult.Text = str
            lblWeight.Text = dtCompetency.Rows(IRecNo)("Weight").ToString.Trim & IIf(oForm.WeightAsPercentage, "%", "")
            'set color
            btnCopyToForm.Enabled = True


            ' With LimitLow 2 and LimitHigh 3.5: 0 gives white, 1.5 red, 2.8 yellow and 4 green.
            If ResultRating = 0 Then
                lblResult.BackColor = Color.White
            ElseIf ResultRating < oForm.LimitLow Then
                lblResult.BackColor = Color.Red
            ElseIf ResultRating < oForm.LimitHigh Then
                lblResult.BackColor = Color.Yellow
            Else : lblResult.BackColor = Color.Green
            End If

            Me.ResumeLayout()
            btnCopyToForm.Enabled = False

        Catch ex As Exception
            Me.ResumeLayout()
            MsgBox(ex.Message, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the narrative and the result from the factors in dtCurrRating that have a rating.
    ''' Factors are visited from the highest rate down. Each one takes the first template matching
    ''' its factor and rate, is joined to the text so far, and adds its numeric rating to the total.
    ''' The average, its text and its colour are then shown. irec is the code of the factor whose
    ''' sentence gets selected in txtSupport.
    ''' </summary>
    Private Sub MakeResult(ByVal irec As Integer)

        Dim dr() As DataRow
        Dim dri() As DataRow
        Dim rating As Double = 0
        Dim NlatestRating As Integer = 0

        'this text combine all record to one text
        Dim TotalRating As Double 'used to store total rating
        Dim CntRecord As Double
        Dim Cstart As Integer = 0
        Dim CLen As Integer = 0
        Dim iCnt As Integer = 0
        Dim PrevLow As Boolean = False
        Dim MyPrev As Integer = 0
        Dim MyID As Integer = 0
        Dim HisHer As String = ""
        Dim sHeSHe As String = ""
        Dim sShe As String = ""
        Dim him As String = ""
        Dim himself As String = ""
        Dim sAlone As String = ""

        TotalRating = 0
        CntRecord = 0
        MyPrev = 0
        MyID = 0

        ' Gender True gives his/he/He/him/himself; False gives her/she/She/her/herself.
        HisHer = IIf(Gender, "his", "her")
        sHeSHe = IIf(Gender, "he", "she")
        sShe = IIf(Gender, "He", "She")
        him = IIf(Gender, "him", "her")
        himself = IIf(Gender, "himself", "herself")

        iCnt = 1
        sAlone = ""
        ' Only factors with Rate > 0 are kept, so unrated factors add neither text nor weight to
        ' the average.
        dr = dtCurrRating.Select("elementID = " & dtCompetency.Rows(IRecNo)("elementID") & " and Rate > 0", "Rate desc")
        str = ""
        strSelectedText = ""
        CntRecord = 0
        TotalRating = 0
        txtSupport.Text = ""
        Dim PrevAlreadyNegative As Boolean = False

        Dim PrevVal As Integer = 0
        For Each r As DataRow In dr
            CntRecord = CntRecord + 1
            PrevVal = PrevVal + 1
            MyPrev = r("RATE")
            TotalRating = TotalRating + oForm.GetRatingNumeric(r("rate"))
            ' Templates are keyed on the raw slider value, not the numeric rating. With no match,
            ' str1 stays empty: no sentence is added, but the rate still counts toward the
            ' average.
            dri = dtInteliText.Select("FactorID=" & r("code") & " and ratingID=" & MyPrev)
          
            Dim str1 As String = ""
            Dim FirstCompetency As Boolean = True
            If dri.Length > 0 Then


                Dim ri As DataRow = dri(0)

                ' NAME "Y" means the template needs a subject. iCnt counts subjects used in the
                ' current run. At 1 the first name is used, or "However, he/she" once after a
                ' template whose alone column was "N". Above 1 the pronoun is used, joined with
                ' "and" when the rate equals the previous factor's rate.
                If ri("NAME") = "Y" Then
                    If iCnt > 1 Then 'If not at the first character of the competency text
                        If MyPrev = MyID Then
                            str1 = str1 & "and " & sHeSHe 'link with the "and", and don't repeat the candidate's name
                            FirstCompetency = False
                        Else
                            str1 = str1 & sShe 'repeating the candidate's name with "She" instead
                        End If
                    Else
                        If sAlone = "N" And Not PrevAlreadyNegative Then
                            str1 = str1 & "However, " & sHeSHe ' handles acknowledgement that the low rating was noted above and the variable is set so it isn't repeated
                            PrevAlreadyNegative = True
                        Else
                            str1 = str1 & FirstName
                        End If
                    End If

                    iCnt = iCnt + 1
                End If
                str1 = str1 & IIf(str1.Trim.Length > 0, " ", "") & ri("Text1") 'Put the proper text in
                ' Capitalises the first letter unless the sentence was joined with "and" or is
                ' still empty.
                If FirstCompetency = True AndAlso str1.Length > 0 Then
                    str1 = str1.Substring(0, 1).ToUpper & str1.Substring(1)
                End If
                'finish phase one
                'go to phase two

                If IsDBNull(ri("Spen1")) Then ri("Spen1") = "N"
                If ri("Spen1") <> "N" Then
                    If ri("Spen1") = "E" Then
                        If iCnt = 1 Then
                            str1 = str1 & IIf(str1.Trim.Length > 0, " ", "") & FirstName & " " & ri("Text2")
                        Else
                            str1 = str1 & IIf(str1.Trim.Length > 0, " ", "") & sHeSHe & " " & ri("Text2")
                        End If
                        iCnt = iCnt + 1
                    ElseIf ri("Spen1") = "R" Then
                        str1 = str1 & IIf(str1.Trim.Length > 0, " ", "") & himself & " " & ri("Text2")
                    ElseIf ri("Spen1") = "S" Then
                        str1 = str1 & IIf(str1.Trim.Length > 0, " ", "") & HisHer & " " & ri("Text2")
                    ElseIf ri("Spen1") = "P" Then
                        str1 = str1 & IIf(str1.Trim.Length > 0, " ", "") & him & " " & ri("Text2")
                    End If
                End If
                'add pahse3 1.23
                If IsDBNull(ri("Spen2")) Then ri("Spen2") = ""
                ' Same scheme as Spen1 but for Text3. A DBNull or blank Spen2 is skipped as well
                ' as N.
                If ri("Spen2") <> "N" And Not (ri("Spen2").ToString.Trim = "") Then
                    If ri("Spen2") = "E" Then
                        If iCnt = 1 Then
                            str1 = str1 & IIf(str1.Trim.Length > 0, " ", "") & FirstName & " " & ri("Text3")
                        Else
                            str1 = str1 & IIf(str1.Trim.Length > 0, " ", "") & sHeSHe & " " & ri("Text3")
                        End If
                        iCnt = iCnt + 1
                    ElseIf ri("Spen2") = "R" Then
                        str1 = str1 & IIf(str1.Trim.Length > 0, " ", "") & himself & " " & ri("Text3")
                    ElseIf ri("Spen2") = "S" Then
                        str1 = str1 & IIf(str1.Trim.Length > 0, " ", "") & HisHer & " " & ri("Text3")
                    ElseIf ri("Spen2") = "P" Then
                        str1 = str1 & IIf(str1.Trim.Length > 0, " ", "") & him & " " & ri("Text3")
                    End If
                End If
                'added completely phase 1.23

                sAlone = ri("alone")
                ri = Nothing
                str1 = str1 & "."
            End If

            ' When this factor's rate equals the previous one and the clause was joined with
            ' "and", the last character of the accumulated text is cut off. This lets the two
            ' clauses read as one sentence.
            If (MyPrev = MyID) And (Not FirstCompetency) Then
                str = str.Substring(0, str.Trim.Length - 1)
            End If

            ' Records where the moved factor's sentence sits, so that it is highlighted in
            ' txtSupport after the text is replaced.
            If irec = r("code") Then
                strSelectedText = str1
                Cstart = str.Length + If(str.Trim.Length > 1, 1, 0)
                CLen = str1.Length
            End If

            ' The separating space is added only once the text holds more than one non-space
            ' character.
            str = str & IIf(str.Trim.Length > 1, " ", "") & str1

            ' After two subject mentions the counter wraps back to 1, so the next sentence with a
            ' subject uses the first name again.
            If iCnt >= 3 Then
                iCnt = 1
            End If

            MyID = MyPrev
        Next

        txtSupport.Text = str
        txtSupport.SelectionStart = Cstart
        txtSupport.SelectionLength = CLen

        'result rating
        ResultRating = 0
        ResultRatingText = ""
        Dim ResultRatingCode As String = ""
        str = ""
        If CntRecord > 0 Then
            ' With two factors of numeric ratings 4 and 3, the total is 7 and ResultRating is 3.5,
            ' shown as "(3.50)". If the text lookup fails, a message is shown and the empty text
            ' is used.
            ResultRating = Math.Round(TotalRating / CntRecord, 2)
            If oForm.GetRatingText("VAL", ResultRating, ResultRatingText) = False Then
                MsgBox("Fail Get Rating Text." & vbCrLf & oForm.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            End If

            str = "Result for this competency : (" & Format(ResultRating, "#0.00") & ") " & ResultRatingText

        Else
            str = "Result for this competency :"
        End If
        System.Windows.Forms.Application.DoEvents()
        lblResult.Text = str

        'decide the background color of result 
        If oForm.OneLowest Then
            If ResultRating >= oForm.LimitHigh Then
                lblResult.BackColor = Color.Green
            ElseIf ResultRating >= oForm.LimitLow Then
                lblResult.BackColor = Color.Yellow
            ElseIf ResultRating = 0 Then
                lblResult.BackColor = Color.White
            Else
                lblResult.BackColor = Color.Red
            End If
        Else
            If ResultRating >= oForm.LimitLow Then
                lblResult.BackColor = Color.Red
            ElseIf ResultRating >= oForm.LimitHigh Then
                lblResult.BackColor = Color.Yellow
            ElseIf ResultRating = 0 Then
                lblResult.BackColor = Color.White
            Else
                lblResult.BackColor = Color.Green
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles every slider created in DisplayRating. It updates the slider's value label, stores
    ''' the new rate in dtCurrRating, then rebuilds the narrative and result.
    ''' </summary>
    Private Sub ValueSliderChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ct() As Control
        Dim lb As Label = Nothing
        'Slider changed
        Dim timeSlider As MB.Controls.ColorSlider = CType(sender, MB.Controls.ColorSlider)

        ' "Slider" is six characters long, so "Slider3" yields index 3, which locates "lbl3".
        Dim id As Integer = Convert.ToInt16(timeSlider.Name.Substring(6))
        ct = Panel2.Controls.Find("lbl" & id, True)
        Dim dr() As DataRow
        'Label changed
        If ct.Length > 0 Then
            lb = CType(ct(0), Label)
        Else
            MsgBox("Not Found")
            Exit Sub
        End If

        If timeSlider.Value > 0 Then
            ' Positions above the form's number of rating levels are pulled back to the maximum.
            ' The handler then exits without storing the out-of-range value or rebuilding the
            ' text.
            If timeSlider.Value > oForm.NumberOfRatingLevels Then
                timeSlider.Value = oForm.NumberOfRatingLevels
                Exit Sub
            End If

            lb.Text = oForm.GetRatingNumeric(timeSlider.Value)
        Else
            lb.Text = 0
        End If

        ' Only the working copy changes here. dtRating keeps the old rate until CopyDtCurrRating
        ' runs.
        dr = dtCurrRating.Select("elementID=" & dtCompetency.Rows(IRecNo)("elementID") & " and code = " & timeSlider.Tag)
        If dr.Length > 0 Then dr(0)("rate") = timeSlider.Value

        Call MakeResult(timeSlider.Tag)
    End Sub

    ''' <summary>
    ''' Shows an advisory message when the flags ask for one, then sends the current competency's
    ''' result to the review document.
    ''' </summary>
    Private Sub DoWarning()
        Dim LowRating As Boolean = False
        Dim HighRating As Boolean = False
        Dim Save As Boolean = True
        str = ""


        If LowRating And Not HighRating Then
            str = "You rated the employee low for this competency and should add supporting details to this text on the review form." & vbCrLf & _
                  "Doing so will help the employee understand the reasons for the rating and provide needed documentation in case rating is questioned." & vbCrLf & vbCrLf & _
                  "For more assistance, see Documenting Unsatisfactory Performane in Advice."

        Else
            If LowRating And HighRating Then
                str = "In this competency, you rated factors both high and low. Since the rating the rating for this competency is an average, you may want to verify that you intended to rate the factors in this way. " & _
                       "Also, be sure to add supporting details to this text on the review form. Doing so, will help communicate what is being done well and what is not, as well as provide important documentation." & vbCrLf & vbCrLf & _
                       "For more assistance, see Documenting Performance in Advice"
            Else
                If Not LowRating And HighRating Then
                    str = "You rated the employee high for this competency. Be sure to add supporting details to this text on the review form to give examples of the reasons for this high rating. " & _
                          "Doing so, will help communicate what you consider good performance." & vbCrLf & vbCrLf & _
                          "For more assistance, see Documenting Outstanding Performance in Advice"

                End If

            End If
        End If

        If str.Trim <> "" Then MsgBox(str, MsgBoxStyle.Information, GlobalVariable.MsgBoxTitle)

        ' Repaints the dialog and runs pending messages after any message box, before the document
        ' update starts.
        Me.Refresh()
        System.Windows.Forms.Application.DoEvents()

        ' Passes the elementID, the average, its text, the narrative and the whole dtRating, so
        ' ratings of earlier competencies go along too.
        oDoc.DisplayCompetencyRating(dtCompetency.Rows(IRecNo)("elementID"), ResultRating, ResultRatingText, txtSupport.Text, dtRating)
        Save = True

        If Not Save Then Exit Sub
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click

        ProcessOtherCompetency(-1)

    End Sub
    ''' <summary>
    ''' iNext is 1 for next, -1 for previous and 0 for OK/close. Work is saved only when the
    ''' narrative text differs from the value kept in Tag. A slider change that leaves the text
    ''' unchanged is therefore not saved. A Tag holding DBNull gives an empty string, which counts
    ''' as never rated.
    ''' </summary>
    Private Sub ProcessOtherCompetency(ByVal iNext As Integer)
        Dim bChanged As Boolean = (txtSupport.Text.Trim <> txtSupport.Tag.ToString.Trim)

        If bChanged Then
            ' A competency with no earlier text is saved and sent to the document without asking.
            If txtSupport.Tag.ToString.Trim = "" Then 'no competency was rated before
                dtCompetency.Rows(IRecNo)("RatingVal") = ResultRating
                ' With ResultRating 3.5 and text T, the Rating column becomes "3.50 - T".
                dtCompetency.Rows(IRecNo)("Rating") = Format(ResultRating, "#0.00") & " - " & ResultRatingText
                dtCompetency.Rows(IRecNo)("RatingText") = ResultRatingText
                dtCompetency.Rows(IRecNo)("EmpSupportText") = txtSupport.Text
                Call CopyDtCurrRating()
                Call DoWarning()

            Else 'competency already rated before and copied to review form
                If MsgBox("Do you want to copy the changes to form before continuing ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    ' The narrative was cleared, so every factor is now N/A. Saving after the user
                    ' confirms removal skips DoWarning, so nothing is sent to the document here.
                    If txtSupport.Tag.ToString.Trim <> "" And txtSupport.Text.Trim = "" Then
                        str = "This competency was previously rated and copied to the review form. Changing the rating to N/A will remove the competency from the review." & vbCrLf & vbCrLf & "Do you want to continue and remove the competency?"
                        If MsgBox(str, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            dtCompetency.Rows(IRecNo)("RatingVal") = ResultRating
                            dtCompetency.Rows(IRecNo)("Rating") = Format(ResultRating, "#0.00") & " - " & ResultRatingText
                            dtCompetency.Rows(IRecNo)("RatingText") = ResultRatingText
                            dtCompetency.Rows(IRecNo)("EmpSupportText") = txtSupport.Text
                            Call CopyDtCurrRating()

                        End If
                    Else
                        dtCompetency.Rows(IRecNo)("RatingVal") = ResultRating
                        dtCompetency.Rows(IRecNo)("Rating") = Format(ResultRating, "#0.00") & " - " & ResultRatingText
                        dtCompetency.Rows(IRecNo)("RatingText") = ResultRatingText
                        dtCompetency.Rows(IRecNo)("EmpSupportText") = txtSupport.Text
                        Call CopyDtCurrRating()
                        Call DoWarning()
                    End If
                End If

            End If
        End If

        ' At either end the index stays put and a message is shown. DisplayRating then redraws the
        ' same competency.
        If iNext = 1 Then
            If IRecNo < dtCompetency.Rows.Count - 1 Then
                IRecNo = IRecNo + 1
            Else
                MsgBox("You have completed the competencies section.", MsgBoxStyle.Information, GlobalVariable.MsgBoxTitle)
            End If
        ElseIf iNext = -1 Then
            If IRecNo > 0 Then
                IRecNo = IRecNo - 1
            Else
                MsgBox("This is first record of competency.", MsgBoxStyle.Information, GlobalVariable.MsgBoxTitle)
            End If
        Else
            'Do nothing
        End If

        ' Close with DialogResult OK, which btnOK_Click set before calling here.
        If iNext = 0 Then
            btnOK.Enabled = False


            Me.Close()
        Else
            Call DisplayRating()
        End If
    End Sub
    ''' <summary>
    ''' Writes the working rates back into the matching dtRating rows by elementID and code. A
    ''' working row with no match in dtRating is skipped, since no rows are added here.
    ''' </summary>
    Private Sub CopyDtCurrRating()

        For Each r As DataRow In dtCurrRating.Rows
            'recoard datarow
            'store data to main
            Dim arr() As DataRow = dtRating.Select("elementID=" & r("elementID") & " and code=" & r("code"))
            If arr.Length > 0 Then
                arr(0)("elementID") = r("elementID")
                arr(0)("code") = r("code")
                arr(0)("Desc") = r("Desc")
                arr(0)("Rate") = r("Rate")

            End If
        Next
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ProcessOtherCompetency(1)
    End Sub

    Private Sub btnCopyToForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyToForm.Click
        ' An empty narrative means no rated factor produced a sentence, so nothing is sent to the
        ' document.
        If txtSupport.Text.Trim = "" Then
            str = "You did not rate any factors for this competency." & vbCrLf & "No text or rating will be copied to the review form."
            MsgBox(str, MsgBoxStyle.Exclamation, GlobalVariable.MsgBoxTitle)
        Else
            Call DoWarning()
            ' The results have already been sent to the document by DoWarning. Closing goes
            ' through the Cancel handler, so the dialog returns DialogResult.Cancel.
            Call btnCancel_Click(sender, e)
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Call ProcessOtherCompetency(0)
    End Sub

    Private Sub Panel2_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Panel2.ControlRemoved
        ' Panel2.Controls.Clear in DisplayRating removes the old sliders. Unhooking them here
        ' stops a discarded slider from calling ValueSliderChanged.
        If TypeOf e.Control Is MB.Controls.ColorSlider Then
            Dim timeSlider As MB.Controls.ColorSlider = CType(e.Control, MB.Controls.ColorSlider)
            RemoveHandler timeSlider.ValueChanged, AddressOf ValueSliderChanged
        End If

    End Sub

   
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help file path with the program the desktop associates with it.
        OpenWithDesktop(GlobalVariable.gHelpFile)
    End Sub

End Class
