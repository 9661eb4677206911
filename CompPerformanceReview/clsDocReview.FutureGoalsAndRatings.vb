Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Image
Imports System.Int16
Imports System.String
Imports SubSystems.TE
Imports SubSystems.TE.tc
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports SubSystems.TE.ApplicationHelper
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports SubSystems

Partial Public Class clsDocReview


    ''' <summary>
    ''' Writes one goal block that is bounded by a FUTUREGOAL_&lt;id&gt; tag and an END_FUTUREGOAL
    ''' tag, either at the document end or inside SECTION_25, and refills it with the title, due
    ''' date and weight.
    ''' </summary>
    Public Function InsertFutureGoals(ByVal isInSection As Boolean, _
                                      ByVal GoalID As Integer, _
                                      ByVal Title As String, _
                                      ByVal DueDate As Date, _
                                      ByVal Weight As String) As Boolean
        _Errmsg = ""
        Try
            Dim iLineEndAppraisal As Integer = 0
            Dim iLineStartTag As Integer = 0
            ' The tag key is unique per goal, so GoalID 7 gives "FUTUREGOAL_7", and a second call
            ' with the same id finds the existing block instead of adding another.
            Dim keyGoal As String = "FUTUREGOAL_" & GoalID
            Dim tagIsExist As Boolean = False

            ' Err.Raise inside the Try is caught below, so invalid input only sets _Errmsg and
            ' returns False; negative ids are rejected here too.
            If GoalID < 1 Then Err.Raise(200, , "Goal ID can not be ZERO.")
            If Title.Trim = "" Then Err.Raise(201, , "Title is BLANK.")

            ' When isInSection is False, the search runs from the current cursor, and any new
            ' block is appended after the last line reported by GetTerFields.
            If Not isInSection Then

                _Tern.GetTerFields(sTernField)
                ' tagIsExist is True when TerPosTag returns False, and that branch builds a new
                ' tagged block; the other branch reuses the block it located.
                tagIsExist = Not _Tern.TerPosTag(-1, keyGoal, 1, True)
                If tagIsExist Then
                    iLineStartTag = sTernField.TotalLines
                    '-- set position cursor dan Append text section
                    res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
                    _Tern.TerAppendText(vbCrLf & vbCrLf & vbCrLf, -1, -1, True)
                    iLineEndAppraisal = iLineStartTag
                    '-- set section tag
                    _Tern.TerSetTag(iLineEndAppraisal, 0, keyGoal)
                    res = _Tern.SetTerCursorPos(iLineEndAppraisal + 2, 0, True)
                    _Tern.TerSetTag(iLineEndAppraisal + 2, 0, "END_FUTUREGOAL")
                Else
                    ' Reuse path: the cursor is on the goal tag line, and the search runs forward
                    ' to the next END_FUTUREGOAL to bound the old content.
                    Dim iEndLineTag As Integer = 0
                    res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                    res = _Tern.TerPosTag(-1, "END_FUTUREGOAL", 1, True)
                    res = _Tern.GetTerCursorPos(iEndLineTag, 0)
                    res = _Tern.SelectTerText(iLineStartTag + 1, 0, iEndLineTag - 1, 0, True)
                    _Tern.Command = 606
                    iLineEndAppraisal = iLineStartTag
                End If
            Else
                ' Inside a section, SECTION_25 must already exist; otherwise error 290 is raised
                ' and nothing in the document changes.
                If Not SectionIsExist("SECTION_25") Then Err.Raise(290, , "Section Future Goal is not exist in current document review ..!")
                res = _Tern.TerLocateField(0, "SECTION_25", True, True)
                res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                ' When the section has a remark, the start line moves to the END_SECTION_REMARK
                ' tag that follows it, so the goal search begins after the remark.
                If SectionIsExist("SECTION_25_REMARK") Then
                    res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
                    res = _Tern.TerLocateField(0, "SECTION_25_REMARK", True, True)
                    res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                    res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
                    res = _Tern.TerPosTag(-1, "END_SECTION_REMARK", 1, True)
                    res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                End If
                '-- Cek isi section, position cursor dan remove content kalo ada
                res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)

                ' Same search as the non-section path, but it starts at the section or remark-end
                ' line found above.
                tagIsExist = Not _Tern.TerPosTag(-1, keyGoal, 1, True)

                If tagIsExist Then
                    ' TotalLines is taken from sTernField after GetTerFields refills it from the
                    ' current document.
                    _Tern.GetTerFields(sTernField)
                    iLineStartTag = sTernField.TotalLines
                    '-- set position cursor dan Append text section
                    res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
                    _Tern.TerAppendText(vbCrLf & vbCrLf & vbCrLf, -1, -1, True)
                    iLineEndAppraisal = iLineStartTag
                    '-- set section tag
                    _Tern.TerSetTag(iLineEndAppraisal, 0, keyGoal)
                    res = _Tern.SetTerCursorPos(iLineEndAppraisal + 2, 0, True)
                    _Tern.TerSetTag(iLineEndAppraisal + 2, 0, "END_FUTUREGOAL")
                Else
                    Dim iEndLineTag As Integer = 0
                    res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                    res = _Tern.TerPosTag(-1, "END_FUTUREGOAL", 1, True)
                    res = _Tern.GetTerCursorPos(iEndLineTag, 0)
                    res = _Tern.SelectTerText(iLineStartTag + 1, 0, iEndLineTag - 1, 0, True)
                    _Tern.Command = 606
                    iLineEndAppraisal = iLineStartTag
                End If
            End If

            ' Clears the scratch control so that only this goal's lines are composed in it.
            tmpTern.Data = ""

            DisplayTextGoalTMP(Title, "")

            ' The date is formatted with the shared FormatDate pattern; Weight is passed through
            ' as given.
            DisplayTextGoalTMP("Due Date: ", Support.Format(DueDate, FormatDate))
            DisplayTextGoalTMP("Weight: ", Weight)

            ' These two commands run on the scratch content only after all three lines have been
            ' composed.
            tmpTern.Command = 625
            tmpTern.Command = 629

            ' Places the cursor on the line right after the goal tag, which is the content line of
            ' the block, before Command 630 runs and the editor is repainted.
            res = _Tern.SetTerCursorPos(iLineEndAppraisal + 1, 0, True)

            '-- show tag
            _Tern.Command = 630
            _Tern.Refresh()

            Return True
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the block for one competency inside SECTION_22: the block is bounded by
    ''' COMPETENCY_&lt;id&gt; and END_COMPETENCY tags, and the method fills a three-column rating
    ''' table and a remark.
    ''' </summary>
    Public Function DisplayCompetencyRating(ByVal idCompetency As Integer, _
                                            ByVal overAllResult As Double, _
                                            ByVal overAllResultText As String, _
                                            ByVal strRemark As String, _
                                            ByVal iTblRating As DataTable) As Boolean
        _Errmsg = ""

        Try
            ' Both Data and the text are reset, so no table or remark from a previous competency
            ' remains in the scratch control.
            tmpTern.Data = ""
            tmpTern.ResetText()
            Dim iLineStartTag As Integer = 0
            Dim iLineEndAppraisal As Integer = 0
            Dim tagIsExist As Boolean = False
            Dim iTableNo As Integer = 0
            Dim elementName As String = ""


            ' The section check comes first; without SECTION_22, error 300 ends the call before
            ' any tag work.
            If Not SectionIsExist("SECTION_22") Then Err.Raise(300, , "Section Performance Competency is not exist in current document review ..!")
            res = _Tern.GetTerCursorPos(iLineStartTag, 0)

            ' Without a remark, the start line stays at the SECTION_22 line, where SectionIsExist
            ' left the cursor; with one, it becomes the END_SECTION_REMARK line.
            If SectionIsExist("SECTION_22_REMARK") Then
                res = _Tern.TerLocateField(0, "SECTION_22_REMARK", True, True)
                res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                res = _Tern.TerPosTag(-1, "END_SECTION_REMARK", 1, True)
                res = _Tern.GetTerCursorPos(iLineStartTag, 0)
            End If

            '-- Cek isi section, position cursor dan remove content kalo ada
            Dim keyline As String = ""
            Dim dmyVar(0) As Integer
            _Tern.TerGetLine(iLineStartTag, keyline, dmyVar)

            ' Competency blocks are searched for and inserted two lines below that start line,
            ' which leaves a gap after the section heading or remark.
            iLineStartTag = iLineStartTag + 2
            res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)

            ' As in InsertFutureGoals, tagIsExist is True when TerPosTag returns False, and that
            ' branch creates a new block for this id.
            tagIsExist = Not _Tern.TerPosTag(-1, "COMPETENCY_" & idCompetency, 1, True)
            _Tern.GetTerFields(sTernField)
            If tagIsExist Then
                res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
                iLineEndAppraisal = iLineStartTag
                res = _Tern.TerInsertText(vbCrLf & vbCrLf & vbCrLf, -1, -1, True)
                res = _Tern.SetTerCursorPos(iLineEndAppraisal, 0, True)
                ' Both a grouped "COMPETENCY" tag and the id-specific tag are set on the first
                ' line, followed by END_COMPETENCY two lines below.
                _Tern.TerSetTag(iLineEndAppraisal, 0, "COMPETENCY", "COMPETENCY_" & idCompetency)
                _Tern.TerSetTag(iLineEndAppraisal, 0, "COMPETENCY_" & idCompetency)
                res = _Tern.SetTerCursorPos(iLineEndAppraisal + 2, 0, True)
                _Tern.TerSetTag(iLineEndAppraisal + 2, 0, "END_COMPETENCY")

            Else
                ' The existing block keeps its tags; only the lines between the id tag and the
                ' next END_COMPETENCY are selected, and Command 606 runs on that selection.
                Dim iEndLineTag As Integer = 0
                res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                res = _Tern.TerPosTag(-1, "END_COMPETENCY", 1, True)
                res = _Tern.GetTerCursorPos(iEndLineTag, 0)
                res = _Tern.SelectTerText(iLineStartTag + 1, 0, iEndLineTag - 1, 0, True)
                _Tern.Command = 606
                iLineEndAppraisal = iLineStartTag
            End If

            tmpTern.Data = ""

            Dim i As Integer = 0

            ' Only rows for this competency with a positive Rate are shown; for idCompetency 5 the
            ' filter is "elementID = 5 and Rate > 0". With no matching rows, the table and remark
            ' are skipped and the block is left as prepared above.
            Dim drRating() As DataRow = iTblRating.Select("elementID = " & idCompetency & " and Rate > 0")
            Dim j As Integer

            '--Load Table Apraisal Competency
            If drRating.Length > 0 Then
                ' Row 0 is a header row, so 3 matching ratings give a 4-row, 3-column table.
                i = drRating.Length + 1
                res = tmpTern.TerCreateTable(i, 3, True)
                res = tmpTern.TerPosTable(-1, 0, 0, 0, True)
                res = tmpTern.TerGetTablePos(iTableNo, 0, 0)
                res = tmpTern.TerPosTable(iTableNo, 0, 0, 0, False)
                ' The first, second and third columns get widths of 4200, 800 and 3200, each set
                ' by positioning on a row-0 cell first.
                res = tmpTern.TerCellWidth(2, 4200, -1, True)
                res = tmpTern.TerPosTable(iTableNo, 0, 1, 0, False)
                res = tmpTern.TerCellWidth(2, 800, -1, True)
                res = tmpTern.TerPosTable(iTableNo, 0, 2, 0, False)
                res = tmpTern.TerCellWidth(2, 3200, -1, True)

                ' The heading is the element's subname when that is not blank, otherwise its
                ' elementname, and "???" when FormElements has no row for the id.
                Dim drElement As DataRow() = FormDesigner.FormElements.Select("elementID = " & idCompetency)
                res = tmpTern.TerPosTable(iTableNo, 0, 0, 0, False)
                tmpTern.SetTerParaFmt(1024, True, True)
                If drElement.Length > 0 Then
                    If Not drElement(0)("subname").ToString.Trim = "" Then
                        elementName = drElement(0)("subname")
                    Else
                        elementName = drElement(0)("elementname")
                    End If
                Else
                    elementName = "???"
                End If
                ' The explanatory text, when present, is appended to the same header cell after a
                ' line break, using a different optional argument.
                AppendTextTableTMP(iTableNo, elementName, 0, 0, SectionFontName, SectionFontSize, Color.Black.ToArgb, True)

                If drElement.Length > 0 Then
                    If Not drElement(0)("ElementExplanatoryText").ToString.Trim = "" Then
                        elementName = vbCrLf & drElement(0)("ElementExplanatoryText").ToString.Trim
                        AppendTextTableTMP(iTableNo, elementName, 0, 0, SectionFontName, SectionFontSize, Color.Black.ToArgb, , True)
                    End If
                End If

                '-- Cell Index 1
                res = tmpTern.TerPosTable(iTableNo, 0, 1, 0, False)
                tmpTern.SetTerParaFmt(2, True, True)
                ' The overall score is formatted with "##0.00", so 3.5 becomes "3.50" and 12
                ' becomes "12.00".
                AppendTextTableTMP(iTableNo, Support.Format(overAllResult, "##0.00"), 0, 1, SectionFontName, SectionFontSize, Color.Black.ToArgb, True)

                '-- Cell Index 2
                res = tmpTern.TerPosTable(iTableNo, 0, 2, 0, False)
                tmpTern.SetTerParaFmt(1024, True, True)
                res = tmpTern.SetTerCharStyle(4, True, True)
                AppendTextTableTMP(iTableNo, overAllResultText, 0, 2, SectionFontName, SectionFontSize, Color.Black.ToArgb, True)
                res = tmpTern.SetTerCharStyle(4, False, True)

                ' Table row j shows drRating(j - 1), because row 0 is taken by the header.
                For j = 1 To drRating.Length
                    '-- Cell Index 0
                    res = tmpTern.TerPosTable(iTableNo, j, 0, 0, False)
                    tmpTern.SetTerParaFmt(1024, True, True)
                    AppendTextTableTMP(iTableNo, drRating(j - 1)("Desc"), j, 0, SectionFontName, SectionFontSize, Color.Black.ToArgb)

                    '-- Cell Index 1
                    res = tmpTern.TerPosTable(iTableNo, j, 1, 0, False)
                    tmpTern.SetTerParaFmt(2, True, True)
                    ' Column 1 shows the numeric form of the Rate, and column 2 shows the text
                    ' that GetRatingText returns into elementName for the same Rate.
                    AppendTextTableTMP(iTableNo, FormDesigner.GetRatingNumeric(drRating(j - 1)("Rate")), j, 1, SectionFontName, SectionFontSize, Color.Black.ToArgb)

                    '-- Cell Index 2
                    res = tmpTern.TerPosTable(iTableNo, j, 2, 0, False)
                    tmpTern.SetTerParaFmt(1024, True, True)
                    res = tmpTern.SetTerCharStyle(4, True, True)
                    elementName = ""
                    FormDesigner.GetRatingText("IDX", drRating(j - 1)("Rate"), elementName)
                    AppendTextTableTMP(iTableNo, elementName, j, 2, SectionFontName, SectionFontSize, Color.Black.ToArgb)
                    res = tmpTern.SetTerCharStyle(4, False, True)

                Next

                res = tmpTern.TerPosTable(iTableNo, 0, 0, 0, False)
                ' Moves out of the table so that the line break and the remark are added below it
                ' rather than inside a cell.
                res = tmpTern.TerPosAfterTable(True, True)


                res = tmpTern.GetTerCursorPos(iLineStartTag, 0)
                res = tmpTern.TerInsertText(vbCrLf, -1, -1, True)
                res = tmpTern.GetTerCursorPos(iLineStartTag, 0)

                '-- insert Remark
                DisplayTextGoalTMP("", strRemark & vbCrLf)

                tmpTern.GetTerFields(sTernField)
                tmpTern.Command = 625
                tmpTern.Command = 629
            End If

            ' The cursor goes to the content line of the block, one line after the COMPETENCY tag,
            ' whether or not a table was built.
            res = _Tern.SetTerCursorPos(iLineEndAppraisal + 1, 0, True)

            '-- show tag
            _Tern.Command = 630
            _Tern.Refresh()

            Return True
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Replaces the competency chart picture in SECTION_30; the picture sits between a GRAPH tag
    ''' line and an END_GRAPH tag line.
    ''' </summary>
    Public Function DisplayGraphCompetency(ByVal srcGraph As String) As Boolean
        _Errmsg = ""
        Try
            Dim iLineStartTag As Integer = 0
            Dim iLineEndAppraisal As Integer = 0
            Dim tagIsExist As Boolean = False
            Dim res As Integer

            ' Error 300 is raised when SECTION_30 is missing; the message text is what _Errmsg
            ' receives.
            If Not SectionIsExist("SECTION_30") Then Err.Raise(300, , "Section Competencies Graph is not exist in current document review ..!")
            res = _Tern.TerLocateField(0, "SECTION_30", True, True)
            res = _Tern.GetTerCursorPos(iLineStartTag, 0)
            ' With a remark, the start line becomes END_SECTION_REMARK + 1, and the +1 below makes
            ' it +2; without a remark, it is the section line + 1.
            If SectionIsExist("SECTION_30_REMARK") Then
                res = _Tern.TerLocateField(0, "SECTION_30_REMARK", True, True)
                res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
                res = _Tern.TerPosTag(-1, "END_SECTION_REMARK", 1, True)
                res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                iLineStartTag = iLineStartTag + 1
            End If

            iLineStartTag = iLineStartTag + 1
            res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)

            Dim ifont As Integer

            ' Unlike the other methods, tagIsExist here takes TerPosTag's result directly, and a
            ' True result enters the removal branch.
            tagIsExist = _Tern.TerPosTag(-1, "GRAPH", 1, True)

            If tagIsExist Then
                iLineEndAppraisal = 0
                ' The cursor is now on the GRAPH line; the font value is read one line below it
                ' before the search for END_GRAPH.
                res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                res = _Tern.SetTerCursorPos(iLineStartTag + 1, 0, True)
                ifont = _Tern.TerGetCurFont(-1, 0)
                res = _Tern.TerPosTag(-1, "END_GRAPH", 1, True)
                res = _Tern.GetTerCursorPos(iLineEndAppraisal, 0)

                res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
                res = _Tern.SelectTerText(iLineStartTag, 0, iLineEndAppraisal + 1, 0, True)
                res = _Tern.TerDeleteBlock(True)
                If ifont > -1 Then res = _Tern.TerDeleteObject(ifont)

            End If
            res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
            ' The GRAPH tag is placed on the start line again, and the picture file goes on the
            ' next line.
            res = _Tern.TerSetTag(iLineStartTag, 0, "GRAPH", "GRAPH")
            iLineStartTag = iLineStartTag + 1
            res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
            _Tern.TerInsertPictureFile(srcGraph, True, 0, True)
            _Tern.GetTerFields(sTernField)
            Dim i As Integer
            ' After the picture is inserted, the cursor line is taken as the picture line, and
            ' END_GRAPH is tagged on the line below it.
            res = _Tern.GetTerCursorPos(iLineEndAppraisal, i)
            res = _Tern.SetTerCursorPos(iLineEndAppraisal + 1, 0, True)
            _Tern.GetTerCursorPos(iLineEndAppraisal, 0)
            _Tern.TerSetTag(iLineEndAppraisal, 0, "END_GRAPH", "", 0)
            res = _Tern.SetTerCursorPos(iLineEndAppraisal + 1, 0, True)
            ' Three line breaks are inserted when an old graph was removed, and two when the graph
            ' is placed for the first time.
            If tagIsExist Then
                _Tern.TerInsertText(vbCrLf & vbCrLf & vbCrLf, 0, 0, True)
            Else
                _Tern.TerInsertText(vbCrLf & vbCrLf, 0, 0, True)
            End If

            Return True
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Writes the bold "Overall Rating: " line followed by strSummary, and marks its position with
    ''' an OverAllRating tag so that later calls replace this line rather than repeat it.
    ''' </summary>
    Public Function InsertSummary(ByVal isInSection As Boolean, ByVal strSummary As String) As Boolean
        _Errmsg = ""
        Try
            Dim iLineStartTag As Integer = 0
            Dim RplyTagPos As Integer = 0
            Dim rIsFound As Boolean = False

            ' A blank or whitespace-only summary raises error 201 and is caught, so the method
            ' returns False with _Errmsg set.
            If strSummary.Trim = "" Then Err.Raise(201, , "Summary Rating is BLANK.")

            ' The search here passes 3 where the other tag searches pass 1; when the tag is found,
            ' the old rating lines are removed first.
            rIsFound = _Tern.TerPosTag(-1, "OverAllRating", 3, True) 'ISI tag untuk option Overall Rating
            If rIsFound Then
                Dim iCountLine As Integer = 0
                Dim strDataline As String = ""
                Dim dmyVar() As Integer = Nothing
                res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
                iCountLine = _Tern.TerGetLine(iLineStartTag + 1, strDataline, dmyVar)
                ' The selection runs from the tag line to the end of the following line; the
                ' length of that line comes from TerGetLine. After the delete, one line break is
                ' put back.
                res = _Tern.SelectTerText(iLineStartTag, 0, iLineStartTag + 1, iCountLine, True)
                res = _Tern.TerDeleteBlock(True)
                res = _Tern.TerInsertText(vbCrLf, -1, -1, True)
            Else
                ' When no earlier rating exists, the line goes either at the document end (with
                ' two line breaks) or on the line after SECTION_11 or its remark end.
                If Not isInSection Then
                    _Tern.GetTerFields(sTernField)
                    iLineStartTag = sTernField.TotalLines
                    _Tern.TerInsertText(vbCrLf & vbCrLf, -1, -1, True)
                Else
                    '-- jika section is exist
                    If Not SectionIsExist("SECTION_11") Then Err.Raise(290, , "Section Summary is not exist in current document review ..!")
                    res = _Tern.TerLocateField(0, "SECTION_11", True, True)
                    res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                    If SectionIsExist("SECTION_11_REMARK") Then
                        res = _Tern.TerLocateField(0, "SECTION_11_REMARK", True, True)
                        res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                        res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
                        res = _Tern.TerPosTag(-1, "END_SECTION_REMARK", 1, True)
                        res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                    End If
                    '-- Cek isi section, position cursor dan remove content kalo ada
                    iLineStartTag = iLineStartTag + 1
                End If
            End If

            res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
            ' The tag is set on the start line, and the rating text itself is written one line
            ' below it.
            RplyTagPos = _Tern.TerSetTag(iLineStartTag, 0, "OverAllRating")


            '-- Sample text:
            '   " Overall Rating : {Average.Field}"

            iLineStartTag = iLineStartTag + 1

            res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)

            ' The character styles 2 and 4 are turned on around their text and then both turned
            ' off, so the text typed after this line does not inherit them.
            res = _Tern.SetTerCharStyle(2, True, True)
            ' The section layout and the appended layout get different paragraph settings: 1024
            ' inside a section, and 1024 off with 1 on when appending.
            If isInSection Then
                res = _Tern.SetTerParaFmt(1024, True, True)
            Else
                res = _Tern.SetTerParaFmt(1024, False, True)
                res = _Tern.SetTerParaFmt(1, True, True)
            End If
            res = _Tern.TerInsertText("Overall Rating: ", -1, -1, True)
            res = _Tern.SetTerCharStyle(4, True, True)
            res = _Tern.TerInsertText(strSummary, -1, -1, True)
            res = _Tern.SetTerCharStyle(2, False, True)
            res = _Tern.SetTerCharStyle(4, False, True)
            iLineStartTag = iLineStartTag + 1

            res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
            ' The trailing break count matches the earlier step: one break when an old rating was
            ' replaced, and two for a fresh insert.
            If rIsFound Then
                res = _Tern.TerInsertText(vbCrLf, -1, -1, True)
            Else
                res = _Tern.TerInsertText(vbCrLf & vbCrLf, -1, -1, True)
            End If

            '-- set paragraph
            res = _Tern.SetTerParaFmt(1024, True, True)

            res = _Tern.GetTerCursorPos(iLineStartTag, 0)
            Return True
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Puts strSummary into a SUMMARY_EXAMPLE text input field; if the field already exists, the
    ''' new text is added to its current text instead of creating a second field.
    ''' </summary>
    Public Function InsertSummaryText(ByVal isInSection As Boolean, ByVal strSummary As String) As Boolean
        _Errmsg = ""
        Dim iLineStartTag As Integer = 0
        Dim iInsertedRow As Integer = 0
        Dim rIsFound As Boolean = False
        Try

            ' Blank input is rejected with error 201 before the document is touched.
            If strSummary.Trim = "" Then Err.Raise(201, , "Summary is BLANK.")

            ' inputFieldIsExist also returns the field's id in iInsertedRow, and that id is what
            ' TerGetTextFieldInfo and TerSetTextFieldInfo then address.
            rIsFound = inputFieldIsExist("SUMMARY_EXAMPLE", iInsertedRow)
            If rIsFound Then
                Dim strText As String = ""
                Dim gflag As Integer = 0
                Dim gly As Integer = 0
                Dim gregID As String = ""
                Dim gAlign As Integer = 0
                Dim gBgColor As Integer = 0
                res = _Tern.TerGetTextFieldInfo(iInsertedRow, strText, gflag, gly, gregID, gAlign, gBgColor)
                ' Text is appended with a blank line between entries, so "A" followed by "B"
                ' becomes "A", an empty line, then "B".
                strText &= vbCrLf & vbCrLf & strSummary
                res = _Tern.TerSetTextFieldInfo(iInsertedRow, strText, 0, -1, gregID, gAlign, gBgColor)
            Else
                ' A new field is placed either after two appended line breaks at the end of the
                ' document, or inside SECTION_11.
                If Not isInSection Then
                    _Tern.GetTerFields(sTernField)
                    iLineStartTag = sTernField.TotalLines
                    _Tern.TerInsertText(vbCrLf & vbCrLf, -1, -1, True)
                    iLineStartTag = iLineStartTag + 1
                Else
                    '-- jika section is exist
                    res = _Tern.TerLocateField(0, "SECTION_11", True, True)
                    res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                    If SectionIsExist("SECTION_11_REMARK") Then
                        res = _Tern.TerLocateField(0, "SECTION_11_REMARK", True, True)
                        res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                        res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
                        res = _Tern.TerPosTag(-1, "END_SECTION_REMARK", 1, True)
                        res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                    End If
                    '-- Sample text:
                    '   " Overall Rating : {Average.Field}"

                    res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
                    ' The search for the OverAllRating tag starts after SECTION_11 or its remark
                    ' end; if the tag is found, the field is placed relative to it.
                    rIsFound = _Tern.TerPosTag(-1, "OverAllRating", 1, True) 'ISI tag untuk option Overall Rating
                    If rIsFound Then
                        res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                    End If
                    ' Three lines past the start line skips the rating tag line, the rating text
                    ' line and one spacing line; InsertSummary should therefore run first when
                    ' both are used.
                    iLineStartTag = iLineStartTag + 3 '-- jump isi tag overAll Rating
                End If
                '-- insertInput field text
                '-- set line insert
                res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
                '-- insert input field
                iInsertedRow = _Tern.TerInsertTextInputField("SUMMARY_EXAMPLE", strSummary, , , SectionFontName, SectionFontSize * 20, 0, Color.Black, True, True)

                ' After the field is inserted, two line breaks are added on the following line to
                ' keep a gap below it.
                res = _Tern.GetTerCursorPos(iLineStartTag, 0)
                iLineStartTag = iLineStartTag + 1
                res = _Tern.SetTerCursorPos(iLineStartTag, 0, True)
                res = _Tern.TerInsertText(vbCrLf & vbCrLf, -1, -1, True)
            End If
            Return True
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try
    End Function

End Class
