Partial Public Class FrmDesignerMaintenance
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    ''' <summary>
    ''' The Columns.Count guards build each schema only once, so this can run repeatedly; the
    ''' columns must exist before dgFactor is bound, because the width setup indexes Columns(0) and
    ''' Columns(1).
    ''' </summary>
    Private Sub LoadCompetencyFactor()

        If dtElementSrc.Columns.Count < 1 Then
            dtElementSrc.TableName = "SourceElement"
            With dtElementSrc.Columns
                .Add(New DataColumn("elementID", Type.GetType("System.Int32")))
                .Add(New DataColumn("elementName", Type.GetType("System.String")))
                .Add(New DataColumn("elementType", Type.GetType("System.String")))
            End With
        End If
        If dtFactor.Columns.Count < 1 Then
            With dtFactor.Columns
                .Add(New DataColumn("factorID", Type.GetType("System.Int32")))
                .Add(New DataColumn("factorName", Type.GetType("System.String")))
            End With
        End If

        With dgFactor
            .DataSource = dtFactor
            .Columns(0).Width = 50
            .Columns(0).HeaderText = "ID"
            ' The description column fills the remaining width: for a 300-pixel grid it gets 300 -
            ' 50 - 3 = 247.
            .Columns(1).Width = .Width - .Columns(0).Width - 3
            .Columns(1).HeaderText = "Description"
        End With

        Call GetDataCompetencyFactorFromTable()

    End Sub

    ''' <summary>
    ''' Loads the "STD" master elements for the current competency version into a scratch table and
    ''' then copies them into dtElementSrc, tagging each row with elementType "STD". This also runs
    ''' after a successful save to refresh the list.
    ''' </summary>
    Private Sub GetDataCompetencyFactorFromTable()
        Dim dt As New DataTable
        Dim dtRow As DataRow
        Dim rRow As DataRow

        Call GlobalVariable.oConfig.GetListMasterElements("STD", GlobalVariable.iCompetencyVersion, dt)
        ' Clearing first keeps repeated calls from duplicating the list.
        dtElementSrc.Rows.Clear()
        For Each rRow In dt.Rows
            dtRow = dtElementSrc.NewRow
            dtRow("elementID") = rRow("elementID")
            dtRow("elementName") = rRow("elementName")
            dtRow("elementType") = "STD"
            dtElementSrc.Rows.Add(dtRow)
        Next
        With dgCompetency
            .DataSource = dtElementSrc
            .Columns(0).Width = 60
            .Columns(1).Width = .Width - .Columns(0).Width - 3
            .Columns(0).HeaderText = "ID"
            .Columns(1).HeaderText = "Description"
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Only proposes the next sequential ID: with three factors the box shows 4. Nothing is added
    ''' to dtFactor until btnSaveToList is clicked.
    ''' </summary>
    Private Sub btnNewFactor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewFactor.Click
        txtFactorID.Text = dtFactor.Rows.Count + 1
        txtFactorID.Tag = -1
        txtFactorName.Text = ""
    End Sub

    ''' <summary>
    ''' The proposed competency ID is the list count plus one. Factors are cleared first, so the
    ''' chained btnNewFactor click proposes factor ID 1.
    ''' </summary>
    Private Sub btnNewCompetency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewCompetency.Click
        txtElementID.Text = dtElementSrc.Rows.Count + 1
        txtElementID.Tag = -1
        txtElementName.Text = ""
        txtAlter1.Text = ""
        txtAlter2.Text = ""
        txtAlter3.Text = ""
        dtFactor.Rows.Clear()
        totOriFactor = 0
        btnNewFactor.PerformClick()
        isNewEditCompetency = True
    End Sub

    ''' <summary>
    ''' Adds or updates a factor in dtFactor in memory only; it reaches storage when
    ''' btnSaveCompetency_Click passes the whole table.
    ''' </summary>
    Private Sub btnSaveToList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveToList.Click
        Dim drFact As DataRow
        If txtFactorName.Text.Trim = "" Then
            MsgBox("Factor description can not be blank.", pMsgInfo, MsgBoxTitle)
            Exit Sub
        End If
        If txtFactorID.Tag = -1 Then
            drFact = dtFactor.NewRow
            drFact("FactorID") = txtFactorID.Text
            drFact("FactorName") = txtFactorName.Text.Trim
            dtFactor.Rows.Add(drFact)
            txtFactorID.Tag = txtFactorID.Text

            ' A new row is appended at the end of the table, so selecting the last grid row puts
            ' the cursor on it.
            dgFactor.CurrentCell = dgFactor.Rows(dtFactor.Rows.Count - 1).Cells(0)
        Else
            ' The filter is built from the box's text, so it needs a numeric ID; if no row
            ' matches, nothing is updated but the competency is still flagged as edited.
            Dim rFact() As DataRow = dtFactor.Select("FactorID = " & txtFactorID.Text)
            If rFact.Length > 0 Then
                rFact(0)("FactorName") = txtFactorName.Text
            End If
        End If
        isNewEditCompetency = True
    End Sub

    Private Sub btnRemoveFromList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveFromList.Click
        ' For example, with four factors loaded, ID 3 is refused, while a factor added later as ID
        ' 5 may be removed.
        If dgFactor.CurrentRow IsNot Nothing AndAlso System.Convert.ToInt32(dgFactor.CurrentRow.Cells(0).Value) <= totOriFactor Then
            MsgBox("You can not remove this factor.", pMsgInfo, MsgBoxTitle)
            Exit Sub
        ElseIf dgFactor.Rows.Count = 1 Then
            MsgBox("You can not remove all factor for this competency.", pMsgInfo, MsgBoxTitle)
            Exit Sub
        End If

        Try

            Dim rowIdx, rowCount As Integer
            Dim i, tempTotalRow As Int16
            rowIdx = dgFactor.CurrentRow.Index
            rowCount = dgFactor.Rows.Count

            ' Removing the grid row also removes the bound row from dtFactor through the data
            ' binding.
            dgFactor.Rows.RemoveAt(rowIdx)

            ' This renumbers the rows after the removed one so the IDs stay contiguous. With IDs
            ' 1-5 and index 2 removed, indices 2 and 3 become IDs 3 and 4 and the cursor stays on
            ' index 2; if the last row is removed, the cursor moves to the new last row.
            If rowIdx < rowCount - 1 Then
                tempTotalRow = dgFactor.Rows.Count - 1
                For i = rowIdx To tempTotalRow
                    dgFactor.Rows(i).Cells(0).Value = i + 1
                Next
                dgFactor.CurrentCell = dgFactor.Rows(rowIdx).Cells(0)
            Else
                dgFactor.CurrentCell = dgFactor.Rows(rowIdx - 1).Cells(0)
            End If

            ' Passing Nothing is enough because the handler reads only dgFactor.CurrentRow; this
            ' refreshes the editors from the newly selected factor.
            Call dgFactor_CellClick(Nothing, Nothing)
            isNewEditCompetency = True

        Catch ex As Exception
            MsgBox("Runtime error in " & vbCrLf & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected factor into the editors and sets the ID as the Tag, so a following save
    ''' updates this row instead of adding one.
    ''' </summary>
    Private Sub dgFactor_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgFactor.CellClick
        Dim row As System.Windows.Forms.DataGridViewRow
        Try
            If dgFactor.CurrentRow Is Nothing Then Exit Sub
            row = dgFactor.CurrentRow
            txtFactorID.Text = row.Cells(0).Value
            txtFactorID.Tag = row.Cells(0).Value
            txtFactorName.Text = row.Cells(1).Value

        Catch ex As Exception
            MsgBox("Runtime error in " & vbCrLf & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the entered competency's ID, name, up to three alternate names and its factors, then
    ''' puts the first factor in the editors. A Nothing argument means row 0.
    ''' </summary>
    Private Sub dgCompetency_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCompetency.RowEnter
        Dim rowIdx As Integer
        Dim dt As DataTable
        Dim rFact As DataRow
        Dim dtRow As DataRow

        Try
            ' Row entries are ignored while btnIntelitext_Click is preparing the Intelli-Text tab,
            ' so dtFactor and the editors are not reloaded during that switch.
            If isShowInteliText = True Then Exit Sub
            rowIdx = If(e Is Nothing, 0, e.RowIndex)
            Dim r As DataGridViewRow = dgCompetency.Rows(rowIdx)

            txtElementID.Text = r.Cells(0).Value
            txtElementID.Tag = r.Cells(0).Value
            txtElementName.Text = r.Cells(1).Value

            dt = New DataTable
            ' Only the first three alternate rows are used and DBNull becomes an empty string; if
            ' the lookup fails, all three boxes are cleared.
            If GlobalVariable.oConfig.GetAlternateElament(txtElementID.Text, "STD", dt) Then
                If dt.Rows.Count > 0 Then txtAlter1.Text = IIf(IsDBNull(dt.Rows(0)("Alternate")), "", dt.Rows(0)("Alternate")) Else txtAlter1.Text = ""
                If dt.Rows.Count > 1 Then txtAlter2.Text = IIf(IsDBNull(dt.Rows(1)("Alternate")), "", dt.Rows(1)("Alternate")) Else txtAlter2.Text = ""
                If dt.Rows.Count > 2 Then txtAlter3.Text = IIf(IsDBNull(dt.Rows(2)("Alternate")), "", dt.Rows(2)("Alternate")) Else txtAlter3.Text = ""
            Else
                txtAlter1.Text = ""
                txtAlter2.Text = ""
                txtAlter3.Text = ""
            End If

            ' Cleared before the reload, so if GetListFactors fails the competency shows no
            ' factors.
            dtFactor.Rows.Clear()
            If GlobalVariable.oConfig.GetListFactors("STD", GlobalVariable.iCompetencyVersion, txtElementID.Text, dt) Then
                For Each rFact In dt.Rows
                    dtRow = dtFactor.NewRow
                    dtRow("FactorID") = rFact("factorID")
                    dtRow("FactorName") = rFact("factorName")

                    dtFactor.Rows.Add(dtRow)
                Next

                If dtFactor.Rows.Count > 0 Then
                    ' The first factor is read back from dgFactor, which relies on the binding
                    ' having already shown the rows just added to dtFactor.
                    txtFactorID.Text = dgFactor.Rows(0).Cells(0).Value
                    txtFactorID.Tag = dgFactor.Rows(0).Cells(0).Value
                    txtFactorName.Text = dgFactor.Rows(0).Cells(1).Value
                End If
            End If
            ' The count is updated after every load, so a competency with no stored factors
            ' sets it to 0.
            totOriFactor = dtFactor.Rows.Count

        Catch ex As Exception
            MsgBox("Runtime error in dgCompetency_RowEnter." & vbCrLf & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Saving needs at least one factor and a non-blank name. On success the edit flag is cleared
    ''' and the list is reloaded; on failure the store's ErrMessage is shown and the flag stays set.
    ''' </summary>
    Private Sub btnSaveCompetency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCompetency.Click
        If dtFactor.Rows.Count < 1 Then
            MsgBox("you can not save competency without keyin factor(s)", pMsgInfo, MsgBoxTitle)
            Exit Sub
        ElseIf txtElementName.Text.Trim = "" Then
            MsgBox("You can not save compenteny with keyin competency description.", pMsgInfo, MsgBoxTitle)
            Exit Sub
        End If

        If Not GlobalVariable.oConfig.SaveCustomCompetencyFactor(txtElementID.Text, txtElementName.Text, GlobalVariable.iCompetencyVersion, txtAlter1.Text, txtAlter2.Text, txtAlter3.Text, dtFactor) Then
            MsgBox("Fail to save custom competency." & vbCrLf & GlobalVariable.oConfig.ErrMessage, pMsgInfo, MsgBoxTitle)
        Else
            isNewEditCompetency = False
            Call GetDataCompetencyFactorFromTable()
        End If

    End Sub

    ''' <summary>
    ''' Returns False and shows a warning naming the blocked action while isNewEditCompetency is
    ''' set; otherwise returns True.
    ''' </summary>
    Private Function isValidCompetency(ByVal functionName As String) As Boolean
        isValidCompetency = True
        If isNewEditCompetency = True Then
            MsgBox("Please save Competency before continue with " & functionName & ".", pMsgInfo, MsgBoxTitle)
            isValidCompetency = False
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' The order matters: flags and old keys are set first, so binding the combo does not trigger a
    ''' rating load and the first display saves nothing. Then dtInteliText is loaded, and only after
    ''' that is rating 1 selected by calling the handler directly.
    ''' </summary>
    Private Sub btnIntelitext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIntelitext.Click
        If Not isValidCompetency("displaying Intelli-Text") Then
            Exit Sub
        End If
        Try

            isShowInteliText = True
            isFirstLoadIntelitext = True
            oldRating = 0
            oldFactorID = 0

            lblCompetencyInteli.Text = txtElementName.Text
            lblCompetencyInteli.Tag = txtElementID.Text

            ' A copy gives the combo its own binding position, so choosing a factor here does not
            ' move the selection in dgFactor.
            cboFactorInteli.DataSource = dtFactor.Copy
            cboFactorInteli.ValueMember = "factorID"
            cboFactorInteli.DisplayMember = "factorName"
            ' The returned value is not checked; dtInteliText keeps whatever the call fills in.
            GlobalVariable.oConfig.GetListFactorIntellitext("STD", GlobalVariable.iCompetencyVersion, System.Convert.ToInt32(txtElementID.Text), dtInteliText)
            isFirstLoadIntelitext = False
            cboFactorInteli_SelectedValueChanged(Nothing, Nothing)

            TabIntelitext.Enabled = True
            ShowTab(TabControl1, 4)
            isShowInteliText = False

        Catch ex As Exception
            isShowInteliText = False
            MsgBox("Runtime error in btnIntelitext_Click." & vbCrLf & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same guard-then-bind pattern as Intelli-Text, with isFirstLoadDevPlan set around
    ''' the binding and the btnIMP_Click call.
    ''' </summary>
    Private Sub btnDevPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevPlan.Click
        If Not isValidCompetency("'Development Plans'") Then
            Exit Sub
        End If

        lblCompetencyDevPlan.Text = txtElementName.Text
        lblCompetencyDevPlan.Tag = txtElementID.Text

        isFirstLoadDevPlan = True

        cboFactorDevPlan.DataSource = dtFactor.Copy
        cboFactorDevPlan.ValueMember = "factorID"
        cboFactorDevPlan.DisplayMember = "factorName"

        TabDevPlan.Enabled = True
        btnIMP_Click(Nothing, Nothing)
        ShowTab(TabControl1, 5)
        isFirstLoadDevPlan = False

    End Sub

    ''' <summary>
    ''' Choosing a different factor always restarts at rating 1; that click goes through
    ''' DisplayInteliText, which first saves the previous factor's text.
    ''' </summary>
    Private Sub cboFactorInteli_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFactorInteli.SelectedValueChanged
        If isFirstLoadIntelitext = True Then
            Exit Sub
        End If

        btnRate1.PerformClick()
    End Sub

    ''' <summary>
    ''' Writes the editors into the dtInteliText row keyed by oldFactorID and oldRating, creating
    ''' the row if absent. For each code group the first checked box wins, so if cb1A and cb1B are
    ''' both checked, NAME is "Y".
    ''' </summary>
    Private Sub SaveIntelitextToMemory()
        Dim rCur() As DataRow = dtInteliText.Select("FactorID=" & oldFactorID & " and RatingID=" & oldRating)
        Dim r As DataRow
        If rCur.Length = 0 Then
            r = dtInteliText.NewRow
            r("FactorID") = oldFactorID
            r("RatingID") = oldRating
            dtInteliText.Rows.Add(r)
            ' The Select is repeated so that rCur(0) refers to the row just added.
            rCur = dtInteliText.Select("FactorID=" & oldFactorID & " and RatingID=" & oldRating)
        End If
        rCur(0)("TEXT1") = txtInteli1.Text.Trim
        rCur(0)("TEXT2") = txtInteli2.Text.Trim
        rCur(0)("TEXT3") = txtInteli3.Text.Trim
        rCur(0)("ALONE") = IIf(cbCombine.Checked = True, "Y", "N")

        If cb1A.Checked = True Then
            rCur(0)("NAME") = "Y"
        ElseIf cb1B.Checked = True Then
            rCur(0)("NAME") = "S"
        Else
            rCur(0)("NAME") = "N"
        End If

        If cb2A.Checked = True Then
            rCur(0)("SPEN1") = "E"
        ElseIf cb2b.Checked = True Then
            rCur(0)("SPEN1") = "S"
        ElseIf cb2c.Checked = True Then
            rCur(0)("SPEN1") = "P"
        ElseIf cb2d.Checked = True Then
            rCur(0)("SPEN1") = "R"
        Else
            rCur(0)("SPEN1") = "N"
        End If

        If cb3a.Checked = True Then
            rCur(0)("SPEN2") = "E"
        ElseIf cb3b.Checked = True Then
            rCur(0)("SPEN2") = "S"
        ElseIf cb3c.Checked = True Then
            rCur(0)("SPEN2") = "P"
        ElseIf cb3d.Checked = True Then
            rCur(0)("SPEN2") = "R"
        Else
            rCur(0)("SPEN2") = "N"
        End If
    End Sub

    ''' <summary>
    ''' Saves the outgoing editor state, clears every editor, then loads the stored row for the
    ''' chosen factor and rating. For example, on factor 7 rating 2, clicking rating 4 saves (7,2)
    ''' under the first clause and switching to factor 9 saves under the second; at the start both
    ''' keys are 0 and nothing is saved.
    ''' </summary>
    Private Sub DisplayInteliText(ByVal iRatingID As Integer)
        Dim rSelInteli() As DataRow
        Try

            ' Clicking the rating that is already active on the same factor matches neither
            ' clause, so the editors are reloaded from dtInteliText without saving first.
            If (Not oldRating = 0 AndAlso Not oldRating = iRatingID AndAlso oldFactorID = System.Convert.ToInt32(cboFactorInteli.SelectedValue)) _
                OrElse (Not oldFactorID = 0 AndAlso Not oldFactorID = System.Convert.ToInt32(cboFactorInteli.SelectedValue)) Then
                SaveIntelitextToMemory()
            End If

            ' The keys are updated only after the save, so the save uses the previous factor and
            ' rating.
            oldRating = iRatingID
            oldFactorID = System.Convert.ToInt32(cboFactorInteli.SelectedValue)

            ' Everything is cleared first so a combination with no stored row shows blank editors.
            txtInteli1.Text = ""
            txtInteli2.Text = ""
            txtInteli3.Text = ""
            txtResultInteli.Text = ""
            cb1A.Checked = False
            cb1B.Checked = False
            cb2A.Checked = False
            cb2b.Checked = False
            cb2c.Checked = False
            cb2d.Checked = False
            cb3a.Checked = False
            cb3b.Checked = False
            cb3c.Checked = False
            cb3d.Checked = False
            cbCombine.Checked = False

            ' When no row exists, MakeText is not called and txtResultInteli stays blank.
            rSelInteli = dtInteliText.Select("FactorID=" & System.Convert.ToInt32(cboFactorInteli.SelectedValue) & " and RatingID=" & iRatingID)
            If rSelInteli.Length > 0 Then
                txtInteli1.Text = rSelInteli(0)("TEXT1")
                txtInteli2.Text = IIf(IsDBNull(rSelInteli(0)("TEXT2")), "", rSelInteli(0)("TEXT2"))
                txtInteli3.Text = IIf(IsDBNull(rSelInteli(0)("TEXT3")), "", rSelInteli(0)("TEXT3"))
                If rSelInteli(0)("ALONE") = "Y" Then
                    cbCombine.Checked = True
                Else
                    cbCombine.Checked = False
                End If

                ' Codes are trimmed and upper-cased before matching; an unrecognised code leaves
                ' the boxes unchecked from the clearing above.
                Dim strNAME As String = rSelInteli(0)("NAME").ToString.Trim.ToUpper
                If strNAME = "N" Then
                    cb1A.Checked = False
                    cb1B.Checked = False
                ElseIf strNAME = "Y" Then
                    cb1A.Checked = True
                    cb1B.Checked = False
                ElseIf strNAME = "S" Then
                    cb1A.Checked = False
                    cb1B.Checked = True
                End If

                Dim strSPEN1 As String = rSelInteli(0)("SPEN1").ToString.Trim.ToUpper
                If strSPEN1 = "N" Then
                    cb2A.Checked = False
                    cb2b.Checked = False
                    cb2c.Checked = False
                    cb2d.Checked = False
                ElseIf strSPEN1 = "E" Then
                    cb2A.Checked = True
                    cb2b.Checked = False
                    cb2c.Checked = False
                    cb2d.Checked = False
                ElseIf strSPEN1 = "S" Then
                    cb2A.Checked = False
                    cb2b.Checked = True
                    cb2c.Checked = False
                    cb2d.Checked = False
                ElseIf strSPEN1 = "P" Then
                    cb2A.Checked = False
                    cb2b.Checked = False
                    cb2c.Checked = True
                    cb2d.Checked = False
                ElseIf strSPEN1 = "R" Then
                    cb2A.Checked = False
                    cb2b.Checked = False
                    cb2c.Checked = False
                    cb2d.Checked = True
                End If

                Dim strSPEN2 As String = rSelInteli(0)("SPEN2").ToString.Trim.ToUpper
                If strSPEN2 = "N" Then
                    cb3a.Checked = False
                    cb3b.Checked = False
                    cb3c.Checked = False
                    cb3d.Checked = False
                ElseIf strSPEN2 = "E" Then
                    cb3a.Checked = True
                    cb3b.Checked = False
                    cb3c.Checked = False
                    cb3d.Checked = False
                ElseIf strSPEN2 = "S" Then
                    cb3a.Checked = False
                    cb3b.Checked = True
                    cb3c.Checked = False
                    cb3d.Checked = False
                ElseIf strSPEN2 = "P" Then
                    cb3a.Checked = False
                    cb3b.Checked = False
                    cb3c.Checked = True
                    cb3d.Checked = False
                ElseIf strSPEN2 = "R" Then
                    cb3a.Checked = False
                    cb3b.Checked = False
                    cb3c.Checked = False
                    cb3d.Checked = True
                End If

                MakeText()
            End If
        Catch ex As Exception
            MsgBox("Runtime error in DisplayInteliText." & vbCrLf & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Exactly one button is pushed for idx 1 to 5; any other value leaves all five released.
    ''' </summary>
    Private Sub FormatBtnRate(ByVal idx As Integer)
        btnRate1.Pushed = IIf(idx = 1, True, False)
        btnRate2.Pushed = IIf(idx = 2, True, False)
        btnRate3.Pushed = IIf(idx = 3, True, False)
        btnRate4.Pushed = IIf(idx = 4, True, False)
        btnRate5.Pushed = IIf(idx = 5, True, False)
    End Sub

    ''' <summary>
    ''' Each rating button first highlights itself and then loads its text;
    ''' cboFactorInteli_SelectedValueChanged reaches this path through PerformClick.
    ''' </summary>
    Private Sub btnRate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRate1.Click
        FormatBtnRate(1)
        DisplayInteliText(1)
    End Sub

    Private Sub btnRate2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRate2.Click
        FormatBtnRate(2)
        DisplayInteliText(2)
    End Sub

    Private Sub btnRate3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRate3.Click
        FormatBtnRate(3)
        DisplayInteliText(3)
    End Sub

    Private Sub btnRate4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRate4.Click
        FormatBtnRate(4)
        DisplayInteliText(4)
    End Sub

    Private Sub btnRate5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRate5.Click
        FormatBtnRate(5)
        DisplayInteliText(5)
    End Sub

End Class
