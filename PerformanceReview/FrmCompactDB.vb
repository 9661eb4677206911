''' <summary>
''' Compacts and repairs five Access databases in turn through Compacting, moving a seven-step
''' progress bar as it goes. Process first closes and clears every global data object, saving the
''' signed-in user id, so no connection keeps a file open. Afterwards it rebuilds the application
''' objects and logs that user on again. The Catch does the same rebuild, so the program either ends
''' up signed in or quits. The form closes once either path finishes.
''' </summary>
Public Class FrmCompactDB

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblMsg.Text = ""
        ' Five steps for the files, one before reloading and one after logon.
        PB.Maximum = 7
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ' The DoEvents calls below would otherwise run a second click on the objects cleared here.
        btnProcess.Enabled = False

        '---------- prepare ------------------------
        If GlobalVariable.oConfig.Database.Connection.State = ConnectionState.Open Then GlobalVariable.oConfig.Database.Connection.Close()
        ' Each connection is closed before its object is dropped; oEmp and oUser close through
        ' their own CloseConnection.
        GlobalVariable.oConfig = Nothing
        If GlobalVariable.oForm.Database.Connection.State = ConnectionState.Open Then GlobalVariable.oForm.Database.Connection.Close()
        GlobalVariable.oForm = Nothing
        If GlobalVariable.oEmpGoal.DataBase.Connection.State = ConnectionState.Open Then GlobalVariable.oEmpGoal.DataBase.Connection.Close()
        GlobalVariable.oEmpGoal = Nothing
        GlobalVariable.oEmp.CloseConnection()
        GlobalVariable.oEmp = Nothing
        If GlobalVariable.oEmpLog.Database.Connection.State = ConnectionState.Open Then GlobalVariable.oEmpLog.Database.Connection.Close()
        GlobalVariable.oEmpLog = Nothing
        If GlobalVariable.oDoc.DataBase.Connection.State = ConnectionState.Open Then GlobalVariable.oDoc.DataBase.Connection.Close()
        GlobalVariable.oDoc = Nothing


        '-------------------------
        Dim strUserid As String = ""
        ' Kept because oUser is dropped next and the id is needed to sign in again.
        strUserid = GlobalVariable.oUser.UserID
        GlobalVariable.oUser.CloseConnection()
        GlobalVariable.oUser = Nothing

        ' Lets the form repaint before the long blocking work starts.
        Application.DoEvents()
        ' A failed Compacting raises an error, so the later files are skipped and control goes to
        ' the Catch; Compacting has already shown its own message.
        Try
            '---------- processing ------------------------
            '------------------------------------------------
            If Not Compacting(GlobalVariable.gstrDBConfig) Then Err.Raise(1, Description:="Dummy")
            PB.Value = 1
            PB.Refresh()
            Application.DoEvents()

            If Not Compacting(GlobalVariable.gstrDBForms) Then Err.Raise(1, Description:="Dummy")
            PB.Value = 2
            PB.Refresh()
            Application.DoEvents()

            If Not Compacting(GlobalVariable.gstrDBEmpTree) Then Err.Raise(1, Description:="Dummy")
            PB.Value = 3
            PB.Refresh()
            Application.DoEvents()

            If Not Compacting(GlobalVariable.gstrDBEmpPR) Then Err.Raise(1, Description:="Dummy")
            PB.Value = 4
            PB.Refresh()
            Application.DoEvents()

            If Not Compacting(GlobalVariable.gstrDBPRTrans) Then Err.Raise(1, Description:="Dummy")
            PB.Value = 5
            PB.Refresh()
            Application.DoEvents()

            PB.Value = 6
            PB.Refresh()
            '---------- post processing -------------------
            '----------------------------------------------
            lblMsg.Text = "reload object ...."
            Application.DoEvents()
            '--- reload Config
            My.Application.SetApplicationObject()


            ' Rebuilds oUser and logs the saved id on with the password from that user's own row (it
            ' read the ADMIN row, so any other user was refused and the program ended).
            Dim odtUser As New DataTable
            GlobalVariable.oUser = New CompPerformanceReview.UserAuthorization(GlobalVariable.gstrDBConfig, GlobalVariable.gstrDBEmpTree, GlobalVariable.gstrDBEmpPR)
            GlobalVariable.oUser.GetUserInfo(strUserid, odtUser)
            ' A failed logon shows the reason and then stops the whole program with End.
            If Not GlobalVariable.oUser.Logon(strUserid, odtUser.Rows(0).Item("UserPwd")) Then
                MsgBox("Program will now be closed." & vbCrLf & GlobalVariable.oUser.errMsg)
                End
            End If

            PB.Value = 7
            PB.Refresh()
            Application.DoEvents()

            MsgBox("Finish")
        Catch ex As Exception
            '--- reload Config
            My.Application.SetApplicationObject()
            ' As above, the password is read from the saved user's own row.
            Dim odtUser As New DataTable
            GlobalVariable.oUser = New CompPerformanceReview.UserAuthorization(GlobalVariable.gstrDBConfig, GlobalVariable.gstrDBEmpTree, GlobalVariable.gstrDBEmpPR)
            GlobalVariable.oUser.GetUserInfo(strUserid, odtUser)
            If Not GlobalVariable.oUser.Logon(strUserid, odtUser.Rows(0).Item("UserPwd")) Then
                MsgBox("Program will now be closed." & vbCrLf & GlobalVariable.oUser.errMsg)
                End
            End If
        End Try

        Me.Close()
    End Sub

    ''' <summary>
    ''' Renames SrcFile to a timestamped backup in the same folder, compacts the backup into the
    ''' original path, then deletes the backup. Returns False after showing a message if the file is
    ''' missing or any step throws.
    ''' </summary>
    Private Function Compacting(ByVal SrcFile As String) As Boolean
        Dim strCn As String = ""
        Dim strCn1 As String = ""
        Dim strNewFile As String = ""
        Dim strPath As String = ""
        Dim strBakFile As String = ""
        strBakFile = ""
        Dim intCnt As Integer
        Try
            lblMsg.Text = "compacting " + SrcFile
            If Not My.Computer.FileSystem.FileExists(SrcFile) Then
                MsgBox("File '" + SrcFile + "' not exist. " + vbCrLf + "Process cancelled.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                Return False
            End If
            lblMsg.Refresh()
            Application.DoEvents()

            intCnt = 0
            intCnt = SrcFile.Trim.Length - 1
            ' Scans back for the last backslash: for C:\Data\Config.mdb it stops at index 7,
            ' giving strPath C:\Data and strNewFile Config.mdb; with no backslash intCnt ends at
            ' -1 and strNewFile is the whole name.
            Do Until intCnt < 0
                If SrcFile.Substring(intCnt, 1) = "\" Then
                    strPath = SrcFile.Substring(0, intCnt)
                    Exit Do
                End If
                intCnt = intCnt - 1
            Loop
            strNewFile = SrcFile.Substring(intCnt + 1)
            strBakFile = Format(DateTime.Now, "yyyyMMddhhmmss") & "-" & strNewFile
            My.Computer.FileSystem.RenameFile(SrcFile, strBakFile)
            strCn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + strPath + "\" + strBakFile
            ' Engine Type 5 writes the compacted copy in Jet 4 format.
            strCn1 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + SrcFile + ";Jet OLEDB:Engine Type=5"
            Dim objJetEng As New JRO.JetEngine()
            objJetEng.CompactDatabase(strCn, strCn1)
            objJetEng = Nothing
            strCn = strPath + "\" + strBakFile
            ' The backup is deleted only after compaction succeeded, so it survives any earlier
            ' failure.
            My.Computer.FileSystem.DeleteFile(strCn)
            Return True
        Catch ex As Exception
            MsgBox("Fail to compact and repair '" + SrcFile + "'." + vbCrLf + "Process cancelled." + vbCrLf + ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            ' If the rename happened but no file exists at the original path, the backup is
            ' renamed back so the database keeps its name.
            If Not My.Computer.FileSystem.FileExists(SrcFile) Then My.Computer.FileSystem.RenameFile(strPath + "\" + strBakFile, strNewFile)
            Return False
        End Try
    End Function
End Class
