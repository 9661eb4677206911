Public Class FrmMsgBlankForm

    ''' <summary>
    ''' ival must lie in the bar's default 0–100 range, else Value throws.
    ''' </summary>
    Public Sub PBar(ByVal ival As Integer)

        With ProgBar
            .Value = ival
            .Refresh()
            My.Application.DoEvents()
        End With

    End Sub

End Class
