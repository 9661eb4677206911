Imports System.Data.SqlClient
Imports OleDb
Imports CompPerformanceReview

Public Class FrmDesignerChoice
    ''' <summary>
    ''' Stays "NEW" unless a grid row is confirmed, so the new-form path returns OK with "NEW".
    ''' </summary>
    Public SelectedFormID As String = "NEW"
    ''' <summary>
    ''' Must be set by the caller before the user clicks OK with the existing-form option checked,
    ''' because that path calls ListForm on it.
    ''' </summary>
    Public oDesigner As CompPerformanceReview.FormReviewDesigner = Nothing

#Region "Form Functions"
    Private Sub FrmDesignerChoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tab strip is always hidden, so the pages change only through ShowTab.
        TabControl1.HideTabsMode = Crownwood.DotNetMagic.Controls.HideTabsModes.HideAlways
        GlobalFunctions.ShowTab(Me.TabControl1, 0)
    End Sub
#End Region
#Region "Form Control Functions"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If rbExistingForm.Checked = True Then
            Dim oTable As DataTable = Nothing
            ' On failure the selection page is still shown, but its OK button is disabled.
            If Not oDesigner.ListForm(oTable, False) Then
                MsgBox("Fail searching existing form ..." & vbNewLine & oDesigner.ErrMessage, MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                Me.btnOKSelection.Enabled = False
            Else
                dgFormName.DataSource = oTable.Copy()
                ' Column 0 is hidden but still holds the ID that btnOKSelection_Click reads.
                dgFormName.Columns(0).Visible = False
                ' With a grid width of 335, up to 5 rows gives a column width of 330, and more
                ' rows give 313.
                dgFormName.Columns(1).Width = dgFormName.Width - IIf(oTable.Rows.Count <= 5, 5, 22)
            End If
            Me.Text = "Form Selection"
            GlobalFunctions.ShowTab(Me.TabControl1, 1)
            Exit Sub
        End If
        ' DialogResult is set before closing, so the caller sees OK. Cancel paths close without
        ' setting it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Call btnCancel_Click(sender, e)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub btnCancelSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelSelection.Click
        Call btnCancel_Click(sender, e)
    End Sub
    Private Sub btnOKSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKSelection.Click
        ' With no row selected, the dialog stays open and SelectedFormID is unchanged.
        If dgFormName.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        SelectedFormID = dgFormName.SelectedRows.Item(0).Cells.Item(0).Value.ToString.Trim
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Call btnCancel_Click(sender, e)
        Exit Sub
    End Sub
    Private Sub dgFormName_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgFormName.CellDoubleClick
        ' A double-click goes through the same path as the OK button.
        btnOKSelection.PerformClick()
        Exit Sub
    End Sub
#End Region

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
