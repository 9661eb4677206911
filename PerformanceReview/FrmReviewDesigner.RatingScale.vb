Partial Public Class FrmReviewDesigner
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    Private Sub DisplayRatingLevel()
        Me.TabPage3.SuspendLayout()
        My.Application.DoEvents()

        ' The flag makes cboRate1_TextChanged exit early while this method rebinds and relabels
        ' the combos. Binding a DataSource replaces a combo's text with its first row, and without
        ' the flag that row would overwrite the saved strUserFormLevelNText values.
        isNewSettingValue = True

        '---Display only control on initial display, reseting, or editing changes
        txtRate3.Visible = IIf(numLevel.Value >= 3, True, False)
        ' Rows 1 and 2 are never hidden here. Each higher row N is shown only when numLevel is at
        ' least N, so numLevel 4 shows rows 3 and 4 and hides rows 5 and 6.
        cboRate3.Visible = IIf(numLevel.Value >= 3, True, False)
        lblEQ3.Visible = IIf(numLevel.Value >= 3, True, False)
        txtFrom3.Visible = IIf(numLevel.Value >= 3, True, False)
        lblTo3.Visible = IIf(numLevel.Value >= 3, True, False)
        txtTo3.Visible = IIf(numLevel.Value >= 3, True, False)

        txtRate4.Visible = IIf(numLevel.Value >= 4, True, False)
        cboRate4.Visible = IIf(numLevel.Value >= 4, True, False)
        lblEQ4.Visible = IIf(numLevel.Value >= 4, True, False)
        txtFrom4.Visible = IIf(numLevel.Value >= 4, True, False)
        lblTo4.Visible = IIf(numLevel.Value >= 4, True, False)
        txtTo4.Visible = IIf(numLevel.Value >= 4, True, False)

        txtRate5.Visible = IIf(numLevel.Value >= 5, True, False)
        cboRate5.Visible = IIf(numLevel.Value >= 5, True, False)
        lblEQ5.Visible = IIf(numLevel.Value >= 5, True, False)
        txtFrom5.Visible = IIf(numLevel.Value >= 5, True, False)
        lblTo5.Visible = IIf(numLevel.Value >= 5, True, False)
        txtTo5.Visible = IIf(numLevel.Value >= 5, True, False)

        txtRate6.Visible = IIf(numLevel.Value >= 6, True, False)
        cboRate6.Visible = IIf(numLevel.Value >= 6, True, False)
        lblEQ6.Visible = IIf(numLevel.Value >= 6, True, False)
        txtFrom6.Visible = IIf(numLevel.Value >= 6, True, False)
        lblTo6.Visible = IIf(numLevel.Value >= 6, True, False)
        txtTo6.Visible = IIf(numLevel.Value >= 6, True, False)

        ' After a reset, RateLevelN holds numLevel minus (N-1). With four levels the boxes read 4,
        ' 3, 2, 1, 0 and -1, and the hidden rows keep the zero and negative values.
        txtRate1.Text = RateLevel1
        txtRate2.Text = RateLevel2
        txtRate3.Text = RateLevel3
        txtRate4.Text = RateLevel4
        txtRate5.Text = RateLevel5
        txtRate6.Text = RateLevel6

        ' txtFromN stays editable only while N is below numLevel, which makes the lowest visible
        ' row's From box read-only. With four levels, txtFrom4 and txtFrom5 are read-only and
        ' txtFrom2 and txtFrom3 are editable. txtFrom1 is not changed here.
        txtFrom5.ReadOnly = IIf(numLevel.Value > 5, False, True)
        txtFrom4.ReadOnly = IIf(numLevel.Value > 4, False, True)
        txtFrom3.ReadOnly = IIf(numLevel.Value > 3, False, True)
        txtFrom2.ReadOnly = IIf(numLevel.Value > 2, False, True)

        '---Display rating text in each combobox
        cboRate1.DataSource = Nothing
        ' Every combo is cleared first, but only the visible ones are rebound below. Hidden rows
        ' therefore keep no list from an earlier level count.
        cboRate2.DataSource = Nothing
        cboRate3.DataSource = Nothing
        cboRate4.DataSource = Nothing
        cboRate5.DataSource = Nothing
        cboRate6.DataSource = Nothing
        Dim dtContent As DataTable = New DataTable

        ' Each case binds every visible combo to the master rating list for a number, then
        ' restores that list's saved label. The numbers used depend on the level count: two levels
        ' use lists 2 and 4, and three levels use lists 1, 3 and 4. With rbLower checked the order
        ' is reversed, so row 1 gets the highest list. For three levels that gives lists 4, 3, 1
        ' instead of 1, 3, 4.
        Select Case numLevel.Value
            Case 2
                ' Text is assigned only after every SetComboRating call, because binding a data
                ' source replaces the combo's text.
                If rbLower.Checked Then
                    SetComboRating(cboRate2, 2)
                    SetComboRating(cboRate1, 4)

                    ' Each label is read from the strUserFormLevelNText whose N matches the list
                    ' bound to that row. cboRate1_TextChanged writes back using the same mapping,
                    ' so both must change together.
                    cboRate1.Text = strUserFormLevel4Text
                    cboRate2.Text = strUserFormLevel2Text
                Else
                    SetComboRating(cboRate1, 2)
                    SetComboRating(cboRate2, 4)

                    cboRate1.Text = strUserFormLevel2Text
                    cboRate2.Text = strUserFormLevel4Text
                End If

            Case 3
                If rbLower.Checked Then
                    SetComboRating(cboRate3, 1)
                    SetComboRating(cboRate2, 3)
                    SetComboRating(cboRate1, 4)

                    cboRate1.Text = strUserFormLevel4Text
                    cboRate2.Text = strUserFormLevel3Text
                    cboRate3.Text = strUserFormLevel1Text
                Else
                    SetComboRating(cboRate1, 1)
                    SetComboRating(cboRate2, 3)
                    SetComboRating(cboRate3, 4)

                    cboRate1.Text = strUserFormLevel1Text
                    cboRate2.Text = strUserFormLevel3Text
                    cboRate3.Text = strUserFormLevel4Text
                End If


            Case 4
                If rbLower.Checked Then
                    SetComboRating(cboRate4, 2)
                    SetComboRating(cboRate3, 3)
                    SetComboRating(cboRate2, 4)
                    SetComboRating(cboRate1, 5)

                    cboRate1.Text = strUserFormLevel5Text
                    cboRate2.Text = strUserFormLevel4Text
                    cboRate3.Text = strUserFormLevel3Text
                    cboRate4.Text = strUserFormLevel2Text
                Else

                    SetComboRating(cboRate1, 2)
                    SetComboRating(cboRate2, 3)
                    SetComboRating(cboRate3, 4)
                    SetComboRating(cboRate4, 5)
                    cboRate1.Text = strUserFormLevel2Text
                    cboRate2.Text = strUserFormLevel3Text
                    cboRate3.Text = strUserFormLevel4Text
                    cboRate4.Text = strUserFormLevel5Text
                End If

            Case 5
                If rbLower.Checked Then
                    SetComboRating(cboRate5, 1)
                    SetComboRating(cboRate4, 2)
                    SetComboRating(cboRate3, 3)
                    SetComboRating(cboRate2, 4)
                    SetComboRating(cboRate1, 5)
                    cboRate1.Text = strUserFormLevel5Text
                    cboRate2.Text = strUserFormLevel4Text
                    cboRate3.Text = strUserFormLevel3Text
                    cboRate4.Text = strUserFormLevel2Text
                    cboRate5.Text = strUserFormLevel1Text
                Else

                    SetComboRating(cboRate1, 1)
                    SetComboRating(cboRate2, 2)
                    SetComboRating(cboRate3, 3)
                    SetComboRating(cboRate4, 4)
                    SetComboRating(cboRate5, 5)
                    cboRate1.Text = strUserFormLevel1Text
                    cboRate2.Text = strUserFormLevel2Text
                    cboRate3.Text = strUserFormLevel3Text
                    cboRate4.Text = strUserFormLevel4Text
                    cboRate5.Text = strUserFormLevel5Text
                End If

            Case 6
                If rbLower.Checked Then

                    SetComboRating(cboRate6, 1)
                    SetComboRating(cboRate5, 2)
                    SetComboRating(cboRate4, 3)
                    SetComboRating(cboRate3, 4)
                    SetComboRating(cboRate2, 5)
                    SetComboRating(cboRate1, 6)

                    cboRate1.Text = strUserFormLevel6Text
                    cboRate2.Text = strUserFormLevel5Text
                    cboRate3.Text = strUserFormLevel4Text
                    cboRate4.Text = strUserFormLevel3Text
                    cboRate5.Text = strUserFormLevel2Text
                    cboRate6.Text = strUserFormLevel1Text
                Else
                    SetComboRating(cboRate1, 1)
                    SetComboRating(cboRate2, 2)
                    SetComboRating(cboRate3, 3)
                    SetComboRating(cboRate4, 4)
                    SetComboRating(cboRate5, 5)
                    SetComboRating(cboRate6, 6)
                    cboRate1.Text = strUserFormLevel1Text
                    cboRate2.Text = strUserFormLevel2Text
                    cboRate3.Text = strUserFormLevel3Text
                    cboRate4.Text = strUserFormLevel4Text
                    cboRate5.Text = strUserFormLevel5Text
                    cboRate6.Text = strUserFormLevel6Text
                End If

        End Select


        ' The default ranges run from 1.00 in the lowest visible row up to numLevel in row 1, with
        ' one point per row. Each txtToN+1 sits 0.01 below txtFromN. With rbLower the cutoffs fall
        ' on .75, and otherwise on .26. For three levels with rbLower, row 1 is 2.75–3.00, row 2
        ' is 1.75–2.74 and row 3 is 1.00–1.74.
        If isUsedDefaultRating Then
            ' Format gives two decimals, so four levels put "4.00" in txtTo1.
            txtTo1.Text = Format(numLevel.Value, "0.00")
            Select Case numLevel.Value
                Case 2
                    txtFrom2.Text = "1.00"
                    If rbLower.Checked Then
                        txtFrom1.Text = "1.50"
                        txtTo2.Text = "1.49"
                    Else
                        txtFrom1.Text = "1.51"
                        ' This value is written as "1.5" rather than "1.50", unlike the other
                        ' two-decimal defaults.
                        txtTo2.Text = "1.5"
                    End If

                Case 3
                    txtFrom3.Text = "1.00"
                    If rbLower.Checked Then
                        txtFrom1.Text = "2.75"
                        txtTo2.Text = "2.74"

                        txtFrom2.Text = "1.75"
                        txtTo3.Text = "1.74"
                    Else
                        txtFrom1.Text = "2.26"
                        txtTo2.Text = "2.25"

                        txtFrom2.Text = "1.26"
                        txtTo3.Text = "1.25"
                    End If

                Case 4
                    txtFrom4.Text = "1.00"
                    If rbLower.Checked Then
                        txtFrom1.Text = "3.75"
                        txtTo2.Text = "3.74"

                        txtFrom2.Text = "2.75"
                        txtTo3.Text = "2.74"

                        txtFrom3.Text = "1.75"
                        txtTo4.Text = "1.74"
                    Else
                        txtFrom1.Text = "3.26"
                        txtTo2.Text = "3.25"

                        txtFrom2.Text = "2.26"
                        txtTo3.Text = "2.25"

                        txtFrom3.Text = "1.26"
                        txtTo4.Text = "1.25"
                    End If


                Case 5
                    txtFrom5.Text = "1.00"
                    If rbLower.Checked Then
                        txtFrom1.Text = "4.75"
                        txtTo2.Text = "4.74"

                        txtFrom2.Text = "3.75"
                        txtTo3.Text = "3.74"

                        txtFrom3.Text = "2.75"
                        txtTo4.Text = "2.74"

                        txtFrom4.Text = "1.75"
                        txtTo5.Text = "1.74"
                    Else
                        txtFrom1.Text = "4.26"
                        txtTo2.Text = "4.25"

                        txtFrom2.Text = "3.26"
                        txtTo3.Text = "3.25"

                        txtFrom3.Text = "2.26"
                        txtTo4.Text = "2.25"

                        txtFrom4.Text = "1.26"
                        txtTo5.Text = "1.25"

                    End If

                Case 6
                    txtFrom6.Text = "1.00"
                    If rbLower.Checked Then
                        txtFrom1.Text = "5.75"
                        txtTo2.Text = "5.74"

                        txtFrom2.Text = "4.75"
                        txtTo3.Text = "4.74"

                        txtFrom3.Text = "3.75"
                        txtTo4.Text = "3.74"

                        txtFrom4.Text = "2.75"
                        txtTo5.Text = "2.74"

                        txtFrom5.Text = "1.75"
                        txtTo6.Text = "1.74"
                    Else
                        txtFrom1.Text = "5.26"
                        txtTo2.Text = "5.25"

                        txtFrom2.Text = "4.26"
                        txtTo3.Text = "4.25"

                        txtFrom3.Text = "3.26"
                        txtTo4.Text = "3.25"

                        txtFrom4.Text = "2.26"
                        txtTo5.Text = "2.25"

                        txtFrom5.Text = "1.26"
                        txtTo6.Text = "1.25"
                    End If

            End Select


        Else
            ' When defaults are not in use, the existing range boxes are left untouched. The
            ' reminder is suppressed only during the form's first load.
            If Not isFirstLoadForm Then MsgBox("Be sure to review your average rating ranges")
        End If

        ' The flag is cleared only after all combo texts are set, so later user edits to cboRate1
        ' are recorded again.
        isNewSettingValue = False
        ' Layout was suspended at the start so the many visibility changes are laid out once.
        ' DoEvents then lets the page repaint before control returns.
        Me.TabPage3.PerformLayout()
        Me.TabPage3.Refresh()
        Me.TabPage3.ResumeLayout()
        My.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' The method does nothing when oConfig is Nothing, which leaves the combo with the empty data
    ''' source set by the caller. Otherwise GetListMasterRating fills dtContent by reference with
    ''' the rows for irating. A copy of that table is bound, with Rating as the value and RatingText
    ''' as the display text. ValueMember and DisplayMember are set before DataSource so the bound
    ''' list uses these columns.
    ''' </summary>
    Private Sub SetComboRating(ByRef oCbo As ComboBox, ByVal irating As Integer)
        If oConfig Is Nothing Then
            Exit Sub
        End If
        Dim dtContent As DataTable = Nothing
        oConfig.GetListMasterRating(dtContent, irating)
        oCbo.ValueMember = "Rating"
        oCbo.DisplayMember = "RatingText"
        oCbo.DataSource = dtContent.Copy()
        dtContent = Nothing
    End Sub
    ''' <summary>
    ''' The number goes into both places: Text receives it converted to a string, and Tag keeps it
    ''' as a Double.
    ''' </summary>
    Private Sub SetValueText(ByRef oTxt As TextBox, ByVal ivalue As Double)
        oTxt.Text = ivalue
        oTxt.Tag = ivalue
    End Sub
    ''' <summary>
    ''' Resetting sets RateLevelN to numLevel minus (N-1), so five levels give 5, 4, 3, 2, 1, 0. It
    ''' also sets isUsedDefaultRating to True so that DisplayRatingLevel rewrites every range box to
    ''' the defaults.
    ''' </summary>
    Private Sub btnResetRatingLevel_Click(sender As System.Object, e As System.EventArgs) Handles btnResetRatingLevel.Click

        RateLevel1 = numLevel.Value
        RateLevel2 = numLevel.Value - 1
        RateLevel3 = numLevel.Value - 2
        RateLevel4 = numLevel.Value - 3
        RateLevel5 = numLevel.Value - 4
        RateLevel6 = numLevel.Value - 5
        isUsedDefaultRating = True

        Call DisplayRatingLevel()
    End Sub

    ''' <summary>
    ''' Changing the level count always goes through the reset. The labels and the default ranges
    ''' therefore always match the new count.
    ''' </summary>
    Private Sub numLevel_ValueChanged(sender As Object, e As System.EventArgs) Handles numLevel.ValueChanged
        btnResetRatingLevel_Click(sender, e)
    End Sub

    ''' <summary>
    ''' A change of order redisplays the screen but does not touch RateLevelN or
    ''' isUsedDefaultRating. The ranges are recalculated only if defaults are still in use;
    ''' otherwise the reminder message appears.
    ''' </summary>
    Private Sub rbLower_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbLower.CheckedChanged
        Call DisplayRatingLevel()
    End Sub

    ''' <summary>
    ''' Text the user types in row 1 is saved into the strUserFormLevelNText for the list row 1 is
    ''' bound to. This mirrors the mapping in DisplayRatingLevel: four levels with rbLower save to
    ''' Level5Text, and without it to Level2Text. Only row 1 is handled by this method.
    ''' </summary>
    Private Sub cboRate1_TextChanged(sender As Object, e As System.EventArgs) Handles cboRate1.TextChanged
        ' Changes made by DisplayRatingLevel itself are ignored, so binding a list cannot
        ' overwrite a saved label.
        If isNewSettingValue Then Exit Sub

        Select Case numLevel.Value
            Case 2
                If rbLower.Checked Then
                    strUserFormLevel4Text = cboRate1.Text
                Else
                    strUserFormLevel2Text = cboRate1.Text
                End If

            Case 3
                If rbLower.Checked Then
                    strUserFormLevel4Text = cboRate1.Text
                Else
                    strUserFormLevel1Text = cboRate1.Text
                End If

            Case 4
                If rbLower.Checked Then
                    strUserFormLevel5Text = cboRate1.Text
                Else
                    strUserFormLevel2Text = cboRate1.Text
                End If

            Case 5
                If rbLower.Checked Then
                    strUserFormLevel5Text = cboRate1.Text
                Else
                    strUserFormLevel1Text = cboRate1.Text
                End If

            Case 6
                If rbLower.Checked Then
                    strUserFormLevel6Text = cboRate1.Text
                Else
                    strUserFormLevel1Text = cboRate1.Text
                End If

        End Select
    End Sub

End Class
