''' <summary>
''' Edits the explanatory text printed under a section or competency of a review form; the caller
''' sets txtExplan (and for a competency Text and Label1) and reads txtExplan back when isOK.
''' </summary>
Public Class FrmExplanatoryText

    Public isOK As Boolean = False

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        isOK = True
        Me.Close()
    End Sub

End Class
