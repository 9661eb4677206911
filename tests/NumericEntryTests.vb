' Numeric entry fields (FrmEmployee, FrmGoalEntry, FrmGoalRating, FrmReviewDesigner) are ValnoNor.NumericTextBox.
Public Class NumericEntryTests
    ' Feeds each character the way the text box gets a typed key: KeyPress first, the text only when not handled.
    Private Class TypedBox
        Inherits ValnoNor.NumericTextBox
        Public Sub Type(ByVal keys As String)
            For Each c As Char In keys
                Dim e As New KeyPressEventArgs(c)
                OnKeyPress(e)
                If Not e.Handled Then SelectedText = c
            Next
        End Sub
    End Class

    <Fact>
    Public Sub TypedDigitsGiveTheValueAndLettersAreRefused()
        Using frm As New Form(), box As New TypedBox()
            frm.Controls.Add(box)
            frm.Show()
            box.Type("12.5x7")
            Assert.Equal("12.57", box.Text)
            Assert.Equal(12.57D, box.DecimalValue)
        End Using
    End Sub
End Class
