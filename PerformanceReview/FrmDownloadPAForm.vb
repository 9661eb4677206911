Imports Crownwood.DotNetMagic.Controls
Imports SpreadsheetGear
Imports SpreadsheetGear.Windows.Forms

''' <summary>
''' Builds a two-step screen for writing blank review workbooks. On load, an employee tree is filled
''' from oEmp's tree table; checking a group checks its children. Next collects the checked
''' employees into a table bound to dgList and moves to the second tab. Process writes one protected
''' workbook per row into the destination folder via Downloading. Downloading reads the employee's
''' review form from oForm, lays out its headings, competencies and sections down one sheet, and
''' saves it. Progress goes to pbar and to txtMsg, with the newest message on top.
''' </summary>
Public Class FrmDownloadPAForm
    ''' <summary>
    ''' When this is True, or the user is an admin, the tree starts at the row with pnodeID 0;
    ''' otherwise it starts at the user's own group.
    ''' </summary>
    Public isDisplayAll As Boolean = True
    Private isFirstLoad As Boolean = True

    ''' <summary>
    ''' One handler serves both Cancel on the first tab and Close on the second.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click, btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The list is rebuilt on every Next, so the grid always matches the current checks before tab
    ''' 1 is shown.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Call PrepareSelectedList()

        Call ShowTab(TabControl1, 1)
    End Sub
    Private Sub btnPrevScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevScreen.Click

        Call ShowTab(TabControl1, 0)

    End Sub

    ''' <summary>
    ''' Only the group's direct child nodes are set to the group's new check state here.
    ''' </summary>
    Private Sub tv_AfterCheck(ByVal tc As Crownwood.DotNetMagic.Controls.TreeControl, ByVal e As Crownwood.DotNetMagic.Controls.NodeEventArgs) Handles tv.AfterCheck
        If e.Node.Tag = "GROUP" Then
            Dim chk As Boolean = e.Node.Checked
            Dim no As Node
            For Each no In e.Node.Nodes
                no.Checked = chk
            Next
        End If
    End Sub


    Private Sub btnSelectFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFolder.Click
        ' The browse starts at My Computer and cannot create folders; a cancelled dialog leaves
        ' the folder text unchanged.
        Dim bf As New FolderBrowserDialog

        With bf
            .RootFolder = Environment.SpecialFolder.MyComputer
            .ShowNewFolderButton = False
            If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

                txtDestFolder.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub FrmDownloadPAForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim rXX() As DataRow
        Dim dtEmployeeTree As DataTable

        'Fill tree employee for search employee
        Dim Root As Node = Nothing
        tv.Nodes.Clear()
        My.Application.DoEvents()
        dtEmployeeTree = Nothing
        ' A failed call only aborts the load when ErrMessage is non-blank.
        If Not oEmp.GetEmployeeTree(dtEmployeeTree, 1) Then
            If oEmp.ErrMessage.Trim <> "" Then
                MsgBox("Fail to get employee tree data ...!" & oEmp.ErrMessage, vbCritical, MsgBoxTitle)
                Exit Sub
            End If
        End If

        If isDisplayAll Or oUser.isAdmin Then
            ' Only the first row with pnodeID 0 becomes the root.
            rXX = dtEmployeeTree.Select("pnodeID=0")
            If rXX.Length < 1 Then
                MsgBox("Root Employee tree not found ...!", vbCritical, MsgBoxTitle)
                Exit Sub
            End If
            Root = New Node(rXX(0).Item("GroupName"))
            Root.Tag = "GROUP"
            Root.Key = rXX(0).Item("EmployeeTreeID")
        Else
            ' A non-admin sees only the subtree of oUser.GroupID; if that row is missing, the load
            ' ends silently with an empty tree.
            rXX = dtEmployeeTree.Select("employeeTreeID = " & oUser.GroupID)
            If rXX.Length < 1 Then
                Exit Sub
            End If

            Root = New Node(rXX(0).Item("GroupName"))
            Root.Key = rXX(0).Item("EmployeeTreeID")
            Root.Tag = "GROUP"

            Root.Image = FrmImage.ImageListEmployee.Images(2)

        End If

        If Root Is Nothing Then
            Exit Sub
        End If

        tv.Nodes.Add(Root)

        ' This fills the whole tree below the root recursively, and also selects the current
        ' user's node if it finds one.
        Call DisplayTreeEmployee(dtEmployeeTree, Root)

        tv.Expand()
        tv.Invalidate()

        ' If the user's employee node is not under the root, the root itself is selected instead.
        If Not FindEmpNode(oUser.empTreeID, tv.Nodes(0)) Then
            tv.SelectedNode = tv.Nodes(0)
        End If
        GC.Collect()

        isFirstLoad = False

        Call ShowTab(TabControl1, 0)

    End Sub

    ''' <summary>
    ''' Adds one level and recurses: employees under pNode go first, then groups, each sorted by
    ''' NodeOrder. For example, a group with Key 5 filters on "pnodeID = 5 and NodeType='EMPLOYEE'",
    ''' then on the same ID with 'GROUP'. Each group node then gets its own call, so the recursion
    ''' depth follows the group nesting in the table.
    ''' </summary>
    Private Sub DisplayTreeEmployee(ByVal dt As DataTable, ByVal pNode As Node)
        Dim r() As DataRow
        Dim nod, noGroup As Node
        Dim rx As DataRow


        r = dt.Select("pnodeID = " & pNode.Key & " and NodeType='EMPLOYEE'", "NodeOrder asc")
        For Each rx In r
            nod = New Node(rx("LastName").ToString.Trim & ", " & rx.Item("FirstName"))
            nod.Tag = "EMPLOYEE"
            nod.Key = rx.Item("EmployeeTreeID")
            nod.Image = FrmImage.ImageListEmployee.Images(3)
            pNode.Nodes.Add(nod)

            If rx.Item("EmployeeTreeID") = oUser.empTreeID Then
                tv.SelectedNode = nod
            End If
        Next

        r = dt.Select("pnodeID = " & pNode.Key & " and NodeType='GROUP'", "NodeOrder asc")
        For Each rx In r
            noGroup = New Node(CStr(rx.Item("GroupName")))
            noGroup.Key = rx.Item("EmployeeTreeID")
            noGroup.Tag = "GROUP"
            noGroup.Image = FrmImage.ImageListEmployee.Images(2)
            pNode.Nodes.Add(noGroup)

            DisplayTreeEmployee(dt, noGroup)
        Next
    End Sub

    ''' <summary>
    ''' Searches depth-first and selects the first EMPLOYEE node whose Key matches. It descends into
    ''' every node not tagged EMPLOYEE and returns True as soon as a nested call finds a match.
    ''' </summary>
    Private Function FindEmpNode(ByVal employeeTreeId As Integer, ByVal parentNode As Node) As Boolean
        Dim nodFocus As Node
        For i As Integer = 0 To parentNode.Nodes.Count - 1
            nodFocus = parentNode.Nodes.Item(i)
            If nodFocus.Key = employeeTreeId And nodFocus.Tag = "EMPLOYEE" Then
                nodFocus.Select()
                Return True
            End If

            If nodFocus.Tag <> "EMPLOYEE" Then
                If FindEmpNode(employeeTreeId, nodFocus) Then Return True
            End If
        Next

        Return False
    End Function


    Private Sub PrepareSelectedList()
        ' A fresh table is built on each call. FormID and FormName are filled with 0 and an empty
        ' string only.
        Dim dt As New DataTable
        With dt.Columns
            .Add(New DataColumn("EmpTreeID", Type.GetType("System.Int32")))
            .Add(New DataColumn("FullName", Type.GetType("System.String")))
            .Add(New DataColumn("FormID", Type.GetType("System.Int32")))
            .Add(New DataColumn("FormName", Type.GetType("System.String")))
        End With
        Me.Cursor = Cursors.WaitCursor

        Try
            dgList.DataSource = Nothing
            ' Only nodes below the root are visited, so the root's own check state never adds a
            ' row.
            Call ProcessSelectedGroup(tv.Nodes(0), dt)
            dgList.DataSource = dt
            ' The column indices depend on the order in which the columns were added above: 1 is
            ' FullName and 3 is FormName.
            With dgList.Columns
                .Item(1).HeaderText = "Full Name"
                .Item(3).HeaderText = "Form Name"
            End With
        Catch ex As Exception
            MsgBox("Fail to prepare list." & vbCrLf & ex.Message, pMsgInfo, MsgBoxTitle)
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Any node not tagged GROUP is treated as an employee. Groups are always recursed, checked or
    ''' not, so a checked employee under an unchecked group is still listed.
    ''' </summary>
    Private Sub ProcessSelectedGroup(ByVal pNode As Node, ByRef dt As DataTable)
        Dim nod As Node
        Dim dr As DataRow

        For Each nod In pNode.Nodes
            If nod.Tag = "GROUP" Then
                Call ProcessSelectedGroup(nod, dt)
            Else
                If nod.Checked Then
                    dr = dt.NewRow()
                    dr("EmpTreeID") = nod.Key
                    dr("FullName") = nod.Text
                    dr("FormID") = 0
                    dr("FormName") = ""
                    dt.Rows.Add(dr)
                End If
            End If
        Next

    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Me.Cursor = Cursors.WaitCursor
        Dim dt As DataTable
        Dim dtRow As DataRow

        Dim empId As Integer

        Try

            If txtDestFolder.Text.Trim = "" Then
                MsgBox("Please set Destination Folder before processing.", pMsgInfo, MsgBoxTitle)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If Not IO.Directory.Exists(txtDestFolder.Text.Trim) Then
                MsgBox("Destionation folder is not exist. Please try again.", pMsgInfo, MsgBoxTitle)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The table comes from the last PrepareSelectedList run.
            dt = dgList.DataSource

            'Clear message display and progress bar
            txtMsg.Text = ""
            pbar.Value = 0

            ' The buttons are disabled for the batch and re-enabled after the Try, whether the
            ' batch finished or threw.
            btnProcess.Enabled = False
            btnClose.Enabled = False
            btnPrevScreen.Enabled = False
            btnSelectFolder.Enabled = False

            ' With zero rows the loop does nothing and the bar stays at 0.
            pbar.Maximum = dt.Rows.Count
            For Each dtRow In dt.Rows
                txtMsg.Text = "Downloading " & dtRow("FullName") & " ......" & vbCrLf & txtMsg.Text

                empId = dtRow("EmpTreeID")

                ' An exception for one employee ends the loop, and the rows after it are not
                ' written.
                Call Downloading(empId)

                pbar.Increment(1)
                txtMsg.Refresh()
            Next

            GC.Collect()

        Catch ex As Exception
            MsgBox(ex.Message, pMsgInfo, MsgBoxTitle)

        End Try

        btnProcess.Enabled = True
        btnClose.Enabled = True
        btnPrevScreen.Enabled = True
        btnSelectFolder.Enabled = True

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds and saves one workbook for the employee. The file name is the folder, "\", today's
    ''' date as yyyyMMdd, "_", empRec.EmployeeID and ".XLS"; for example, an EmployeeID of E17 gives
    ''' "&lt;date&gt;_E17.XLS". The layout uses zero-based rows and columns. Column 0 is hidden and
    ''' holds location markers such as the empID, "SectionID = n" and "ElementID=..; FactorID=..".
    ''' Column 1 is a spacer, and the content starts in column 2.
    ''' </summary>
    Private Sub Downloading(ByVal empID As Integer)
        Dim r() As DataRow
        Dim r1, r2 As DataRow
        Dim r0 As DataRow
        Dim colF, colT, rowF, rowT As Integer

        Dim fld As String

        'Get employee data
        Dim empRec As New CompPerformanceReview.Employee.RecEmpTree
        Dim empAddRec As New CompPerformanceReview.Employee.RecEmpAdd
        Call oEmp.GetEmployeeTreeData(empID, empRec)
        Call oEmp.GetEmployeeAdditionalRec(empID, empAddRec)
        Dim empName As String = ""
        Call oEmp.GetEmployeeFullName(empID, empName)

        'Sign destination file
        Dim dtFilename As String
        dtFilename = Me.txtDestFolder.Text.Trim & "\" & Format(Date.Today(), "yyyyMMdd") & "_" & empRec.EmployeeID & ".XLS"

        'Create Excel book for performance Form
        Dim newBook As New SpreadsheetGear.Windows.Forms.WorkbookView
        Dim firstSheet As SpreadsheetGear.IWorksheet

        'Initialize variables for store trace of cell location
        colF = 2 ' Column for data entry; last
        colT = 2 ' Column for data entry; top
        rowF = 0 ' Row for data entry; first
        rowT = 0 ' Row for data entry; first
        ' The view's lock is taken before ActiveWorkbook is touched and released after the save.
        newBook.GetLock()
        Try

        'Create New Workbook
        firstSheet = newBook.ActiveWorkbook.Sheets(0)

        rowF = rowT
        colF = colT
        ' Every cell starts locked; only the factor entry cells are unlocked later, so once the
        ' sheet is protected those are the only editable cells.
        firstSheet.Cells.Locked = True
        firstSheet.Cells(rowF, colF).ColumnWidth = 20
        firstSheet.Cells(rowF, colF).Value = oConfig.CompanyName
        firstSheet.Cells(rowF, colF, rowF, colF + 4).MergeCells = True
        firstSheet.Cells(rowF, colF).Font.Bold = True

        firstSheet.Cells(rowF, 0).Columns.Hidden = True
        firstSheet.Cells(rowF, 1).ColumnWidth = 2


        'Process Form Data
        'Get section and element information
        If Not oForm.GetForm(empAddRec.ReviewForm) Then
            ' The raised error goes up to btnProcess_Click, whose Catch shows it and stops the
            ' batch.
            Err.Raise(400, , oForm.ErrMessage)
        End If
        rowF += 2
        firstSheet.Cells(rowF, 0).Value = empID
        ' The sheet is named after the employee tree ID.
        firstSheet.Name = empID

        ' Performance report heading -eg Senior Programmer Performance Review
        firstSheet.Cells(rowF, colF).Value = "Performance Review " & oForm.FormName
        firstSheet.Cells(rowF, colF).Font.Bold = True
        firstSheet.Cells(rowF, colF, rowF, colF + 4).MergeCells = True

        rowF = rowF + 2
        'Form heading
        Call DisplayMsgProcess(empName & " - Process Form Heading ....")
        ' Each form field takes its label from SubName when that is non-blank, else from
        ' FieldName, plus a colon. Its value cell in the next column is always written blank.
        For Each r0 In oForm.FormFields.Rows
            'Get form field value -eg employee name , position
            If r0("SubName").ToString.Trim <> "" Then
                fld = r0("SubName")
            Else
                fld = r0("FieldName")
            End If

            'Write to cell Name
            fld = fld & ":"
            rowF = rowF + 1
            firstSheet.Cells(rowF, colF).Value = fld
            firstSheet.Cells(rowF, colF).Font.Bold = True

            'Write to cell Value
            Select Case r0("FieldID")
                Case "1" ' Employee name
                    fld = ""
                Case "2"
                    fld = ""
                Case Else
                    fld = ""
            End Select
            firstSheet.Cells(rowF, colF + 1).Value = fld
        Next

        'Data entry of review data
        Call DisplayMsgProcess(empName & " - Process Competencies ....")
        Dim secLabel As String = ""
        ' The competency block is written only when exactly one section row has ID 22.
        r = oForm.FormSections.Select("SectionID = 22")
        If r.Length = 1 Then ' competence
            'Section competency weighting
            r1 = r(0)
            If r1("SubName").ToString.Trim <> "" Then
                fld = r1("SubName")
            Else
                fld = r1("Section")
            End If
            secLabel = r1("SectionExplanatoryText")

            'Cell: Section title
            rowF = rowF + 2
            firstSheet.Cells(rowF, 0).Value = "SectionID = 22"
            firstSheet.Cells(rowF, colF + 1).Value = fld
            firstSheet.Cells(rowF, colF + 1).Font.Bold = True
            If secLabel.Trim <> "" Then
                rowF = rowF + 1
                firstSheet.Cells(rowF, colT).Value = secLabel
            End If

            'Print Rating - praising
            rowF = rowF + 1
            firstSheet.Cells(rowF, colF + 1).Value = "RATINGS:"
            firstSheet.Cells(rowF, colF + 1).Font.Bold = True
            For Each r1 In oForm.FormRatings.Rows
                ' For example, RatingNumeric 3, RatingText "Meets", lower 2.5 and upper 3.49 give
                ' "     3 - Meets ( 2.50 - 3.49 )".
                fld = "     " & r1("RatingNumeric") & " - " _
                        & r1("RatingText").ToString.Trim & " ( " _
                        & Format(r1("BreakpointLower"), "##0.00") & " - " _
                        & Format(r1("BreakpointUpper"), "#0.00") & " )"
                rowF = rowF + 1
                firstSheet.Cells(rowF, colF + 1).Value = fld
            Next

            'Print section element
            rowF = rowF + 1
            ' colF moves to column 4 here and is never reset. Later section titles therefore land
            ' in column 5 after a competency block, and in column 3 without one.
            colF = colT + 2
            ' Every FormElements row is written under the competency section.
            For Each r2 In oForm.FormElements.Rows
                If r2("subname").ToString.Trim <> "" Then
                    fld = r2("subname")
                Else
                    fld = r2("elementName")
                End If
                Call DisplayMsgProcess(empName & " - Process Competencies - " & fld)

                rowF = rowF + 2
                firstSheet.Cells(rowF, colF).Value = fld
                firstSheet.Cells(rowF, colF).Font.Bold = True
                If r2("ElementExplanatoryText").ToString.Trim <> "" Then
                    fld = r2("ElementExplanatoryText")
                    rowF = rowF + 1
                    firstSheet.Cells(rowF, colT + 1).Value = fld
                End If

                'Weight
                If oForm.ElementWeightingEnabled Then
                    If IsDBNull(r2("Weight")) Then
                        fld = ""
                    Else
                        fld = r2("Weight")
                        If oForm.WeightAsPercentage Then
                            fld = fld & "%"
                        End If
                    End If
                    rowF = rowF + 1
                    firstSheet.Cells(rowF, colF + 1).Value = "Weight :"
                    firstSheet.Cells(rowF, colF + 1).Font.Bold = True
                    If fld.Trim <> "" Then
                        firstSheet.Cells(rowF, colF + 3).Value = fld
                        firstSheet.Cells(rowF, colF + 3).Font.Bold = True
                    End If
                End If

                'Get List of factors
                Dim dtFct As DataTable = Nothing
                ' If the factor list cannot be fetched, the element is written without factor
                ' rows.
                If oConfig.GetListFactors("STD", 2, r2("ElementID"), dtFct) Then
                    'Get Factors
                    Dim seq, seq2 As Integer
                    Dim r02 As DataRow
                    seq = 0
                    seq2 = 0
                    For Each r02 In dtFct.Rows
                        rowF = rowF + 1

                        'Write to temporary column = 0 for location information
                        firstSheet.Cells(rowF, 0).Value = "ElementID=" & r2("ElementID") & "; FactorID=" & r02("FactorID")

                        ' Factors are numbered from 1 within each element. The name goes two
                        ' columns right, and the entry cell after it is unlocked for input.
                        seq2 = seq2 + 1
                        firstSheet.Cells(rowF, colF).Value = seq2
                        ' ColumnWidth applies to the whole column, so these widths are set again
                        ' on every factor row.
                        firstSheet.Cells(rowF, colF + 1).ColumnWidth = 1
                        firstSheet.Cells(rowF, colF + 2).Value = r02("FactorName").ToString.Trim & " : "
                        firstSheet.Cells(rowF, colF + 2).ColumnWidth = 50
                        firstSheet.Cells(rowF, colF + 3).Locked = False


                    Next
                End If
            Next 'Process element loop

        End If

        'Process Section loop
        rowF = rowF + 1
        ' Every other section gets a three-row gap, a bold title, and its explanatory text when
        ' that is non-blank.
        ' in the form's order (Mono's DataTable.Select sorts by the filter's column)
        r = oForm.FormSections.Rows.Cast(Of DataRow)().Where(Function(x) x("SectionID") <> 22).ToArray()
        For Each r1 In r
            If r1("SubName").ToString.Trim <> "" Then
                fld = r1("SubName")
            Else
                fld = r1("Section")
            End If
            Call DisplayMsgProcess(empName & " - Process Section " & fld)
            secLabel = r1("SectionExplanatoryText")

            'cell Section label
            rowF = rowF + 3
            firstSheet.Cells(rowF, 0).Value = "SectionID = " & r1("SectionID")
            firstSheet.Cells(rowF, colF + 1).Value = fld
            firstSheet.Cells(rowF, colF + 1).Font.Bold = True
            If secLabel.Trim <> "" Then
                rowF = rowF + 1
                firstSheet.Cells(rowF, colF + 1).Value = secLabel
            End If

        Next 'Process section loop

        ' Protection comes before the save, so the file keeps the locked cells read-only and
        ' leaves only the factor cells open.
        firstSheet.Protect("SHEET_PASSWORD_PLACEHOLDER")
        firstSheet.SaveAs(dtFilename, FileFormat.Excel8)

        Finally
            newBook.ReleaseLock()
            newBook.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Puts the newest message on top and repaints at once, because the batch runs on the UI thread
    ''' and the box would not otherwise update until it ends.
    ''' </summary>
    Private Sub DisplayMsgProcess(ByVal sMsg As String)
        txtMsg.Text = sMsg & vbCrLf & txtMsg.Text
        txtMsg.Refresh()
    End Sub
End Class
