Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Public Class clsDocReview


    ''' <summary>
    ''' Inserts the logo and a CompanyName field on the first call, and on later calls, once that
    ''' field is found, swaps the logo at the top and changes the field text; AllignLogo and
    ''' AllignName use 1, 2 and 3 for left, center and right.
    ''' </summary>
    Public Function SetCompanyName(ByVal strName As String, ByVal AllignName As Integer, ByVal PicturePath As String, ByVal AllignLogo As Integer) As Boolean
        _Errmsg = ""
        Try
            ' Err.Raise throws into the Catch below, so the caller gets False with the message in
            ' _Errmsg.
            If _Tern Is Nothing Then Err.Raise(-100, , "object Tern has not been INITIALIZED.")
            If Not isProtected Then
                _Tern.TerCommand(801)
                _Tern.TerSetFlags2(True, 65536)
                isProtected = True
            End If
            Dim page As Integer = -1
            Dim ID As Integer = -1
            Dim AlignMode As Integer


            ' Whether a field named CompanyName already exists decides between the first-time
            ' insert path and the update path.
            res = _Tern.TerLocateField(0, "CompanyName", True, False)
            If Not res Then
                ' Stays -1 when AllignLogo is not 1, 2 or 3, and that -1 is passed on to
                ' SetTerParaFmt unchanged.
                AlignMode = -1
                'insert picture file
                If PicturePath.Trim <> "" Then
                    Select Case AllignLogo
                        Case 1
                            AlignMode = 1024  'Left
                        Case 2
                            AlignMode = 1  'Center
                        Case 3
                            AlignMode = 2 ' Right
                    End Select
                    ' The paragraph format is set before the picture goes in, so the logo's
                    ' paragraph gets the chosen alignment; the newline after it starts a fresh
                    ' paragraph for the name.
                    Call _Tern.SetTerParaFmt(AlignMode, True, True)
                    ID = _Tern.TerInsertPictureFile(PicturePath, True, 2, True)
                    Call _Tern.SetTerCursorPos(-1, 0, True)

                    Call _Tern.TerInsertText(vbCrLf, -1, -1, True)
                End If
                ' If AllignName is outside 1 to 3, AlignMode keeps the logo's value, or -1 when no
                ' picture path was given; for example AllignLogo 3 and AllignName 0 right-align
                ' the name with code 2.
                Select Case AllignName
                    Case 1
                        AlignMode = 1024  'Left
                    Case 2
                        AlignMode = 1  'Center
                    Case 3
                        AlignMode = 2 ' Right
                End Select
                Call _Tern.SetTerFont(CompanyFontName, True)
                Call _Tern.SetTerPointSize(CompanyFontSize, True)
                Call _Tern.SetTerParaFmt(AlignMode, True, True)

                ' The field name must match the one TerLocateField searches for, or later calls
                ' would insert a second company block instead of updating this one.
                Call _Tern.TerInsertField("CompanyName", strName, True)

                ' Two line breaks separate the heading from what follows, and alignment goes back
                ' to 1024 so later text does not inherit the name's alignment.
                Call _Tern.TerInsertText(vbCrLf & vbCrLf, -1, -1, True)
                _Tern.SetTerParaFmt(1024, True, True)
            Else
                ' A new logo is placed only when a path is given; otherwise the existing picture
                ' stays untouched and only the name changes.
                If PicturePath.Trim <> "" Then
                    ID = _Tern.TerGetControlId(0)
                    If ID >= 0 Then
                        res = _Tern.TerDeleteObject(ID)
                    End If

                    Call _Tern.SetTerCursorPos(0, 0, True)
                    ID = _Tern.TerInsertPictureFile(PicturePath, True, _
                                                2, True)
                    Call _Tern.SetTerCursorPos(-1, 0, True)
                End If
                ' Changing the existing field keeps its position and format, so only the company
                ' name text is replaced.
                res = _Tern.TerChangeField("CompanyName", strName, True)
            End If

            Return (True)
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try
    End Function
    '**************************************************************************
    'Description: Set Employee Info by filling in values on the document
    'Returns: True/ False
    'Note: handling error
    '**************************************************************************
    Public Function SetEmployeeInfo(ByVal recTree As Employee.RecEmpTree, ByVal recAdd As Employee.RecEmpAdd) As Boolean
        ' Builds or refreshes a two-column table with one row per FormFields row, taken in row
        ' order: column 0 holds the label and column 1 holds the value, as a field named by
        ' FieldName.
        Dim oRow As DataRow
        Dim r As Integer
        Dim IsCreateTable As Boolean
        Dim strval As String
        Dim ID As Integer
        _Errmsg = ""
        Try
            r = 0
            strval = ""
            IsCreateTable = False
            ID = -1
            If _Tern Is Nothing Then Err.Raise(-100, , "object Tern has not been INITIALIZED.")
            _Tern.SetTerFont(HeadingFontName, True)
            _Tern.SetTerPointSize(HeadingFontSize, True)

            ' When TerPosTable fails, a table is created with FormFields.Rows.Count rows and 2
            ' columns; otherwise the existing table is selected and its cell text cleared before
            ' refilling.
            res = _Tern.TerPosTable()
            If Not res Then
                res = _Tern.TerCreateTable(_oform.FormFields.Rows.Count, 2, True)
                IsCreateTable = True
            Else
                res = _Tern.TerSelectTable(-1, True)
                res = _Tern.TerDeleteCellText(1, True)
            End If
            _Tern.TerPosTable()
            For Each oRow In _oForm.FormFields.Rows
                ' The label is SubName when it is non-blank, else FieldName, followed by a colon;
                ' for example an empty SubName and FieldName "Department" give "Department:".
                If oRow.Item("SubName").ToString.Trim <> "" Then
                    strval = oRow.Item("SubName")
                Else
                    strval = oRow.Item("FieldName")
                End If
                strval = strval & ":"
                AppendTextTable(0, strval, r, 0, HeadingFontName, HeadingFontSize, _
                    System.Drawing.Color.Black.ToArgb, True, False)
                ' FieldID picks the value shown in column 1 of the current row.
                Select Case oRow.Item("FieldID")
                    Case 1 'Name
                        ' Only LastName is trimmed; for example "Smith " and "Ann" give "Smith,
                        ' Ann".
                        strval = recTree.LastName.Trim & ", " & recTree.FirstName
                    Case 2 'ID Badge
                        strval = recTree.EmployeeID
                    Case 3  '"Job Title"
                        strval = recAdd.JobTitle
                    Case 4  'Job Code
                        strval = recAdd.JobCode
                    Case 5  '"Department"
                        strval = recAdd.department
                    Case 6 '"Division"
                        strval = recAdd.division
                    Case 7  '"Bus/Location"
                        strval = Location
                    Case 8  'Name of Reviewer
                        strval = ReviewerName
                    Case 9  '"Job Title of Reviewer"
                        strval = recAdd.ReviewerTitle
                    Case 10  '"Salary"
                        strval = recAdd.Salary & " " & recAdd.SalaryCur
                    Case 11
                        strval = recAdd.PayFreq
                    Case 12 'Salary Grade
                        strval = recAdd.SalaryGrade
                    Case 13 'Tax Status
                        strval = recAdd.taxstatus
                    Case 14  'Review Type Id
                        strval = FormDesigner.FormName
                    Case 15 'StartDate
                        ' All four review dates are rendered with the same FormatDate pattern
                        ' through VB6.Format.
                        strval = VB6.Format(StartDate, FormatDate)
                    Case 16  'EndDate
                        strval = VB6.Format(EndDate, FormatDate)
                    Case 17   '"Last Review Date"
                        strval = VB6.Format(LastReviewDate, FormatDate)
                    Case 18   '"Next Review Date"
                        strval = VB6.Format(NextReviewDate, FormatDate)
                    Case 19  'UDF1
                        strval = recAdd.UDF1
                    Case 20 'UDF2
                        strval = recAdd.UDF2
                    Case 21 'UDF3
                        strval = recAdd.UDF3
                    Case 22 'UDF4
                        strval = recAdd.UDF4
                End Select

                ' Moves to row r, column 1; a TerGetField result below 1 means no field is there
                ' yet, so one is inserted with character style 2 switched off, otherwise the
                ' existing field's text is changed so rerunning updates values without duplicating
                ' them.
                res = _Tern.TerPosTable(0, r, 1)
                Dim strField As String = ""
                If _Tern.TerGetField(-1, 1, 6, strField) < 1 Then
                    res = _Tern.SetTerCharStyle(2, False, True)
                    Call _Tern.TerInsertField(oRow.Item("FieldName"), strval, True)
                Else
                    Call _Tern.TerChangeField(oRow.Item("FieldName"), strval, True)
                End If

                ' r advances once per FormFields row, so table rows follow the row order of
                ' FormFields.
                r = r + 1
            Next
            ' The cursor leaves the table and a line break is appended, so content added later
            ' starts below the table.
            Call _Tern.TerPosAfterTable(True, True)
            _Tern.TerAppendText(vbCrLf, -1, -1, True)

            Return (True)
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try

    End Function
    '**************************************************************************
    'Description: Append data into Section Table
    'Returns: True/ False
    '**************************************************************************
    Public Function AppendSection(ByVal SectionID As Integer, ByVal SectionName As String, Optional ByVal remark As String = "") As Boolean
        ' Each section is keyed by the field SECTION_<SectionID>; if that field exists,
        ' nothing is added and True is returned, otherwise the section is appended at the
        ' document's end.
        Dim ID As Integer = -1
        Dim r As Integer = 0
        _Errmsg = ""
        Dim s As String = ""
        Try
            Dim oRow As DataRow
            If Not SectionIsExist("SECTION_" & SectionID) Then
                Call _Tern.GetTerFields(sTernField)
                r = sTernField.TotalLines

                res = _Tern.SetTerCursorPos(r)
                _Tern.SetTerFont(SectionFontName, True)
                _Tern.SetTerPointSize(SectionFontSize, True)
                _Tern.TerAppendText(vbCrLf, -1, -1, True)
                r = r + 2
                res = _Tern.SetTerCursorPos(r)
                ' Sections 4 and 26 to 29 get a line of underscores above the uppercased name,
                ' inserted with character style 4 on; all other sections use style 2.
                If SectionID = 4 Or (SectionID >= 26 And SectionID <= 29) Then

                    _Tern.SetTerCharStyle(4, True, True)
                    s = "______________________________" & vbCrLf & _
                        SectionName.Trim.ToUpper & vbCrLf
                    _Tern.TerInsertField("SECTION_" & SectionID, s, True)
                    _Tern.SetTerCharStyle(4, False, True)

                Else
                    ' Section 23 ignores SectionName and lists the rating scale, one line per
                    ' FormRatings row: the lower and upper breakpoints formatted "###.#0" and
                    ' passed through SetRightText with 10, then the row's RatingText.
                    If SectionID = 23 Then  'overall rating process ( from formdesigner )
                        s = ""
                        For Each oRow In FormDesigner.FormRatings.Rows
                            Dim rText As String = ""
                            rText = ""
                            rText = SetRightText(VB6.Format(oRow.Item("BreakpointLower"), "###.#0"), 10) & "  " & " to  " & SetRightText(VB6.Format(oRow.Item("BreakpointUpper"), "###.#0"), 10) & "  " & "  " & oRow.Item("RatingText") & vbCrLf
                            s = s & rText
                        Next
                        s = s & vbCrLf
                    Else
                        s = SectionName.Trim.ToUpper & vbCrLf
                    End If
                    _Tern.SetTerCharStyle(2, True, True)
                    _Tern.TerInsertField("SECTION_" & SectionID, s, True)
                    _Tern.SetTerCharStyle(2, False, True)
                End If
                ' Field insertion changes the line count, so TotalLines is read again to find the
                ' new end before appending the break.
                Call _Tern.GetTerFields(sTernField)
                r = sTernField.TotalLines

                res = _Tern.SetTerCursorPos(r)
                _Tern.TerAppendText(vbCrLf, -1, -1, True)
                ' A non-blank remark becomes field SECTION_<id>_REMARK, and the line where the
                ' cursor ends is tagged END_SECTION_REMARK; DisplayCurrentGoalResult searches for
                ' this tag to find where section 24's remark ends.
                If Not remark.Trim = "" Then

                    Call _Tern.TerInsertField("SECTION_" & SectionID & "_REMARK", remark & vbCrLf, True)
                    res = _Tern.GetTerCursorPos(r, 0)
                    res = _Tern.SetTerCursorPos(r)
                    Dim k As Integer = 0
                    Dim strLine As String = ""
                    Dim arrLine() As Integer = Nothing
                    ' Get last line number of Field SECTION_SECTIONID_REMARK
                    k = _Tern.TerGetLine(r, strLine, arrLine)
                    res = _Tern.TerSetTag(r, 0, "END_SECTION_REMARK") <> 0
                End If
                _Tern.TerAppendText(vbCrLf & vbCrLf, -1, -1, True)
            End If
            Return (True)
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try

    End Function
    '**************************************************************************
    'Description: Return True if SectionID is inserted
    'Returns: True/ False
    '**************************************************************************
    Public Function SectionIsExist(ByVal sectionID As String) As Boolean
        _Errmsg = ""
        Try
            Dim res As Boolean = False
            ' The name is trimmed and uppercased before lookup, so "section_24 " finds SECTION_24;
            ' an exception also yields False, with the reason only in _Errmsg.
            res = _Tern.TerLocateField(0, sectionID.Trim.ToUpper, True, False)
            Return res
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try
    End Function
    '**************************************************************************
    'Description: Set the Section Title at the first time
    'Returns: True/ False
    '**************************************************************************
    Public Function SetSectionList() As Boolean
        _Errmsg = ""
        Try
            Dim oRow As DataRow
            Dim strSectionName As String = ""
            ' Sections appear in FormSections row order, since each AppendSection appends at the
            ' end, and sections already present are skipped.
            For Each oRow In _oform.FormSections.Rows
                If oRow.Item("SubName").ToString.Trim <> "" Then
                    strSectionName = oRow.Item("SubName")
                Else
                    strSectionName = oRow.Item("Section")
                End If
                ' A failed AppendSection stops the loop and returns False, leaving its message in
                ' _Errmsg.
                If Not AppendSection(oRow.Item("SectionID"), strSectionName, oRow.Item("SectionExplanatoryText")) Then
                    Return False
                End If
            Next
            Return (True)
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Only an ID greater than 0 counts as present; otherwise oID is -1, and with no Try block any
    ''' editor exception reaches the caller.
    ''' </summary>
    Public Function inputFieldIsExist(ByVal FieldName As String, ByRef oID As Integer) As Boolean
        oID = -1
        Dim ID As Integer = -1
        ID = _Tern.TerGetInputFieldId(FieldName)
        If ID > 0 Then
            oID = ID
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Inserts Text1 with character style 2 on, then the trimmed Text2 and a line break with the
    ''' style off, at the current cursor of _Tern.
    ''' </summary>
    Private Sub DisplayTextGoal(ByVal Text1 As String, ByVal Text2 As String)

        res = _Tern.SetTerCharStyle(2, True, True)
        res = _Tern.TerInsertText(Text1, -1, -1, True)

        res = _Tern.SetTerCharStyle(2, False, True)

        res = _Tern.TerInsertText(Text2.Trim & vbCrLf, -1, -1, True)
    End Sub
    ''' <summary>
    ''' Same as DisplayTextGoal but writes into tmpTern.
    ''' </summary>
    Private Sub DisplayTextGoalTMP(ByVal Text1 As String, ByVal Text2 As String)

        res = tmpTern.SetTerCharStyle(2, True, True)
        res = tmpTern.TerInsertText(Text1, -1, -1, True)

        res = tmpTern.SetTerCharStyle(2, False, True)
        res = tmpTern.TerInsertText(Text2.Trim & vbCrLf, -1, -1, True)
    End Sub
    ''' <summary>
    ''' The name is used exactly as passed, with no trimming or uppercasing, unlike SectionIsExist.
    ''' </summary>
    Public Function isCurrentGoalExist(ByVal SectGoalID As String) As Boolean
        _Errmsg = ""
        Try
            Dim ID As Integer
            Dim res As Boolean = False
            ID = 0
            res = _Tern.TerLocateField(0, SectGoalID, True, True)
            Return res
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Raises error 110 when no field CURGOAL_&lt;GoalID&gt; is found, so the caller gets False and
    ''' "Goal Not Exist in current review".
    ''' </summary>
    Public Function DeleteCurrentGoalResult(ByVal GoalID As Integer) As Boolean
        _Errmsg = ""
        Try
            Dim res As Boolean = False
            res = _Tern.TerLocateField(0, "CURGOAL_" & GoalID, True, True)
            If Not res Then Err.Raise(110, , "Goal Not Exist in current review")
            _Tern.TerDeleteField(True)
            Return True
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try

    End Function
    '**************************************************************************
    'Description: Display 1 Goal Result after controller.UpdateResult Or Cancel
    'Parameters: dtCurgoal
    'Returns: True/ False
    '**************************************************************************
    Public Function DisplayCurrentGoalResult(ByVal dtCurgoal As DataTable, ByVal iRec As Integer) As Boolean
        ' tmpTern is cleared first, so each call builds exactly one goal table.
        _Errmsg = ""
        Try

            tmpTern.Data = ""
            tmpTern.ResetText()

            ' For example id 7 gives "CURGOAL_7", which is used below as a tag name marking the
            ' goal's block.
            Dim fName As String = "CURGOAL_" & dtCurgoal.Rows(iRec).Item("id")
            Dim tStr As String = ""
            Dim rowStart As Integer = -1
            Dim nextline As Integer = 0
            res = _Tern.GetTerFields(sTernField)
            res = _Tern.TerLocateField(0, "SECTION_24", True, True)
            res = _Tern.GetTerCursorPos(rowStart)
            If SectionIsExist("SECTION_24_REMARK") Then
                res = _Tern.TerLocateField(0, "SECTION_24_REMARK", True, True)
                res = _Tern.GetTerCursorPos(rowStart)
                res = _Tern.TerPosTag(-1, "END_SECTION_REMARK", 1, True)
                res = _Tern.GetTerCursorPos(rowStart)
            End If

            rowStart = rowStart + 2
            res = _Tern.SetTerCursorPos(rowStart)

            Call _Tern.GetTerFields(sTernField)
            If Not _Tern.TerPosTag(-1, fName, 1) Then
                res = _Tern.SetTerCursorPos(rowStart)
                nextline = rowStart
                res = _Tern.TerInsertText(vbCrLf & vbCrLf & vbCrLf)
                res = _Tern.SetTerCursorPos(nextline)
                Call _Tern.TerSetTag(nextline, 0, "CURGOAL", fName)
                Call _Tern.TerSetTag(nextline, 0, fName, "")
                res = _Tern.SetTerCursorPos(nextline + 2)
                Call _Tern.TerSetTag(nextline + 2, 0, "END_CURGOAL")

            Else
                'Delete content of the current goal result 
                Dim rowEnd As Integer = 0
                ' For an existing goal, rowStart becomes the tagged line, the next END_CURGOAL
                ' gives rowEnd, and lines rowStart+1 to rowEnd-1 are selected before command 606
                ' runs on them.
                res = _Tern.GetTerCursorPos(rowStart)
                res = _Tern.TerPosTag(-1, "END_CURGOAL", 1, True)
                res = _Tern.GetTerCursorPos(rowEnd)

                res = _Tern.SelectTerText(rowStart + 1, 0, rowEnd - 1, 0)

                _Tern.Command = 606
                ' nextline takes the goal's first line in both branches, so the table always lands
                ' on nextline + 1, between the goal's start tag and END_CURGOAL.
                nextline = rowStart
            End If

            tmpTern.Data = ""
            ' Six rows match the six label rows 0 to 5 filled below, with the label in column 0
            ' and the value in column 1.
            res = tmpTern.TerCreateTable(6)
            res = tmpTern.TerPosTable(-1, 0, 0, 0, True)
            Dim r, c, cell As Integer

            res = tmpTern.TerGetTablePos(r, c, cell)
            res = tmpTern.TerPosTable(r)

            res = tmpTern.SetTerCharStyle(2, True, True)
            AppendTextTableTMP(r, dtCurgoal.Rows(iRec).Item("Title"), 0, 0, SectionFontName, SectionFontSize, System.Drawing.Color.Black.ToArgb, True, False)
            tmpTern.SetTerCharStyle(4, True, True)
            ' A RatingVal of 0 shows "Not Rated"; otherwise GetRatingText supplies the text and
            ' the value is prefixed, so 3 with text "Meets" gives "3 - Meets".
            If dtCurgoal.Rows(iRec).Item("RatingVal") = 0 Then
                tStr = "Not Rated"
            Else
                FormDesigner.GetRatingText("VAL", dtCurgoal.Rows(iRec).Item("RatingVal"), tStr)
                tStr = dtCurgoal.Rows(iRec).Item("RatingVal").ToString.Trim & " - " & tStr
            End If
            AppendTextTableTMP(r, tStr, 0, 1, SectionFontName, SectionFontSize, System.Drawing.Color.Black.ToArgb, True, False)
            AppendTextTableTMP(r, "Due Date:", 1, 0, SectionFontName, SectionFontSize, System.Drawing.Color.Black.ToArgb, False, False)
            AppendTextTableTMP(r, VB6.Format(dtCurgoal.Rows(iRec).Item("DueDate"), FormatDate), 1, 1, SectionFontName, SectionFontSize, System.Drawing.Color.Black.ToArgb, False, False)

            AppendTextTableTMP(r, "Description:", 2, 0, SectionFontName, SectionFontSize, System.Drawing.Color.Black.ToArgb, False, False)
            AppendTextTableTMP(r, dtCurgoal.Rows(iRec).Item("Description"), 2, 1, SectionFontName, SectionFontSize, System.Drawing.Color.Black.ToArgb, False, False)

            AppendTextTableTMP(r, "Target:", 3, 0, SectionFontName, SectionFontSize, System.Drawing.Color.Black.ToArgb, False, False)
            AppendTextTableTMP(r, dtCurgoal.Rows(iRec).Item("Target"), 3, 1, SectionFontName, SectionFontSize, System.Drawing.Color.Black.ToArgb, False, False)

            AppendTextTableTMP(r, "Actual:", 4, 0, SectionFontName, SectionFontSize, System.Drawing.Color.Black.ToArgb, False, False)
            ' Shows the achievement with its percentage, so Achieve 80 and PCT 95 give "80 ( 95%
            ' )".
            AppendTextTableTMP(r, dtCurgoal.Rows(iRec).Item("Achieve") & " ( " & dtCurgoal.Rows(iRec).Item("PCT").ToString.Trim() & "% )", 4, 1, SectionFontName, SectionFontSize, System.Drawing.Color.Black.ToArgb, False, False)

            AppendTextTableTMP(r, "Result:", 5, 0, SectionFontName, SectionFontSize, System.Drawing.Color.Black.ToArgb, False, False)
            AppendTextTableTMP(r, dtCurgoal.Rows(iRec).Item("Result"), 5, 1, SectionFontName, SectionFontSize, System.Drawing.Color.Black.ToArgb, False, False)

            ' The two tmpTern commands run only after every cell is filled, and _Tern is placed on
            ' nextline + 1 before command 630 is issued there.
            tmpTern.Command = 625
            tmpTern.Command = 629
            res = _Tern.SetTerCursorPos(nextline + 1)

            _Tern.Command = 630

            ' Redraws the editor so the inserted or replaced goal block is shown at once.
            _Tern.Refresh()

            Return (True)
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try

    End Function
End Class
