''' <summary>
''' Splits the overall rating between the competency (iPerformance) and current-goal (iGoal)
''' sections in percent; isOK is True when the two add up to 100.
''' </summary>
Public Class FrmAdjustSectionWeighting

    Public iGoal As Integer
    Public iPerformance As Integer
    Public isOK As Boolean = False

    Private Sub FrmAdjustSectionWeighting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        numPerformance.Value = Math.Min(Math.Max(iPerformance, 0), 100)
        numGoal.Value = Math.Min(Math.Max(iGoal, 0), 100)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If numPerformance.Value + numGoal.Value <> 100 Then
            MsgBox("Total weight of Competencies and Current Goals must be 100%.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        iPerformance = numPerformance.Value
        iGoal = numGoal.Value
        isOK = True
        Me.Close()
    End Sub

End Class
