''' <summary>
''' Edits the goal category list of oDesigner, shown as a one-column read-only grid bound to its
''' FormGoalCategory table. iRow is the edit target shared by the handlers. New sets it to -1 so
''' that Save appends a row. Entering a grid row sets it to that row's index so that Save overwrites
''' it. Save and Delete both hand the table back to oDesigner, which must be set before the form
''' loads.
''' </summary>
Public Class FrmCategoryReviewForm
    Public oDesigner As CompPerformanceReview.FormReviewDesigner = Nothing

    ''' <summary>
    ''' Starts at 0, so a Save before New or any row entry overwrites the first row.
    ''' </summary>
    Dim iRow As Integer = 0

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        txtCategory.Text = ""
        iRow = -1
    End Sub

    Private Sub FrmCategoryReviewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        dgList.DataSource = oDesigner.FormGoalCategory
        dgList.Columns.Item(0).Width = dgList.Width - 3
    End Sub

    Private Sub dgList_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgList.RowEnter
        txtCategory.Text = dgList.Rows(e.RowIndex).Cells(0).Value
        iRow = e.RowIndex
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim odt As DataTable = CType(dgList.DataSource, DataTable)
        If iRow = -1 Then
            Dim odr As DataRow
            odr = odt.NewRow
            odr(0) = txtCategory.Text
            odt.Rows.Add(odr)
            iRow = odt.Rows.IndexOf(odr)
        Else
            odt.Rows(iRow).Item(0) = txtCategory.Text
        End If
        oDesigner.FormGoalCategory = odt
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If dgList.SelectedRows.Count = 0 Then Exit Sub

        If MsgBox("Deleted selected category ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            ' Removing a bound grid row also removes it from the bound table.
            dgList.Rows.Remove(dgList.SelectedRows(0))
            oDesigner.FormGoalCategory = dgList.DataSource
        End If
    End Sub
End Class
