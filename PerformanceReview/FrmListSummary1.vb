Imports CompPerformanceReview

''' <summary>
''' Tree screen of appraisals for the last two years. ShowList rebuilds the tree, and every action
''' handler first checks through isSelectTrans that an appraisal node is selected before passing its
''' ReviewID and Seq on.
''' </summary>
Public Class FrmListSummary1
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

    ''' <summary>
    ''' First calendar year that is included. ShowList sets it before calling DisplayEmployeeTrs,
    ''' which puts it into its query, so ShowList must run first.
    ''' </summary>
    Private dtStartYear As Integer
    ''' <summary>
    ''' Only the first Load attaches the application event handlers, so a later Load cannot add a
    ''' second copy that would rebuild the tree twice per event.
    ''' </summary>
    Private isFirstTime As Boolean = True

    Private sMsgNotTrs As String = "Please select Employee transaction."

    Private Sub FrmListGraph1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If isFirstTime Then
            ' Both application events rebuild the whole tree. After a date format change this is
            ' how new nodes pick up the current gstrFormatDate.
            AddHandler My.Application.ChangeFormatDate, AddressOf ShowList
            AddHandler My.Application.RefreshList, AddressOf ShowList
        End If
        isFirstTime = False
        ShowList()
    End Sub

    Private Sub FrmListSummary1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler My.Application.ChangeFormatDate, AddressOf ShowList
        RemoveHandler My.Application.RefreshList, AddressOf ShowList
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch: a header node, then one top-level node per visible employee,
    ''' each holding that employee's appraisals. Non-admins see themselves, plus the employees
    ''' returned by GetListEmployee if they are managers. Admins see every employee from
    ''' GetEmployeeList.
    ''' </summary>
    Public Sub ShowList()

        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        ' If the current year is Y, only reviews whose period starts in year Y-2 or later are
        ' listed. The label shows the same year.
        dtStartYear = Date.Today.Year - 2
        Me.lblRemark.Text = "This screen displays the last two years transactions (from January " & dtStartYear & ")."

        tv.Nodes.Clear()
        ' Header row of the tree. It is not a MyAppraisalNodeList, so selecting it fails
        ' isSelectTrans.
        Dim RootNode As New MyNodeEmpName("       Employee Name", -1, 1, False, "APR1")
        RootNode.BackColor = GlobalVariable.ColorGrid2
        RootNode.TextForeColor = Color.Black
        tv.Nodes.Add(RootNode)

        If GlobalVariable.oUser.isAdmin = False Then
            DisplayEmployeeTrs(GlobalVariable.oUser.empTreeID)
            If GlobalVariable.oUser.isManager Then
                Dim sRelateSupp As String
                ' The result is a ", "-separated list of employee tree IDs, so "12, 40" gives
                ' calls for 12 and 40. An entry that is not numeric makes Convert.ToInt32 throw.
                sRelateSupp = GlobalFunctions.GetListEmployee(GlobalVariable.oUser.empTreeID)
                If sRelateSupp.Trim <> "" Then
                    Dim ary() As String = Split(sRelateSupp, ", ")
                    For i As Integer = 0 To ary.Length - 1
                        DisplayEmployeeTrs(Convert.ToInt32(ary(i)))
                    Next
                End If
            End If
        Else
            Dim dt As New DataTable
            GlobalVariable.oEmp.GetEmployeeList(-1, dt, 1)
            For Each dr As DataRow In dt.Rows
                DisplayEmployeeTrs(dr("EmployeeTreeID"))
            Next
        End If
        Me.Cursor = Windows.Forms.Cursors.Default

        ' Clears the selection after the rebuild, so every action asks the user to pick an
        ' appraisal first.
        tv.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Adds one employee node and its appraisal child nodes. Nothing is added when
    ''' GetEmployeeFullName returns False. Peer numbering restarts for each employee.
    ''' </summary>
    Private Sub DisplayEmployeeTrs(ByVal empTreeID As Integer)
        Dim sFullName As String = ""
        Dim isOK As Boolean = GlobalVariable.oEmp.GetEmployeeFullName(empTreeID, sFullName)
        If isOK Then
            Dim nEmp As New MyNodeEmpName(sFullName, empTreeID, True, "APR1")
            nEmp.TextFont = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
            nEmp.BackColor = GlobalVariable.ColorGrid1
            nEmp.Image = FrmImage.ImageListEmployee.Images(1)
            ' Employee nodes go straight into tv.Nodes, not under the header node, so Expand and
            ' Collapse reach them as top-level nodes.
            tv.Nodes.Add(nEmp)

            ' empTreeID and dtStartYear are both Integers and are joined into the SQL text as
            ' numbers.
            Dim dt As DataTable = GlobalVariable.oDoc.DataBase.GetDataTable("select * from ReviewInfo where employeeTreeID = " & empTreeID & " and Year(ReviewPeriodStartDate) >= " & dtStartYear)
            ' Counts peer reviews for this employee only, in row order. Categories 0, 1, 1 give a
            ' reviewer name, then "PEER - 1" and "PEER - 2".
            Dim iPeer As Integer = 0

            For Each dr As DataRow In dt.Rows
                Dim nAppraisal As New MyAppraisalNodeList
                ' Users who are neither admin nor manager always see peers as numbered labels.
                ' Admins and managers fall through to the next test.
                If dr("Category") = AppraisalCategory.Peer And (GlobalVariable.oUser.isAdmin = False And GlobalVariable.oUser.isManager = False) Then
                    iPeer = iPeer + 1
                    nAppraisal = New MyAppraisalNodeList(dr("ReviewerID"), "Reviewed by PEER - " & iPeer, dr("ReviewPeriodStartDate"), dr("ReviewPeriodEndDate"), GlobalVariable.oConfig.GetReviewStatus(dr("Status")))
                ElseIf dr("Category") = AppraisalCategory.Peer And GlobalVariable.isShowPeerName = False Then
                    iPeer = iPeer + 1
                    nAppraisal = New MyAppraisalNodeList(dr("ReviewerID"), "Reviewed by PEER - " & iPeer, dr("ReviewPeriodStartDate"), dr("ReviewPeriodEndDate"), GlobalVariable.oConfig.GetReviewStatus(dr("Status")))
                Else
                    nAppraisal = New MyAppraisalNodeList(dr("ReviewerID"), "Reviewed by " & dr("ReviewerName"), dr("ReviewPeriodStartDate"), dr("ReviewPeriodEndDate"), GlobalVariable.oConfig.GetReviewStatus(dr("Status")))
                End If

                nAppraisal.ReviewID = dr("ReviewID")
                nAppraisal.Seq = dr("Seq")
                nAppraisal.FormatDate = GlobalVariable.gstrFormatDate
                
                ' A rating that is DBNull or not numeric makes CDbl throw, and the node stores 0
                ' instead. The same fallback is used for the competency and goal ratings below.
                Try
                    nAppraisal.Overall = CDbl(dr("SummarySectionOverallRating"))
                Catch ex As Exception
                    nAppraisal.Overall = 0
                End Try

                Try
                    nAppraisal.Competency = CDbl(dr("ElementsSectionOverallRating"))
                Catch ex As Exception
                    nAppraisal.Competency = 0
                End Try

                Try
                    nAppraisal.Goal = CDbl(dr("GoalsSectionOverallRating"))
                Catch ex As Exception
                    nAppraisal.Goal = 0
                End Try
              
                nEmp.Nodes.Add(nAppraisal)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Double-click runs the Summary and Graph action. If an employee or header node is under the
    ''' cursor, isSelectTrans shows the prompt instead.
    ''' </summary>
    Private Sub tv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tv.DoubleClick
        btnSumGraph_Click(Nothing, Nothing)
    End Sub

    Private Sub tv_ObjectClick(ByVal sender As Object, ByVal e As AltaVim.WinForms.ObjectClickEventArgs) Handles tv.ObjectClick
        '***** Show Context Menu
        Dim tmpPoint As New Point
        ' The mouse location is in tree client coordinates and is converted to screen coordinates,
        ' as ContextMenuStrip.Show(Point) expects.
        tmpPoint = tv.PointToScreen(e.MouseArgs.Location)
        ' The menu opens only on a right-click while an appraisal node is selected. Other clicks
        ' and other nodes do nothing here.
        If TypeOf tv.SelectedNode Is MyAppraisalNodeList And e.MouseArgs.Button = Windows.Forms.MouseButtons.Right Then cmsAppraisalMenu.Show(tmpPoint)
    End Sub

    ''' <summary>
    ''' Opens the result graph form modally on tab itab: 0 for summary, 1 for competency, 2 for
    ''' factor, as the menu handlers pass. Any exception is shown in a message box instead of being
    ''' raised.
    ''' </summary>
    Private Sub ShowGraph(ByVal itab As Integer, ByVal ReviewID As Integer, ByVal seq As Integer)
        Dim frm As New FrmReviewResultGraph("GRAPH", itab)
        Try
           
            frm.ReviewID = ReviewID
            frm.Seq = seq
            frm.ShowDialog(Me)
        Catch ex As Exception
            MsgBox(ex.Message, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
        End Try
        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Returns True only when the selected node is an appraisal. No selection and non-appraisal
    ''' nodes give the same prompt and False. Every action handler relies on this before its
    ''' DirectCast.
    ''' </summary>
    Private Function isSelectTrans() As Boolean
        If tv.SelectedNode Is Nothing Then
            MsgBox(sMsgNotTrs, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Return False
        ElseIf TypeOf tv.SelectedNode Is MyAppraisalNodeList = False Then
            MsgBox(sMsgNotTrs, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Return False
        End If
        Return True
    End Function

    Private Sub btnSumGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSumGraph.Click, SummaryGraphsToolStripMenuItem.Click, SummaryAndGraphToolStripMenuItem.Click
        If isSelectTrans() = False Then Exit Sub
        Dim nAppraisal As MyAppraisalNodeList = DirectCast(tv.SelectedNode, MyAppraisalNodeList)
        ' Summary and graph passes True and 1. The plain summary passes False and 1, and the
        ' factor result passes False and 2.
        GlobalFunctions.ShowXLSSum(nAppraisal.ReviewID, nAppraisal.Seq, True, 1)
    End Sub

    Private Sub btnSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummary.Click, ToolStripMenuItem2.Click, SummaryToolStripMenuItem.Click
        If isSelectTrans() = False Then Exit Sub
        Dim nAppraisal As MyAppraisalNodeList = DirectCast(tv.SelectedNode, MyAppraisalNodeList)
        GlobalFunctions.ShowXLSSum(nAppraisal.ReviewID, nAppraisal.Seq, False, 1)
    End Sub

    ''' <summary>
    ''' Builds one row per reviewer of this review, holding the overall, competency and goal ratings
    ''' with their texts. Only managers and admins see peer names here; isShowPeerName is not
    ''' consulted.
    ''' </summary>
    Private Function CreateTable1(ByVal iReviewID As Integer) As DataTable
        Dim newTbl As New DataTable
        With newTbl.Columns
            .Add(New DataColumn("ReviewerID", Type.GetType("System.Int32")))
            .Add(New DataColumn("ReviewerName", Type.GetType("System.String")))
            .Add(New DataColumn("ResultVal", Type.GetType("System.Double")))
            .Add(New DataColumn("ResultText", Type.GetType("System.String")))
            .Add(New DataColumn("CompetencyVal", Type.GetType("System.Double")))
            .Add(New DataColumn("CompetencyText", Type.GetType("System.String")))
            .Add(New DataColumn("GoalVal", Type.GetType("System.Double")))
            .Add(New DataColumn("GoalText", Type.GetType("System.String")))
        End With

        Dim sql As String = ""
        sql = "select ReviewerID, ReviewerName, category, SummarySectionOverallRating, SummarySectionOverallRatingText, ElementsSectionOverallRating, ElementsSectionOverallRatingText, GoalsSectionOverallRating, GoalsSectionOverallRatingText  from ReviewInfo where reviewID = " & iReviewID

        newTbl.Rows.Clear()
        Dim dt As New DataTable
        Dim iPeer As Integer = 0
        dt = GlobalVariable.oDoc.DataBase.GetDataTable(sql)
        For Each dr As DataRow In dt.Rows
            Dim newRow As DataRow = newTbl.NewRow
            newRow("ReviewerID") = dr("ReviewerID")
            If dr("Category") = AppraisalCategory.Peer Then
                If GlobalVariable.oUser.isManager Or GlobalVariable.oUser.isAdmin Then
                    newRow("ReviewerName") = dr("ReviewerName")
                Else
                    iPeer = iPeer + 1
                    newRow("ReviewerName") = "PEER - " & iPeer
                End If
            Else
                newRow("ReviewerName") = dr("ReviewerName")
            End If

            newRow("ResultVal") = dr("SummarySectionOverallRating")
            newRow("ResultText") = dr("SummarySectionOverallRatingText")

            newRow("CompetencyVal") = dr("ElementsSectionOverallRating")
            newRow("CompetencyText") = dr("ElementsSectionOverallRatingText")

            ' DBNull.ToString gives an empty string, so a missing goal rating is stored as 0. The
            ' other numeric ratings are copied as they are.
            If dr("GoalsSectionOverallRating").ToString.Trim = "" Then
                newRow("GoalVal") = 0
            Else
                newRow("GoalVal") = dr("GoalsSectionOverallRating")
            End If
            newRow("GoalText") = dr("GoalsSectionOverallRatingText")

            newTbl.Rows.Add(newRow)
        Next

        Return newTbl
    End Function

    ''' <summary>
    ''' Builds a grid with one row per competency of the review's form, then one Double column per
    ''' reviewer in seq order, then Average. Throws if the form template cannot be loaded.
    ''' </summary>
    Private Function CreateTable2(ByVal iReviewID As Integer) As DataTable
        Dim iForm As Integer = GlobalVariable.oDoc.DataBase.ExecuteScalar("select top 1 ReviewFormID from ReviewInfo where reviewID = " & iReviewID)
        If GlobalVariable.oForm.GetForm(iForm) = False Then Throw New Exception("Fail to load template form for this review." + ControlChars.NewLine + GlobalVariable.oForm.ErrMessage)
        ' Reloads the configuration before reading isIgnoreZero, so the averaging below uses the
        ' stored setting.
        GlobalVariable.oConfig.GetConfiguration()
        Dim oConf As CompPerformanceReview.Configuration.ConfigurationRecord = GlobalVariable.oConfig.Configuration
        Dim isIgnoreZero As Boolean = oConf.isIgnoreZero

        Dim sql As String = ""
        Dim dtReviewers As DataTable = GlobalVariable.oDoc.DataBase.GetDataTable("select reviewerID, reviewerName, category from reviewInfo where (reviewID = " & iReviewID & ") order by seq")
        Dim iPeer As Integer = 0

        '***** Check if Non Admin then set PEER name
        If GlobalVariable.oUser.isManager = False And GlobalVariable.oUser.isAdmin = False Then
            iPeer = 0
            For Each dr As DataRow In dtReviewers.Rows
                If dr("Category") = AppraisalCategory.Peer Then
                    iPeer = iPeer + 1
                    dr("ReviewerName") = "PEER - " & iPeer

                End If
            Next
        End If

        '*****  Create Competency
        Dim dtCompetency As New DataTable
        With dtCompetency.Columns
            .Add(New DataColumn("ElementID", Type.GetType("System.Int32")))
            .Add(New DataColumn("Competency", Type.GetType("System.String")))
        End With

        For Each dr As DataRow In GlobalVariable.oForm.FormElements.Rows
            Dim tbRow As DataRow = dtCompetency.NewRow()
            tbRow("ElementID") = dr("ElementID")
            tbRow("Competency") = dr("ElementName")
            dtCompetency.Rows.Add(tbRow)
        Next

        '************ Create Score
        Dim dtScore As New DataTable
        With dtScore.Columns
            .Add(New DataColumn("ReviewerID", Type.GetType("System.Int32")))
            .Add(New DataColumn("ReviewerName", Type.GetType("System.String")))
            .Add(New DataColumn("ElementID", Type.GetType("System.Int32")))
            .Add(New DataColumn("Competency", Type.GetType("System.String")))
            .Add(New DataColumn("Result", Type.GetType("System.Double")))
            .Add(New DataColumn("SeqScr", Type.GetType("System.Int32")))
        End With
        Dim dt1 As DataTable = Nothing
        ' The left join keeps a reviewer that has no element ratings, as a single row whose
        ' element columns are DBNull.
        sql = "select a.ReviewerID, a.ReviewerName, a.category, b.* from ReviewInfo a left join ReviewRatings_Elements b on b.ReviewID = a.ReviewID and b.Seq = a.Seq  where a.reviewID = " & iReviewID

        dt1 = GlobalVariable.oDoc.DataBase.GetDataTable(sql)
        iPeer = 0
        For Each dr As DataRow In dt1.Rows
            Dim tbRow As DataRow = dtScore.NewRow()
            tbRow("ReviewerID") = dr("ReviewerID")

            If dr("Category") = AppraisalCategory.Peer Then
                If GlobalVariable.oUser.isManager Or GlobalVariable.oUser.isAdmin Then
                    tbRow("ReviewerName") = dr("ReviewerName")
                Else
                    iPeer = iPeer + 1
                    tbRow("ReviewerName") = "PEER - " & iPeer
                End If
            Else
                tbRow("ReviewerName") = dr("ReviewerName")
            End If

            tbRow("elementID") = dr("elementID")
            tbRow("Result") = dr("Result")

            ' sql is passed as the last argument. Its value afterwards becomes the Competency
            ' text, and a failed lookup replaces it with an error marker.
            If GlobalVariable.oConfig.GetElementName(dr("elementID"), "STD", 2, sql) = False Then sql = " ** ERROR ** "
            tbRow("competency") = sql

            '***** Get Sequence number
            Dim iSeqScr As Integer = -1
            For i As Integer = 0 To GlobalVariable.oForm.FormElements.Rows.Count - 1
                If GlobalVariable.oForm.FormElements.Rows(i)("elementID") = dr("elementID") Then
                    iSeqScr = i
                    Exit For
                End If
            Next
            tbRow("SeqScr") = iSeqScr
            dtScore.Rows.Add(tbRow)
        Next
       
        Dim newTbl As New DataTable
        With newTbl.Columns
            .Add(New DataColumn("ElementID", Type.GetType("System.Int32")))
            .Add(New DataColumn("Competency", Type.GetType("System.String")))
        End With

        Dim col As DataColumn
        Dim colName As String

        For i As Integer = 0 To dtReviewers.Rows.Count - 1
            ' Column names come from reviewer names with spaces turned into underscores and commas
            ' dropped. Two reviewers whose cleaned names match make Columns.Add throw.
            colName = CStr(dtReviewers.Rows(i)("ReviewerName"))
            colName = colName.Replace(" ", "_")
            colName = colName.Replace(",", "")
            col = New DataColumn(colName, Type.GetType("System.Double"))
            col.DefaultValue = 0
            newTbl.Columns.Add(col)
        Next

        newTbl.Columns.Add("Average", Type.GetType("System.Double"))

        ' Takes the reviewer scores for each competency and averages them. Reviewer j's score goes
        ' into column 2 + j, after ElementID and Competency.
        For i As Integer = 0 To dtCompetency.Rows.Count - 1
            Dim newRow As DataRow = newTbl.NewRow()
            newRow("ElementID") = dtCompetency.Rows(i)("elementID")
            newRow("Competency") = dtCompetency.Rows(i)("Competency")
            newRow("Average") = 0
            Dim total As Double = 0
            Dim iCount As Integer = 0
            For j As Integer = 0 To dtReviewers.Rows.Count - 1
                ' Only the first row matching this reviewer and element is used.
                Dim drs() As DataRow = dtScore.Select("ReviewerID=" & dtReviewers.Rows(j)("reviewerID") & " and elementID=" & dtCompetency.Rows(i)("elementID"))
                If drs.Length > 0 Then
                    newRow(2 + j) = drs(0)("Result")
                    total = total + drs(0)("Result")
                    iCount = iCount + 1
                    ' A zero score is left out of the count only when isIgnoreZero is set and the
                    ' form has no error message.
                    If GlobalVariable.oForm.ErrMessage.Trim = "" Then
                        If drs(0)("Result") = 0 Then
                            If isIgnoreZero Then iCount = iCount - 1
                        End If
                    End If
                Else
                    ' A reviewer with no score counts as a zero only when zeros are not ignored.
                    ' Example with scores 4, 0 and one missing: ignoring zeros gives 4/1 = 4,
                    ' otherwise 4/3, rounded to 1.333.
                    If isIgnoreZero = False Then iCount = iCount + 1
                End If
            Next
            ' When nothing was counted, total is 0 and 0/0 gives NaN, which the next line stores
            ' as 0.
            Dim dAvg As Double = System.Math.Round(total / iCount, 3)
            newRow("Average") = IIf([Double].IsNaN(dAvg), 0, dAvg)
            newTbl.Rows.Add(newRow)
        Next
        Return newTbl

    End Function

    ''' <summary>
    ''' Shows the CreateTable2 grid in a report whose RDL layout is built at run time from the
    ''' table's column names.
    ''' </summary>
    Private Sub CreateSummaryReport(ByVal iReviewID As Integer, ByVal iSeq As Integer)
        Dim sExportFile As String = ""

        Dim iTbl As DataTable = Me.CreateTable2(iReviewID)
        Dim tmpLst As List(Of String) = GetAvailableFields(iTbl)
        ' Both names refer to the same list, so RemoveAt(0) drops ElementID from the field list
        ' passed to GenerateRdl as well as from the selected fields.
        Dim tmpLstSelectedFields As List(Of String) = tmpLst
        Dim rdlStream As New System.IO.MemoryStream

        tmpLstSelectedFields.RemoveAt(0)

        rdlStream = GenerateRdl(tmpLst, tmpLstSelectedFields)
        Dim frm As New FrmPreviewReport
        With frm.Rptvwr
            ' Reset clears any earlier report definition and data sources before the new layout
            ' and table are loaded.
            .Reset()
            .LocalReport.LoadReportDefinition(rdlStream)
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("MyData", iTbl))
            .RefreshReport()
        End With

        frm.ShowDialog()

    End Sub


    ''' <summary>
    ''' Returns the column names in table order: ElementID, Competency, one per reviewer, then
    ''' Average.
    ''' </summary>
    Private Function GetAvailableFields(ByVal iTbl As DataTable) As List(Of String)
        Dim availableFields As New List(Of String)
        For i As Integer = 0 To iTbl.Columns.Count - 1
            availableFields.Add(iTbl.Columns(i).ColumnName)
        Next
        Return availableFields
    End Function

    ''' <summary>
    ''' Writes an RDL report definition for the given fields into a memory stream and returns it
    ''' positioned at the start.
    ''' </summary>
    Private Function GenerateRdl( _
     ByVal allFields As List(Of String), _
     ByVal selectedFields As List(Of String)) As System.IO.MemoryStream

        '***** Instantiate output stream
        Dim rdlStream As New System.IO.MemoryStream

        '***** Instantiate extension routine
        Dim generator As Object = New rdlGenerator

        ' generator is typed as Object, so these members are bound late and are resolved only at
        ' run time.
        With generator
            .AllFields = allFields
            .SelectedFields = selectedFields
            .WriteXml(rdlStream)
        End With

        '***** Reset stream to initial position prior to returning it
        rdlStream.Position = 0

        ' Position was reset to 0 above so that LoadReportDefinition reads the definition from its
        ' first byte.
        Return rdlStream

    End Function

    ''' <summary>
    ''' MemoryStream.WriteTo copies the whole buffer whatever the current Position, and
    ''' FileMode.Create overwrites any existing file.
    ''' </summary>
    Private Sub DumpRdl(ByVal rdl As System.IO.MemoryStream)
        Dim fs As New System.IO.FileStream("c:\test.rdlc", IO.FileMode.Create)
        rdl.WriteTo(fs)
    End Sub

    ''' <summary>
    ''' Handles the toolbar button and both menu items for the factor result.
    ''' </summary>
    Private Sub btnFactorResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFactorResult.Click, FactorResultToolStripMenuItem.Click, ToolStripMenuItem3.Click
        If isSelectTrans() = False Then Exit Sub
        Dim nAppraisal As MyAppraisalNodeList = DirectCast(tv.SelectedNode, MyAppraisalNodeList)
        GlobalFunctions.ShowXLSSum(nAppraisal.ReviewID, nAppraisal.Seq, False, 2)
    End Sub

    ''' <summary>
    ''' The "Edit Appraisal" menu item opens the selected review and seq for editing through
    ''' EditingAppraisal.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        If isSelectTrans() = False Then Exit Sub
        Dim nAppraisal As MyAppraisalNodeList = DirectCast(tv.SelectedNode, MyAppraisalNodeList)
        GlobalFunctions.EditingAppraisal(nAppraisal.ReviewID, nAppraisal.Seq)
    End Sub

    Private Sub DeleteReviewToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteReviewToolStripMenuItem1.Click
    End Sub

    ''' <summary>
    ''' Opens the appraisal document in read-only mode. The Edit Document handler below differs only
    ''' in passing "EDIT".
    ''' </summary>
    Private Sub ViewReviewToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewReviewToolStripMenuItem1.Click
        If isSelectTrans() = False Then Exit Sub
        Dim nAppraisal As MyAppraisalNodeList = DirectCast(tv.SelectedNode, MyAppraisalNodeList)
        GlobalFunctions.EditDocAppraisal(nAppraisal.ReviewID, nAppraisal.Seq, "VIEW")
    End Sub

    Private Sub EditDocumentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditDocumentToolStripMenuItem.Click
        If isSelectTrans() = False Then Exit Sub
        Dim nAppraisal As MyAppraisalNodeList = DirectCast(tv.SelectedNode, MyAppraisalNodeList)
        GlobalFunctions.EditDocAppraisal(nAppraisal.ReviewID, nAppraisal.Seq, "EDIT")
    End Sub

    ''' <summary>
    ''' The three graph handlers below differ only in the tab index they pass to ShowGraph.
    ''' </summary>
    Private Sub SummaryGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryGraphToolStripMenuItem.Click
        If isSelectTrans() = False Then Exit Sub
        Dim nAppraisal As MyAppraisalNodeList = DirectCast(tv.SelectedNode, MyAppraisalNodeList)
        ShowGraph(0, nAppraisal.ReviewID, nAppraisal.Seq)
    End Sub

    Private Sub CompetencyGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompetencyGraphToolStripMenuItem.Click
        If isSelectTrans() = False Then Exit Sub
        Dim nAppraisal As MyAppraisalNodeList = DirectCast(tv.SelectedNode, MyAppraisalNodeList)
        ShowGraph(1, nAppraisal.ReviewID, nAppraisal.Seq)
    End Sub

    Private Sub FactorGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactorGraphToolStripMenuItem.Click
        If isSelectTrans() = False Then Exit Sub
        Dim nAppraisal As MyAppraisalNodeList = DirectCast(tv.SelectedNode, MyAppraisalNodeList)
        ShowGraph(2, nAppraisal.ReviewID, nAppraisal.Seq)
    End Sub

    ''' <summary>
    ''' Walks only the top-level nodes, which are the header node and every employee node. The
    ''' helper is left to handle their children.
    ''' </summary>
    Private Sub ExpandToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandToolStripButton.Click
        For Each nd As AltaVim.WinForms.NodeBase In tv.Nodes
            GlobalFunctions.ExpandNodeAltaVim(nd, 0)
        Next
    End Sub

    Private Sub CollapseToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollapseToolStripButton.Click
        For Each nd As AltaVim.WinForms.NodeBase In tv.Nodes
            GlobalFunctions.CollapseNodeAltaVim(nd, 0)
        Next
    End Sub
End Class
