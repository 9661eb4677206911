#Region "Imports"
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Net.Mail
#End Region

Partial Public Class FrmReviewDesigner
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

#Region "Load Form"
    Private Sub FrmReviewDesigner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The configuration is built once and reused on later loads when oConfig is already set.
        If oConfig Is Nothing Then
            oConfig = New CompPerformanceReview.Configuration(gstrDBConfig)
        End If

        ' A non-blank error message stops the load before any tab is shown or the form is reset.
        If Not oConfig.ErrMessage.Trim = "" Then
            MsgBox(oConfig.ErrMessage, MsgBoxStyle.Critical, MsgBoxTitle)
            Exit Sub
        End If

        ' Tab 2 is shown and the screen is reset before the form id is looked at, so a blank id
        ' leaves just this empty screen.
        GlobalFunctions.ShowTab(TabControl1, 2)
        Call NewForm()

        My.Application.DoEvents()
        ' A blank id only resets the screen, "-1" starts a new form, and any other value such as
        ' "12" loads that form and then shows tab 0.
        If Not SelectedFormID.Trim = "" And _
           Not SelectedFormID.Trim = "-1" Then
            SaveToolStripButton.Enabled = True
            PrintToolStripButton.Enabled = True
            Call LoadForm()

            GlobalFunctions.ShowTab(TabControl1, 0)

        ElseIf SelectedFormID.Trim = "-1" Then
            ' The click handler is called directly with no sender or event arguments.
            Call NewToolStripButton_Click(Nothing, Nothing)
            Timer1.Enabled = True
        End If

    End Sub
#End Region

#Region "Select Form"
    Public Sub SelectForm()

        Dim o As FrmDesignerChoice

        o = New FrmDesignerChoice
        ' The chooser dialog gets the same oDesigner instance the designer uses.
        o.oDesigner = Me.oDesigner

        If o.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            SelectedFormID = o.SelectedFormID

            ' "NEW" is the dialog's value for a new form, so Save and Print are disabled here
            ' instead of loading anything.
            If SelectedFormID = "NEW" Then

                Call NewToolStripButton_Click(Nothing, Nothing)
                SaveToolStripButton.Enabled = False
                PrintToolStripButton.Enabled = False
            Else
                SaveToolStripButton.Enabled = True
                PrintToolStripButton.Enabled = True
                Call LoadForm()
            End If

            ' Tab 0 is shown only after an OK; any other dialog result leaves the screen as it
            ' was.
            GlobalFunctions.ShowTab(TabControl1, 0)
        End If

        o = Nothing
    End Sub
#End Region

#Region "Load Form"
    ''' <summary>
    ''' SelectedFormID must convert to Int16, a range of -32768 to 32767, because it is passed
    ''' through Convert.ToInt16 before GetForm is called.
    ''' </summary>
    Private Sub LoadForm()
        Dim SR As DataRow
        Dim dr As DataRow
        Dim dc As DataRow
        Dim dF As DataRow
        Dim line As DataRow

        Dim tbl As DataTable

        Dim decWeight As Double

        Call NewForm()
        isUsedDefaultRating = False

        ' The flag stays True while the controls are filled and is cleared only at the end, so the
        ' early exit on a failed GetForm leaves it True.
        isFirstLoadForm = True
        If oDesigner.GetForm(Convert.ToInt16(SelectedFormID)) = False Then
            MsgBox("Fail searching form id " & SelectedFormID & vbCrLf & oDesigner.ErrMessage, MsgBoxStyle.Critical, MsgBoxTitle)
            Exit Sub
        End If

        txtFormName.Text = oDesigner.FormName
        txtTitle.Text = oDesigner.ReviewTitle

        With oDesigner
            Me.cbShowDesc.Checked = .IncludeRatingDescription
            intDevPlanPos = .DevPlanPosition
            isFormAvailableInPF = .IncludeForm
            cbShowNumeric.Checked = .DisplayRatingScale
            cbFactor.Checked = .IncludeFactors
            cbIncludeNumeric.Checked = .IncludeNumeric

            ' This value later picks which rating-level loader runs.
            numLevel.Value = .NumberOfRatingLevels
            ' OneLowest sets the radio buttons here and also the slot order in which
            ' Get_2_Rating_Levels places its rows.
            If .OneLowest = True Then
                rbLower.Checked = True
            Else
                rbHigher.Checked = True
            End If

            cbUseGoal.Checked = .GoalWeightingEnabled
            cbUseCompetency.Checked = .ElementWeightingEnabled
            cbAdjustCompetency.Checked = .UserDefinedElementWeights
            cbAdjustSection.Checked = .UserDefinedSectionWeights
        End With

        tbl = Nothing

        Dim i As Integer

        ' The grid's DataSource is used as a DataTable and cleared, so every row comes from
        ' FormSections.
        tbl = dgSelectedSection.DataSource
        tbl.Rows.Clear()

        For Each SR In oDesigner.FormSections.Rows
            dc = tbl.NewRow()

            dc.Item("sectionID") = SR.Item("sectionID")
            dc.Item("Section") = SR.Item("Section")
            dc.Item("subname") = SR.Item("subname")
            dc.Item("SectionExplanatoryText") = SR.Item("SectionExplanatoryText")
            dc.Item("SectionWeight") = SR.Item("SectionWeight")

            tbl.Rows.Add(dc)

            ' Only the first available row whose column 0 equals the sectionID is removed. Exit
            ' For stops the loop right after RemoveAt has shifted the indices, and an id with no
            ' match removes nothing.
            For i = 0 To dgAvailSections.Rows.Count - 1
                If dgAvailSections.Rows(i).Cells(0).Value = SR.Item("sectionID") Then
                    CType(dgAvailSections.DataSource, DataTable).Rows.Remove(CType(dgAvailSections.Rows(i).DataBoundItem, DataRowView).Row)
                    Exit For
                End If
            Next
        Next

        tbl = Nothing

        tbl = Me.dgSelectedCompetency.DataSource
        tbl.Rows.Clear()

        For Each dr In oDesigner.FormElements.Rows
            dc = tbl.NewRow()

            dc.Item("elementID") = dr.Item("elementID")
            dc.Item("elementName") = dr.Item("elementName")
            dc.Item("elementType") = dr.Item("elementType")
            dc.Item("Subname") = dr.Item("subname")
            dc.Item("weight") = dr.Item("weight")
            dc.Item("ElementExplanatoryText") = dr.Item("ElementExplanatoryText")
            tbl.Rows.Add(dc)

            ' The same move from available to selected as for sections, matched on elementID.
            For i = 0 To dgAvailCompetency.Rows.Count - 1
                If dgAvailCompetency.Rows(i).Cells(0).Value = dr.Item("elementID") Then
                    CType(dgAvailCompetency.DataSource, DataTable).Rows.Remove(CType(dgAvailCompetency.Rows(i).DataBoundItem, DataRowView).Row)
                    Exit For
                End If
            Next
        Next

        tbl = Nothing

        tbl = dgSelectedFields.DataSource
        tbl.Rows.Clear()
        For Each dF In oDesigner.FormFields.Rows
            dc = tbl.NewRow()

            dc.Item("FieldID") = dF.Item("FieldID")
            dc.Item("FieldName") = dF.Item("FieldName")
            dc.Item("Subname") = dF.Item("subname")

            tbl.Rows.Add(dc)
            ' The same move again, matched on fieldID.
            For i = 0 To dgAvailFields.Rows.Count - 1
                If dgAvailFields.Rows(i).Cells(0).Value = dF.Item("fieldID") Then
                    CType(dgAvailFields.DataSource, DataTable).Rows.Remove(CType(dgAvailFields.Rows(i).DataBoundItem, DataRowView).Row)
                    Exit For
                End If
            Next
        Next


        Call SetDatagridFormat()

        ' The six level texts are cleared so that a loader filling fewer levels cannot leave text
        ' from a previous form.
        strUserFormLevel1Text = String.Empty
        strUserFormLevel2Text = String.Empty
        strUserFormLevel3Text = String.Empty
        strUserFormLevel4Text = String.Empty
        strUserFormLevel5Text = String.Empty
        strUserFormLevel6Text = String.Empty

        ' A level count outside the listed cases loads no rating rows.
        Select Case numLevel.Value
            Case 2 : Call Get_2_Rating_Levels()
            Case 3 : Call Get_3_Rating_Levels()
            Case 4 : Call Get_4_Rating_Levels()
            Case 5 : Call Get_5_Rating_Levels()
            Case 6 : Call Get_6_Rating_Levels()
        End Select

        ' Only sections 22 and 24 feed the weight grid: their weights go to rows 0 and 1 and their
        ' sum to row 2. For example, 60 and 40 show "60%", "40%" and "100%". A DBNull weight is
        ' skipped and its cell is left unchanged.
        decWeight = 0
        For Each line In oDesigner.FormSections.Rows
            If line.Item("SectionID") = 22 Then
                If Not IsDBNull(line.Item("SectionWeight")) Then
                    Me.dgSectionWeight.Rows(0).Cells(1).Value = line.Item("SectionWeight") & "%"
                    decWeight += Convert.ToDouble(line.Item("SectionWeight"))
                End If
            ElseIf line.Item("SectionID") = 24 Then
                If Not IsDBNull(line.Item("SectionWeight")) Then
                    Me.dgSectionWeight.Rows(1).Cells(1).Value = line.Item("SectionWeight") & "%"
                    decWeight += Convert.ToDouble(line.Item("SectionWeight"))
                End If
            End If
        Next line

        Me.dgSectionWeight.Rows(2).Cells(1).Value = decWeight & "%"

        ' The first-load flag is cleared only after every grid and the rating fields are filled.
        isFirstLoadForm = False

        PrintToolStripButton.Enabled = True
        PrintFormToolStripMenuItem.Enabled = True
        DeleteToolStripMenuItem.Enabled = True
    End Sub

#Region "Get rating levels"
    ''' <summary>
    ''' Fills the two rating slots from the first two FormRatings rows. Row 0's text always goes to
    ''' strUserFormLevel1Text and row 1's to strUserFormLevel2Text. The controls used depend on
    ''' OneLowest: when it is True, row 0 fills slot 2 and row 1 fills slot 1; otherwise each row
    ''' fills its own slot.
    ''' </summary>
    Private Sub Get_2_Rating_Levels()
        Dim RL As DataRow
        Dim RL2 As DataRow

        If oDesigner.FormRatings.Rows.Count > 0 Then

            RL = oDesigner.FormRatings.Rows(0)
            strUserFormLevel1Text = RL.Item("RatingText")
            ' For example, with OneLowest True and row 0 holding RatingNumeric 1, that row fills
            ' cboRate2, txtRate2 and RateLevel2.
            If oDesigner.OneLowest = True Then
                cboRate2.Text = strUserFormLevel1Text
                txtRate2.Text = RL.Item("RatingNumeric")
                ' The breakpoints are shown with two decimals, so a lower bound of 1.5 appears as
                ' "1.50".
                txtFrom2.Text = FormatNumber(RL.Item("BreakpointLower"), 2)
                txtTo2.Text = FormatNumber(RL.Item("BreakpointUpper"), 2)
                RateLevel2 = RL.Item("RatingNumeric")
            Else
                cboRate1.Text = strUserFormLevel1Text
                txtRate1.Text = RL.Item("RatingNumeric")
                txtFrom1.Text = FormatNumber(RL.Item("BreakpointLower"), 2)
                txtTo1.Text = FormatNumber(RL.Item("BreakpointUpper"), 2)
                RateLevel1 = RL.Item("RatingNumeric")
            End If

            RL = Nothing

            ' Row 1 is read as soon as any row exists; the guard above only checks that the count
            ' is above zero.
            RL2 = oDesigner.FormRatings.Rows(1)
            strUserFormLevel2Text = RL2.Item("RatingText")
            If oDesigner.OneLowest = True Then
                cboRate1.Text = strUserFormLevel2Text
                txtRate1.Text = RL2.Item("RatingNumeric")
                txtFrom1.Text = FormatNumber(RL2.Item("BreakpointLower"), 2)
                txtTo1.Text = FormatNumber(RL2.Item("BreakpointUpper"), 2)
                RateLevel1 = RL2.Item("RatingNumeric")
            Else
                cboRate2.Text = strUserFormLevel2Text
                txtRate2.Text = RL2.Item("RatingNumeric")
                txtFrom2.Text = FormatNumber(RL2.Item("BreakpointLower"), 2)
                txtTo2.Text = FormatNumber(RL2.Item("BreakpointUpper"), 2)
                RateLevel2 = RL2.Item("RatingNumeric")
            End If


            RL2 = Nothing
        End If
    End Sub

#End Region
#End Region

End Class
