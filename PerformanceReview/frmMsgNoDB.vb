Public Class frmMsgNoDB
    ''' <summary>
    ''' Set by the caller before the form is shown; Load puts it in the message, and btnCreate_Click
    ''' overwrites it with the new database folder.
    ''' </summary>
    Public DirPath As String

    ''' <summary>
    ''' End stops the process at once, without closing the other forms.
    ''' </summary>
    Private Sub btnEND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEND.Click
        End
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        ' The dialog stays open when ChangeWorkingDirectory returns False, so the user can pick
        ' again, create or exit.
        If ChangeWorkingDirectory() = False Then Exit Sub

        My.Application.SetApplicationObject()

        Me.Close()
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        ' Keeps the previous folder so the INI entry can be restored if initialisation fails.
        Dim pathStr As String = DirPath

        Dim objINI As BRADANOR_Product_Activation.INIAccess
        Dim SourceFile As String
        DirPath = ""

        ' The check looks for PR.INI beside the executable, while the writes below go to PR.INI in
        ' CommonAppDataProductDir.
        If IO.File.Exists(Application.StartupPath & "\" & SettingsINIFileName) = False Then
            MsgBox("File PR.INI is missing.", pMsgInfo, MsgBoxTitle)
            Exit Sub
        End If

        DirPath = CommonAppDataProductDir & "\Database"

        'create database folder if not exists
        If IO.Directory.Exists(CommonAppDataProductDir & "\Database") = False Then
            My.Computer.FileSystem.CreateDirectory(DirPath)
        End If


        ' A failed copy is swallowed; the folder is still recorded, and any problem surfaces in
        ' the initialisation below.
        Try
            'copy sample database file from the template folder beside the program (as CreateWorkingDir does) to common user folder
            Dim sDirInfo As String()
            sDirInfo = IO.Directory.GetFiles(IO.Path.Combine(Application.StartupPath, "template"))

            For Each SourceFile In sDirInfo
                ' Copies only files whose extension matches ProdFileExt, ignoring case, and skips
                ' names already present, so an existing database is never overwritten.
                If String.Compare(IO.Path.GetExtension(SourceFile), ProdFileExt, True) = 0 Then
                    If IO.File.Exists(IO.Path.Combine(CommonAppDataProductDir, "Database\" & IO.Path.GetFileName(SourceFile))) = False Then
                        IO.File.Copy(SourceFile, IO.Path.Combine(CommonAppDataProductDir, "Database\" & IO.Path.GetFileName(SourceFile)), True)
                    End If
                End If
            Next

        Catch ex As Exception

        End Try

        If DirPath.Trim = "" Then
            Exit Sub
        End If

        objINI = New BRADANOR_Product_Activation.INIAccess

        objINI.INIWrite(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", DirPath)
        Try
            My.Application.SetApplicationObject()
            My.Application.CheckConfigData()

        Catch ex As Exception
            MsgBox("Fail Initialize database. " & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
            ' On failure the INI points back at the previous folder before the process ends.
            objINI.INIWrite(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", pathStr)
            End
        End Try

        objINI = Nothing
        Me.Close()

    End Sub

    Private Sub frmMsgNoDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtMark.Text = "Can not locate database at " & DirPath
    End Sub
End Class
