Imports CompPerformanceReview

''' <summary>
''' Shared helpers used by the screens: they check a chosen data folder for its five .KPD files,
''' read and write the active folder in the settings INI, and build a new folder by copying every
''' file from the template folder beside the executable. Other helpers gather the EmployeeTreeIDs a
''' manager oversees, by walking groups recursively and merging direct reports, and open the review,
''' chart, result and document dialogs. The appraisal helpers share the global oDoc object:
''' GetReviewDoc must fill it before its ReviewerID, EmployeeTreeID and isFinalDoc are read, and the
''' review lock is released before the next screen opens or an error is shown.
''' </summary>
Module GlobalFunctions

    ''' <summary>
    ''' Sorts the caller's array in place, then keeps a value only when it differs from the last one
    ''' kept, so duplicates collapse; for example {3,1,3,2} gives {1,2,3}, and the caller's array is
    ''' left as {1,2,3,3}. An empty array gives an empty result.
    ''' </summary>
    Function GetDistinctValueInt(ByVal iarr() As Integer) As Integer()
        Dim lst As New List(Of Integer)
        Array.Sort(iarr)
        Dim temp As Integer = -1
        For i As Integer = 0 To iarr.Length - 1
            If lst.Count = 0 Then
                lst.Add(iarr(i))
            ElseIf iarr(i) <> lst(lst.Count - 1) Then
                lst.Add(iarr(i))
            End If
        Next
        Return lst.ToArray
    End Function

    ''' <summary>
    ''' Returns False and shows a message for a blank name, an unreadable image, or one wider or
    ''' taller than 150 pixels; a 150x150 image passes because the test is strictly greater than
    ''' 150.
    ''' </summary>
    Function ValidateLogo(ByVal iFileName As String) As Boolean
        Dim img As Object
        If iFileName.Trim = "" Then
            MsgBox("There is not Logo file name.", pMsgInfo, MsgBoxTitle)
            Return False
        End If
        Try
            img = Image.FromFile(iFileName)
            If img.Size.Width > 150 OrElse img.Size.Height > 150 Then
                MsgBox("Maximum logo dimension is 150x150. ", pMsgInfo, MsgBoxTitle)
                Return False
            End If
        Catch ex As Exception
            ' Any load error, such as a missing file or a file that is not an image, is shown as
            ' its message text and treated as invalid.
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
            Return False
        Finally
            If img IsNot Nothing Then CType(img, IDisposable).Dispose()
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Lets the user point the application at another existing data folder, and saves it as
    ''' ActiveDir in the settings INI only after isValidDir accepts it. Cancelling the dialog leaves
    ''' the function with its default False, the same result as a rejected folder.
    ''' </summary>
    Function ChangeWorkingDirectory() As Boolean
        If Not System.IO.File.Exists(CommonAppDataProductDir & "\" & SettingsINIFileName) Then
            MsgBox("File " & SettingsINIFileName & " is missing.", pMsgInfo, MsgBoxTitle)
            Return False
        End If
        Dim myINI As New BRADANOR_Product_Activation.INIAccess()
        Dim oldWorking As String = ""
        ' The current folder both seeds the dialog and is used below to reject picking it again.
        oldWorking = myINI.INIRead(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", "")
        Dim FBD As New FolderBrowserDialog
        With FBD
            .RootFolder = Environment.SpecialFolder.Desktop
            .Description = "Current Directory : " & oldWorking.ToString _
                & vbCrLf & "Choose new database directory."
            .ShowNewFolderButton = False
            .SelectedPath = oldWorking
            If .ShowDialog() = DialogResult.Cancel Then Exit Function
        End With

        ' The comparison ignores case and surrounding spaces, so C:\Data and c:\data count as the
        ' same folder.
        If oldWorking.Trim.ToUpper = FBD.SelectedPath.Trim.ToUpper Then
            MsgBox("Can not change to same working directory. Please try another.", pMsgInfo, MsgBoxTitle)
            Return False
        End If

        If Not isValidDir(FBD.SelectedPath.Trim) Then
            Return False
        End If

        myINI.INIWrite(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", FBD.SelectedPath)
        myINI = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Checks the five data files in a fixed order and reports only the first one missing; a folder
    ''' passes only when all five exist.
    ''' </summary>
    Function isValidDir(ByVal dirPath As String) As Boolean
        If Not System.IO.File.Exists(dirpath & "\" & "EmployeeList.kpd") Then
            MsgBox("File EmployeeList.KPD does not exist in " & dirPath, pMsgInfo, MsgBoxTitle)
            Return False
        ElseIf Not System.IO.File.Exists(dirpath & "\" & "EmployeeDetail.kpd") Then
            MsgBox("File EmployeeDetail.KPD does not exist in " & dirPath, pMsgInfo, MsgBoxTitle)
            Return False
        ElseIf Not System.IO.File.Exists(dirpath & "\" & "Forms.kpd") Then
            MsgBox("File Forms.KPD does not exist in " & dirPath, pMsgInfo, MsgBoxTitle)
            Return False
        ElseIf Not System.IO.File.Exists(dirpath & "\" & "PRConfig.kpd") Then
            MsgBox("File PRConfig.KPD does not exist in " & dirPath, pMsgInfo, MsgBoxTitle)
            Return False
        ElseIf Not System.IO.File.Exists(dirpath & "\" & "PRTrans.kpd") Then
            MsgBox("File PRTrans.KPD does not exist in " & dirPath, pMsgInfo, MsgBoxTitle)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Blocks the ADMIN user, then opens FrmReviewStep1 prefilled with the employee as "Last, First
    ''' - EmployeeID". Cancelling returns the default False. Otherwise the employee chosen in the
    ''' dialog is handed to the application-level InputPerformanceReview event, together with the
    ''' period, the review type flags, the count and the reviewer table; that employee may differ
    ''' from the one passed in.
    ''' </summary>
    Function ShowNewAppraisal(ByVal EmpTreeID As Integer, ByVal pForm As Form) As Boolean
        If oUser.UserID.ToUpper = "ADMIN" Then
            MsgBox(MsgAdminCannotExecuteFunction, pMsgInfo, MsgBoxTitle)
            Return False
        End If


        Dim rEmp As New Employee.RecEmpTree
        If Not oEmp.GetEmployeeTreeData(EmpTreeID, rEmp) Then MsgBox(oEmp.ErrMessage, pMsgInfo, MsgBoxTitle) : Return False

        Dim obj As New FrmReviewStep1
        obj.SelectedEmployee = EmpTreeID
        obj.TxtEmployee.Text = rEmp.LastName.Trim & ", " & rEmp.FirstName & " - " & rEmp.EmployeeID
        obj.ShowDialog(pForm)
        If obj.isCancel Then
            obj = Nothing
            pForm.Focus()
            Exit Function
        End If
        ' Re-reads the selection because the dialog may have changed it.
        EmpTreeID = obj.SelectedEmployee
        My.Application.Raise_InputPerformanceReview(EmpTreeID, obj.dtStart.Value, obj.dtEnd.Value, obj.cbSelf.Checked, obj.cbMulti.Checked, obj.cbGroup.Checked, CInt(obj.NumericUpDown1.Value), obj.dtReviewer)
        obj = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Sends every other page back and deselects it before selecting and showing page iTab; iTab
    ''' must be a valid index or the indexer fails.
    ''' </summary>
    Public Sub ShowTab(ByRef Tab As Crownwood.DotNetMagic.Controls.TabControl, ByVal iTab As Integer)
        Dim i As Integer
        For i = 0 To Tab.TabPages.Count - 1
            If i <> iTab Then
                Tab.TabPages(i).SendToBack()
                Tab.TabPages(i).Selected = False
            End If
        Next
        Tab.TabPages(iTab).Selected = True
        Tab.TabPages(iTab).Select()
        Tab.TabPages(iTab).Show()
    End Sub

    ''' <summary>
    ''' Collects the EmployeeTreeIDs in group GroupID, excluding empId, then recurses into every
    ''' subgroup returned by GetGroupList and appends their results, so the list covers the whole
    ''' group subtree. Duplicates are kept, and any exception is shown, stops the walk and returns
    ''' what was gathered so far.
    ''' </summary>
    Function GetListEmployee(ByVal empId As Integer, ByVal GroupID As Integer) As ArrayList
        Dim oRet As New ArrayList
        Dim dt As New DataTable

        Try
            If Not oEmp.GetEmployeeList(GroupID, dt, 1) Then Err.Raise(400, , oEmp.ErrMessage)
            For Each dRow As DataRow In dt.Rows
                If dRow.Item("employeeTreeID") <> empid Then
                    oRet.Add(dRow.Item("EmployeeTreeID"))
                End If
            Next
            ' The same DataTable is refilled with subgroups here, which works because the employee
            ' rows were already copied into oRet.
            If oEmp.GetGroupList(GroupID, dt) Then
                For Each dr As DataRow In dt.Rows
                    ' Each recursive call uses its own DataTable, so the loop over this dt is not
                    ' disturbed.
                    Dim oTemp As ArrayList = GetListEmployee(empId, CInt(dr.Item("GroupID")))
                    For I As Integer = 0 To oTemp.Count - 1
                        oRet.Add(oTemp(I))
                    Next
                Next
            Else
                Err.Raise(400, , oEmp.ErrMessage)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
        
        Return oRet
    End Function

    ''' <summary>
    ''' Builds a comma-separated, ascending list of the distinct EmployeeTreeIDs that empID
    ''' oversees. It takes the direct reports from GetDataReportTo plus everyone in each unit from
    ''' GetManageUnit, gathered through the group overload. For example, collected IDs 7, 3, 7 give
    ''' "3, 7". Errors are shown and the partial list is returned.
    ''' </summary>
    Function GetListEmployee(ByVal empID As Integer) As String
        Dim lst As String = ""
        Dim dt As New DataTable
        Dim arr As ArrayList
        Dim temp As New ArrayList
        Dim temp2 As Integer

        Try
            If oEmp.GetDataReportTo(empID, dt) Then
                For Each drX As DataRow In dt.Rows
                    temp.Add(drX("EmployeeTreeID"))
                Next
            Else
                MsgBox(oEmp.ErrMessage, pMsgInfo, MsgBoxTitle)
            End If

            If oConfig.GetManageUnit(empID, dt) Then
                For Each drX As DataRow In dt.Rows
                    arr = GetListEmployee(empID, CInt(drX("UnitID")))
                    For i As Integer = 0 To arr.Count - 1
                        temp.Add(arr(i))
                    Next
                Next
            Else
                MsgBox(oConfig.ErrMessage, pMsgInfo, MsgBoxTitle)
            End If

            ' Sorting brings equal IDs together, so comparing each one with the previous kept
            ' value removes duplicates.
            temp.Sort()
            For i As Integer = 0 To temp.Count - 1
                ' temp2 starts at 0, so an ID of 0 is never added.
                If temp(i) <> temp2 Then
                    ' The separator is added only once the list is non-empty.
                    lst &= IIf(lst.Trim = "", "", ", ") & temp(i)
                    temp2 = temp(i)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try

        Return lst
    End Function

    ''' <summary>
    ''' The three INI maintenance screens share FrmMstINIConfig; only the caption, the Group key and
    ''' the label text change.
    ''' </summary>
    Public Sub MaintainCurrency(ByVal iForm As Form)
        Dim obj As New FrmMstINIConfig
        obj.Text = "Currency"
        obj.Group = "CURRENCY"
        obj.Label1.Text = "Currency"
        obj.ShowDialog(iForm)
        obj = Nothing
    End Sub

    Public Sub MaintainFrequency(ByVal iForm As Form)
        Dim obj As New FrmMstINIConfig
        obj.Text = "Pay Frequency"
        obj.Group = "FREQUENCY"
        obj.Label1.Text = "Frequency"
        obj.ShowDialog(iForm)
        obj = Nothing
    End Sub

    Public Sub MaintainTaxStatus(ByVal iForm As Form)
        Dim obj As New FrmMstINIConfig
        obj.Text = "Tax Status"
        obj.Group = "TAX STATUS"
        obj.Label1.Text = "Status"
        obj.ShowDialog(iForm)
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Job description titles use their own form rather than the shared INI screen.
    ''' </summary>
    Public Sub MaintainJDTitle(ByVal iForm As Form)
        Dim obj As New FrmMstJobDesc
        obj.ShowDialog(iForm)
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Stops once i exceeds 2, which bounds the recursion to three levels below the first call.
    ''' Each pass calls ExpandAll on pnode once per child, and a node with no children is left as it
    ''' is.
    ''' </summary>
    Public Sub ExpandNodeAltaVim(ByVal pnode As AltaVim.WinForms.NodeBase, ByVal i As Integer)
        If i > 2 Then
            Exit Sub
        End If
        For Each node As AltaVim.WinForms.NodeBase In pnode.Nodes
            pnode.ExpandAll()
            ExpandNodeAltaVim(pnode, i + 1)
        Next
    End Sub

    ''' <summary>
    ''' Uses the same depth bound as ExpandNodeAltaVim; Collapse runs only inside the loop, so a
    ''' childless node is unchanged.
    ''' </summary>
    Public Sub CollapseNodeAltaVim(ByVal pnode As AltaVim.WinForms.NodeBase, ByVal i As Integer)
        If i > 2 Then
            Exit Sub
        End If
        For Each node As AltaVim.WinForms.NodeBase In pnode.Nodes
            pnode.Collapse()
            CollapseNodeAltaVim(pnode, i + 1)
        Next
    End Sub

    ''' <summary>
    ''' Fills dirPath with a new data folder and copies the template files into it. On first use,
    ''' when the Database folder under CommonAppDataProductDir does not exist, that folder is
    ''' created and used without asking. Otherwise the user picks a folder, seeded with ActiveDir
    ''' from PR.INI, and must confirm it. An empty dirPath on return means nothing was created, and
    ''' at start-up (isFromInitPGM) a cancel ends the program.
    ''' </summary>
    Public Sub CreateWorkingDir(ByVal isFromInitPGM As Boolean, ByRef dirPath As String)
        Dim tempSrcPath As String, curr_srcPath As String
        Dim targetPath As String = CommonAppDataProductDir & "\Database"
        Dim activeDir As String = ""
        If System.IO.Directory.Exists(targetPath) Then
            Dim myINI As New BRADANOR_Product_Activation.INIAccess()
            activeDir = myINI.INIRead(CommonAppDataProductDir & "\" & SettingsINIFileName, "Applications", "ActiveDir", "")
            myINI = Nothing
            Dim fbD As New FolderBrowserDialog
            With fbD
                .RootFolder = Environment.SpecialFolder.Desktop
                If isFromInitPGM = True Then
                    .Description = "No Database Directory. Please create new one."
                Else
                    .Description = "Create new database directory."
                End If
                .SelectedPath = activeDir
                If .ShowDialog() = DialogResult.OK Then dirPath = fbD.SelectedPath Else dirPath = "" : Exit Sub
            End With
        Else
            System.IO.Directory.CreateDirectory(targetPath)
            dirPath = targetPath
            ' Clearing targetPath marks the first-use path, which skips the confirmation step
            ' below.
            targetPath = ""
        End If

        If dirPath.Trim = "" Then
            If isFromInitPGM Then
                MsgBox("Program will now be closed.", pMsgInfo, MsgBoxTitle)
                End
            Else
                Exit Sub
            End If
        End If

        Dim msg As String = ""
        If targetPath <> "" Then
            If isFromInitPGM Then
                msg = "Set working directory to " & dirPath & " ?"
            Else
                ' Only the call made outside start-up refuses the current active folder, and the
                ' comparison is exact, including case, with either path separator alike.
                If dirPath.Replace("\", "/") = activeDir.Replace("\", "/") Then
                    MsgBox("Can not create new database to active database.", pMsgInfo, MsgBoxTitle)
                    dirPath = "" : Exit Sub
                Else
                    msg = "Do you want to create a working directory at the following location " & vbCrLf & dirPath & " ?"
                End If
            End If

            ' Answering No clears dirPath so the caller sees that nothing was created.
            If MsgBox(msg, pMsgYesNo, MsgBoxTitle) = MsgBoxResult.No Then dirPath = "" : Exit Sub
        End If

        ' Templates are read from a template folder beside the executable; a missing or empty
        ' folder ends the program in either mode.
        tempSrcPath = Application.StartupPath & "\template"
        If Not System.IO.Directory.Exists(tempSrcPath) Then
            MsgBox("Template directory is missing. Program will now be closed.", MsgBoxStyle.Critical, MsgBoxTitle)
            End
        End If

        Dim srcFiles() As String = System.IO.Directory.GetFiles(tempSrcPath)
        If srcFiles.Length = 0 Then
            MsgBox("Files in Template directory are missing. Program will now be closed", MsgBoxStyle.Critical, MsgBoxTitle)
            End
        End If

        Dim fi As System.IO.FileInfo
        For i As Integer = 0 To srcFiles.Length - 1
            If System.IO.File.Exists(dirPath & "\" & System.IO.Path.GetFileName(srcFiles(i))) Then
                MsgBox("File " & System.IO.Path.GetFileName(srcFiles(i)) & " already exists in " & dirPath, pMsgInfo, MsgBoxTitle)
                dirPath = "" : Exit Sub
            End If
        Next
        For i As Integer = 0 To srcFiles.Length - 1
            fi = New System.IO.FileInfo(srcFiles(i))
            With fi
                curr_srcPath = dirPath & "\" & .Name
                ' CopyTo without the overwrite flag throws if a file of the same name is already
                ' in dirPath, so such names are refused before copying starts.
                .CopyTo(curr_srcPath)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Opens a file (the manual) or a link (mailto) with the program the desktop associates with it: on Linux
    ''' through xdg-open, since Mono's shell execute runs only executables. A failure is shown after failText and
    ''' the program goes on; xdg-open's non-zero exit status is shown when it comes, as xdg-open may wait for the viewer.
    ''' </summary>
    Public Sub OpenWithDesktop(ByVal target As String, Optional ByVal failText As String = "Fail to open the help file.")
        Try
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Dim ui = Threading.SynchronizationContext.Current
                Dim opener As New Process With {.StartInfo = New ProcessStartInfo("xdg-open", """" & target.Replace("\", "/") & """"), .EnableRaisingEvents = True}
                AddHandler opener.Exited, Sub() If opener.ExitCode <> 0 Then ui.Post(Sub(state) MsgBox(failText & vbNewLine & "xdg-open exit status " & opener.ExitCode, pMsgInfo, MsgBoxTitle), Nothing)
                opener.Start()
            Else
                Process.Start(target)
            End If
        Catch ex As Exception
            MsgBox(failText & vbNewLine & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the chart dialog for one review and sequence; errors raised while the dialog runs are
    ''' shown instead of being passed up.
    ''' </summary>
    Public Sub ShowGraph(ByVal itab As Integer, ByVal ReviewID As Integer, ByVal seq As Integer)
        Dim oFrm As New FrmReviewResultGraph("GRAPH", itab)
        Try
            oFrm.ReviewID = ReviewID
            oFrm.Seq = seq
            oFrm.StartPosition = FormStartPosition.CenterScreen
            oFrm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
        End Try

        oFrm = Nothing
    End Sub

    ''' <summary>
    ''' Loads the review into oDoc and applies the mode rules. EDIT needs the user to be the
    ''' reviewer and the document to be non-final. VIEW is refused only to the reviewed employee who
    ''' is not also the reviewer. Any other mode just releases the lock and returns. Every exit
    ''' after GetReviewDoc calls ReleaseLockReviewDocument, including errors through the Catch, and
    ''' the lock is released before the preview opens.
    ''' </summary>
    Public Sub EditDocAppraisal(ByVal ReviewID As Integer, ByVal Seq As Integer, ByVal sMode As String)
        Dim oFrm As New FrmPreviewDocReview
        Try
            If Not oDoc.GetReviewDoc(CLng(ReviewID), CByte(Seq), oUser.UserID) Then
                ' Err.Raise throws, sending control to the Catch, which shows the description and
                ' releases the lock.
                Err.Raise(500, Description:=oDoc.ErrMsg)
            End If
            'First Step
            '1. Get Document Data 
            If sMode = "EDIT" Then
                If oDoc.ReviewerID <> oUser.empTreeID Then
                    Err.Raise(500, Description:="You can not edit this document.")
                End If
                If oDoc.isFinalDoc Then
                    Err.Raise(500, Description:="You can not edit final document.")
                End If
            ElseIf sMode = "VIEW" Then
                If oDoc.ReviewerID <> oUser.empTreeID AndAlso oDoc.EmployeeTreeID = oUser.empTreeID Then
                    Err.Raise(500, Description:="You can not view this document.")
                End If
            Else
                oDoc.ReleaseLockReviewDocument(CLng(ReviewID), CByte(Seq))
                Exit Sub
            End If
            oDoc.ReleaseLockReviewDocument(CLng(ReviewID), CByte(Seq))
            oFrm.ReviewID = ReviewID
            oFrm.Seq = CByte(Seq)
            oFrm.sMode = sMode
            oFrm.StartPosition = FormStartPosition.CenterScreen
            oFrm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
            ' oDoc's ids, as in EditingAppraisal: after a refused GetReviewDoc they are -1, so another user's lock stays.
            oDoc.ReleaseLockReviewDocument(oDoc.ReviewID, oDoc.Seq)
        End Try
        oFrm = Nothing
    End Sub

    ''' <summary>
    ''' Checks that the loaded review is not final and that the user is not only the reviewed
    ''' employee. It then raises EditAppraisal in ASSESS mode for the reviewer and in VIEW mode for
    ''' any other user who passes these checks.
    ''' </summary>
    Public Sub EditingAppraisal(ByVal ReviewID As Integer, ByVal Seq As Integer)
        If oUser.UserID.ToUpper = "ADMIN" Then
            MsgBox(MsgAdminCannotExecuteFunction, pMsgInfo, MsgBoxTitle)
            Exit Sub
        End If
        Dim sEditMode As String = ""
        Try
            If Not oDoc.GetReviewDoc(CLng(ReviewID), CByte(Seq), oUser.UserID) Then
                Err.Raise(500, Description:="Fail to locate Review transaction." & vbCrLf _
                 & oDoc.ErrMsg)
            End If
            'First Step
            '1. Get Document Data 
            'CheckList Editing
            '1. Not Final document
            If oDoc.isFinalDoc Then
                Err.Raise(500, Description:="Can not edit Final Document.")
            End If

            'CheckList Editing
            '2. Editing Appraisal
            'User is the Employee and User is not the Reviewer
            If oDoc.EmployeeTreeID = oUser.empTreeID AndAlso oDoc.ReviewerID <> oUser.empTreeID Then
                Err.Raise(500, Description:="You can not edit this appraisal.")
            End If

            ' The reviewer test decides the mode, so a user who is both the employee and the
            ' reviewer still gets ASSESS.
            If oDoc.ReviewerID = oUser.empTreeID Then
                sEditMode = "ASSESS"
            Else
                sEditMode = "VIEW"
            End If
            ' The lock is released before the event is raised.
            oDoc.ReleaseLockReviewDocument(oDoc.ReviewID, oDoc.Seq)
            My.Application.Raise_EditAppraisal(oUser.empTreeID, oDoc.ReviewID, oDoc.Seq, sEditMode)

        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)
            ' The error path releases the lock using oDoc's own ReviewID and Seq rather than the
            ' parameters.
            oDoc.ReleaseLockReviewDocument(oDoc.ReviewID, oDoc.Seq)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the result summary dialog; isDisplayChart and iType are passed straight to the form.
    ''' </summary>
    Public Sub ShowXLSSum(ByVal ReviewID As Integer, ByVal Seq As Integer, ByVal isDisplayChart As Boolean, ByVal iType As Integer)
        Dim oFrm As New FrmReviewResult
        oFrm.ReviewID = ReviewID
        oFrm.Seq = Seq
        oFrm.isDisplayChart = isDisplayChart
        oFrm.iMode = iType
        oFrm.StartPosition = FormStartPosition.CenterScreen
        oFrm.ShowDialog()
        oFrm = Nothing
    End Sub

    ''' <summary>"JAN" … "DEC" for month 1 … 12, the month columns of FrmCalAppraisal.</summary>
    Public Function GetMonthName(ByVal month As Integer) As String
        Return Globalization.CultureInfo.InvariantCulture.DateTimeFormat.GetAbbreviatedMonthName(month).ToUpperInvariant()
    End Function
End Module
