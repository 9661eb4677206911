Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports System.Data
Imports CompPerformanceReview

Partial Public Class FrmReviewDesigner
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    'this is for rating level
    Private Sub cboRate2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRate2.TextChanged
        ' numLevel.Value is the number of rating levels in use. With rbLower checked, cboRate2
        ' holds a higher slot. For example, at 6 levels it writes level 5 when checked and level 2
        ' when not.
        If isNewSettingValue Then Exit Sub
        Select Case numLevel.Value
            Case 2
                If rbLower.Checked Then strUserFormLevel2Text = cboRate2.Text Else strUserFormLevel4Text = cboRate2.Text
            Case 3
                strUserFormLevel3Text = cboRate2.Text
            Case 4
                If rbLower.Checked Then strUserFormLevel4Text = cboRate2.Text Else strUserFormLevel3Text = cboRate2.Text
            Case 5
                If rbLower.Checked Then strUserFormLevel4Text = cboRate2.Text Else strUserFormLevel2Text = cboRate2.Text
            Case 6
                If rbLower.Checked Then strUserFormLevel5Text = cboRate2.Text Else strUserFormLevel2Text = cboRate2.Text
        End Select
    End Sub

    'this is for rating level
    Private Sub cboRate3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRate3.TextChanged
        ' At 3 levels, cboRate3 writes level 1 when rbLower is checked and level 4 when not. At 5
        ' levels it always writes level 3, whatever rbLower says.
        If isNewSettingValue Then Exit Sub
        Select Case numLevel.Value
            Case 3
                If rbLower.Checked Then strUserFormLevel1Text = cboRate3.Text Else strUserFormLevel4Text = cboRate3.Text
            Case 4
                If rbLower.Checked Then strUserFormLevel3Text = cboRate3.Text Else strUserFormLevel4Text = cboRate3.Text
            Case 5
                strUserFormLevel3Text = cboRate3.Text
            Case 6
                If rbLower.Checked Then strUserFormLevel4Text = cboRate3.Text Else strUserFormLevel3Text = cboRate3.Text
        End Select
    End Sub

    'this is for rating level
    Private Sub cboRate4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRate4.TextChanged
        ' cboRate4 changes nothing below 4 levels. At 4 levels it writes level 2 with rbLower
        ' checked and level 5 without.
        If isNewSettingValue Then Exit Sub
        Select Case numLevel.Value
            Case 4
                If rbLower.Checked Then strUserFormLevel2Text = cboRate4.Text Else strUserFormLevel5Text = cboRate4.Text
            Case 5
                If rbLower.Checked Then strUserFormLevel2Text = cboRate4.Text Else strUserFormLevel4Text = cboRate4.Text
            Case 6
                If rbLower.Checked Then strUserFormLevel3Text = cboRate4.Text Else strUserFormLevel4Text = cboRate4.Text
        End Select
    End Sub

    'this is for rating level
    Private Sub cboRate5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRate5.TextChanged
        ' cboRate5 counts only at 5 or 6 levels. With rbLower checked it writes level 1 or 2,
        ' otherwise level 5.
        If isNewSettingValue Then Exit Sub
        Select Case numLevel.Value
            Case 5
                If rbLower.Checked Then strUserFormLevel1Text = cboRate5.Text Else strUserFormLevel5Text = cboRate5.Text
            Case 6
                If rbLower.Checked Then strUserFormLevel2Text = cboRate5.Text Else strUserFormLevel5Text = cboRate5.Text
        End Select
    End Sub

    'this is for rating level
    Private Sub cboRate6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRate6.TextChanged
        If isNewSettingValue Then Exit Sub
        ' Unlike the other rating combos, this one does not check numLevel. Any change writes
        ' level 1 when rbLower is checked and level 6 otherwise, so at 6 levels the order of
        ' combos against levels is reversed.
        If rbLower.Checked Then strUserFormLevel1Text = cboRate6.Text Else strUserFormLevel6Text = cboRate6.Text
    End Sub

    Private Sub TabControl1_SelectionChanging(ByVal sender As Crownwood.DotNetMagic.Controls.TabControl, ByVal oldPage As Crownwood.DotNetMagic.Controls.TabPage, ByVal newPage As Crownwood.DotNetMagic.Controls.TabPage) Handles TabControl1.SelectionChanging
        ' Only the page whose TabIndex is 6 gets this treatment. Its layout is suspended, pending
        ' messages are pumped, the page is redrawn and layout resumes, all before the tab switch
        ' completes.
        If newPage.TabIndex = 6 Then
            newPage.SuspendLayout()
            My.Application.DoEvents()
            newPage.Refresh()
            newPage.ResumeLayout()
            My.Application.DoEvents()
        End If
    End Sub

    'this is fot dgSectionWeight
    Private Sub dgSectionWeight_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgSectionWeight.CellBeginEdit
        ' Only rows 0 and 1 of column 1 hold editable section weights. Row 2 holds their total.
        ' The shown text, such as "40%", is saved in Tag for rollback and loses its last
        ' character, so the user edits the bare number.
        If e.RowIndex >= 0 And e.RowIndex < 2 And e.ColumnIndex = 1 Then
            Dim strVal As String = dgSectionWeight.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Trim
            dgSectionWeight.Tag = strVal
            strVal = strVal.Substring(0, strVal.Length - 1)
            dgSectionWeight.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = strVal
        End If
    End Sub

    'this is fot dgSectionWeight
    Private Sub dgSectionWeight_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSectionWeight.CellEndEdit
        If e.RowIndex >= 0 And e.RowIndex < 2 And e.ColumnIndex = 1 Then
            ' Nothing is checked or restored when the cell was left empty.
            If dgSectionWeight.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then Exit Sub
            Dim strVal As String = dgSectionWeight.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Trim
            Dim numVal As Double
            ' Text that does not parse as a number brings back the value saved in Tag when the
            ' edit began.
            If Double.TryParse(strVal, numVal) = False Then
                MsgBox("Input correct value ...!", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                dgSectionWeight.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = dgSectionWeight.Tag
                Exit Sub
            End If
            Try
                Dim start As Double
                ' start first picks the other weight row: row 1 when row 0 is being edited, and
                ' row 0 otherwise. It is then reused to hold that row's number once the "%" is cut
                ' off.
                If e.RowIndex = 0 Then start = 1.0 Else start = 0.0
                Dim sTempVal As String = CType(dgSectionWeight.Rows(start).Cells(1).Value, String)
                sTempVal = sTempVal.Substring(0, sTempVal.Length - 1)
                start = Convert.ToDouble(sTempVal)
                Dim maxValue As Double = start + Convert.ToDouble(strVal)
                ' Both weights together must not pass 100. For example, with row 1 at "40%",
                ' entering 70 gives 110. The message then reads "Maximum weight value is 60" and
                ' the cell goes back to its old text. Entering 50 puts "90%" in row 2.
                If maxValue > 100 Then
                    MsgBox("Maximum weight value is " & CType(100.0 - start, String), MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                    dgSectionWeight.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = dgSectionWeight.Tag
                    Exit Sub
                Else
                    dgSectionWeight.Rows(2).Cells(1).Value = Convert.ToString(start + Convert.ToDouble(strVal)) & "%"
                End If
            Catch ex As Exception
                dgSectionWeight.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = dgSectionWeight.Tag
                Exit Sub
            End Try
            ' The "%" cut off in CellBeginEdit is added back only after the value has passed both
            ' checks.
            strVal = strVal & "%"
            dgSectionWeight.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = strVal
        End If
    End Sub

    'this is for section selection
    Private Sub btnSelSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelSection.Click
        ' The first selected row of the available grid is the one taken. Its SectionID goes into a
        ' DataTable.Select filter to check whether the section was already picked.
        If dgAvailSections.SelectedRows.Count = 0 Then Exit Sub
        Dim dtFields As System.Data.DataTable = CType(dgSelectedSection.DataSource, System.Data.DataTable)
        Dim arr() As System.Data.DataRow = dtFields.Select("SectionID = " & dgAvailSections.SelectedRows(0).Cells(0).Value)
        If arr.Length > 0 Then
            MsgBox("The section was previously selected.", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        Dim nRow As System.Data.DataRow = dtFields.NewRow

        With dgAvailSections.SelectedRows(0)
            nRow("SectionID") = .Cells(0).Value
            nRow("Section") = .Cells(1).Value
            nRow("SubName") = ""
            ' Section 5 alone gets fixed explanatory text, the sign-off statement. Every other
            ' section starts with empty text.
            If nRow("SectionID") = 5 Then
                nRow("SectionExplanatoryText") = "I have reviewed this document and discussed the contents with my manager." & _
                "  My signature means that I have been advised of my performance status and does not " & _
                "necessarily imply that I agree with the evaluation."

            Else
                nRow("SectionExplanatoryText") = ""
            End If
        End With
        dtFields.Rows.Add(nRow)


        ' Section 24 unlocks cbUseGoal. Adding section 22 or 24 also re-runs SetWeightingSummary.
        If nRow("SectionID") = "24" Then cbUseGoal.Enabled = True
        If nRow("SectionID") = "22" Or nRow("SectionID") = "24" Then SetWeightingSummary()

        dgSelectedFields.Columns(0).Visible = False
        dtFields = Nothing
        ' Taking the row out of the available grid makes the move one-way. btnDeselSection_Click
        ' is what puts it back.
        CType(dgAvailSections.DataSource, DataTable).Rows.Remove(CType(dgAvailSections.SelectedRows(0).DataBoundItem, DataRowView).Row)
    End Sub

    'this is for section selection
    Private Sub dgAvailSections_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgAvailSections.CellDoubleClick
        ' Double-clicking a cell does the same as the select button and passes the cell event args
        ' as plain EventArgs.
        btnSelSection_Click(sender, e)
    End Sub

    'this is for section selection
    Private Sub btnDeselSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeselSection.Click
        If dgSelectedSection.SelectedRows.Count = 0 Then Exit Sub
        ' Taking section 24 away both disables cbUseGoal and clears its check, which undoes what
        ' selecting section 24 turned on.
        If dgSelectedSection.SelectedRows(0).Cells(0).Value.ToString = "24" Then
            cbUseGoal.Enabled = False
            cbUseGoal.Checked = False
        End If

        Dim dtFields As System.Data.DataTable = CType(dgAvailSections.DataSource, System.Data.DataTable)
        ' Only SectionID and Section are copied back to the available table. SubName and
        ' explanatory text are lost, and a later reselect starts them fresh.
        Dim nRow As System.Data.DataRow = dtFields.NewRow
        With dgSelectedSection.SelectedRows(0)
            nRow("SectionID") = .Cells(0).Value
            nRow("Section") = .Cells(1).Value
        End With
        dtFields.Rows.Add(nRow)
        ' The ID is read before Remove, because after that the selected row is no longer there to
        ' read.
        Dim StrVal As String = dgSelectedSection.SelectedRows(0).Cells(0).Value.ToString
        CType(dgSelectedSection.DataSource, DataTable).Rows.Remove(CType(dgSelectedSection.SelectedRows(0).DataBoundItem, DataRowView).Row)
        If StrVal = "24" Or StrVal = "22" Then SetWeightingSummary()
    End Sub

    'this is for selected section
    Private Sub dgSelectedSection_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSelectedSection.CellClick
        ' Keeps the index of the last clicked row in Tag. A click on the column header stores -1.
        dgSelectedSection.Tag = e.RowIndex
    End Sub

    'this is for selected section
    Private Sub dgSelectedSection_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSelectedSection.CellDoubleClick
        ' Double-clicking a selected section removes it, the same as the deselect button.
        btnDeselSection_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens FrmCategoryReviewForm as a modal dialog owned by this form, sharing oDesigner with it.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frm As New FrmCategoryReviewForm
        frm.oDesigner = oDesigner
        frm.ShowDialog(Me)
        frm.Dispose()
        frm = Nothing
    End Sub

    'this is for competency selection
    Private Sub btnSelCompetency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelCompetency.Click
        If dgAvailCompetency.SelectedRows.Count = 0 Then Exit Sub
        Dim dtFields As System.Data.DataTable = CType(dgSelectedCompetency.DataSource, System.Data.DataTable)
        ' Competencies are matched by ElementID, so the same element cannot be added twice.
        Dim arr() As System.Data.DataRow = dtFields.Select("ElementID = " & dgAvailCompetency.SelectedRows(0).Cells(0).Value)
        If arr.Length > 0 Then
            MsgBox("The element was previously selected.", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        Dim nRow As System.Data.DataRow = dtFields.NewRow
        With dgAvailCompetency.SelectedRows(0)
            nRow("ElementID") = .Cells(0).Value
            nRow("ElementName") = .Cells(1).Value
            nRow("ElementType") = .Cells(2).Value
            nRow("SubName") = ""
            ' A new competency starts at weight 0 and empty texts. In percentage mode SetPctWeight
            ' then overwrites every weight at once.
            nRow("Weight") = 0
            nRow("ElementExplanatoryText") = ""
        End With
        dtFields.Rows.Add(nRow)
        If rbPCT.Checked Then Call SetPctWeight()
        dtFields = Nothing
        ' Having at least one competency makes cbUseCompetency available.
        cbUseCompetency.Enabled = True
        CType(dgAvailCompetency.DataSource, DataTable).Rows.Remove(CType(dgAvailCompetency.SelectedRows(0).DataBoundItem, DataRowView).Row)
    End Sub

    'this is for competency selection
    Private Sub SetPctWeight()
        ' Splits 100% evenly over the selected competencies and gives the rounding leftover to the
        ' last row. With 3 rows, each gets Math.Round(33.3) = 33, and the last gets 33 + (100 -
        ' 99) = 34%. With 6 rows, each gets 17, the total reaches 102, and the last gets 15%.
        Dim dt As DataTable = CType(dgSelectedCompetency.DataSource, DataTable)
        Dim totWeight As Integer = 0
        Dim weightValue As Integer = 0
        If dt.Rows.Count = 0 Then
            weightValue = 0
        Else
            ' Math.Round rounds halves to even. With 8 rows, 12.5 becomes 12, and the last row
            ' takes 12 + 4 = 16%.
            weightValue = Math.Round(100 / dt.Rows.Count, 0)
        End If
        For i As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(i)("weight") = weightValue & "%"
            totWeight = totWeight + weightValue
            ' totWeight already includes the last row's share here, so 100 - totWeight is the
            ' exact amount still needed to reach 100.
            If i = (dt.Rows.Count - 1) Then
                dt.Rows(i)("Weight") = (weightValue + (100 - totWeight)) & "%"
            End If
        Next
        ' The label is set to "100%" even when the list is empty and every weight is 0.
        lblTotCompWeight.Text = "100%"
        dt = Nothing
    End Sub

    'this is for competency selection
    Private Sub dgAvailCompetency_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgAvailCompetency.CellDoubleClick
        ' Double-clicking an available competency adds it, the same as the select button.
        btnSelCompetency_Click(sender, e)
    End Sub

    'this is for competency selection
    Private Sub btnDeselCompetency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeselCompetency.Click
        If dgSelectedCompetency.SelectedRows.Count = 0 Then Exit Sub
        Dim dtFields As System.Data.DataTable = CType(dgAvailCompetency.DataSource, System.Data.DataTable)
        ' Only ID, name and type go back to the available list. Weight and texts are dropped with
        ' the selected row.
        Dim nRow As System.Data.DataRow = dtFields.NewRow
        With dgSelectedCompetency.SelectedRows(0)
            nRow("ElementID") = .Cells(0).Value
            nRow("ElementName") = .Cells(1).Value
            nRow("ElementType") = .Cells(2).Value
        End With
        dtFields.Rows.Add(nRow)
        CType(dgSelectedCompetency.DataSource, DataTable).Rows.Remove(CType(dgSelectedCompetency.SelectedRows(0).DataBoundItem, DataRowView).Row)
        ' Removing a competency in percentage mode spreads 100% again over the ones left, so a
        ' manually set split is lost.
        If rbPCT.Checked Then Call SetPctWeight()
        ' Once the last competency is gone, cbUseCompetency is disabled and unchecked. This
        ' mirrors the enabling in btnSelCompetency_Click.
        If dgSelectedCompetency.RowCount = 0 Then
            cbUseCompetency.Enabled = False
            cbUseCompetency.Checked = False
        End If

    End Sub

    'this is for competency weight
    Private Sub dgCompetencyWeights_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgCompetencyWeights.CellBeginEdit
        ' Column 4 holds the weight. Its full text is kept in Tag for rollback. In percentage mode
        ' the last character is cut off only when the text is longer than one character, so a bare
        ' "0" stays as it is.
        If e.RowIndex >= 0 And e.RowIndex < dgCompetencyWeights.Rows.Count And e.ColumnIndex = 4 Then
            Dim strVal As String = dgCompetencyWeights.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Trim
            dgCompetencyWeights.Tag = strVal
            If rbPCT.Checked Then
                If strVal.Length > 1 Then strVal = strVal.Substring(0, strVal.Length - 1)
                dgCompetencyWeights.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = strVal
            End If
        End If
    End Sub

    'this is for competency weight
    Private Sub dgCompetencyWeights_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCompetencyWeights.CellEndEdit
        If e.RowIndex >= 0 And e.RowIndex < dgCompetencyWeights.RowCount And e.ColumnIndex = 4 Then
            If dgCompetencyWeights.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then Exit Sub
            Dim strVal As String = dgCompetencyWeights.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Trim
            Dim numVal As Double
            ' Text that will not parse brings back the value from before the edit.
            If Double.TryParse(strVal, numVal) = False Then
                MsgBox("Input correct value ...!", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                dgCompetencyWeights.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = dgCompetencyWeights.Tag
                Exit Sub
            End If
            Try
                Dim maxVal As Double = 0
                Dim sVal As String = CType(dgCompetencyWeights.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, String)
                Dim m As Double
                ' In percentage mode, m is the new value and maxVal sums it with every other row.
                ' DBNull counts as 0, and each other row is rewritten with a "%" on the way.
                If rbPCT.Checked Then
                    '*** This Condition will Execute when User chooses Rating PCT option ****
                    If sVal.Substring(sVal.Length - 1, 1) = "%" Then sVal = sVal.Substring(0, sVal.Length - 1)
                    m = Convert.ToDouble(sVal)
                    For i As Integer = 0 To dgCompetencyWeights.Rows.Count - 1
                        If i <> e.RowIndex Then
                            If IsDBNull(dgCompetencyWeights.Rows(i).Cells(e.ColumnIndex).Value) Then sVal = "0" Else sVal = CType(dgCompetencyWeights.Rows(i).Cells(e.ColumnIndex).Value, String)
                            If sVal.Substring(sVal.Length - 1, 1) = "%" Then sVal = sVal.Substring(0, sVal.Length - 1)
                            maxVal = maxVal + Convert.ToDouble(sVal)
                            dgCompetencyWeights.Rows(i).Cells(e.ColumnIndex).Value = sVal & "%"
                        Else
                            maxVal = maxVal + m
                        End If
                    Next
                    ' The message gives the largest value that would still fit, m - (maxVal -
                    ' 100). For example, with others at 30% and 40%, entering 50 makes maxVal 120
                    ' and the message reads 30. Entering 25 instead sets the label to "95%".
                    If maxVal > 100 Then
                        MsgBox("Maximum value is " & CType(m - (maxVal - 100), String), MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                        dgCompetencyWeights.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = dgCompetencyWeights.Tag
                    Else
                        lblTotCompWeight.Text = CStr(maxVal) & "%"
                        dgCompetencyWeights.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CType(m, String) & "%"
                    End If
                Else
                    '*** This Condition will Execute when User chooses Rating NUMBER option ****
                    m = Convert.ToDouble(sVal)
                    ' In number mode, a single weight should lie between 1 and 999.
                    If m < 1 Or m > 999 Then
                        MsgBox("Value must be between 1 and 999 ...!", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                        dgCompetencyWeights.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = dgCompetencyWeights.Tag
                        Exit Sub
                    End If
                    ' Every row, the edited one included, is summed here. Any "%" is removed so
                    ' the grid and the label show plain numbers in number mode.
                    For Each dRow As DataGridViewRow In dgCompetencyWeights.Rows
                        sVal = CType(dRow.Cells(e.ColumnIndex).Value, String)
                        If sVal.Substring(sVal.Length - 1, 1) = "%" Then sVal = sVal.Substring(0, sVal.Length - 1)
                        maxVal = maxVal + Convert.ToDouble(sVal)
                        dRow.Cells(e.ColumnIndex).Value = sVal
                    Next
                    lblTotCompWeight.Text = CStr(maxVal)
                End If
            Catch ex As Exception
                MsgBox("Fail Verifying data ...!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                dgCompetencyWeights.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = dgCompetencyWeights.Tag
                Exit Sub
            End Try
        End If
    End Sub

    'this is for competency weight
    Private Sub rbPCT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPCT.CheckedChanged
        ' Runs on both check and uncheck of rbPCT. It removes "%" from each weight, sums them, and
        ' puts "%" back only in percentage mode. Empty cells are left empty and count as nothing.
        Dim sVal As String = ""
        Dim total As Double = 0
        For Each dRow As DataGridViewRow In dgCompetencyWeights.Rows
            If dRow.Cells(4).Value Is Nothing Or IsDBNull(dRow.Cells(4).Value) Then sVal = "" Else sVal = CType(dRow.Cells(4).Value, String)
            If sVal.Length > 1 Then
                If sVal.Substring(sVal.Length - 1, 1) = "%" Then sVal = sVal.Substring(0, sVal.Length - 1)
            End If
            If sVal.Length > 0 Then total = total + Convert.ToDouble(sVal)
            If rbPCT.Checked = True And sVal.Trim <> "" Then
                sVal = sVal & "%"
            End If
            dRow.Cells(4).Value = sVal
        Next
        lblTotCompWeight.Text = total & IIf(rbPCT.Checked, "%", "")
        ' Percentage mode is refused when the weights already add up to more than 100. Setting
        ' rbPCT.Checked to False raises this handler again, and that second pass takes the "%" off
        ' the cells and the label. For example, weights 60 and 50 give 110, so the form goes back
        ' to number mode.
        If rbPCT.Checked And total > 100 Then
            MsgBox("Total maximum value is 100%", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            rbPCT.Checked = False
            rbNumber.Checked = True
        End If
    End Sub

    'this is for competency weight
    Private Sub dgCompetencyWeights_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgCompetencyWeights.CellFormatting
        ' Column 4 is made narrower, 50 instead of 55, once the grid has more than five rows. This
        ' happens each time a weight cell is formatted.
        If e.ColumnIndex = 4 Then
            If dgCompetencyWeights.Rows.Count > 5 Then
                dgCompetencyWeights.Columns(4).Width = 50
            Else
                dgCompetencyWeights.Columns(4).Width = 55
            End If
        End If
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click, NewToolStripButton.Click
        ' SelectedFormID is cleared first, then NewForm and SetDefaultNew run in that order. After
        ' that the first tab is shown.
        SelectedFormID = ""
        Call NewForm()
        Call SetDefaultNew()
        GlobalFunctions.ShowTab(TabControl1, 0)
    End Sub
End Class
