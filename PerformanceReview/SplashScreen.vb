Imports BRADANOR_Product_Activation

''' <summary>
''' The form shows the product name, edition and version, prepares the common application data
''' folder and checks for updates from a one-shot timer. Its OK button reports success or failure to
''' the caller through DialogResult.
''' </summary>
Public NotInheritable Class SplashScreen
    ''' <summary>
    ''' Declared WithEvents so that UpdateClient_endall is wired to whichever instance is assigned.
    ''' An instance is created only on runs where an update check is due.
    ''' </summary>
    Public WithEvents UpdateClient As clsOnlineUpdateClient
    ''' <summary>
    ''' Set from outside the form before it loads. Timer1_Tick reads it after the update check and,
    ''' when it is True, shows a message and ends the process.
    ''' </summary>
    Private _gotToBeRerun As Boolean
    Public WriteOnly Property GotToBeRerun() As Boolean
        Set(ByVal Value As Boolean)
            _gotToBeRerun = Value
        End Set
    End Property
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        Me.Style = CType(3, Crownwood.DotNetMagic.Common.VisualStyle)

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Only prepares the display and starts Timer1. The file and activation work runs on the
    ''' timer's first tick, after loading has finished.
    ''' </summary>
    Private Sub SplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The splash image is loaded from the "Splash Screen" folder under the executable's
            ' folder. Any failure, such as a missing file, leaves the picture empty and startup
            ' goes on.
            Me.PictureBox1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "\Splash Screen\" & ProdSplashFName)
        Catch ex As Exception
            Me.PictureBox1.Image = Nothing
        End Try
        Me.Copyright.Text = My.Application.Info.Copyright & vbNewLine & "Unauthorized use of the software may result in prosecution." & vbNewLine & vbNewLine & "Developed by BRADANOR Business Systems"
        Me.ProgLabel.Text = String.Empty
        Me.ProgLabel.Refresh()
        ' Timer1 has no interval set, so the Windows Forms default of 100 ms applies before the
        ' first tick.
        Me.Timer1.Enabled = True

    End Sub
    ''' <summary>
    ''' End stops the process at once. Forms are not closed normally and pending Finally blocks do
    ''' not run.
    ''' </summary>
    Private Sub UpdateClient_endall() Handles UpdateClient.endall
        End
    End Sub

    ''' <summary>
    ''' Returns False only after it has shown the exception message itself, so the caller throws
    ''' without a message of its own. The presence of InstallGuid.ini in the common data folder is
    ''' the installed marker. It is checked under the name it is copied with, as file names are
    ''' case-sensitive under Linux.
    ''' </summary>
    Private Function InitCommonApplicationData() As Boolean
        Try
            If Not System.IO.File.Exists(CommonAppDataProductDir & "\InstallGuid.ini") Then   'if product NOT installed
                Call CopyAllNecessaryFilesToCommonAppDataFolder()

                ' FirstExec.txt is deleted in both branches, so the reinstall prompt below appears
                ' at most once after each install.
                If System.IO.File.Exists(Application.StartupPath & "\FirstExec.txt") Then
                    'the following must be done to allow a user to change/set working directory IF reset button in Options form is selected
                    'so that the program can find the file PR.INI to set since this file exists only in - at Application.StartupPath
                    'because NO INSTALLATION is performed, only copying from CD to Common App Data folder is done
                    'ONLY delete if not in the installation mode
                    System.IO.File.Delete(Application.StartupPath & "\FirstExec.txt")
                End If
            Else    'If product installed
                If System.IO.File.Exists(Application.StartupPath & "\FirstExec.txt") Then    'if the installation is NEWLY done - if this file exists, then: (re)installation has JUST BEEN done in the Common App Data folder
                    Dim tmpFileName As String = CommonAppDataProductDir & "\" & SettingsINIFileName
                    Dim clsINI As BRADANOR_Product_Activation.INIAccess = New INIAccess
                    Dim ActiveDir As String = ""
                    ' If the settings file is missing, no prompt is shown, but FirstExec.txt is
                    ' still deleted.
                    If System.IO.File.Exists(tmpFileName) Then
                        ActiveDir = clsINI.INIRead(tmpFileName, "Applications", "ActiveDir", "")
                        Dim Msg As String = "You have previously installed application. An existing database is located at " & vbNewLine & ActiveDir & vbNewLine & "Would you like to create a new database ? " & vbNewLine & "Click No if you want to use old database."
                        ' Answering No keeps the existing ActiveDir unchanged.
                        If MsgBox(Msg, pMsgYesNo, MsgBoxTitle) = MsgBoxResult.Yes Then
                            Dim tmpDir As String = ""
                            Call CreateWorkingDir(False, tmpDir)
                            ' A blank tmpDir after CreateWorkingDir means no folder was chosen,
                            ' and the whole program ends.
                            If tmpDir.Trim <> "" Then
                                Dim tmpStr As String = ""
                                tmpStr = clsINI.INIRead(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", "")
                                ' The new directory is written to PR.INI in the common data
                                ' folder, which replaces the old database location.
                                clsINI.INIWrite(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", tmpDir)
                                clsINI = Nothing
                            Else
                                Msg = "You have not set a new database directory." & vbNewLine & "The program will now be closed."
                                MsgBox(Msg, pMsgInfo, MsgBoxTitle)
                                End
                            End If
                        End If
                    End If
                    System.IO.File.Delete(Application.StartupPath & "\FirstExec.txt")
                End If
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in InitCommonApplicationData", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Creates the target folder first so the copies have somewhere to go. Then it copies four INI
    ''' files from the executable's folder, overwriting existing copies. Any missing source file
    ''' throws, and InitCommonApplicationData catches and shows the exception.
    ''' </summary>
    Private Sub CopyAllNecessaryFilesToCommonAppDataFolder()
        Dim TargetDir As String = ""

        If Not System.IO.Directory.Exists(CommonAppDataProductDir) Then System.IO.Directory.CreateDirectory(CommonAppDataProductDir)

        If Not System.IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, "InstallGuid.ini")) Then
            Throw New System.Exception    'this error msg should NEVER reach the user.
        End If
        ' InstallGuid.ini is copied first. If a later file is missing, the marker is already in
        ' place, so the next start takes the installed branch and skips copying.
        System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, "InstallGuid.ini"), System.IO.Path.Combine(CommonAppDataProductDir, "InstallGuid.ini"), True)

        If Not System.IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, "Rubbish.ini")) Then
            Throw New System.Exception("Missing file 'Rubbish.ini'")    'this has to be absolutely given by the developer
        End If
        System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, "Rubbish.ini"), System.IO.Path.Combine(CommonAppDataProductDir, "Rubbish.ini"), True)

        If Not System.IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, PSettingsINIFileName)) Then
            Throw New System.Exception("Missing file '" & PSettingsINIFileName & "'")    'this has to be absolutely given by the developer
        End If
        System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, PSettingsINIFileName), System.IO.Path.Combine(CommonAppDataProductDir, PSettingsINIFileName), True)

        If Not System.IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, SettingsINIFileName)) Then
            Throw New System.Exception("Missing file '" & SettingsINIFileName & "'")    'this has to be absolutely given by the developer
        End If
        System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, SettingsINIFileName), System.IO.Path.Combine(CommonAppDataProductDir, SettingsINIFileName), True)

        ' The Template folder is only checked for existence here, not copied.
        Dim tmpSpecificFolderName As String = "template"
        TargetDir = System.IO.Path.Combine(Application.StartupPath, tmpSpecificFolderName)
        If Not System.IO.Directory.Exists(TargetDir) Then
            Throw New System.Exception    'this error msg should NEVER reach the user.
            'the above exception, i.e.for this specific IF condition, 
            'should NOT be changed to a pmdac because, if there is 1 required subfolder missing, it means that FULL installation is NOT COMPLETE.
        End If

    End Sub

    ''' <summary>
    ''' Runs the startup steps once, in order: data folder setup, activation info, labels, update
    ''' check, rerun exit, and settings plus working directory. Any failure renames OK to Close, and
    ''' the Finally block always enables the button.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Disabling the timer first makes this handler run once, even though message boxes
            ' below pump messages.
            Timer1.Enabled = False
            If Not InitCommonApplicationData() Then
                Throw New System.Exception
            End If

            ' Activation info is created only after the common data folder is ready.
            ActivationInst = New clsActivation(Application.StartupPath, PSettingsINIFileName)

            If Not ActivationInst.InitializeProductInfo(Me.ProgLabel) Then
                Throw New System.Exception
            End If

            ' The ampersands are doubled because a Label would otherwise treat a single ampersand
            ' as a mnemonic prefix. The doubled form is also what gets written to the INI file
            ' below.
            Dim tmpStr1 As String = Replace(ActivationInst.MyProdInfo.ProductTitle, "&", "&&")
            If tmpStr1.ToUpper.StartsWith("BRADANOR") Then tmpStr1 = Trim(Microsoft.VisualBasic.Right(tmpStr1, tmpStr1.Length - 4))
            Dim CharArray() As Char
            CharArray = ActivationInst.MyProdInfo.YearVersion.ToCharArray
            YearVersionLabel.Text = String.Empty
            ' Puts one character per line to fit the narrow version panel. For example, a
            ' three-character value becomes three lines with two line breaks and no trailing
            ' break.
            For i As Integer = 0 To CharArray.Length - 1
                If i < CharArray.Length - 1 Then
                    YearVersionLabel.Text &= CharArray(i) & vbNewLine
                Else
                    YearVersionLabel.Text &= CharArray(i)
                End If
            Next
            ProdNameLabel.Text = tmpStr1
            ' Compares the edition enum name case-insensitively. If the value is not a defined
            ' member, GetName gives Nothing, the compare is nonzero, and the Else branch raises
            ' error 400, which the Catch turns into the Close path.
            If String.Compare([Enum].GetName(GetType(clsActivation.ProductEdition), ActivationInst.MyProdInfo.CurProdEdition), "Professional", True) = 0 Then
                EditionLabel.Text = "Professional Version"
            ElseIf String.Compare([Enum].GetName(GetType(clsActivation.ProductEdition), ActivationInst.MyProdInfo.CurProdEdition), "Enterprise", True) = 0 Then
                EditionLabel.Text = "Enterprise Version"
            ElseIf String.Compare([Enum].GetName(GetType(clsActivation.ProductEdition), ActivationInst.MyProdInfo.CurProdEdition), "Consultant", True) = 0 Then
                EditionLabel.Text = "Consultant Version"
            ElseIf String.Compare([Enum].GetName(GetType(clsActivation.ProductEdition), ActivationInst.MyProdInfo.CurProdEdition), "ConsultantAuthor", True) = 0 Then
                EditionLabel.Text = "Enterprise Gold Version"
            Else
                Err.Raise(400, , "Invalid Version")
            End If
            ProdNameLabel.Visible = True
            EditionLabel.Visible = True
            ProdNameLabel.Refresh()
            EditionLabel.Refresh()
            YearVersionLabel.Refresh()

            ' Today is taken at midnight so DateDiff counts whole calendar days.
            Dim tmpDate As Date = New Date(Now.Year, Now.Month, Now.Day)
            Dim BlnCheckUpd As Boolean = False

            ' MinValue means no check has been recorded yet.
            If ActivationInst.LastUpdateCheckDate = Date.MinValue Then
                BlnCheckUpd = True
            Else
                ' Abs makes a check date in the future count the same way. With the last check two
                ' days apart the result is 2, so a check runs. With one day apart it is 1, so none
                ' runs.
                Dim tmpNumDays As Integer = CInt(Math.Abs(DateDiff(DateInterval.Day, tmpDate, ActivationInst.LastUpdateCheckDate)))
                If tmpNumDays > 1 Then BlnCheckUpd = True
            End If

            If BlnCheckUpd Then
                UpdateClient = New clsOnlineUpdateClient
                Me.ProgLabel.Text = " Checking for Updates..."
                Me.ProgLabel.Refresh()
                If UpdateClient.UpdateExists(ActivationInst.MyProdInfo.ProductTitle, ActivationInst.MyProdInfo.EditionCode, My.Application.Info.Version.ToString) Then
                    If MsgBox("Update is available for the product." & vbNewLine & "Would you like to update ?", pMsgYesNo, MsgBoxTitle) = MsgBoxResult.Yes Then
                        Me.ProgLabel.Text = " Executing Updates..."
                        Me.ProgLabel.Refresh()
                        ' The date is recorded before ExecuteUpdate, so it is stored even if the
                        ' update raises endall and ends the process.
                        UpdateClient.SetUpdateCheckDate(ActivationInst)
                        UpdateClient.ExecuteUpdate(My.Application.Info.AssemblyName, My.Application.Info.Version.ToString)
                    End If
                End If
                UpdateClient.SetUpdateCheckDate(ActivationInst)
            End If

            Me.ProgLabel.Visible = False

            If _gotToBeRerun Then
                Dim tmpMsg As String = "The program just updated some program files."
                tmpMsg &= vbNewLine & "It will automatically terminate after this message."
                tmpMsg &= vbNewLine & vbNewLine & "Please, run the program again."
                tmpMsg &= vbNewLine & vbNewLine & "Thank you."
                MessageBox.Show(tmpMsg, ActivationInst.MyProdInfo.ProductTitle, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End
            End If

            ' On each successful run, Title, Version and ProductName are refreshed in the settings
            ' INI. With edition Professional, for example, Title becomes the product name followed
            ' by " - Professional Version".
            Dim tmpFileName As String = CommonAppDataProductDir & "\" & SettingsINIFileName
            Dim clsINI As BRADANOR_Product_Activation.INIAccess = New INIAccess
            clsINI.INIWrite(tmpFileName, "Applications", "Title", tmpStr1 & " - " & EditionLabel.Text)
            clsINI.INIWrite(tmpFileName, "Applications", "Version", ActivationInst.MyProdInfo.YearVersion)
            clsINI.INIWrite(tmpFileName, "Applications", "ProductName", tmpStr1)

            Dim tmpDir As String = clsINI.INIRead(tmpFileName, "Applications", "ActiveDir", "")
            ' The result of CreateWorkingDir is written back even when it is blank. The next test
            ' then raises error 302, and the Catch turns it into a Close.
            If tmpDir.Trim = "" Then
                Call CreateWorkingDir(True, tmpDir)
                clsINI.INIWrite(tmpFileName, "Applications", "ActiveDir", tmpDir)
            End If
            If tmpDir.Trim = "" Then
                Err.Raise(302, , "No Working Directory. Program will now be closed.")
            End If
        Catch ex As Exception
            OKButton.Text = "Close"
            MessageBox.Show(ex.Message, "Error in Timer1_Tick", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            OKButton.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' The button text tells success from failure: "OK" returns DialogResult.OK, and the "Close"
    ''' text set in Timer1_Tick returns Cancel.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        If OKButton.Text.ToUpper = "OK" Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' Relies on ActivationInst, which Timer1_Tick assigns. Activated and Reactivated fall through
    ''' to start TimerCK2, as does any other result. NoActivation ends the process. An exception is
    ''' swallowed silently and TimerCK2 is then never started.
    ''' </summary>
    Private Sub TimerCK1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerCK1.Tick
        TimerCK1.Enabled = False
        ProgLabel.Text = "Checking Piracy - 1...."
        Try
            Select Case ActivationInst.CheckActivationStatus(False)
                Case clsActivation.ActivationResultStatus.Activated
                Case clsActivation.ActivationResultStatus.Reactivated
                Case clsActivation.ActivationResultStatus.NoActivation
                    End

            End Select

            Me.TimerCK2.Enabled = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The second check runs only after TimerCK1 completes without an exception. Unlike the first
    ''' check, its errors are shown to the user.
    ''' </summary>
    Private Sub TimerCK2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerCK2.Tick
        Try
            TimerCK2.Enabled = False
            ProgLabel.Text = "Checking Piracy - 2...."
            ActivationInst.DblCheckActivationStatus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in TimerCK2_Tick", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

End Class
