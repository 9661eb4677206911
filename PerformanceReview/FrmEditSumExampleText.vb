''' <summary>
''' Lets the user edit a summary example before it is copied to the review form; the caller copies
''' txtSum when isClickEdit.
''' </summary>
Public Class FrmEditSumExampleText

    Public isClickEdit As Boolean = False

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        If txtSum.Text.Trim = "" Then
            MsgBox("Summary text must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtSum.Focus()
            Exit Sub
        End If
        isClickEdit = True
        Me.Close()
    End Sub

End Class
