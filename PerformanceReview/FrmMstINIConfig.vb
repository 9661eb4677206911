''' <summary>
''' Lists, adds and renames the entries of one INICONFIG group (Group: CURRENCY, FREQUENCY or TAX
''' STATUS) through Configuration. Every saved change sets the matching isChanging* flag, so an open
''' FrmEmployee reloads that combo when it is activated again.
''' </summary>
Public Class FrmMstINIConfig

    Public Group As String = ""
    Private dt As DataTable

    Private Sub FrmMstINIConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowList()
    End Sub

    ''' <summary>
    ''' GetListConfig names the description column after the group, so it is the display member.
    ''' </summary>
    Private Sub ShowList()
        If Not GlobalVariable.oConfig.GetListConfig(Group, dt) Then
            MsgBox("Fail get data " & Me.Text & "." & vbCrLf & GlobalVariable.oConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        lst.DisplayMember = Group
        lst.ValueMember = "CODE"
        lst.DataSource = dt
        lst.SelectedIndex = -1
        txtDesc.Text = ""
    End Sub

    Private Sub lst_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst.SelectedIndexChanged
        If lst.SelectedIndex >= 0 Then txtDesc.Text = lst.Text
    End Sub

    ''' <summary>
    ''' The description must be filled and must not match (ignoring case) another entry than the one
    ''' with code iCode.
    ''' </summary>
    Private Function IsValid(ByVal iCode As Integer) As Boolean
        If txtDesc.Text.Trim = "" Then
            MsgBox(Label1.Text & " must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtDesc.Focus()
            Return False
        End If
        For Each r As DataRow In dt.Rows
            If r("CODE") <> iCode AndAlso r(Group).ToString.Trim.ToUpper = txtDesc.Text.Trim.ToUpper Then
                MsgBox(Label1.Text & " '" & txtDesc.Text.Trim & "' is already exist.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub SaveEntry(ByVal iCode As Integer)
        If Not IsValid(iCode) Then Exit Sub
        If Not GlobalVariable.oConfig.SaveINIConfig(Group, iCode, txtDesc.Text.Trim) Then
            MsgBox("Fail save " & Me.Text & "." & vbCrLf & GlobalVariable.oConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        Select Case Group
            Case "CURRENCY" : GlobalVariable.isChangingCurrency = True
            Case "FREQUENCY" : GlobalVariable.isChangingPayFrequency = True
            Case "TAX STATUS" : GlobalVariable.isChangingTaxStatus = True
        End Select
        ShowList()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Code 0 makes SaveINIConfig add the entry with the next code of the group.
        SaveEntry(0)
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        If lst.SelectedIndex < 0 Then
            MsgBox("Please select " & Label1.Text & " from the list.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        SaveEntry(CInt(lst.SelectedValue))
    End Sub

End Class
