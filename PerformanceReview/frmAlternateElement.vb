''' <summary>
''' Lists the alternate names of competency elementID (type elementType) from
''' Configuration.GetAlternateElament. OK puts the chosen name in selected; Cancel leaves it "".
''' </summary>
Public Class frmAlternateElement

    Public elementID As Integer
    Public elementType As String = ""
    Public selected As String = ""

    Private Sub frmAlternateElement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable = Nothing
        ' On failure the list stays empty and selected keeps "", so the caller gets the same
        ' result as Cancel.
        If Not GlobalVariable.oConfig.GetAlternateElament(elementID, elementType, dt) Then
            MsgBox("Fail get alternate names." & vbCrLf & GlobalVariable.oConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        For Each r As DataRow In dt.Rows
            lst.Items.Add(r("Alternate").ToString)
        Next
        ' With an empty list OK can never succeed, since btnOK_Click demands a selection.
        If lst.Items.Count = 0 Then Label1.Text = "There is no substitute name for this competency."
    End Sub

    ''' <summary>
    ''' Double-clicking the list runs this same handler. A double-click with nothing selected gets
    ''' the prompt.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, lst.DoubleClick
        If lst.SelectedIndex < 0 Then
            MsgBox("Please select a name from the list.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        selected = lst.Text
        Me.Close()
    End Sub

End Class
