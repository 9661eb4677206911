''' <summary>
''' Lets the user change the weights (column 1) of the competencies or goals the caller put into
''' dgv; the rows keep their order, so the caller copies column 1 back by row index when isSaved.
''' </summary>
Public Class FrmAdjustWeighting

    Public isSaved As Boolean = False

    ''' <summary>
    ''' Every weight must be a number from 0 to 100, and when the form weights as percentages they
    ''' must add up to 100.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        dgv.EndEdit()
        Dim dTotal As Double = 0
        For Each r As DataGridViewRow In dgv.Rows
            Dim v As String = r.Cells(1).Value & ""
            If Not IsNumeric(v) OrElse CDbl(v) < 0 OrElse CDbl(v) > 100 Then
                MsgBox("Weight of '" & r.Cells(0).Value & "' must be a number from 0 to 100.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                dgv.CurrentCell = r.Cells(1)
                Exit Sub
            End If
            dTotal += CDbl(v)
        Next
        If GlobalVariable.oForm.WeightAsPercentage AndAlso dTotal <> 100 Then
            MsgBox("Total weight must be 100%. It is now " & dTotal & "%.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        isSaved = True
        Me.Close()
    End Sub

End Class
