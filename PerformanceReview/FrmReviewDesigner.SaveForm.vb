Imports System.Data.SqlClient
Imports Crownwood.DotNetMagic.Common
Imports Crownwood.DotNetMagic.Docking
Imports Crownwood.DotNetMagic.Controls
Imports Crownwood.DotNetMagic.Menus
Imports Crownwood.DotNetMagic.Forms
Imports CompPerformanceReview

Partial Public Class FrmReviewDesigner
    Inherits DotNetMagicForm

    ''' <summary>
    ''' A new design (name still "Untitled") or a Save As needs at least one row in each of the
    ''' three selection grids and a name not already returned by ListForm. An existing design is
    ''' overwritten only after the user confirms, and a Supplied design is sent into Save As
    ''' instead. Any exception is shown in a message box and not passed on.
    ''' </summary>
    Private Sub SaveForm(ByVal isSaveAs As Boolean)
        Dim FormName As String = ""
        Dim oDT As DataTable = Nothing
        Dim s As String
        Dim oDRow As DataRow
        Dim oRow As DataRow
        Try
            With oDesigner
                If txtFormName.Text = "Untitled" Or isSaveAs Then
                    If dgSelectedSection.Rows.Count = 0 Then
                        MsgBox("There is not any selected data in SECTION tab.", pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxTitle)
                        Exit Sub
                    End If
                    If dgSelectedCompetency.Rows.Count = 0 Then
                        MsgBox("There is not any selected data in COMPETENCIES tab.", pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxTitle)
                        Exit Sub
                    End If
                    If dgSelectedFields.Rows.Count = 0 Then
                        MsgBox("There is not any selected data in REVIEW HEADING tab.", pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxTitle)
                        Exit Sub
                    End If

                    s = ""
                    If txtFormName.Text = "Untitled" Then
                        s = "Form Name : "
                    Else
                        s = "Save form '" & txtFormName.Text.Trim & "' as : "
                    End If
                    ' InputBox returns an empty string when cancelled, so cancelling and entering
                    ' a blank name both stop the save.
                    FormName = InputBox(s, MsgBoxTitle)
                    If FormName.Trim = "" Then
                        Exit Sub
                    End If

                    ' ListForm fills oDT by reference with the existing designs. Names are
                    ' compared trimmed and upper-cased, so "Annual " and "ANNUAL" both become
                    ' "ANNUAL" and count as the same name.
                    .ListForm(oDT, False)
                    For Each oDRow In oDT.Rows
                        If oDRow("FormName").ToString.Trim.ToUpper = FormName.Trim.ToUpper Then
                            MsgBox("Form already exist!", MsgBoxStyle.Critical, MsgBoxTitle)
                            Exit Sub
                        End If
                    Next
                    ' The name is set on the designer only after it has passed the duplicate
                    ' check.
                    oDesigner.FormName = FormName
                Else
                    ' A supplied design cannot be overwritten. The user is told why, and SaveForm
                    ' calls itself with isSaveAs True, which runs the grid checks and the name
                    ' prompt. The outer call then exits, so the save happens only once.
                    If .Supplied Then
                        FormName = "The form name you have entered is one of the original, pre-designed form names." & vbNewLine & _
                                "To protect you from losing a pre-designed form, enter a different review form name."

                        MsgBox(FormName, pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxTitle)
                        SaveForm(True)
                        Exit Sub
                    Else
                        If MsgBox("Replace existing form review design ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
                ' The weights typed in dgSectionWeight are copied into the section table before it
                ' is handed over. The row with sectionID 22 takes the second cell of the first
                ' weight row, and sectionID 24 takes the second row's value; other sections keep
                ' their stored weight. If those sections are present and the weight grid has fewer
                ' rows, the indexing throws and the catch reports it.
                oDT = CType(dgSelectedSection.DataSource, DataTable)
                For Each oRow In oDT.Rows
                    If oRow("sectionID") = 22 Then
                        oRow("sectionWeight") = dgSectionWeight.Rows(0).Cells(1).Value
                    ElseIf oRow("sectionID") = 24 Then
                        oRow("sectionWeight") = dgSectionWeight.Rows(1).Cells(1).Value

                    End If
                Next

                .FormSections = oDT
                .FormElements = CType(dgSelectedCompetency.DataSource, DataTable)
                .FormFields = CType(dgSelectedFields.DataSource, DataTable)
                .IncludeFactors = cbFactor.Checked
                .ReviewTitle = txtTitle.Text.Trim

                .IncludeRatingDescription = cbShowDesc.Checked
                .DisplayRatingScale = cbShowNumeric.Checked
                .IncludeNumeric = cbIncludeNumeric.Checked
                .NumberOfRatingLevels = numLevel.Value
                .OneLowest = rbLower.Checked

                .GoalWeightingEnabled = cbUseGoal.Checked
                .ElementWeightingEnabled = cbUseCompetency.Checked
                .UserDefinedElementWeights = cbAdjustCompetency.Checked
                .UserDefinedSectionWeights = cbAdjustSection.Checked

                SaveRating()
            End With

            ' SaveFormDesigner reports failure by returning False and putting the details in
            ' ErrMessage. On success the text box shows the name the designer now holds, and the
            ' form is then marked available; if that step fails, it is only reported and the
            ' design stays saved.
            ' An untitled design is inserted as a new form, even when the shared oForm still holds the last form read.
            If Not oDesigner.SaveFormDesigner(isSaveAs Or txtFormName.Text = "Untitled") Then
                MsgBox("Fail to save Form Review." & vbNewLine & oDesigner.ErrMessage, MsgBoxStyle.Critical, MsgBoxTitle)
            Else
                txtFormName.Text = oDesigner.FormName
                txtFormName.Refresh()
                ' Processes pending UI messages so the new name is drawn before the availability
                ' update runs.
                My.Application.DoEvents()
                If Not oDesigner.UpdateAvailability(oDesigner.FormID, True) Then
                    MsgBox("Fail to update form Availability. Please update manually." & vbNewLine & oDesigner.ErrMessage, pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxTitle)
                End If

                ' Only a plain save hands the ID back through SelectedFormID and closes the
                ' screen. After a Save As, including one reached from the Supplied branch, the
                ' user keeps editing.
                If Not isSaveAs Then
                    SelectedFormID = oDesigner.FormID
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo + MsgBoxStyle.OkOnly, MsgBoxTitle)
        End Try
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveToolStripButton.Click
        SaveForm(False)

    End Sub

    Private Sub cbUseGoal_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbUseGoal.CheckedChanged
        SetEnableDisableWeighting()
    End Sub
    Private Sub cbUseCompetency_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbUseCompetency.CheckedChanged
        SetEnableDisableWeighting()
    End Sub
    ''' <summary>
    ''' Competency weights and the adjust-competency option need competency weighting. Section
    ''' weights and the percent/number choice need either goal or competency weighting. Turning
    ''' competency weighting off also unticks the adjust option, so it cannot stay ticked while
    ''' disabled.
    ''' </summary>
    Private Sub SetEnableDisableWeighting()
        dgCompetencyWeights.Enabled = IIf(cbUseCompetency.Checked, True, False)
        dgSectionWeight.Enabled = IIf(cbUseGoal.Checked Or cbUseCompetency.Checked, True, False)
        cbAdjustCompetency.Enabled = IIf(cbUseCompetency.Checked, True, False)
        If cbUseCompetency.Checked = False Then
            cbAdjustCompetency.Checked = False

        End If
        rbPCT.Enabled = IIf(cbUseGoal.Checked Or cbUseCompetency.Checked, True, False)
        rbNumber.Enabled = IIf(cbUseGoal.Checked Or cbUseCompetency.Checked, True, False)

    End Sub

    ''' <summary>
    ''' Responds to SetEnableDisableWeighting. When the radio pair is disabled, both choices are
    ''' cleared; when it is enabled again, percent becomes the default. For example, ticking goal
    ''' weighting with neither box ticked leaves rbPCT checked.
    ''' </summary>
    Private Sub rbPCT_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbPCT.EnabledChanged
        ' Mono disables and re-enables the whole form around every dialog it shows: those passes change nothing.
        If Not Me.Enabled Then Exit Sub
        If rbPCT.Enabled = False Then
            rbPCT.Checked = False
            rbNumber.Checked = False
        Else
            If Not rbNumber.Checked Then rbPCT.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Copies the first selected available field into the selected-fields table, rejecting one
    ''' whose FieldID is already there, and then removes it from the available grid. Field IDs 19 to
    ''' 22 take SubName from employee user-defined captions 1 to 4 when GetConfiguration succeeds;
    ''' otherwise SubName stays empty.
    ''' </summary>
    Private Sub btnSelHeading_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelHeading.Click
        If dgAvailFields.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Dim oDTRows() As DataRow
        Dim oDT As DataTable
        Dim oDRow As DataRow
        Dim oRow As DataGridViewRow

        oDT = CType(dgSelectedFields.DataSource, DataTable)
        ' The filter is built by concatenating the value, so the field ID must be numeric for
        ' Select to parse it. For example, ID 7 gives "FieldID = 7".
        oDTRows = oDT.Select("FieldID = " & dgAvailFields.SelectedRows(0).Cells(0).Value)
        If oDTRows.Length > 0 Then
            MsgBox("The field was previously selected.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxTitle)
            Exit Sub
        End If
        oDRow = oDT.NewRow
        oRow = dgAvailFields.SelectedRows(0)
        oDRow("FieldID") = oRow.Cells(0).Value
        oDRow("FieldName") = oRow.Cells(1).Value
        oDRow("SubName") = ""
        If oRow.Cells(0).Value >= 19 And oRow.Cells(0).Value <= 22 Then
            If oConfig.GetConfiguration Then
                Select Case oRow.Cells(0).Value
                    Case 19
                        oDRow("SubName") = oConfig.Configuration.EmpUserDefinedText1
                    Case 20
                        oDRow("SubName") = oConfig.Configuration.EmpUserDefinedText2
                    Case 21
                        oDRow("SubName") = oConfig.Configuration.EmpUserDefinedText3
                    Case 22
                        oDRow("SubName") = oConfig.Configuration.EmpUserDefinedText4
                End Select
            End If
        End If

        oDT.Rows.Add(oDRow)
        oDT = Nothing
        ' Removing the row from the available grid means a field appears in only one list at a
        ' time.
        CType(dgAvailFields.DataSource, DataTable).Rows.Remove(CType(dgAvailFields.SelectedRows(0).DataBoundItem, DataRowView).Row)
    End Sub

    ''' <summary>
    ''' Reverses btnSelHeading_Click. The selected field goes back into the available table under
    ''' the columns FieldID and Field, not FieldName, and its SubName is dropped.
    ''' </summary>
    Private Sub btnDeselHeading_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeselHeading.Click
        If dgSelectedFields.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Dim oDT As DataTable
        Dim oDRow As DataRow
        Dim oRow As DataGridViewRow
        oDT = CType(dgAvailFields.DataSource, DataTable)
        oDRow = oDT.NewRow
        oRow = dgSelectedFields.SelectedRows(0)
        oDRow("FieldID") = oRow.Cells(0).Value
        oDRow("Field") = oRow.Cells(1).Value
        oDT.Rows.Add(oDRow)
        oDT = Nothing

        CType(dgSelectedFields.DataSource, DataTable).Rows.Remove(CType(dgSelectedFields.SelectedRows(0).DataBoundItem, DataRowView).Row)

    End Sub

    ''' <summary>
    ''' Double-clicking an available field reuses the select button handler, which ignores its event
    ''' arguments.
    ''' </summary>
    Private Sub dgAvailFields_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgAvailFields.CellDoubleClick
        btnSelHeading_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Accepts the text only if it parses as an Integer and then remembers it in Tag; otherwise it
    ''' restores the last accepted text from Tag. An empty box also fails the parse. For example,
    ''' typing "3a" after "3" shows the message and puts "3" back, and restoring the text raises
    ''' TextChanged again for the restored value.
    ''' </summary>
    Private Sub ValidateRating(ByRef oTXt As TextBox)
        Dim ivalue As Integer = 0
        If Not Integer.TryParse(oTXt.Text, ivalue) Then
            MsgBox("Input Integer value ...!", MsgBoxStyle.Critical, MsgBoxTitle)
            oTXt.Text = oTXt.Tag
        Else
            oTXt.Tag = oTXt.Text
        End If
    End Sub
    Private Sub txtRate1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtRate1.TextChanged
        ValidateRating(txtRate1)
    End Sub
    Private Sub txtRate2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtRate2.TextChanged
        ValidateRating(txtRate2)

    End Sub
    Private Sub txtRate3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtRate3.TextChanged
        ValidateRating(txtRate3)

    End Sub
    Private Sub txtRate4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtRate4.TextChanged
        ValidateRating(txtRate4)

    End Sub
    Private Sub txtRate5_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ValidateRating(txtRate5)

    End Sub

    Private Sub txtRate6_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ValidateRating(txtRate6)

    End Sub

    ''' <summary>
    ''' Edits the explanatory text of the section row whose index is stored in
    ''' dgSelectedSection.Tag, not the row currently selected in the grid. An unset Tag converts to
    ''' 0, which is the first row. The trimmed text is written back and the cell repainted only when
    ''' the dialog reports isOK.
    ''' </summary>
    Private Sub btnAddExplanatoryText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExplanatoryText.Click
        If dgSelectedSection.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Dim oForm As New FrmExplanatoryText
        Dim odt As DataTable = CType(dgSelectedSection.DataSource, DataTable)

        Dim index As Integer = Convert.ToInt16(dgSelectedSection.Tag)
        oForm.txtExplan.Text = odt.Rows(index)("SectionExplanatoryText")
        oForm.ShowDialog(Me)
        If oForm.isOK Then
            odt.Rows(index)("SectionExplanatoryText") = oForm.txtExplan.Text.Trim
            dgSelectedSection.InvalidateCell(0, index)
        End If
        oForm = Nothing

    End Sub

    ''' <summary>
    ''' Applies SetFormatCell to every column except the first, but only for rows whose fourth cell
    ''' holds non-empty text.
    ''' </summary>
    Private Sub dgSelectedSection_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgSelectedSection.CellFormatting
        If e.ColumnIndex <> 0 Then
            If dgSelectedSection.Rows(e.RowIndex).Cells(3).Value.ToString <> "" Then
                SetFormatCell(e)
            End If
        End If

    End Sub

    Private Sub dgSelectedSection_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dgSelectedSection.CellPainting
        If e.ColumnIndex <> 0 Then Exit Sub
        e.Handled = True
        Dim SubMenu As Short = 0
    End Sub

    Private Sub dgSelectedSection_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSelectedSection.CellValidated
        If e.ColumnIndex <> 0 Then Exit Sub
        Try
            Dim odt As DataTable = oDesigner.FormSections
            If odt.Rows(e.RowIndex)("SectionExplanatoryText").ToString.Trim <> "" Then
                Dim val As String = dgSelectedSection.Rows(e.RowIndex).Cells(0).Value
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Opens the alternate-name dialog for the current competency row, passing its ID from the
    ''' first cell and its type from the third. A non-blank choice replaces the fourth cell; a blank
    ''' result keeps the existing alternate name.
    ''' </summary>
    Private Sub btnSubtitutesnames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubtitutesnames.Click
        If dgSelectedCompetency.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Dim oForm As New frmAlternateElement
        oForm.elementID = CInt(dgSelectedCompetency.CurrentRow.Cells(0).Value)
        oForm.elementType = dgSelectedCompetency.CurrentRow.Cells(2).Value
        oForm.ShowDialog(Me)
        If oForm.selected.Trim <> "" Then
            dgSelectedCompetency.CurrentRow.Cells(3).Value = oForm.selected
        End If
        oForm = Nothing

    End Sub

    ''' <summary>
    ''' Shows the two default coaching sub-section names, from GetSubSection with second argument 1
    ''' and 2, beside the designer's aliases in the first two SubSectionAlias rows. If either lookup
    ''' fails, the handler exits before the dialog opens. On isOK the edited aliases are written
    ''' into those rows and the table is assigned back to the designer.
    ''' </summary>
    Private Sub btnCustomCoaching_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomCoaching.Click

        Dim oFrm As New FrmCustomiseCoaching
        Dim defaultSubSEction As String = ""
        Dim oDT As DataTable = oDesigner.SubSectionAlias
        If Not oConfig.GetSubSection(0, 1, defaultSubSEction) Then
            MsgBox("Fail get default sub section" & vbNewLine & oConfig.ErrMessage, MsgBoxStyle.Critical, MsgBoxTitle)
            Exit Sub
        End If
        oFrm.lblDefault1.Text = defaultSubSEction
        If Not oConfig.GetSubSection(0, 2, defaultSubSEction) Then
            MsgBox("Fail get default sub section" & vbNewLine & oConfig.ErrMessage, MsgBoxStyle.Critical, MsgBoxTitle)
            Exit Sub
        End If
        oFrm.lblDefault2.Text = defaultSubSEction

        oFrm.txtCustom1.Text = oDT.Rows(0)("SubSectionAlias")
        oFrm.txtCustom2.Text = oDT.Rows(1)("SubSectionAlias")
        oFrm.ShowDialog(Me)
        If oFrm.isOK Then
            oDT.Rows(0)("SubSectionAlias") = oFrm.txtCustom1.Text
            oDT.Rows(1)("SubSectionAlias") = oFrm.txtCustom2.Text
            oDesigner.SubSectionAlias = oDT
        End If
        oFrm = Nothing
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the section text button, but uses the first selected competency
    ''' row and the ElementExplanatoryText column. The whole grid is redrawn after the cell.
    ''' </summary>
    Private Sub btnCompExplanTxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompExplanTxt.Click

        If dgSelectedCompetency.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Dim oForm As New FrmExplanatoryText
        Dim odt As DataTable = CType(dgSelectedCompetency.DataSource, DataTable)
        Dim index As Integer = dgSelectedCompetency.SelectedRows(0).Cells(0).RowIndex
        oForm.txtExplan.Text = odt.Rows(index)("ElementExplanatoryText")
        oForm.Text = "Explanatory Text for Competency"
        oForm.Label1.Text = "Enter the explanatory text to appear under the Achievement Focus competency on the review form:"
        oForm.ShowDialog(Me)
        If oForm.isOK Then
            odt.Rows(index)("ElementExplanatoryText") = oForm.txtExplan.Text.Trim
            dgSelectedCompetency.InvalidateCell(0, index)
            dgSelectedCompetency.Invalidate()
        End If
        oForm = Nothing

    End Sub

    ''' <summary>
    ''' Hands over to SelectForm to choose an existing design to open.
    ''' </summary>
    Private Sub OpenToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripButton.Click
        SelectForm()
    End Sub

End Class
