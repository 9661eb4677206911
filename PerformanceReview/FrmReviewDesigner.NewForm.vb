Imports Crownwood.DotNetMagic.Controls
Imports Crownwood.DotNetMagic.Common
Imports System.Data.SqlClient

Partial Public Class FrmReviewDesigner
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

#Region "Form Variable And Intialization"

    'local variable for form level calculation

#End Region

#Region "Form Levels"

    ''' <summary>
    ''' Spreads the six stored rating rows over the six on-screen slots, in one of two directions.
    ''' Each row's text, number and breakpoints go to one slot's controls, and that slot's RateLevel
    ''' field gets the row's RatingNumeric.
    ''' </summary>
    Private Sub Get_6_Rating_Levels()
        ' An empty rating table leaves every slot as it was. Any non-empty table is read at rows 0
        ' through 5, so it must hold all six rows.
        If oDesigner.FormRatings.Rows.Count > 0 Then
            Dim SixLevelRow, FiveLevelRow, FourLevelRow, ThreeLevelRow, TwoLevelRow, OneLevelRow As DataRow
            ' Row 0 goes to slot 6 when OneLowest is set and to slot 1 otherwise. Every later row
            ' follows the same mirror rule: row n lands in slot 6 - n or slot n + 1.
            SixLevelRow = oDesigner.FormRatings.Rows(0)
            strUserFormLevel1Text = SixLevelRow.Item("RatingText")
            If oDesigner.OneLowest Then
                cboRate6.Text = strUserFormLevel1Text
                txtRate6.Text = SixLevelRow.Item("RatingNumeric")
                txtFrom6.Text = FormatNumber(SixLevelRow.Item("BreakpointLower"), 2)
                txtTo6.Text = FormatNumber(SixLevelRow.Item("BreakpointUpper"), 2)
                ' RateLevel6 takes the slot's numeric value, so the RateLevel fields follow slot
                ' order while the strUserFormLevel texts follow row order.
                RateLevel6 = SixLevelRow.Item("RatingNumeric")
            Else
                cboRate1.Text = strUserFormLevel1Text
                txtRate1.Text = SixLevelRow.Item("RatingNumeric")
                txtFrom1.Text = FormatNumber(SixLevelRow.Item("BreakpointLower"), 2)
                txtTo1.Text = FormatNumber(SixLevelRow.Item("BreakpointUpper"), 2)
                RateLevel1 = SixLevelRow.Item("RatingNumeric")
            End If
            ' Each row variable is cleared once its slot is filled.
            SixLevelRow = Nothing

            ' Row 1 fills slot 5 when OneLowest is set, else slot 2.
            FiveLevelRow = oDesigner.FormRatings.Rows(1)
            strUserFormLevel2Text = FiveLevelRow.Item("RatingText")
            If oDesigner.OneLowest Then
                cboRate5.Text = strUserFormLevel2Text
                txtRate5.Text = FiveLevelRow.Item("RatingNumeric")
                txtFrom5.Text = FormatNumber(FiveLevelRow.Item("BreakpointLower"), 2)
                txtTo5.Text = FormatNumber(FiveLevelRow.Item("BreakpointUpper"), 2)
                RateLevel5 = FiveLevelRow.Item("RatingNumeric")
            Else
                cboRate2.Text = strUserFormLevel2Text
                txtRate2.Text = FiveLevelRow.Item("RatingNumeric")
                txtFrom2.Text = FormatNumber(FiveLevelRow.Item("BreakpointLower"), 2)
                txtTo2.Text = FormatNumber(FiveLevelRow.Item("BreakpointUpper"), 2)
                RateLevel2 = FiveLevelRow.Item("RatingNumeric")
            End If
            FiveLevelRow = Nothing

            ' Row 2 fills slot 4 when OneLowest is set, else slot 3.
            FourLevelRow = oDesigner.FormRatings.Rows(2)
            strUserFormLevel3Text = FourLevelRow.Item("RatingText")
            If oDesigner.OneLowest Then
                cboRate4.Text = strUserFormLevel3Text
                txtRate4.Text = FourLevelRow.Item("RatingNumeric")
                txtFrom4.Text = FormatNumber(FourLevelRow.Item("BreakpointLower"), 2)
                txtTo4.Text = FormatNumber(FourLevelRow.Item("BreakpointUpper"), 2)
                RateLevel4 = FourLevelRow.Item("RatingNumeric")
            Else
                cboRate3.Text = strUserFormLevel3Text
                txtRate3.Text = FourLevelRow.Item("RatingNumeric")
                txtFrom3.Text = FormatNumber(FourLevelRow.Item("BreakpointLower"), 2)
                txtTo3.Text = FormatNumber(FourLevelRow.Item("BreakpointUpper"), 2)
                RateLevel3 = FourLevelRow.Item("RatingNumeric")
            End If
            FourLevelRow = Nothing

            ' Row 3 crosses over: slot 3 when OneLowest is set, slot 4 otherwise. Taken with row
            ' 2, the middle pair swaps between the two modes.
            ThreeLevelRow = oDesigner.FormRatings.Rows(3)
            strUserFormLevel4Text = ThreeLevelRow.Item("RatingText")
            If oDesigner.OneLowest Then
                cboRate3.Text = strUserFormLevel4Text
                txtRate3.Text = ThreeLevelRow.Item("RatingNumeric")
                txtFrom3.Text = FormatNumber(ThreeLevelRow.Item("BreakpointLower"), 2)
                txtTo3.Text = FormatNumber(ThreeLevelRow.Item("BreakpointUpper"), 2)
                RateLevel3 = ThreeLevelRow.Item("RatingNumeric")
            Else
                cboRate4.Text = strUserFormLevel4Text
                txtRate4.Text = ThreeLevelRow.Item("RatingNumeric")
                txtFrom4.Text = FormatNumber(ThreeLevelRow.Item("BreakpointLower"), 2)
                txtTo4.Text = FormatNumber(ThreeLevelRow.Item("BreakpointUpper"), 2)
                RateLevel4 = ThreeLevelRow.Item("RatingNumeric")
            End If
            ThreeLevelRow = Nothing

            ' Row 4 fills slot 2 when OneLowest is set, else slot 5.
            TwoLevelRow = oDesigner.FormRatings.Rows(4)
            strUserFormLevel5Text = TwoLevelRow.Item("RatingText")
            If oDesigner.OneLowest Then
                cboRate2.Text = strUserFormLevel5Text
                txtRate2.Text = TwoLevelRow.Item("RatingNumeric")
                txtFrom2.Text = FormatNumber(TwoLevelRow.Item("BreakpointLower"), 2)
                txtTo2.Text = FormatNumber(TwoLevelRow.Item("BreakpointUpper"), 2)
                RateLevel2 = TwoLevelRow.Item("RatingNumeric")
            Else
                cboRate5.Text = strUserFormLevel5Text
                txtRate5.Text = TwoLevelRow.Item("RatingNumeric")
                txtFrom5.Text = FormatNumber(TwoLevelRow.Item("BreakpointLower"), 2)
                txtTo5.Text = FormatNumber(TwoLevelRow.Item("BreakpointUpper"), 2)
                RateLevel5 = TwoLevelRow.Item("RatingNumeric")
            End If
            TwoLevelRow = Nothing

            ' The last row, row 5, fills slot 1 when OneLowest is set, so the sixth row sits at
            ' the low end. Otherwise it fills slot 6.
            OneLevelRow = oDesigner.FormRatings.Rows(5)
            strUserFormLevel6Text = OneLevelRow.Item("RatingText")
            If oDesigner.OneLowest Then
                cboRate1.Text = strUserFormLevel6Text
                txtRate1.Text = OneLevelRow.Item("RatingNumeric")
                txtFrom1.Text = FormatNumber(OneLevelRow.Item("BreakpointLower"), 2)
                txtTo1.Text = FormatNumber(OneLevelRow.Item("BreakpointUpper"), 2)
                RateLevel1 = OneLevelRow.Item("RatingNumeric")
            Else
                cboRate6.Text = strUserFormLevel6Text
                txtRate6.Text = OneLevelRow.Item("RatingNumeric")
                txtFrom6.Text = FormatNumber(OneLevelRow.Item("BreakpointLower"), 2)
                txtTo6.Text = FormatNumber(OneLevelRow.Item("BreakpointUpper"), 2)
                RateLevel6 = OneLevelRow.Item("RatingNumeric")
            End If
            OneLevelRow = Nothing

        End If
    End Sub

#End Region

#Region "Form Setup"

    ''' <summary>
    ''' Hides key columns and sets headers, widths, read-only state and sort mode by column index.
    ''' It must run after the grids are bound, and the indexes assume the column order of the tables
    ''' NewForm binds.
    ''' </summary>
    Private Sub SetDatagridFormat()
        ' Mono rebuilds a bound grid's columns when its handle is made (as its tab is first shown), so the handles come first.
        For Each g As DataGridView In {dgAvailCompetency, dgSelectedCompetency, dgCompetencyWeights, dgAvailFields, dgSelectedFields} : g.Handle.ToString() : Next
        With dgAvailSections
            ' Columns 0 and 2 are hidden, so only the name in column 1 shows. It spans the grid
            ' less 20 pixels.
            .Columns(0).Visible = False
            .Columns(2).Visible = False

            .Columns(1).Width = dgAvailSections.Width - 20
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

            .Invalidate()
        End With

        With dgSelectedSection
            ' Columns 0, 3 and 4 are hidden. Column 1 is the grey read-only section name, and
            ' column 2 is the editable substitute name.
            .Columns(0).Visible = False
            .Columns(3).Visible = False
            .Columns(4).Visible = False

            .Columns(1).DefaultCellStyle.BackColor = Color.LightGray
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).ReadOnly = True
            ' With a 400-pixel grid, column 1 gets CInt(400 / 2 - 5) = 195 and column 2 gets 400 -
            ' 195 - 3 = 202. CInt rounds halves to even, so an odd width such as 401 gives 195.5
            ' and then 196.
            .Columns(1).Width = CInt((dgSelectedSection.Width / 2) - 5)
            .Columns(1).HeaderText = "Selected Sections"

            .Columns(2).Width = dgSelectedSection.Width - .Columns(1).Width - 3
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).HeaderText = "Subtitute Section Names"

            .Invalidate()

        End With

        With dgAvailCompetency
            .Columns(0).Visible = False
            .Columns(3).Visible = False

            .Columns(1).Width = 200
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).HeaderText = "Available Competencies"

            ' The Type column is sized from dgAvailSections' width, not from this grid's own
            ' width. It fills what is left after the fixed 200-pixel name column, less 20.
            .Columns(2).Width = dgAvailSections.Width - .Columns(1).Width - 20
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).HeaderText = "Type"
            .Invalidate()

        End With

        With dgSelectedCompetency
            .Columns(0).Visible = False
            .Columns(4).Visible = False
            ' The three visible columns are a grey read-only name (150), a grey read-only type
            ' (55) and an editable substitute name. The substitute column takes the remaining
            ' width minus 3.
            .Columns(5).Visible = False

            .Columns(1).DefaultCellStyle.BackColor = Color.LightGray
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).ReadOnly = True
            .Columns(1).Width = 150
            .Columns(1).HeaderText = "Selected Competencies"

            .Columns(2).DefaultCellStyle.BackColor = Color.LightGray
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).ReadOnly = True
            .Columns(2).Width = 55
            .Columns(2).HeaderText = "Type"

            .Columns(3).Width = dgSelectedCompetency.Width - .Columns(1).Width - .Columns(2).Width - 3
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).HeaderText = "Subtitute Names"
            .Invalidate()

        End With

        With dgCompetencyWeights
            .Columns(0).DefaultCellStyle.BackColor = Color.LightGray
            .Columns(0).ReadOnly = True
            ' Column 0 is styled grey and read-only but also hidden. Of the table's columns, only
            ' name (1) and weight (4) stay visible.
            .Columns(0).Visible = False
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False

            .Columns(1).DefaultCellStyle.BackColor = Color.LightGray
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).ReadOnly = True
            .Columns(1).Width = 280
            .Columns(1).HeaderText = "Performance Competencies"

            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).Width = 50
            .Columns(4).HeaderText = "Weights"
            .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            ' Weights are right-aligned in both header and cells so their digits line up.
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Invalidate()
        End With

        With dgAvailFields
            .Columns(0).Visible = False

            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).HeaderText = "Available Fields"
            ' This column is also sized from dgAvailSections' width, like the competency Type
            ' column.
            .Columns(1).Width = dgAvailSections.Width - 20
            .Invalidate()
        End With
        With dgSelectedFields
            .Columns(0).Visible = False


            .Columns(1).DefaultCellStyle.BackColor = Color.LightGray
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).ReadOnly = True
            ' Field names take half the grid less 10, and the editable substitute field name
            ' column gets the rest less 3.
            .Columns(1).Width = CInt((dgSelectedFields.Width / 2) - 10)
            .Columns(1).HeaderText = "Selected Fields"

            .Columns(2).Width = dgSelectedFields.Width - .Columns(1).Width - 3
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable


            .Columns(2).HeaderText = "Subtitute Field Names"
            .Invalidate()
        End With


    End Sub

#End Region

#Region "New Form"

    ''' <summary>
    ''' Resets the screen to a blank "Untitled" form. It rebinds every list grid, rebuilds the
    ''' weight table and resets the rating levels, then shows the first tab.
    ''' </summary>
    Private Sub NewForm()
        ' oDesigner is replaced here, so the tables read below come from GlobalVariable.oForm.
        oDesigner = GlobalVariable.oForm

        txtFormName.Text = "Untitled"
        txtTitle.Text = ""
        cbFactor.Checked = False

        numLevel.Value = 5
        rbLower.Checked = True
        cbShowDesc.Checked = True
        cbShowNumeric.Checked = False

        'set include in total score checkbox
        cbIncludeNumeric.Checked = True


        Dim TableLocal As DataTable = Nothing

        ' numLevel and rbLower get the same values set a few lines above.
        numLevel.Value = 5
        rbLower.Checked = True


        lblTotCompWeight.Text = ""

        ' Every grid is unbound first, so old rows and column settings are dropped before the new
        ' tables are bound.
        dgAvailSections.DataSource = Nothing
        dgSelectedSection.DataSource = Nothing
        dgAvailCompetency.DataSource = Nothing
        dgSelectedCompetency.DataSource = Nothing
        dgCompetencyWeights.DataSource = Nothing
        dgAvailFields.DataSource = Nothing
        dgSelectedFields.DataSource = Nothing

        ' No DoEvents while the grids are unbound: Mono's DataGridView throws painting an unbound
        ' grid that was scrolled sideways (a current cell set past its hidden column 0).


        'Create Availabe Section
        oConfig.GetListMasterSection(TableLocal, True, -1)
        ' TableLocal is Nothing before the call above, so this Copy needs that call to have
        ' assigned it. Copy keeps the rows, so the available list shows every master section.
        dgAvailSections.DataSource = TableLocal.Copy
        TableLocal = Nothing

        'create selected section , foreign column and complete column datsource
        TableLocal = oDesigner.FormSections
        ' Clone copies only the schema, so the selected list starts empty but keeps the designer
        ' table's columns for SetDatagridFormat's indexes.
        dgSelectedSection.DataSource = TableLocal.Clone
        TableLocal = Nothing

        'create availble competency
        oConfig.GetListMasterElementsForDesign("STD", GlobalVariable.iCompetencyVersion, TableLocal)
        dgAvailCompetency.DataSource = TableLocal.Copy
        TableLocal = Nothing

        'create selected competency and weight
        TableLocal = oDesigner.FormElements
        dgSelectedCompetency.DataSource = TableLocal.Clone
        ' The weights grid shows the same table, so the competencies picked get their weights there.
        dgCompetencyWeights.DataSource = dgSelectedCompetency.DataSource
        TableLocal = Nothing

        'create available and selected fields
        oConfig.GetListMasterFields(TableLocal)
        dgAvailFields.DataSource = TableLocal.Copy
        TableLocal = Nothing
        'create selected fields
        TableLocal = oDesigner.FormFields
        ' TableLocal still points at FormFields after this line. That is harmless because it is
        ' not used again.
        dgSelectedFields.DataSource = TableLocal.Clone
        'set gird format
        SetDatagridFormat()


        'set up weight for comp
        dgSectionWeight.Rows.Clear()
        ' The three rows are added unbound and filled by index. Row 0 is competencies, row 1 goals
        ' and row 2 the overall total.
        Dim curRow As DataGridViewRow = Nothing
        For i As Integer = 1 To 3
            curRow = New DataGridViewRow
            dgSectionWeight.Rows.Add(curRow)
        Next
        With dgSectionWeight
            .Columns(0).ReadOnly = True
            .Columns(0).Resizable = DataGridViewTriState.False
            .Columns(1).Resizable = DataGridViewTriState.False

            With .Rows(0)
                .Cells(0).Value = "Performance Competencies"
                .Cells(0).Style.BackColor = Color.LightGray
                ' Weights start as "0%" text strings, not numbers.
                .Cells(1).Value = "0%"
                .Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Rows(1)
                .Cells(0).Value = "Current Goals"
                .Cells(0).Style.BackColor = Color.LightGray
                .Cells(1).Value = "0%"
                .Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Rows(2)
                .Cells(0).Value = "Overall"
                .Cells(0).Style.BackColor = Color.LightGray
                ' The overall cell is read-only and grey, so only the competency and goal rows
                ' take input.
                .Cells(1).ReadOnly = True
                .Cells(1).Value = "0%"
                .Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Cells(1).Style.BackColor = Color.LightGray
            End With
        End With

        'intialized factors
        cbUseGoal.Checked = False
        cbUseCompetency.Checked = False

        'reset form level
        btnResetRatingLevel_Click(Nothing, Nothing)

        TabControl1.Invalidate()

        'disable all buttons at tool strip
        PrintToolStripButton.Enabled = False
        PrintFormToolStripMenuItem.Enabled = False
        DeleteToolStripMenuItem.Enabled = False

        ' Passes tab index 0 to ShowTab.
        ShowTab(TabControl1, 0)


    End Sub
    ''' <summary>
    ''' Fills a blank form with default picks from the available grids NewForm bound, so it must run
    ''' after NewForm. The ID lists are fixed, and any ID not found is skipped without error.
    ''' </summary>
    Private Sub SetDefaultNew()

        ' Sections are picked in this call order by matching the hidden ID in column 0.
        AddDefaultSection(24)
        AddDefaultSection(22)
        AddDefaultSection(2)
        AddDefaultSection(11)
        AddDefaultSection(6)
        AddDefaultSection(10)
        AddDefaultSection(5)
        AddDefaultSection(4)

        ' Headings are matched against the field IDs in dgAvailFields column 0.
        AddDefaultHeading(1)
        AddDefaultHeading(5)
        AddDefaultHeading(3)
        AddDefaultHeading(2)
        AddDefaultHeading(15)
        AddDefaultHeading(16)
        AddDefaultHeading(8)
        AddDefaultHeading(9)


        'applied column format
        SetDatagridFormat()

    End Sub

    ''' <summary>
    ''' Finds the first available field whose column-0 ID equals HeadID and makes it the current
    ''' cell, so btnSelHeading_Click acts on that row. It stops at the first match, so a repeated ID
    ''' adds only one row.
    ''' </summary>
    Private Sub AddDefaultHeading(ByVal HeadID As Integer)
        Dim iRows As Integer
        Dim i As Integer
        ' iRows is the last index. Five rows give iRows = 4, and the loop checks rows 0 to 4.
        iRows = dgAvailFields.Rows.Count - 1
        For i = 0 To iRows

            ' The cell value is compared to the integer late-bound, so a cell holding 15 matches
            ' HeadID 15.
            If dgAvailFields.Rows(i).Cells(0).Value = HeadID Then
                dgAvailFields.CurrentCell = dgAvailFields.Rows(i).Cells(1)
                btnSelHeading_Click(Nothing, Nothing)
                ' The cursor goes back to row 0 only when the grid has at least three rows (iRows
                ' > 1). With one or two rows it stays on the matched row.
                If iRows > 1 Then dgAvailFields.CurrentCell = dgAvailFields.Rows(0).Cells(1)
                Return
            End If
        Next


    End Sub

    ''' <summary>
    ''' Works like AddDefaultHeading, but on dgAvailSections, and hands the matched row to
    ''' btnSelSection_Click. If no row matches, nothing is selected.
    ''' </summary>
    Private Sub AddDefaultSection(ByVal SectionID As Integer)
        Dim iRows As Integer
        Dim i As Integer
        iRows = dgAvailSections.Rows.Count - 1
        For i = 0 To iRows

            ' Only the first row with this SectionID is used, because Return leaves the loop
            ' straight after the selection.
            If dgAvailSections.Rows(i).Cells(0).Value = SectionID Then
                dgAvailSections.CurrentCell = dgAvailSections.Rows(i).Cells(1)
                btnSelSection_Click(Nothing, Nothing)
                If iRows > 1 Then dgAvailSections.CurrentCell = dgAvailSections.Rows(0).Cells(1)
                Return
            End If
        Next


    End Sub

#End Region

End Class
