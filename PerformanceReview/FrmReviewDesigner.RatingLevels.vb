Option Strict Off
Option Explicit On

Imports CompPerformanceReview.FormReviewDesigner


Partial Public Class FrmReviewDesigner
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

#Region "Variables"
#End Region

#Region "Rating Levels"
    ''' <summary>
    ''' Fills slots 1 to 3 from the first three FormRatings rows. Rows are always read in table
    ''' order; OneLowest only decides which slot each row lands in. With it set, row index i goes to
    ''' slot 3 - i; otherwise it goes to slot i + 1. Example: with OneLowest True, row 0 fills slot
    ''' 3, row 1 fills slot 2 and row 2 fills slot 1.
    ''' </summary>
    Private Sub Get_3_Rating_Levels()

        Dim dr1 As DataRow
        Dim dr2 As DataRow
        Dim dr3 As DataRow

        ' The guard only skips an empty table. A table with one or two rows passes it, and the
        ' later Rows.Item calls for the missing indexes throw, so three rows are needed here.
        If oDesigner.FormRatings.Rows.Count > 0 Then
            ' Level 1
            dr1 = oDesigner.FormRatings.Rows.Item(0)
            ' Stored before the branch so the level text is kept by row index, whichever slot it
            ' ends up in.
            strUserFormLevel1Text = dr1("RatingText")


            ' When OneLowest is set, slot 3 receives row 0, which reverses the order so that the
            ' last row ends up in slot 1.
            If oDesigner.OneLowest = True Then
                ' Level 1
                Me.cboRate3.Text = strUserFormLevel1Text
                ' Option Strict Off lets the cell value convert implicitly to the text box's
                ' String.
                Me.txtRate3.Text = dr1("RatingNumeric")
                ' FormatNumber with 2 always shows two decimal places, so a breakpoint stored as
                ' 2.5 appears as 2.50. Grouping and the decimal separator follow the current
                ' regional settings.
                Me.txtFrom3.Text = FormatNumber(dr1("BreakpointLower"), 2)
                Me.txtTo3.Text = FormatNumber(dr1("BreakpointUpper"), 2)
                ' Late-bound conversion to Integer. A fractional value is rounded to the nearest
                ' integer, with halves going to even, and a DBNull cell cannot be converted and
                ' throws.
                RateLevel3 = dr1("RatingNumeric")
            Else
                ' Level 1
                Me.cboRate1.Text = strUserFormLevel1Text
                Me.txtRate1.Text = dr1("RatingNumeric")
                Me.txtFrom1.Text = FormatNumber(dr1("BreakpointLower"), 2)
                Me.txtTo1.Text = FormatNumber(dr1("BreakpointUpper"), 2)
                RateLevel1 = dr1("RatingNumeric")
            End If
            dr1 = Nothing


            ' Level 2
            dr2 = oDesigner.FormRatings.Rows.Item(1)
            strUserFormLevel2Text = dr2("RatingText")

            ' The middle row of a three-level scale never moves, so slot 2 is filled without
            ' checking OneLowest.
            Me.cboRate2.Text = strUserFormLevel2Text
            Me.txtRate2.Text = dr2("RatingNumeric")
            Me.txtFrom2.Text = FormatNumber(dr2("BreakpointLower"), 2)
            Me.txtTo2.Text = FormatNumber(dr2("BreakpointUpper"), 2)
            RateLevel2 = dr2("RatingNumeric")

            dr2 = Nothing


            ' Level 3
            dr3 = oDesigner.FormRatings.Rows.Item(2)
            strUserFormLevel3Text = dr3("RatingText")

            ' Mirror of the row 0 branch: with OneLowest set, row 2 goes to slot 1, since slot 3
            ' has already taken row 0.
            If oDesigner.OneLowest = True Then
                ' Level 3
                Me.cboRate1.Text = strUserFormLevel3Text
                Me.txtRate1.Text = dr3("RatingNumeric")
                Me.txtFrom1.Text = FormatNumber(dr3("BreakpointLower"), 2)
                Me.txtTo1.Text = FormatNumber(dr3("BreakpointUpper"), 2)
                RateLevel1 = dr3("RatingNumeric")

            Else
                Me.cboRate3.Text = strUserFormLevel3Text
                Me.txtRate3.Text = dr3("RatingNumeric")
                Me.txtFrom3.Text = FormatNumber(dr3("BreakpointLower"), 2)
                Me.txtTo3.Text = FormatNumber(dr3("BreakpointUpper"), 2)
                RateLevel3 = dr3("RatingNumeric")
            End If

            dr3 = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Same scheme for four levels: rows 0 to 3 are read in order, and with OneLowest set row i
    ''' goes to slot 4 - i, otherwise to slot i + 1. Example: OneLowest True gives row 0 to slot 4,
    ''' row 1 to slot 3, row 2 to slot 2 and row 3 to slot 1.
    ''' </summary>
    Private Sub Get_4_Rating_Levels()
        Dim dr1 As DataRow
        Dim dr2 As DataRow
        Dim dr3 As DataRow
        Dim dr4 As DataRow

        ' Only an empty table is skipped. Four rows are needed, because Rows.Item(3) is read
        ' unconditionally once this check passes.
        If oDesigner.FormRatings.Rows.Count > 0 Then
            ' Level 1
            dr1 = oDesigner.FormRatings.Rows.Item(0)
            strUserFormLevel1Text = dr1("RatingText")


            If oDesigner.OneLowest = True Then
                ' Level 1
                Me.cboRate4.Text = strUserFormLevel1Text
                Me.txtRate4.Text = dr1("RatingNumeric")
                Me.txtFrom4.Text = FormatNumber(dr1("BreakpointLower"), 2)
                Me.txtTo4.Text = FormatNumber(dr1("BreakpointUpper"), 2)
                RateLevel4 = dr1("RatingNumeric")
            Else
                ' Level 1
                Me.cboRate1.Text = strUserFormLevel1Text
                Me.txtRate1.Text = dr1("RatingNumeric")
                Me.txtFrom1.Text = FormatNumber(dr1("BreakpointLower"), 2)
                Me.txtTo1.Text = FormatNumber(dr1("BreakpointUpper"), 2)
                RateLevel1 = dr1("RatingNumeric")
            End If
            dr1 = Nothing


            ' Level 2
            dr2 = oDesigner.FormRatings.Rows.Item(1)
            strUserFormLevel2Text = dr2("RatingText")

            ' With an even number of levels there is no fixed middle row. Unlike the three-level
            ' case, row 1 also changes slot, moving to slot 3 when reversed.
            If oDesigner.OneLowest = True Then
                ' Level 2
                Me.cboRate3.Text = strUserFormLevel2Text
                Me.txtRate3.Text = dr2("RatingNumeric")
                Me.txtFrom3.Text = FormatNumber(dr2("BreakpointLower"), 2)
                Me.txtTo3.Text = FormatNumber(dr2("BreakpointUpper"), 2)
                RateLevel3 = dr2("RatingNumeric")
            Else
                Me.cboRate2.Text = strUserFormLevel2Text
                Me.txtRate2.Text = dr2("RatingNumeric")
                Me.txtFrom2.Text = FormatNumber(dr2("BreakpointLower"), 2)
                Me.txtTo2.Text = FormatNumber(dr2("BreakpointUpper"), 2)
                RateLevel2 = dr2("RatingNumeric")
            End If
            dr2 = Nothing


            ' Level 3
            dr3 = oDesigner.FormRatings.Rows.Item(2)
            strUserFormLevel3Text = dr3("RatingText")

            ' Row 2 lands in slot 2 when reversed and in slot 3 otherwise, the reverse of row 1's
            ' placement.
            If oDesigner.OneLowest = True Then
                ' Level 3
                Me.cboRate2.Text = strUserFormLevel3Text
                Me.txtRate2.Text = dr3("RatingNumeric")
                Me.txtFrom2.Text = FormatNumber(dr3("BreakpointLower"), 2)
                Me.txtTo2.Text = FormatNumber(dr3("BreakpointUpper"), 2)
                RateLevel2 = dr3("RatingNumeric")

            Else
                Me.cboRate3.Text = strUserFormLevel3Text
                Me.txtRate3.Text = dr3("RatingNumeric")
                Me.txtFrom3.Text = FormatNumber(dr3("BreakpointLower"), 2)
                Me.txtTo3.Text = FormatNumber(dr3("BreakpointUpper"), 2)
                RateLevel3 = dr3("RatingNumeric")
            End If
            dr3 = Nothing


            ' Level 4
            dr4 = oDesigner.FormRatings.Rows.Item(3)
            strUserFormLevel4Text = dr4("RatingText")

            ' The last row takes slot 1 when reversed, completing the 4 - i mapping.
            If oDesigner.OneLowest = True Then
                ' Level 4
                Me.cboRate1.Text = strUserFormLevel4Text
                Me.txtRate1.Text = dr4("RatingNumeric")
                Me.txtFrom1.Text = FormatNumber(dr4("BreakpointLower"), 2)
                Me.txtTo1.Text = FormatNumber(dr4("BreakpointUpper"), 2)
                RateLevel1 = dr4("RatingNumeric")
            Else
                Me.cboRate4.Text = strUserFormLevel4Text
                Me.txtRate4.Text = dr4("RatingNumeric")
                Me.txtFrom4.Text = FormatNumber(dr4("BreakpointLower"), 2)
                Me.txtTo4.Text = FormatNumber(dr4("BreakpointUpper"), 2)
                RateLevel4 = dr4("RatingNumeric")
            End If
            dr4 = Nothing

        End If


    End Sub

    ''' <summary>
    ''' Five-level variant: with OneLowest set, row i goes to slot 5 - i, otherwise to slot i + 1.
    ''' The outer pairs (rows 0 and 4, rows 1 and 3) swap, while row 2 stays in slot 3. Example:
    ''' OneLowest True puts row 4's text and numeric value in slot 1 and row 0's in slot 5.
    ''' </summary>
    Private Sub Get_5_Rating_Levels()
        Dim dr1 As DataRow
        Dim dr2 As DataRow
        Dim dr3 As DataRow
        Dim dr4 As DataRow
        Dim dr5 As DataRow

        ' If this guard passes with fewer than five rows, the Rows.Item call for the first missing
        ' index throws.
        If oDesigner.FormRatings.Rows.Count > 0 Then
            ' Level 1
            dr1 = oDesigner.FormRatings.Rows.Item(0)
            strUserFormLevel1Text = dr1("RatingText")


            If oDesigner.OneLowest = True Then
                ' Level 1
                Me.cboRate5.Text = strUserFormLevel1Text
                Me.txtRate5.Text = dr1("RatingNumeric")
                Me.txtFrom5.Text = FormatNumber(dr1("BreakpointLower"), 2)
                Me.txtTo5.Text = FormatNumber(dr1("BreakpointUpper"), 2)
                RateLevel5 = dr1("RatingNumeric")
            Else
                ' Level 1
                Me.cboRate1.Text = strUserFormLevel1Text
                Me.txtRate1.Text = dr1("RatingNumeric")
                Me.txtFrom1.Text = FormatNumber(dr1("BreakpointLower"), 2)
                Me.txtTo1.Text = FormatNumber(dr1("BreakpointUpper"), 2)
                RateLevel1 = dr1("RatingNumeric")
            End If
            dr1 = Nothing


            ' Level 2
            dr2 = oDesigner.FormRatings.Rows.Item(1)
            strUserFormLevel2Text = dr2("RatingText")

            ' Row 1 goes to slot 4 when reversed, one in from the end, and to slot 2 otherwise.
            If oDesigner.OneLowest = True Then
                ' Level 2
                Me.cboRate4.Text = strUserFormLevel2Text
                Me.txtRate4.Text = dr2("RatingNumeric")
                Me.txtFrom4.Text = FormatNumber(dr2("BreakpointLower"), 2)
                Me.txtTo4.Text = FormatNumber(dr2("BreakpointUpper"), 2)
                RateLevel4 = dr2("RatingNumeric")
            Else
                Me.cboRate2.Text = strUserFormLevel2Text
                Me.txtRate2.Text = dr2("RatingNumeric")
                Me.txtFrom2.Text = FormatNumber(dr2("BreakpointLower"), 2)
                Me.txtTo2.Text = FormatNumber(dr2("BreakpointUpper"), 2)
                RateLevel2 = dr2("RatingNumeric")
            End If
            dr2 = Nothing

            ' Level 3
            dr3 = oDesigner.FormRatings.Rows.Item(2)
            strUserFormLevel3Text = dr3("RatingText")

            ' Both 5 - 2 and 2 + 1 give slot 3, so the middle row needs no OneLowest branch.
            Me.cboRate3.Text = strUserFormLevel3Text
            Me.txtRate3.Text = dr3("RatingNumeric")
            Me.txtFrom3.Text = FormatNumber(dr3("BreakpointLower"), 2)
            Me.txtTo3.Text = FormatNumber(dr3("BreakpointUpper"), 2)
            RateLevel3 = dr3("RatingNumeric")
            dr3 = Nothing


            ' Level 4
            dr4 = oDesigner.FormRatings.Rows.Item(3)
            strUserFormLevel4Text = dr4("RatingText")

            ' When reversed, row 3 mirrors row 1 and takes slot 2.
            If oDesigner.OneLowest = True Then
                ' Level 4
                Me.cboRate2.Text = strUserFormLevel4Text
                Me.txtRate2.Text = dr4("RatingNumeric")
                Me.txtFrom2.Text = FormatNumber(dr4("BreakpointLower"), 2)
                Me.txtTo2.Text = FormatNumber(dr4("BreakpointUpper"), 2)
                RateLevel2 = dr4("RatingNumeric")
            Else
                Me.cboRate4.Text = strUserFormLevel4Text
                Me.txtRate4.Text = dr4("RatingNumeric")
                Me.txtFrom4.Text = FormatNumber(dr4("BreakpointLower"), 2)
                Me.txtTo4.Text = FormatNumber(dr4("BreakpointUpper"), 2)
                RateLevel4 = dr4("RatingNumeric")
            End If
            dr4 = Nothing


            ' Level 5
            dr5 = oDesigner.FormRatings.Rows.Item(4)
            strUserFormLevel5Text = dr5("RatingText")

            ' Row 4 takes slot 1 when reversed. In the other order it goes to slot 5, which in
            ' reversed mode has already been filled from row 0.
            If oDesigner.OneLowest = True Then
                ' Level 5
                Me.cboRate1.Text = strUserFormLevel5Text
                Me.txtRate1.Text = dr5("RatingNumeric")
                Me.txtFrom1.Text = FormatNumber(dr5("BreakpointLower"), 2)
                Me.txtTo1.Text = FormatNumber(dr5("BreakpointUpper"), 2)
                RateLevel1 = dr5("RatingNumeric")
            Else
                Me.cboRate5.Text = strUserFormLevel5Text
                Me.txtRate5.Text = dr5("RatingNumeric")
                Me.txtFrom5.Text = FormatNumber(dr5("BreakpointLower"), 2)
                Me.txtTo5.Text = FormatNumber(dr5("BreakpointUpper"), 2)
                ' Once this method finishes, RateLevel1 to RateLevel5 hold the numeric rating of
                ' every slot, indexed by slot number rather than by row.
                RateLevel5 = dr5("RatingNumeric")
            End If
            dr5 = Nothing

        End If


    End Sub
#End Region

End Class
