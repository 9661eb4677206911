Partial Public Class FrmDesignerMaintenance
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    ''' <summary>
    ''' The shared configuration object is created only on first load and reused afterwards, and it
    ''' must exist before any grid is loaded because every Load method below calls into it.
    ''' </summary>
    Private Sub FrmDesignerMaintenance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If GlobalVariable.oConfig Is Nothing Then
            GlobalVariable.oConfig = New CompPerformanceReview.Configuration(GlobalVariable.gstrDBConfig)
        End If

        ' A non-empty ErrMessage means the configuration back end failed, so loading stops here.
        ' The grids stay unbound, the competency labels keep their designer text, and only the
        ' field save button is disabled.
        If GlobalVariable.oConfig.ErrMessage <> "" Then
            btnSaveField.Enabled = False
            MsgBox(GlobalVariable.oConfig.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        ' Both labels start blank because no competency has been chosen yet.
        lblCompetencyDevPlan.Text = ""
        lblCompetencyInteli.Text = ""

        'Section
        LoadDataSection()

        'Fields
        LoadDataFields()

        'Rating
        LoadDataRatings()

        'Competency Working/Factor for Intelitext Value
        LoadCompetencyFactor()

        ' The first tab is shown only after all grids are bound. Their RowEnter handlers have
        ' therefore already been able to fill the edit boxes.
        GlobalFunctions.ShowTab(TabControl1, 0)
    End Sub

    ''' <summary>
    ''' oldPage is Nothing when no page was selected before, so that case is skipped. Leaving the
    ''' Intelitext or development-plan page disables it, and nothing in this handler enables it
    ''' again.
    ''' </summary>
    Private Sub TabControl1_SelectionChanged(ByVal sender As Crownwood.DotNetMagic.Controls.TabControl, ByVal oldPage As Crownwood.DotNetMagic.Controls.TabPage, ByVal newPage As Crownwood.DotNetMagic.Controls.TabPage) Handles TabControl1.SelectionChanged
        If oldPage Is Nothing Then : Exit Sub : End If
        If oldPage.Name = "TabIntelitext" OrElse oldPage.Name = "TabDevPlan" Then
            oldPage.Enabled = False
        End If
    End Sub

#Region "Section"
    ''' <summary>
    ''' Every save calls this again after a successful write. Clearing DataSource first drops the
    ''' old binding, and if the query fails the grid is left empty rather than showing stale rows.
    ''' </summary>
    Private Sub LoadDataSection()
        dgSection.DataSource = Nothing
        Dim dt As DataTable = Nothing
        If Not (GlobalVariable.oConfig.GetListMasterSection(dt, False, -1)) Then
            MsgBox(GlobalVariable.oConfig.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        Try
            dgSection.DataSource = dt
            ' Column 2 holds the Y/N flag, which the row handler reads even while it is hidden.
            ' Column 1 takes the remaining width: for a 400-pixel grid with a 100-pixel first
            ' column it gets 295.
            dgSection.Columns(2).Visible = False
            dgSection.Columns(1).Width = dgSection.Width - dgSection.Columns(0).Width - 5
        Catch ex As Exception
            MsgBox(ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Binding, reloading and moving the selection all raise RowEnter. Each time it copies the
    ''' current row into the edit boxes, and only the exact value "Y" checks the box.
    ''' </summary>
    Private Sub dglist_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSection.RowEnter
        txtIDSection.Text = dgSection.Rows(e.RowIndex).Cells(0).Value
        txtDescSection.Text = dgSection.Rows(e.RowIndex).Cells(1).Value
        chkSuppliedSection.Checked = IIf(dgSection.Rows(e.RowIndex).Cells(2).Value = "Y", True, False)
    End Sub

    Private Sub btnSaveSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSection.Click
        ' CInt throws InvalidCastException when the ID box is empty or not numeric. The checkbox
        ' is turned back into the same Y/N form the grid shows.
        If Not (GlobalVariable.oConfig.SaveMasterSection(CInt(txtIDSection.Text), txtDescSection.Text, IIf(chkSuppliedSection.Checked, "Y", "N"))) Then
            MsgBox(GlobalVariable.oConfig.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        ' Reloading rebinds the grid, and RowEnter then refills the edit boxes from the saved
        ' data.
        LoadDataSection()
    End Sub
#End Region

#Region "Field"
    Private Sub LoadDataFields()
        dgField.DataSource = Nothing
        Dim dt As DataTable = Nothing
        ' The grid is rebuilt from scratch the same way as sections, but with no hidden column.
        ' Column 1 fills the width left after column 0, less 5 pixels.
        If Not (GlobalVariable.oConfig.GetListMasterFields(dt, False)) Then
            MsgBox(GlobalVariable.oConfig.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        Try
            dgField.DataSource = dt
            dgField.Columns(1).Width = dgField.Width - dgField.Columns(0).Width - 5
        Catch ex As Exception
            MsgBox(ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        End Try
    End Sub

    Private Sub dgFields_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgField.RowEnter
        txtIDField.Text = dgField.Rows(e.RowIndex).Cells(0).Value
        txtDescField.Text = dgField.Rows(e.RowIndex).Cells(1).Value
    End Sub

    Private Sub btnSaveField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveField.Click
        ' As with sections, a non-numeric ID throws before the back end is called, and only a
        ' successful save reloads the grid.
        If Not (GlobalVariable.oConfig.SaveMasterFields(CInt(txtIDField.Text), txtDescField.Text)) Then
            MsgBox(GlobalVariable.oConfig.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        LoadDataFields()
    End Sub
#End Region

#Region "Rating"
    Private Sub LoadDataRatings()
        dgRating.DataSource = Nothing
        Dim dt As DataTable = Nothing
        ' There is no Try here, so a result with fewer than two columns throws out of the load.
        ' Column 1 gets the full remaining width with no 5-pixel margin.
        If Not (GlobalVariable.oConfig.GetListMasterRating(dt, -1)) Then
            MsgBox(GlobalVariable.oConfig.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        dgRating.DataSource = dt
        dgRating.Columns(1).Width = dgRating.Width - dgRating.Columns(0).Width
    End Sub

    Private Sub dgRating_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgRating.RowEnter
        txtIDRating.Text = dgRating.Rows(e.RowIndex).Cells(0).Value
        txtDescRating.Text = dgRating.Rows(e.RowIndex).Cells(1).Value
        ' The Tag keeps the description as it was when the row was entered. This lets the save
        ' pass both the old and the edited text even after the user types over the box.
        txtDescRating.Tag = txtDescRating.Text
        ' The cell value goes straight into Checked, which relies on VB's implicit conversion of
        ' the stored value to Boolean.
        chkSuppliedRating.Checked = dgRating.Rows(e.RowIndex).Cells(2).Value
    End Sub

    Private Sub btnSaveRating_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveRating.Click
        ' The back end receives the ID, the original description from the Tag, the new description
        ' and the supplied flag as a Boolean rather than Y/N.
        If Not (GlobalVariable.oConfig.SaveMasterRatings(CInt(txtIDRating.Text), CStr(txtDescRating.Tag), txtDescRating.Text, chkSuppliedRating.Checked)) Then
            MsgBox(GlobalVariable.oConfig.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        LoadDataRatings()
    End Sub

#End Region

End Class
