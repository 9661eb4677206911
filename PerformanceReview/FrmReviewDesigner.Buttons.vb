Partial Public Class FrmReviewDesigner
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    ''' <summary>
    ''' Deletion goes through a fixed chain of guards, and each one exits before anything is
    ''' removed: predefined documents are refused, then documents assigned to any employee, then
    ''' documents used by any transaction. Only after these checks does the user confirm, and only
    ''' then does DeleteForm run.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim mTable As New DataTable
        Dim msg As String = ""
        Dim mInt As Integer
        If oDesigner.Supplied Then
            MsgBox("Can not delete predefined document.", MsgBoxStyle.Information, MsgBoxTitle)
            Exit Sub
        End If
        ' A failed lookup is reported separately from a lookup that finds rows, so an unreachable
        ' employee database never counts as "not assigned".
        If Not oEmp.GetEmployeeByRevForm(Me.SelectedFormID, mTable) Then
            MsgBox("Fail to check master employee database. " & vbCrLf & oEmp.ErrMessage, MsgBoxStyle.Critical, MsgBoxTitle)
            Exit Sub
        ElseIf mTable.Rows.Count > 0 Then
            msg = "Can not delete this document. This Document has bee assigned to " & CStr(mTable.Rows.Count) & " employee(s)"
            MsgBox(msg, MsgBoxStyle.Information, MsgBoxTitle)
            Exit Sub
        End If

        mInt = 0
        ' SelectedFormID must hold an integer string here because CInt converts it. A count below
        ' zero is the failure signal, zero means unused, and anything above zero blocks the
        ' delete.
        mInt = oDoc.GetTotalTransaction(CInt(Me.SelectedFormID))
        If mInt > 0 Then
            ' Builds singular or plural wording from the count, for example 1 gives "There is 1
            ' transaction" and 3 gives "There are 3 transactions".
            msg = "There " & IIf(mInt = 1, "is ", "are ") & mInt & IIf(mInt = 1, " transaction", " transactions") & " that used this document."
            MsgBox(msg, MsgBoxStyle.Information, MsgBoxTitle)
            Exit Sub
        ElseIf mInt < 0 Then
            MsgBox("Fail verify transaction. " & vbCrLf & oDoc.ErrMsg, MsgBoxStyle.Critical, MsgBoxTitle)
            Exit Sub
        End If
        ' vbDefaultButton2 makes No the default, so pressing Enter cancels the delete.
        If MsgBox("Are you sure you want to delete this document?", vbDefaultButton2 + vbQuestion + vbYesNo) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        If Not oDesigner.DeleteForm Then
            MsgBox("Fail to delete document." & vbCrLf & oDesigner.ErrMessage, MsgBoxStyle.Critical, MsgBoxTitle)
            Exit Sub
        Else
            MsgBox("Document deleted.", MsgBoxStyle.Information, MsgBoxTitle)
            ' After a successful delete, NewForm resets the screen so the removed document is no
            ' longer shown as the current one.
            Call Me.NewForm()
        End If
    End Sub

    Private Sub dgSelectedFields_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSelectedFields.CellDoubleClick
        ' Double-clicking a selected heading field acts exactly like pressing the deselect button.
        Me.btnDeselHeading.PerformClick()
    End Sub

    ''' <summary>
    ''' Moves the current section one row up by inserting a copy above it and removing the original.
    ''' This assumes the grid's row order matches the bound DataTable's row order.
    ''' </summary>
    Private Sub btnUP_Click(sender As System.Object, e As System.EventArgs) Handles btnUP.Click
        If dgSelectedSection.SelectedRows.Count < 1 Then Exit Sub
        If dgSelectedSection.CurrentRow.Index = 0 Then Exit Sub
        Dim dtSection As DataTable = dgSelectedSection.DataSource
        With dgSelectedSection
            Dim i As Integer = dgSelectedSection.CurrentRow.Index
            ' Only the four columns copied below travel with the row, so a column added to the
            ' section table must also be copied here or its value is lost on every move.
            Dim r As DataRow = dtSection.NewRow
            Dim tr As DataRow = dtSection.Rows(i)


            r("SectionID") = tr("SectionID")
            r("Section") = tr("Section")
            r("SubName") = tr("SubName")
            r("SectionExplanatoryText") = tr("SectionExplanatoryText")

            ' With i = 3 the copy goes in at index 2, the original shifts to 4, and removing index
            ' 4 leaves the copy at 2 and the old row 2 at 3.
            dtSection.Rows.InsertAt(r, i - 1)
            dtSection.Rows.RemoveAt(i + 1)

            ' Puts the current cell back on the moved row so repeated clicks keep moving the same
            ' section.
            dgSelectedSection.CurrentCell = dgSelectedSection.Rows(i - 1).Cells(1)
        End With
    End Sub

    ''' <summary>
    ''' Mirror of btnUP_Click that moves the current section one row down.
    ''' </summary>
    Private Sub btnDown_Click(sender As System.Object, e As System.EventArgs) Handles btnDown.Click
        If dgSelectedSection.SelectedRows.Count < 1 Then Exit Sub
        If dgSelectedSection.CurrentRow.Index = dgSelectedSection.Rows.Count - 1 Then Exit Sub
        Dim dtSection As DataTable = dgSelectedSection.DataSource
        With dgSelectedSection
            Dim i As Integer = dgSelectedSection.CurrentRow.Index
            Dim r As DataRow = dtSection.NewRow
            Dim tr As DataRow = dtSection.Rows(i)

            r("SectionID") = tr("SectionID")
            r("Section") = tr("Section")
            r("SubName") = tr("SubName")
            r("SectionExplanatoryText") = tr("SectionExplanatoryText")

            ' Inserting at i + 2 places the copy after the next row before the original is
            ' removed. With i = 1 the copy lands at 3, then removing 1 shifts it to 2, which is i
            ' + 1.
            dtSection.Rows.InsertAt(r, i + 2)
            dtSection.Rows.RemoveAt(i)

            dgSelectedSection.CurrentCell = dgSelectedSection.Rows(i + 1).Cells(1)
        End With

    End Sub

    ''' <summary>
    ''' Same copy, insert and remove swap as the section move, applied to competencies. Weight and
    ''' type are copied so a move keeps the competency's scoring data.
    ''' </summary>
    Private Sub btnUPCompetency_Click(sender As System.Object, e As System.EventArgs) Handles btnUPCompetency.Click
        If dgSelectedCompetency.SelectedRows.Count < 1 Then Exit Sub
        If dgSelectedCompetency.CurrentRow.Index = 0 Then Exit Sub

        Dim dtCompetency As DataTable = dgSelectedCompetency.DataSource
        With dgSelectedCompetency
            Dim i As Integer = dgSelectedCompetency.CurrentRow.Index
            ' Only these six columns are carried into the copy, and any other column of the
            ' competency row is not.
            Dim r As DataRow = dtCompetency.NewRow
            Dim tr As DataRow = dtCompetency.Rows(i)

            r("ElementID") = tr("ElementID")
            r("ElementName") = tr("ElementName")
            r("ElementType") = tr("ElementType")
            r("SubName") = tr("SubName")
            r("Weight") = tr("Weight")
            r("ElementExplanatoryText") = tr("ElementExplanatoryText")

            dtCompetency.Rows.InsertAt(r, i - 1)
            dtCompetency.Rows.RemoveAt(i + 1)

            dgSelectedCompetency.CurrentCell = dgSelectedCompetency.Rows(i - 1).Cells(1)
        End With

    End Sub

    ''' <summary>
    ''' Moves a competency down using the i + 2 insert, then removes the original at i, leaving the
    ''' row at i + 1.
    ''' </summary>
    Private Sub btnDownCompetency_Click(sender As System.Object, e As System.EventArgs) Handles btnDownCompetency.Click
        If dgSelectedCompetency.SelectedRows.Count < 1 Then Exit Sub
        If dgSelectedCompetency.CurrentRow.Index = dgSelectedCompetency.Rows.Count - 1 Then Exit Sub
        Dim dtCompetency As DataTable = dgSelectedCompetency.DataSource
        With dgSelectedCompetency
            Dim i As Integer = dgSelectedCompetency.CurrentRow.Index
            Dim r As DataRow = dtCompetency.NewRow
            Dim tr As DataRow = dtCompetency.Rows(i)

            r("ElementID") = tr("ElementID")
            r("ElementName") = tr("ElementName")
            r("ElementType") = tr("ElementType")
            r("SubName") = tr("SubName")
            r("Weight") = tr("Weight")
            r("ElementExplanatoryText") = tr("ElementExplanatoryText")

            dtCompetency.Rows.InsertAt(r, i + 2)
            dtCompetency.Rows.RemoveAt(i)

            dgSelectedCompetency.CurrentCell = dgSelectedCompetency.Rows(i + 1).Cells(1)
        End With
    End Sub

    ''' <summary>
    ''' Moves a heading field up with the same insert-copy-then-remove pattern. Only FieldID,
    ''' FieldName and SubName survive the move.
    ''' </summary>
    Private Sub btnUpHeading_Click(sender As System.Object, e As System.EventArgs) Handles btnUpHeading.Click
        If dgSelectedFields.SelectedRows.Count < 1 Then Exit Sub
        If dgSelectedFields.CurrentRow.Index = 0 Then Exit Sub

        Dim dtFields As DataTable = dgSelectedFields.DataSource
        With dgSelectedFields
            Dim i As Integer = dgSelectedFields.CurrentRow.Index
            Dim r As DataRow = dtFields.NewRow
            Dim tr As DataRow = dtFields.Rows(i)

            r("FieldID") = tr("FieldID")
            r("FieldName") = tr("FieldName")
            r("SubName") = tr("SubName")

            dtFields.Rows.InsertAt(r, i - 1)
            dtFields.Rows.RemoveAt(i + 1)

            dgSelectedFields.CurrentCell = dgSelectedFields.Rows(i - 1).Cells(1)
        End With

    End Sub

    ''' <summary>
    ''' Moves a heading field down. Inserting at i + 2 and removing i leaves the field at i + 1.
    ''' </summary>
    Private Sub btnDownHeading_Click(sender As System.Object, e As System.EventArgs) Handles btnDownHeading.Click
        If dgSelectedFields.SelectedRows.Count < 1 Then Exit Sub
        If dgSelectedFields.CurrentRow.Index = dgSelectedFields.Rows.Count - 1 Then Exit Sub
        Dim dtFields As DataTable = dgSelectedFields.DataSource
        With dgSelectedFields
            Dim i As Integer = dgSelectedFields.CurrentRow.Index
            Dim r As DataRow = dtFields.NewRow
            Dim tr As DataRow = dtFields.Rows(i)

            r("FieldID") = tr("FieldID")
            r("FieldName") = tr("FieldName")
            r("SubName") = tr("SubName")

            dtFields.Rows.InsertAt(r, i + 2)
            dtFields.Rows.RemoveAt(i)

            dgSelectedFields.CurrentCell = dgSelectedFields.Rows(i + 1).Cells(1)
        End With
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' OK runs the same save path as the toolbar Save button.
        Me.SaveToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The timer is switched off first, so each time it is enabled it produces one pass. The form
    ''' is repainted before SelectForm starts its work.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Refresh()
        Me.SelectForm()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        ' Opens the help file path with whatever program the desktop associates with it.
        OpenWithDesktop(GlobalVariable.gHelpFile)
    End Sub

    ''' <summary>
    ''' Score bands are kept contiguous: each band's upper bound is set 0.01 below the lower bound
    ''' of the band before it. For example, a From1 of 80 gives a To2 of 79.99.
    ''' </summary>
    Private Sub txtFrom1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFrom1.LostFocus
        Try
            ' The value is rounded to two decimals before subtracting, so 79.999 becomes 80.00 and
            ' To2 becomes 79.99. Text that cannot be parsed as a number throws, and the error is
            ' shown in the message box.
            tdec = CDec(Math.Round(Convert.ToDouble(txtFrom1.Text), 2))
            txtTo2.Text = CDbl(tdec) - 0.01
        Catch ex As Exception
            MsgBox("Runtime error in txtfrom1_lostfocus." & vbCrLf & ex.Message, pMsgInfo)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes both neighbouring bounds: To3 from From2, and To2 from From1 again, so To2 stays
    ''' consistent even if From1 changed without losing focus.
    ''' </summary>
    Private Sub txtFrom2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFrom2.LostFocus
        Try
            tdec = CDec(Math.Round(Convert.ToDouble(txtFrom2.Text), 2))
            txtTo3.Text = CDbl(tdec) - 0.01
            tdec = CDec(Math.Round(Convert.ToDouble(txtFrom1.Text), 2))
            txtTo2.Text = CDbl(tdec) - 0.01
        Catch ex As Exception
            MsgBox("Runtime error in txtfrom1_lostfocus." & vbCrLf & ex.Message, pMsgInfo)
        End Try
    End Sub

    ''' <summary>
    ''' Sets To4 from From3 and refreshes To3 from From2, following the same 0.01 gap rule.
    ''' </summary>
    Private Sub txtFrom3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFrom3.LostFocus
        Try
            tdec = CDec(Math.Round(Convert.ToDouble(txtFrom3.Text), 2))
            txtTo4.Text = CDbl(tdec) - 0.01
            tdec = CDec(Math.Round(Convert.ToDouble(txtFrom2.Text), 2))
            txtTo3.Text = CDbl(tdec) - 0.01
        Catch ex As Exception
            MsgBox("Runtime error in txtfrom1_lostfocus." & vbCrLf & ex.Message, pMsgInfo)
        End Try
    End Sub

    ''' <summary>
    ''' Sets To5 from From4 and refreshes To4 from From3.
    ''' </summary>
    Private Sub txtFrom4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFrom4.LostFocus
        Try
            tdec = CDec(Math.Round(Convert.ToDouble(txtFrom4.Text), 2))
            txtTo5.Text = CDbl(tdec) - 0.01
            tdec = CDec(Math.Round(Convert.ToDouble(txtFrom3.Text), 2))
            txtTo4.Text = CDbl(tdec) - 0.01
        Catch ex As Exception
            MsgBox("Runtime error in txtfrom4_lostfocus." & vbCrLf & ex.Message, pMsgInfo)
        End Try
    End Sub

    ''' <summary>
    ''' From5 is the last lower bound, so it drives To6 and also refreshes To5 from From4.
    ''' </summary>
    Private Sub txtFrom5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFrom5.LostFocus
        Try
            tdec = CDec(Math.Round(Convert.ToDouble(txtFrom5.Text), 2))
            txtTo6.Text = CDbl(tdec) - 0.01
            tdec = CDec(Math.Round(Convert.ToDouble(txtFrom4.Text), 2))
            txtTo5.Text = CDbl(tdec) - 0.01
        Catch ex As Exception
            MsgBox("Runtime error in txtfrom5_lostfocus." & vbCrLf & ex.Message, pMsgInfo)
        End Try
    End Sub

End Class
