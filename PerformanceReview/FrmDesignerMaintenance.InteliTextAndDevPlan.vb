Partial Public Class FrmDesignerMaintenance
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    ''' <summary>
    ''' Rebuilds the sentence preview from three fragments, each optionally preceded by a pronoun
    ''' picked by its checkbox group. Example: "manages" with cb1A, "time" with cb2b, "well" with no
    ''' group-3 box gives "He/She manages his/her time well."
    ''' </summary>
    Private Sub MakeText()
        Dim strText, strSelected, strPlaceHolder As String
        Dim strHe, strI, strHimself, strHeShe, strHis, strHim As String

        strText = ""
        strSelected = ""
        strPlaceHolder = ""
        strHe = "He/She"
        strI = "His/Her"
        strHimself = "himself/herself"
        strHeShe = "he/she"
        strHis = "his/her"
        strHim = "him/her"

        strText = txtResultInteli.Text.Trim
        strSelected = ""

        strPlaceHolder = txtInteli1.Text.Trim
        ' An empty first fragment leaves the preview untouched, which also keeps the Substring
        ' calls below from running on an empty string.
        If strPlaceHolder.Trim = "" Then
            Exit Sub
        End If

        If cb1A.Checked = True Then
            strSelected = strHe & " " & strPlaceHolder
        Else
            If cb1B.Checked = True Then
                strSelected = strI & " " & strPlaceHolder
            Else
                ' With no pronoun, the first letter is upper-cased so the sentence still starts
                ' with a capital, e.g. "shows" becomes "Shows".
                strSelected = strPlaceHolder.Substring(0, 1).ToUpper & strPlaceHolder.Substring(1)
            End If
        End If

        strPlaceHolder = txtInteli2.Text.Trim
        If cb2A.Checked = True Then
            strSelected = strSelected & " " & strHeShe & " " & strPlaceHolder
        Else
            If cb2b.Checked = True Then
                strSelected = strSelected & " " & strHis & " " & strPlaceHolder
            Else
                If cb2c.Checked = True Then
                    strSelected = strSelected & " " & strHim & " " & strPlaceHolder
                Else
                    If cb2d.Checked = True Then
                        strSelected = strSelected & " " & strHimself & " " & strPlaceHolder
                    Else
                        ' With no pronoun and an empty second fragment, this leaves a trailing
                        ' space that the Trim below removes.
                        strSelected = strSelected & " " & strPlaceHolder
                    End If
                End If
            End If
        End If

        strSelected = strSelected.Trim

        strPlaceHolder = txtInteli3.Text.Trim
        ' The full stop is always added. An empty third fragment still yields a pronoun plus ".",
        ' e.g. "... himself/herself."
        If strPlaceHolder = "" Then
            strPlaceHolder = "."
        Else
            strPlaceHolder = " " & strPlaceHolder & "."
        End If

        If cb3a.Checked = True Then
            strSelected = strSelected & " " & strHeShe & strPlaceHolder
        Else
            If cb3b.Checked = True Then
                strSelected = strSelected & " " & strHis & strPlaceHolder
            Else
                If cb3c.Checked = True Then
                    strSelected = strSelected & " " & strHim & strPlaceHolder
                Else
                    If cb3d.Checked = True Then
                        strSelected = strSelected & " " & strHimself & strPlaceHolder
                    Else
                        ' With no pronoun, the padded fragment already starts with a space (or is
                        ' just "."), so nothing more is inserted.
                        strSelected = strSelected & strPlaceHolder
                    End If
                End If
            End If
        End If

        ' The text box is written only when the rebuilt sentence differs from what it already
        ' shows.
        If strText.Trim <> strSelected.Trim Then
            txtResultInteli.Text = strSelected.Trim
        End If

    End Sub

    ''' <summary>
    ''' Group 1 behaves like a pair of radio buttons that can both be off. Unchecking the other box
    ''' raises its own CheckedChanged, so MakeText may run twice, and the last run sees the final
    ''' state.
    ''' </summary>
    Private Sub cb1A_CheckedChanged(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles cb1A.CheckedChanged

        If cb1A.Checked = True Then
            cb1B.Checked = False
        End If

        MakeText()

    End Sub

    Private Sub cb1B_CheckedChanged(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles cb1B.CheckedChanged

        If cb1B.Checked = True Then
            cb1A.Checked = False
        End If

        MakeText()

    End Sub

    ''' <summary>
    ''' Typed fragments reach the preview only when the box loses focus, not on each keystroke.
    ''' </summary>
    Private Sub txtInteli1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInteli1.LostFocus
        MakeText()
    End Sub

    ''' <summary>
    ''' Groups 2 and 3 each keep at most one of their four boxes checked. Clearing a checked sibling
    ''' re-enters that sibling's handler, which only calls MakeText again.
    ''' </summary>
    Private Sub cb2A_CheckedChanged(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles cb2A.CheckedChanged

        If cb2A.Checked = True Then
            cb2b.Checked = False
            cb2c.Checked = False
            cb2d.Checked = False
        End If

        MakeText()
    End Sub

    Private Sub cb2b_CheckedChanged(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles cb2b.CheckedChanged

        If cb2b.Checked = True Then
            cb2A.Checked = False
            cb2c.Checked = False
            cb2d.Checked = False
        End If

        MakeText()
    End Sub

    Private Sub cb2c_CheckedChanged(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles cb2c.CheckedChanged

        If cb2c.Checked = True Then
            cb2A.Checked = False
            cb2b.Checked = False
            cb2d.Checked = False
        End If

        MakeText()
    End Sub

    Private Sub cb2d_CheckedChanged(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles cb2d.CheckedChanged

        If cb2d.Checked = True Then
            cb2A.Checked = False
            cb2b.Checked = False
            cb2c.Checked = False
        End If

        MakeText()
    End Sub

    Private Sub txtInteli2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInteli2.LostFocus
        MakeText()
    End Sub

    Private Sub cb3a_CheckedChanged(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles cb3a.CheckedChanged

        If cb3a.Checked = True Then
            cb3b.Checked = False
            cb3c.Checked = False
            cb3d.Checked = False
        End If

        MakeText()
    End Sub

    Private Sub cb3b_CheckedChanged(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles cb3b.CheckedChanged

        If cb3b.Checked = True Then
            cb3a.Checked = False
            cb3c.Checked = False
            cb3d.Checked = False
        End If

        MakeText()
    End Sub

    Private Sub cb3c_CheckedChanged(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles cb3c.CheckedChanged

        If cb3c.Checked = True Then
            cb3a.Checked = False
            cb3b.Checked = False
            cb3d.Checked = False
        End If

        MakeText()
    End Sub

    Private Sub cb3d_CheckedChanged(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles cb3d.CheckedChanged

        If cb3d.Checked = True Then
            cb3a.Checked = False
            cb3b.Checked = False
            cb3c.Checked = False
        End If

        MakeText()
    End Sub

    Private Sub txtInteli3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInteli3.LostFocus
        MakeText()
    End Sub

    ''' <summary>
    ''' Opens the test dialog for the competency id held in lblCompetencyInteli.Tag. Any exception
    ''' while setting it up or showing it is reported instead of propagating.
    ''' </summary>
    Private Sub btnTestInteli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestInteli.Click
        Dim v As New FrmTestInteliText

        Try
            ' CInt throws if the Tag holds no number, and the Catch turns that into the message
            ' box.
            v.ElementID = CInt(lblCompetencyInteli.Tag)
            v.lblCompetency.Text = lblCompetencyInteli.Text
            v.dtInteliText = dtInteliText
            v.dtFactor = dtFactor

            v.ShowDialog()
        Catch ex As Exception
            MsgBox("Runtime error in btnTestInteli_Click." & ControlChars.NewLine & _
                    ex.Message, pMsgInfo, MsgBoxTitle)
        End Try

        v.Dispose()
        v = Nothing
    End Sub

    Private Sub btnSaveInteli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveInteli.Click

        ' Runs before the save call so that dtInteliText is in whatever state that routine leaves
        ' it when the table is sent. A False result shows oConfig.ErrMessage.
        SaveIntelitextToMemory()
        If oConfig.SaveInteliText(CInt(lblCompetencyInteli.Tag), _
                                  "STD", iCompetencyVersion.ToString, _
                                  dtInteliText) = False Then
            MsgBox("Fail to save Intelli-Text." & ControlChars.NewLine & _
                oConfig.ErrMessage, pMsgInfo, MsgBoxTitle)
        End If

    End Sub

    ''' <summary>
    ''' After the initial load, any factor change reloads the list and switches back to improvement
    ''' ideas.
    ''' </summary>
    Private Sub cboFactorDevPlan_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFactorDevPlan.SelectedValueChanged
        If isFirstLoadDevPlan = True Then Return

        btnIMP.PerformClick()
    End Sub

    ''' <summary>
    ''' The Pushed states of btnIMP and btnDEV act as the current mode; btnSaveDevPlan reads
    ''' btnIMP.Pushed to choose the type it saves.
    ''' </summary>
    Private Sub btnIMP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIMP.Click
        btnIMP.Pushed = True
        btnDEV.Pushed = False

        DisplayDevelopmentPlanList("IMP")
    End Sub

    Private Sub btnDEV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDEV.Click

        btnIMP.Pushed = False
        btnDEV.Pushed = True

        DisplayDevelopmentPlanList("DEV")

    End Sub

    ''' <summary>
    ''' Fetches the coaching ideas for the competency in lblCompetencyDevPlan.Tag, then shows only
    ''' those for the selected factor and the given type, ordered by seqno.
    ''' </summary>
    Private Sub DisplayDevelopmentPlanList(ByVal strType As String)
        Dim dt1, dt2 As New DataTable

        ' Both tables are fetched on every call, but only dt1 is used here.
        oConfig.GetCoachingIDEAList(CInt(lblCompetencyDevPlan.Tag), "STD", 1, dt1, dt2)
        ' The row filter is built from the combo's SelectedValue, so a factor must be selected for
        ' the filter expression to be complete.
        Dim dv As New DataView(dt1, "FactorID = " & cboFactorDevPlan.SelectedValue & _
                                    " and Devlop_Improve = '" & strType.Trim & "'", _
                                    "seqno", DataViewRowState.CurrentRows)
        dgDevPlan.DataSource = dv
        With dgDevPlan
            ' Columns are addressed by position. Hiding 0–3 and 5 leaves 4 (sequence) and 6 (idea)
            ' visible, and RowEnter reads those same indexes.
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            ' The idea column fills what remains: a 400-pixel grid with a 60-pixel sequence column
            ' gives 400 − 60 − 5 = 335.
            .Columns(6).Width = dgDevPlan.Width - .Columns(4).Width - 5
        End With

        ' An empty list sets no current cell.
        If dgDevPlan.Rows.Count > 0 Then dgDevPlan.CurrentCell = dgDevPlan.Rows(0).Cells(4)

    End Sub

    ''' <summary>
    ''' Copies the entered row's sequence and idea into the edit boxes, so saving rewrites that
    ''' row's sequence number.
    ''' </summary>
    Private Sub dgDevPlan_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDevPlan.RowEnter
        txtSeqDevPlan.Text = dgDevPlan.Rows(e.RowIndex).Cells(4).Value
        txtIdeaDevPlan.Text = dgDevPlan.Rows(e.RowIndex).Cells(6).Value
    End Sub

    Private Sub btnNewDevPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewDevPlan.Click
        ' Proposes the next sequence number as the visible row count plus one, e.g. 3 listed ideas
        ' gives 4. No row is added until Save.
        txtSeqDevPlan.Text = dgDevPlan.Rows.Count + 1
        txtIdeaDevPlan.Text = ""
    End Sub

    Private Sub btnSaveDevPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDevPlan.Click

        ' The sequence box is empty until New Development Plan or a row fills it. The type is "IMP"
        ' or "DEV" depending on which toggle is pushed.
        If Not IsNumeric(txtSeqDevPlan.Text) Then
            MsgBox("Please click New Development Plan first.", pMsgInfo, MsgBoxTitle)
            Exit Sub
        End If
        If oConfig.SaveCoachingIdea(CInt(lblCompetencyDevPlan.Tag), "STD", 1, _
                                  CInt(cboFactorDevPlan.SelectedValue), _
                                  CInt(txtSeqDevPlan.Text), _
                                  IIf(btnIMP.Pushed, "IMP", "DEV"), _
                                  txtIdeaDevPlan.Text) = False Then

            MsgBox("Fail to save Development Plan." & ControlChars.NewLine & _
                oConfig.ErrMessage, pMsgInfo, MsgBoxTitle)
        End If

        ' Clicking the active toggle again reloads the list, whether or not the save succeeded, so
        ' the grid shows what is now stored.
        If btnIMP.Pushed = True Then
            btnIMP.PerformClick()
        Else
            btnDEV.PerformClick()
        End If

    End Sub

End Class
