Imports CompPerformanceReview

''' <summary>
''' Builds a two-column table (Cat rating, Desc text) from summary examples fetched through
''' Configuration, filled with FirstName and pronouns chosen by Gender, and binds it to the grid.
''' Rating cells are custom-painted instead of drawn as numbers. Both copy paths put text into
''' SelectedSummary and then call CopyTextToForm to write it into oDoc. FirstName, Gender and oDoc
''' must therefore be set before the form is shown, because Load reads the first two and copying
''' reads oDoc. A direct copy closes the dialog, while the edit path leaves it open.
''' </summary>
Public Class FrmSummaryExample
    Public SelectedSummary As String = ""
    Public FirstName As String
    Public Gender As Boolean
    Public oDoc As clsDocReview
    Private dtList As New DataTable
    Private Sub FrmSummaryExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
        dgList.DataSource = dtList
        ' Stretches the text column over the grid's remaining width, less 3 pixels.
        dgList.Columns(1).Width = dgList.Width - dgList.Columns(0).Width - 3
    End Sub
    Private Sub LoadData()
        Dim oConfig As Configuration
        Dim ldtData As DataTable

        dtList.Columns.Add(New DataColumn("Cat", Type.GetType("System.Double")))
        dtList.Columns.Add(New DataColumn("Desc", Type.GetType("System.String")))
        Dim lnewRow As DataRow
        oConfig = New Configuration(gstrDBConfig)
        ldtData = New DataTable
        ' Gender True gives "his"/"he" and False gives "her"/"she". Rows are added only when the
        ' call returns True, so a failed lookup leaves the grid empty.
        If oConfig.GetSummaryExample(Me.FirstName, IIf(Me.Gender, "his", "her"), IIf(Me.Gender, "he", "she"), ldtData) Then
            Dim lintSeq, i, lintRows As Integer
            lintSeq = 0
            lintRows = ldtData.Rows.Count

            For i = 1 To lintRows
                lnewRow = dtList.NewRow()
                ' The rating depends only on the row's position in the returned data, not on its
                ' content. For example, row 5 gets 90, row 11 gets 50, and every row from 18
                ' onward gets 0.
                Select Case i
                    Case 1, 2, 3
                        lintSeq = 100
                    Case 4, 5, 6
                        lintSeq = 90
                    Case 7, 8, 9
                        lintSeq = 70
                    Case 10, 11
                        lintSeq = 50
                    Case 12, 13, 14
                        lintSeq = 30
                    Case 15, 16, 17
                        lintSeq = 10
                    Case Else
                        lintSeq = 0
                End Select
                lnewRow("Cat") = lintSeq
                lnewRow("Desc") = ldtData.Rows(i - 1)("Example")
                dtList.Rows.Add(lnewRow)
            Next i

        End If
    End Sub

    Private Sub dgList_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgList.CellPainting
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        If e.ColumnIndex <> 0 Then Exit Sub
        ' Setting Handled suppresses the default drawing, so column 0 shows only what
        ' PintaDegradado paints from the cell's Cat value.
        e.Handled = True
        Bar.PintaDegradado(Color.DarkBlue, e, dgList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, False)


    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If dgList.SelectedRows.Count = 0 Then Exit Sub
        Dim lfrm As New FrmEditSumExampleText
        lfrm.txtSum.Text = dgList.SelectedRows(0).Cells(1).Value
        lfrm.ShowDialog(Me)
        ' The text is copied only when the edit dialog reports isClickEdit; otherwise the edit is
        ' discarded.
        If lfrm.isClickEdit Then
            Me.SelectedSummary = lfrm.txtSum.Text.Trim
            CopyTextToForm()
        End If
        lfrm.Dispose()


    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If dgList.SelectedRows.Count = 0 Then Exit Sub
        SelectedSummary = dgList.SelectedRows(0).Cells(1).Value
        CopyTextToForm()
        ' A direct copy closes the dialog even when the user declines the insert in
        ' CopyTextToForm.
        btnCancel_Click(sender, e)
    End Sub

    Private Sub CopyTextToForm()
        If Not oDoc.SectionIsExist("SECTION_11") Then
            ' No is the default button, and answering No returns without changing the document.
            If MsgBox("This review form does not include a Summary Section. If you wish the Summary example to be added to the end of the review,Click OK to insert at the end. Otherwise click NO.", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2, MsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            oDoc.InsertSummaryText(False, SelectedSummary)
        Else
            oDoc.InsertSummaryText(True, SelectedSummary)
        End If
    End Sub


End Class
