Public Class ucReminderProperty

    ''' <summary>
    ''' One dialog serves both colour buttons, so it opens on whichever colour was last picked.
    ''' </summary>
    Private ColorDialog1 As New ColorDialog
    ''' <summary>
    ''' Set by ShowTab; starting at 0 makes Load open on the General page.
    ''' </summary>
    Private iActiveTab As Integer = 0

    ''' <summary>
    ''' Loads the reminder settings through oConfig and copies them into the controls. Each colour
    ''' label keeps its ARGB integer in Tag and shows it as BackColor.
    ''' </summary>
    Private Sub ucReminderProperty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        oConfig.GetPropertyReminder()
        cbReview.Checked = oConfig.Reminder.cbReview
        cbLog.Checked = oConfig.Reminder.cbLog

        lblDueColor.Tag = oConfig.Reminder.dueColor
        lblDueColor.BackColor = System.Drawing.Color.FromArgb(CInt(oConfig.Reminder.dueColor))
        lblFutureColor.BackColor = System.Drawing.Color.FromArgb(CInt(oConfig.Reminder.futureColor))
        lblFutureColor.Tag = oConfig.Reminder.futureColor
        ' Only a value of 1 selects date order; any other value selects employee order.
        If oConfig.Reminder.sortOption = 1 Then
            rbDate.Checked = True
        Else
            rbEmp.Checked = True
        End If
        ' NumericUpDown throws if the stored value is outside its 1–365 range.
        numPeriod.Value = oConfig.Reminder.ReminderPeriod

        With TabControl1.TabPages(1)
            .Selected = True
            .Select()
            .Show()
            .Refresh()
        End With

        ' Overrides the page selected just above unless iActiveTab is 1.
        ShowTab(iActiveTab)
        TabControl1.Refresh()
        Me.Refresh()
        My.Application.DoEvents()

    End Sub

    Private Sub btnDueColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDueColor.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            lblDueColor.BackColor = ColorDialog1.Color
            ' Stored as an ARGB integer, the same form Load reads from oConfig.
            lblDueColor.Tag = ColorDialog1.Color.ToArgb
        End If
    End Sub
    Private Sub btnFutureColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFutureColor.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            lblFutureColor.BackColor = ColorDialog1.Color
            lblFutureColor.Tag = ColorDialog1.Color.ToArgb
        End If
    End Sub
    ''' <summary>
    ''' Deselects every other page, then selects iTab and records it. iTab must be 0–2 for the three
    ''' pages.
    ''' </summary>
    Public Sub ShowTab(ByVal iTab As Integer)
        Dim i As Integer
        For i = 0 To TabControl1.TabPages.Count - 1
            If i <> iTab Then
                TabControl1.TabPages(i).SendToBack()
                TabControl1.TabPages(i).Selected = False
            End If
        Next
        TabControl1.TabPages(iTab).Selected = True
        TabControl1.TabPages(iTab).Select()
        TabControl1.TabPages(iTab).Show()
        iActiveTab = iTab
    End Sub
End Class
