''' <summary>
''' On load, checks the edition, hides export and print for demo use, then renders the embedded
''' report.
''' </summary>
Public Class FrmPreviewReport

    Private Sub FrmPreviewReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If ActivationInst.MyProdInfo.IsDemoVersion Then
            Dim oEval As New frmEvalMsgBox
            ' Modal, so rendering waits until the notice is closed.
            oEval.ShowDialog()
            oEval = Nothing
            Rptvwr.ShowExportButton = False
            Rptvwr.ShowPrintButton = False
        End If
        Rptvwr.RefreshReport()
    End Sub
End Class
