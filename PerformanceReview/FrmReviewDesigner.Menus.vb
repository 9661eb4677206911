Imports CompPerformanceReview

Partial Public Class FrmReviewDesigner
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

#Region "Variable"
    Private oCompetencyMarkFont As Font
#End Region

#Region "Function"
    ''' <summary>
    ''' Rebuilds the rating table from the on-screen rating lines, ordering them ascending or
    ''' descending according to rbLower.
    ''' </summary>
    Private Sub SaveRating()
        Dim oTable As DataTable = oDesigner.FormRatings
        With oTable
            Dim oRow As DataRow

            ' Existing rows are discarded first, so saving with fewer levels than before leaves no
            ' stale rows behind.
            .Rows.Clear()
            ' RatingID runs from 1 to the level count; the Select Case below relies on these rows
            ' already existing at indexes 0 to N-1.
            For i As Integer = 1 To numLevel.Value
                oRow = .NewRow
                oRow("RatingID") = i
                .Rows.Add(oRow)
            Next

            Select Case numLevel.Value
                Case 2
                    ' Text is stored exactly as typed; any conversion to a number depends on the
                    ' column types of the FormRatings table.
                    .Rows.Item(0).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate2.Text, txtRate1.Text)
                    .Rows.Item(0).Item("RatingText") = IIf(rbLower.Checked, cboRate2.Text, cboRate1.Text)
                    .Rows.Item(0).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom2.Text, txtFrom1.Text)
                    .Rows.Item(0).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo2.Text, txtTo1.Text)

                    .Rows.Item(1).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate1.Text, txtRate2.Text)
                    .Rows.Item(1).Item("RatingText") = IIf(rbLower.Checked, cboRate1.Text, cboRate2.Text)
                    .Rows.Item(1).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom1.Text, txtFrom2.Text)
                    .Rows.Item(1).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo1.Text, txtTo2.Text)

                Case 3
                    .Rows.Item(0).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate3.Text, txtRate1.Text)
                    .Rows.Item(0).Item("RatingText") = IIf(rbLower.Checked, cboRate3.Text, cboRate1.Text)
                    .Rows.Item(0).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom3.Text, txtFrom1.Text)
                    .Rows.Item(0).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo3.Text, txtTo1.Text)

                    ' With 3 levels the middle line maps to the middle row in either order, so no
                    ' IIf is needed.
                    .Rows.Item(1).Item("RatingNumeric") = txtRate2.Text
                    .Rows.Item(1).Item("RatingText") = cboRate2.Text
                    .Rows.Item(1).Item("BreakPointLower") = txtFrom2.Text
                    .Rows.Item(1).Item("BreakPointUpper") = txtTo2.Text

                    .Rows.Item(2).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate1.Text, txtRate3.Text)
                    .Rows.Item(2).Item("RatingText") = IIf(rbLower.Checked, cboRate1.Text, cboRate3.Text)
                    .Rows.Item(2).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom1.Text, txtFrom3.Text)
                    .Rows.Item(2).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo1.Text, txtTo3.Text)

                Case 4
                    .Rows.Item(0).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate4.Text, txtRate1.Text)
                    .Rows.Item(0).Item("RatingText") = IIf(rbLower.Checked, cboRate4.Text, cboRate1.Text)
                    .Rows.Item(0).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom4.Text, txtFrom1.Text)
                    .Rows.Item(0).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo4.Text, txtTo1.Text)

                    .Rows.Item(1).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate3.Text, txtRate2.Text)
                    .Rows.Item(1).Item("RatingText") = IIf(rbLower.Checked, cboRate3.Text, cboRate2.Text)
                    .Rows.Item(1).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom3.Text, txtFrom2.Text)
                    .Rows.Item(1).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo3.Text, txtTo2.Text)

                    .Rows.Item(2).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate2.Text, txtRate3.Text)
                    .Rows.Item(2).Item("RatingText") = IIf(rbLower.Checked, cboRate2.Text, cboRate3.Text)
                    .Rows.Item(2).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom2.Text, txtFrom3.Text)
                    .Rows.Item(2).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo2.Text, txtTo3.Text)

                    .Rows.Item(3).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate1.Text, txtRate4.Text)
                    .Rows.Item(3).Item("RatingText") = IIf(rbLower.Checked, cboRate1.Text, cboRate4.Text)
                    .Rows.Item(3).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom1.Text, txtFrom4.Text)
                    .Rows.Item(3).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo1.Text, txtTo4.Text)

                Case 5
                    .Rows.Item(0).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate5.Text, txtRate1.Text)
                    .Rows.Item(0).Item("RatingText") = IIf(rbLower.Checked, cboRate5.Text, cboRate1.Text)
                    .Rows.Item(0).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom5.Text, txtFrom1.Text)
                    .Rows.Item(0).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo5.Text, txtTo1.Text)

                    .Rows.Item(1).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate4.Text, txtRate2.Text)
                    .Rows.Item(1).Item("RatingText") = IIf(rbLower.Checked, cboRate4.Text, cboRate2.Text)
                    .Rows.Item(1).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom4.Text, txtFrom2.Text)
                    .Rows.Item(1).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo4.Text, txtTo2.Text)

                    .Rows.Item(2).Item("RatingNumeric") = txtRate3.Text
                    .Rows.Item(2).Item("RatingText") = cboRate3.Text
                    .Rows.Item(2).Item("BreakPointLower") = txtFrom3.Text
                    .Rows.Item(2).Item("BreakPointUpper") = txtTo3.Text

                    .Rows.Item(3).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate2.Text, txtRate4.Text)
                    .Rows.Item(3).Item("RatingText") = IIf(rbLower.Checked, cboRate2.Text, cboRate4.Text)
                    .Rows.Item(3).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom2.Text, txtFrom4.Text)
                    .Rows.Item(3).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo2.Text, txtTo4.Text)

                    .Rows.Item(4).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate1.Text, txtRate5.Text)
                    .Rows.Item(4).Item("RatingText") = IIf(rbLower.Checked, cboRate1.Text, cboRate5.Text)
                    .Rows.Item(4).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom1.Text, txtFrom5.Text)
                    .Rows.Item(4).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo1.Text, txtTo5.Text)

                Case 6
                    .Rows.Item(0).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate6.Text, txtRate1.Text)
                    .Rows.Item(0).Item("RatingText") = IIf(rbLower.Checked, cboRate6.Text, cboRate1.Text)
                    .Rows.Item(0).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom6.Text, txtFrom1.Text)
                    .Rows.Item(0).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo6.Text, txtTo1.Text)

                    .Rows.Item(1).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate5.Text, txtRate2.Text)
                    .Rows.Item(1).Item("RatingText") = IIf(rbLower.Checked, cboRate5.Text, cboRate2.Text)
                    .Rows.Item(1).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom5.Text, txtFrom2.Text)
                    .Rows.Item(1).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo5.Text, txtTo2.Text)

                    .Rows.Item(2).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate4.Text, txtRate3.Text)
                    .Rows.Item(2).Item("RatingText") = IIf(rbLower.Checked, cboRate4.Text, cboRate3.Text)
                    .Rows.Item(2).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom4.Text, txtFrom3.Text)
                    .Rows.Item(2).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo4.Text, txtTo3.Text)

                    .Rows.Item(3).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate3.Text, txtRate4.Text)
                    .Rows.Item(3).Item("RatingText") = IIf(rbLower.Checked, cboRate3.Text, cboRate4.Text)
                    .Rows.Item(3).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom3.Text, txtFrom4.Text)
                    .Rows.Item(3).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo3.Text, txtTo4.Text)

                    .Rows.Item(4).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate2.Text, txtRate5.Text)
                    .Rows.Item(4).Item("RatingText") = IIf(rbLower.Checked, cboRate2.Text, cboRate5.Text)
                    .Rows.Item(4).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom2.Text, txtFrom5.Text)
                    .Rows.Item(4).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo2.Text, txtTo5.Text)

                    .Rows.Item(5).Item("RatingNumeric") = IIf(rbLower.Checked, txtRate1.Text, txtRate6.Text)
                    .Rows.Item(5).Item("RatingText") = IIf(rbLower.Checked, cboRate1.Text, cboRate6.Text)
                    .Rows.Item(5).Item("BreakPointLower") = IIf(rbLower.Checked, txtFrom1.Text, txtFrom6.Text)
                    .Rows.Item(5).Item("BreakPointUpper") = IIf(rbLower.Checked, txtTo1.Text, txtTo6.Text)
            End Select

        End With
        ' The table was filled in place, and it is then assigned back through the FormRatings
        ' property.
        oDesigner.FormRatings = oTable
    End Sub

    ''' <summary>
    ''' Marks a cell bold italic purple by changing the style on the formatting event arguments,
    ''' which the grid then uses to draw that cell.
    ''' </summary>
    Private Sub SetFormatCell(ByRef e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)
        If oCompetencyMarkFont Is Nothing Then oCompetencyMarkFont = New Font(e.CellStyle.Font, FontStyle.Bold Or FontStyle.Italic)
        e.CellStyle.Font = oCompetencyMarkFont
        e.CellStyle.ForeColor = Color.Purple
    End Sub

    ''' <summary>
    ''' Sets default weightings in dgSectionWeight. Row 0 belongs to section '22' and row 1 to
    ''' section '24'. Both selected gives 50% each. Only one selected gives that row 100%, while the
    ''' other row shows 0%, is read-only and is greyed. Neither selected leaves both rows at 0%,
    ''' read-only and grey.
    ''' </summary>
    Private Sub SetWeightingSummary()
        If oDesigner Is Nothing Then Exit Sub

        Dim oRows() As DataRow
        ' Both weightings are reset first, so a section that has been deselected never keeps an
        ' older percentage.
        dgSectionWeight.Rows(0).Cells(1).Value = "0%"
        dgSectionWeight.Rows(1).Cells(1).Value = "0%"
        ' Assumes dgSelectedSection is bound directly to a DataTable with a SectionID column; the
        ' filters compare SectionID as a quoted string.
        Dim oTable As DataTable = dgSelectedSection.DataSource
        oRows = oTable.Select("SectionID='22'")
        If oRows.Length < 1 Then
            dgSectionWeight.Rows(0).Cells(1).ReadOnly = True
            dgSectionWeight.Rows(0).Cells(1).Value = "0%"
            dgSectionWeight.Rows(0).Cells(1).Style.BackColor = Color.LightGray
            oRows = oTable.Select("SectionID='24'")
            ' When '22' is missing and '24' is present, row 1 gets 100% here; the second block
            ' below then settles row 1's editability and final value.
            If oRows.Length > 0 Then dgSectionWeight.Rows(1).Cells(1).Value = "100%"
        Else
            oRows = oTable.Select("SectionID='24'")
            dgSectionWeight.Rows(0).Cells(1).ReadOnly = False
            dgSectionWeight.Rows(0).Cells(1).Style.BackColor = Color.White
            ' With both sections present each starts at 50%; if '24' is absent, row 0 gets 100%.
            dgSectionWeight.Rows(0).Cells(1).Value = IIf(oRows.Length > 0, "50%", "100%")
        End If
        ' Mirrors the first block for row 1; when '24' is missing and '22' is present, it sets row
        ' 0 to 100% again after locking row 1.
        oRows = oTable.Select("SectionID='24'")
        If oRows.Length < 1 Then
            dgSectionWeight.Rows(1).Cells(1).ReadOnly = True
            dgSectionWeight.Rows(1).Cells(1).Value = "0%"
            dgSectionWeight.Rows(1).Cells(1).Style.BackColor = Color.LightGray
            oRows = oTable.Select("SectionID='22'")
            If oRows.Length > 0 Then dgSectionWeight.Rows(0).Cells(1).Value = "100%"
        Else
            oRows = oTable.Select("SectionID='22'")
            dgSectionWeight.Rows(1).Cells(1).ReadOnly = False
            dgSectionWeight.Rows(1).Cells(1).Style.BackColor = Color.White
            dgSectionWeight.Rows(1).Cells(1).Value = IIf(oRows.Length > 0, "50%", "100%")
        End If

    End Sub

#End Region


#Region "Event"
    ''' <summary>
    ''' Calls SaveForm with True, the same call as Save As, rather than the False call used by the
    ''' Save menu item.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Call SaveForm(True)
    End Sub

    ''' <summary>
    ''' Double-clicking a selected competency has the same effect as pressing the deselect button.
    ''' </summary>
    Private Sub dgSelectedCompetency_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSelectedCompetency.CellDoubleClick
        btnDeselCompetency.PerformClick()
    End Sub

    ''' <summary>
    ''' Leaves column 0 alone and styles every other cell of a row whose column 5 is not blank.
    ''' </summary>
    Private Sub dgSelectedCompetency_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgSelectedCompetency.CellFormatting
        If e.ColumnIndex = 0 Then
            Exit Sub
        End If
        ' Column 5 must hold a value for every row, since its ToString is called directly before
        ' trimming.
        If dgSelectedCompetency.Rows.Item(e.RowIndex).Cells(5).Value.ToString.Trim <> "" Then
            Call SetFormatCell(e)
        End If
    End Sub

    ''' <summary>
    ''' Prints a sample form: the blank document is generated first, then FrmDocReviewBlank is
    ''' opened for the current SelectedFormID, so the document exists before the viewer shows it.
    ''' </summary>
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        'Print sample form
        GlobalVariable.oDoc.GenerateBlankForm(oConfig.CompanyName, oConfig)
        Dim oFrm As New FrmDocReviewBlank
        oFrm.FormID = Convert.ToInt32(SelectedFormID)
        ' Opens as a modal dialog owned by this form, so the designer cannot be used until the
        ' preview is closed.
        oFrm.ShowDialog(Me)
        oFrm = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Forwards to the toolbar Open handler with the same sender and arguments, so both entry
    ''' points behave the same way.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call OpenToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Save passes False to SaveForm, while Save As and ToolStripButton1 pass True.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Call SaveForm(False)
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Call SaveForm(True)
    End Sub

    ''' <summary>
    ''' The Print Form menu item reuses the toolbar print handler, so both generate and show the
    ''' blank form the same way.
    ''' </summary>
    Private Sub PrintFormToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintFormToolStripMenuItem.Click
        Call PrintToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Closes the designer through the normal Close path, so the form's closing events still run.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

#End Region

End Class
