Partial Public Class FrmReviewTrsEntry
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only an existing review has stored ratings to restore; in "NEW" mode the overall ratings
        ' keep whatever values they already hold.
        If sMode <> "NEW" Then

            If oDoc.ElementsSectionOverallRating.Trim = "" Then
                OverallRatingCompetency = 0
            Else
                OverallRatingCompetency = Convert.ToDouble(oDoc.ElementsSectionOverallRating)
            End If

            If oDoc.GoalsSectionOverallRating.Trim = "" Then
                OverallRatingCurrentGoal = 0
            Else
                OverallRatingCurrentGoal = Convert.ToDouble(oDoc.GoalsSectionOverallRating)
            End If

        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The text is restored from Tag, so any edits made after Tag was set are discarded. This
        ' happens before CloseReview is raised, so handlers already see the restored text.
        txtEmpComment.Text = txtEmpComment.Tag
        txtReviewerComment.Text = txtReviewerComment.Tag
        RaiseEvent CloseReview()
    End Sub

    ''' <summary>
    ''' Goals are fetched from the day after dtEnd onward, so a goal due on the last day of the
    ''' period is not shown here. For example, dtEnd = 31st gives a start of the 1st of the next
    ''' month.
    ''' </summary>
    Public Sub LoadFutureGoal(ByRef dtGoal As DataTable)
        If oEmpGoal.GetGoalList(idEmployee, dtEnd.AddDays(1), dt) = True Then
            Dim row As DataRow
            Dim rowGoal As DataRow
            ' dtGoal is cleared and refilled only when GetGoalList succeeds. On failure, the rows
            ' already in dtGoal stay and are bound again below.
            dtGoal.Rows.Clear()

            ' The shared dt filled by GetGoalList is read here and also by LoadCurrentGoal, so its
            ' rows reflect whichever call ran last.
            For Each row In dt.Rows
                rowGoal = dtGoal.NewRow
                rowGoal("ID") = row("GoalID")
                rowGoal("Title") = row("GoalTitle")
                rowGoal("DueDate") = row("ReviewByDate")
                rowGoal("Weight") = row("GoalWeight")
                dtGoal.Rows.Add(rowGoal)
            Next
        End If

        dgFutureGoal.DataSource = dtGoal
        dgFutureGoal.Columns(0).Visible = False 'disable goal id
        dgFutureGoal.Columns(3).Visible = False 'disable weight


        ' Title gets three quarters of the grid width and DueDate gets the rest less 3 pixels. For
        ' example, width 400 gives 400 / 2 * 1.5 = 300 for Title and 400 - 300 - 3 = 97 for
        ' DueDate.
        dgFutureGoal.Columns(1).Width = dgFutureGoal.Width / 2 * 1.5
        dgFutureGoal.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

        dgFutureGoal.Columns(2).Width = dgFutureGoal.Width - dgFutureGoal.Columns(1).Width - 3
        dgFutureGoal.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable


    End Sub

    Public Sub LoadCurrentGoal(ByRef dtGoal As DataTable)

        ' Unlike LoadFutureGoal, dtGoal is not cleared here. Fetched goals are merged in, so rows
        ' already present keep their ratings and results.
        If oEmpGoal.GetGoalList(Convert.ToInt32(oDoc.EmployeeTreeID), dtStart, dtEnd, dt) = True Then
            Dim rowGoal As DataRow
            Dim rowF() As DataRow
            For Each rowGoal In dt.Rows
                ' The filter matches on the numeric goal ID, so a goal already in dtGoal is
                ' skipped. Only IDs not yet present are appended.
                rowF = dtGoal.Select("ID = " & rowGoal("GoalID"))

                If rowF.Length < 1 Then
                    Dim row As DataRow
                    row = dtGoal.NewRow
                    row("ID") = rowGoal("GoalID")
                    row("Title") = rowGoal("GoalTitle")
                    row("Weight") = rowGoal("GoalWeight")
                    ' A newly found goal starts unrated, with value 0 and empty Rating and Result,
                    ' until the reviewer rates it.
                    row("RatingVal") = 0
                    row("Rating") = ""
                    row("Result") = ""
                    row("Description") = rowGoal("GoalDescription")
                    row("Measurement") = rowGoal("GoalMeasurement")
                    row("DueDate") = rowGoal("ReviewByDate")
                    row("Category") = rowGoal("GoalCategory")
                    row("Target") = rowGoal("GoalTarget")
                    row("Achieve") = rowGoal("GoalAchieve")
                    row("Pct") = rowGoal("GoalPct")

                    dtGoal.Rows.Add(row)

                    ' The new row is also written into the review document, but only when
                    ' isAddGoal is set and the document contains SECTION_24. The row's index is
                    ' Rows.Count - 1 because it was just appended.
                    If isAddGoal AndAlso oDoc.SectionIsExist("SECTION_24") Then
                        My.Application.RaiseEvent_DisplayMessage("Inserting Current Goal " & dtGoal.Rows.Count)
                        ' A failed insert does not stop the loop or remove the row, so the goal
                        ' stays in the grid even if it is missing from the document.
                        If oDoc.DisplayCurrentGoalResult(dtGoal, dtGoal.Rows.Count - 1) = False Then
                            My.Application.RaiseEvent_DisplayMessage("Fail insert Current Goal " & dtGoal.Rows.Count)
                            System.Threading.Thread.Sleep(50)
                        End If
                        My.Application.RaiseEvent_DisplayMessage("")
                    End If
                End If
            Next
        End If

        With dgCurGoal
            ' After binding, the visible columns are 1, 3, 4 (shown as "Actual") and 7, along with
            ' any columns past index 12. Sorting is turned off on the visible ones listed here.
            .DataSource = dtGoal
            .Columns(0).Visible = False 'disable goal id
            .Columns(2).Visible = False 'disable weight
            .Columns(5).Visible = False 'disable Rating
            .Columns(6).Visible = False 'disable result
            .Columns(8).Visible = False 'disable Description
            .Columns(9).Visible = False 'disable Measurement
            .Columns(10).Visible = False 'disable due date
            .Columns(11).Visible = False 'disable Category
            .Columns(12).Visible = False 'disable Target
            .Columns(1).Width = 300
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

            .Columns(3).Width = 60
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable

            .Columns(4).Width = 60
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).HeaderText = "Actual"

            .Columns(7).Width = 140
            .Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
        End With
    End Sub

    Private Sub btnAdjustWeighting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdjustWeighting.Click
        Dim f As New FrmAdjustSectionWeighting
        Dim iGoal, iTrs As Integer
        iGoal = 0
        iTrs = 0
        Dim i As Integer
        ' The row with SectionID 22 becomes the performance row and any other row becomes the goal
        ' row; if several rows qualify, the last one wins. For example, rows with SectionIDs [22,
        ' 24] give iTrs = 0 and iGoal = 1. With one row, both indices point to row 0. dtSummary
        ' must have at least one row.
        For i = 1 To dtSummary.Rows.Count
            If dtSummary.Rows(i - 1)("SectionID") = 22 Then
                iTrs = i - 1
            Else
                iGoal = i - 1
            End If
        Next

        f.iGoal = dtSummary.Rows(iGoal)("Weight")
        f.iPerformance = dtSummary.Rows(iTrs)("Weight")
        f.ShowDialog(Me)
        ' The weights and their text are written back only when the dialog reports OK. The text
        ' form appends "%", so 60 becomes "60%". The overall rating is then recalculated from the
        ' new weights.
        If f.isOK = True Then
            dtSummary.Rows(iGoal)("Weight") = f.iGoal
            dtSummary.Rows(iGoal)("WeightText") = f.iGoal & "%"
            dtSummary.Rows(iTrs)("Weight") = f.iPerformance
            dtSummary.Rows(iTrs)("WeightText") = f.iPerformance & "%"

            CalculateOverAllRating()
        End If

        f.Dispose()
        f = Nothing

    End Sub

End Class
