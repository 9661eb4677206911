''' <summary>
''' Lists, adds and renames the job-description titles of MstJobDesc through Configuration.GetListJD
''' and SaveJD.
''' </summary>
Public Class FrmMstJobDesc

    Private dt As DataTable

    Private Sub FrmMstJobDesc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowList()
    End Sub

    Private Sub ShowList()
        If Not GlobalVariable.oConfig.GetListJD(dt) Then
            MsgBox("Fail get data Job Desc Title." & vbCrLf & GlobalVariable.oConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        lst.DisplayMember = "JDTitle"
        lst.ValueMember = "JDID"
        lst.DataSource = dt
        lst.SelectedIndex = -1
        txtDesc.Text = ""
    End Sub

    Private Sub lst_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst.SelectedIndexChanged
        If lst.SelectedIndex >= 0 Then txtDesc.Text = lst.Text
    End Sub

    ''' <summary>
    ''' SaveJD refuses a new title only when it is stored with the same case, so the check is made
    ''' here against the list, ignoring case and the entry with id iID.
    ''' </summary>
    Private Sub SaveEntry(ByVal iID As Integer)
        If txtDesc.Text.Trim = "" Then
            MsgBox("Job Title must be filled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            txtDesc.Focus()
            Exit Sub
        End If
        For Each r As DataRow In dt.Rows
            If r("JDID") <> iID AndAlso r("JDTitle").ToString.Trim.ToUpper = txtDesc.Text.Trim.ToUpper Then
                MsgBox("Job Title '" & txtDesc.Text.Trim & "' is already exist.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Exit Sub
            End If
        Next
        If Not GlobalVariable.oConfig.SaveJD(iID, txtDesc.Text.Trim) Then
            MsgBox("Fail save Job Desc Title." & vbCrLf & GlobalVariable.oConfig.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        ShowList()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        SaveEntry(0)
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        If lst.SelectedIndex < 0 Then
            MsgBox("Please select Job Title from the list.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        SaveEntry(CInt(lst.SelectedValue))
    End Sub

End Class
