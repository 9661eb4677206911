Imports Microsoft.VisualBasic.Compatibility

Partial Public Class clsDocReview
    Public Enum REVIEW_TYPE
        Elements = 1
    End Enum

    'Declared like this so that we can test the functions in a stand-alone environment

    'Tern stuff

    'DataTable Rating for Elements automatically determined

#Region " Public functions/modules "

    ''' <summary>
    ''' Runs four steps in one transaction: update the review header row, then replace the
    ''' competency, goal and competency-factor rows by deleting them and inserting them again. Any
    ''' error rolls back every step, sets _Errmsg and returns False.
    ''' </summary>
    Public Function SaveAssessment(ByVal strUserID As String) As Boolean
        _Errmsg = ""
        Dim oDBCmd As OleDb.OleDbCommand = Nothing
        Dim oDBTrans As OleDb.OleDbTransaction = Nothing

        Try
            oDBCmd = oDB.Connection.CreateCommand

            ' The command is created first and the connection is opened only if it is closed, so a
            ' connection that is already open is reused.
            If oDB.Connection.State = ConnectionState.Closed Then
                oDB.Connection.Open()
            End If
            ' ADO.NET requires every command on a connection with an open transaction to be linked
            ' to that transaction before it runs.
            oDBTrans = oDB.Connection.BeginTransaction
            oDBCmd.Transaction = oDBTrans

            '1. Review Info
            oDBCmd.Parameters.Clear()
            oDBCmd.CommandText = "update ReviewInfo set ElementsSectionOverallRating = ?" & _
                                ", ElementsSectionOverallRatingText = ?" & _
                                ", GoalsSectionOverallRating = ?" & _
                                ", GoalsSectionOverallRatingText = ?" & _
                                ", SummarySectionOverallRating = ?" & _
                                ", SummarySectionOverallRatingText = ?" & _
                                ", ElementsSectionWeight = ?" & _
                                ", GoalsSectionWeight = ?" & _
                                ", ReviewDocument = ?" & _
                                ", ReviewInUseByUserID = ?" & _
                                ", ElementVersion = ?" & _
                                ", completed = ?" & _
                                ", EmpComment = ?" & _
                                ", RevComment = ? "
            ' OLE DB binds "?" placeholders by position, not by name. These calls must stay in the
            ' same order as the columns in the SET list above.
            AddTextParameter(oDBCmd, ElementsSectionOverallRating)
            AddTextParameter(oDBCmd, ElementsSectionOverallRatingText)
            AddTextParameter(oDBCmd, GoalsSectionOverallRating)
            AddTextParameter(oDBCmd, GoalsSectionOverallRatingText)
            AddTextParameter(oDBCmd, SummarySectionOverallRating)
            AddTextParameter(oDBCmd, SummarySectionOverallRatingText)
            AddTextParameter(oDBCmd, ElementsSectionWeight)
            AddTextParameter(oDBCmd, GoalsSectionWeight)
            AddTextParameter(oDBCmd, ReviewDocument)
            AddTextParameter(oDBCmd, ReviewInUseByUserID)
            AddTextParameter(oDBCmd, ElementVersion)
            AddParameter(oDBCmd, Completed)
            AddTextParameter(oDBCmd, EmpComment.Trim)
            AddTextParameter(oDBCmd, ReviewerComment.Trim)
            ' The completion date goes into the SQL text as a #-delimited literal, not as a
            ' parameter, so ReviewID and Seq still line up with the two "?" marks in the WHERE
            ' clause appended next.
            If Completed = True Then
                oDBCmd.CommandText += ", completedDate = #" & VB6.Format(Date.Today, "yyyy-MM-dd hh:mm:ss") & "#"
            End If

            oDBCmd.CommandText += " where reviewID = ? and seq = ?"
            AddParameter(oDBCmd, ReviewID)
            AddParameter(oDBCmd, Seq)
            Dim i As Integer = oDBCmd.ExecuteNonQuery()
            ' ExecuteNonQuery returns the number of affected rows. Any count other than one,
            ' including zero, raises an error, and the Catch block rolls back the whole save.
            If i <> 1 Then
                Err.Raise(402, , "Many records updated for Review Info !")
            End If

            '2. Competencies
            oDBCmd.Parameters.Clear()
            oDBCmd.CommandText = "delete from ReviewRatings_elements where reviewID = ? and seq = ?"
            AddParameter(oDBCmd, ReviewID)
            AddParameter(oDBCmd, Seq)
            oDBCmd.ExecuteNonQuery()
            ' Written as ElementType for every competency row. It is the same literal that
            ' GenerateBlankForm passes to GetListFactors.
            Dim strProdID As String = "STD"

            For Each Row As DataRow In TblCompetency.Rows
                Dim strResult As String = ""

                ' Collects every factor rating for this competency from _dtRating and joins the
                ' rate values in table order with no separator. For example, rates 3, 2 and 4 give
                ' "324", which is stored as FactorRatings.
                Dim Rows() As DataRow = _dtRating.Select("elementID = " & Row.Item("elementID"))
                If Rows.Length > 0 Then

                    For Each rw As DataRow In Rows
                        strResult &= rw.Item("rate")
                    Next
                End If

                oDBCmd.Parameters.Clear()
                oDBCmd.CommandText = "insert into ReviewRatings_elements " & _
                                "(ReviewID, Seq, ElementID, ElementType, ElementWeight,  " & _
                                "FactorRatings, Result, EmpSupportText) " & _
                                "values (?, ?, ?, ?, ?, ?, ?, ?)"
                AddParameter(oDBCmd, ReviewID)
                AddParameter(oDBCmd, Seq)
                AddParameter(oDBCmd, Row.Item("elementID"))
                AddTextParameter(oDBCmd, strProdID)
                ' ToString turns a DBNull weight into an empty string, so a missing weight is
                ' stored as empty text.
                AddTextParameter(oDBCmd, Row.Item("Weight").ToString.Trim)
                AddTextParameter(oDBCmd, strResult)
                ' The "?" order matches the column list: strResult goes to FactorRatings and
                ' RatingVal goes to Result.
                AddParameter(oDBCmd, Row.Item("RatingVal"))
                AddTextParameter(oDBCmd, Row.Item("EmpSupportText").ToString)
                i = oDBCmd.ExecuteNonQuery()
                ' Each insert must add exactly one row; otherwise the raised error aborts the loop
                ' and rolls back the transaction.
                If i < 1 Then
                    Err.Raise(902, , "Fail to save competency. No record inserted")
                ElseIf i > 1 Then
                    Err.Raise(902, , "Fail to save competency. Many records inserted")
                End If
            Next

            '3. Goals
            oDBCmd.Parameters.Clear()
            oDBCmd.CommandText = "delete from ReviewRatings_goals where reviewID = ? and seq = ?"
            AddParameter(oDBCmd, ReviewID)
            AddParameter(oDBCmd, Seq)
            oDBCmd.ExecuteNonQuery()

            For Each Row As DataRow In TblCurrentGoals.Rows
                oDBCmd.Parameters.Clear()
                oDBCmd.CommandText = "insert into ReviewRatings_goals " & _
                                "(ReviewID, Seq, GoalID, GoalTitle, GoalWeight, ReviewByDate, " & _
                                "GoalCategory, GoalDescription, GoalMeasurement, GoalResults, GoalRating,  GoalTarget, GoalAchieve, GoalPct " & _
                                ") " & _
                                "values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )"
                AddParameter(oDBCmd, ReviewID)
                AddParameter(oDBCmd, Seq)
                AddParameter(oDBCmd, Row.Item("ID"))
                AddTextParameter(oDBCmd, Row.Item("Title").ToString)
                AddTextParameter(oDBCmd, Row.Item("Weight").ToString)
                ' Only the date part of DueDate is kept. A DBNull DueDate cannot be converted,
                ' which aborts the save.
                AddParameter(oDBCmd, CDate(Row.Item("DueDate")).Date)
                AddTextParameter(oDBCmd, Row.Item("Category").ToString)
                AddTextParameter(oDBCmd, Row.Item("Description").ToString)
                AddTextParameter(oDBCmd, Row.Item("Measurement").ToString)
                AddTextParameter(oDBCmd, Row.Item("Result").ToString)
                AddTextParameter(oDBCmd, Row.Item("RatingVal").ToString)
                ' A missing Target, Achieve or PCT value is stored as 0 instead of NULL.
                AddParameter(oDBCmd, IIf(IsDBNull(Row.Item("Target")), 0, Row.Item("Target")))
                AddParameter(oDBCmd, IIf(IsDBNull(Row.Item("Achieve")), 0, Row.Item("Achieve")))
                AddParameter(oDBCmd, IIf(IsDBNull(Row.Item("PCT")), 0, Row.Item("PCT")))
                i = oDBCmd.ExecuteNonQuery()
                If i < 1 Then
                    Err.Raise(902, , "Fail to save goals. No record inserted")
                ElseIf i > 1 Then
                    Err.Raise(902, , "Fail to save goals. Many records inserted")
                End If
            Next

            '4. Competency Factors
            oDBCmd.Parameters.Clear()
            oDBCmd.CommandText = "delete from ReviewRatings_EleFact where reviewID = ? and seq = ?"
            AddParameter(oDBCmd, ReviewID)
            AddParameter(oDBCmd, Seq)
            oDBCmd.ExecuteNonQuery()

            ' Inserts one row per element/factor pair held in _dtRating. These are the same rows
            ' whose rates were joined into FactorRatings above.
            For Each Row As DataRow In _dtRating.Rows
                oDBCmd.Parameters.Clear()
                oDBCmd.CommandText = "insert into ReviewRatings_EleFact" & _
                                "(ReviewID, Seq, ElementID, FactorID, Result, idxResult) " & _
                                " values (?, ?, ?, ?, ?, ? )"
                AddParameter(oDBCmd, ReviewID)
                AddParameter(oDBCmd, Seq)
                AddParameter(oDBCmd, Row.Item("elementID"))
                AddParameter(oDBCmd, Row.Item("code"))
                ' Result stays 0 for an unrated factor. Otherwise it is the value
                ' _oForm.GetRatingNumeric returns for the rate, while idxResult below keeps the
                ' raw rate.
                AddParameter(oDBCmd, IIf(Row.Item("rate") = 0, 0, _oForm.GetRatingNumeric(CInt(Row.Item("rate")))))
                AddParameter(oDBCmd, Row.Item("rate"))
                i = oDBCmd.ExecuteNonQuery()
                If i < 1 Then
                    Err.Raise(902, , "Fail to save competency-factors. No record inserted")
                ElseIf i > 1 Then
                    Err.Raise(902, , "Fail to save competency-factors. Many records inserted")
                End If
            Next

            ' Nothing is written for good until this commit, so a failure in any earlier step
            ' leaves all four tables unchanged.
            oDBTrans.Commit()
            SaveAssessment = True
        Catch ex As Exception
            _Errmsg = ex.Message
            ' oDBTrans is still Nothing if the failure happened before the transaction began, for
            ' example while opening the connection.
            If oDBTrans IsNot Nothing Then
                oDBTrans.Rollback()
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes a blank form into the _Tern editor in this order: a centred company name and title, a
    ''' two-column table of form fields, the competency section (SectionID 22) with its rating scale
    ''' and factor lines, and then every other section. Progress is reported through the two events.
    ''' </summary>
    Public Function GenerateBlankForm(ByVal companyName As String, ByVal oConfig As Configuration) As Boolean
        _Errmsg = ""
        Dim Rows() As DataRow
        Dim cnt, subcnt, beginLine, beginPos As Integer
        Dim txt As String
        Dim Row, subRow As DataRow
        Dim text As String
        Dim dt As DataTable
        Dim col As Integer

        Try

            ' The event fires before the checks below, so a listener can see "Header File" even
            ' when the method then returns False.
            RaiseEvent BlankDoc_DispSection("Header File")

            ' Err.Raise inside the Try block ends in the Catch block, so a missing editor or
            ' configuration makes the method return False with _Errmsg set.
            If _Tern Is Nothing Then
                Err.Raise(-100, , "object Tern has not been INITIALIZED.")
            End If

            If oConfig Is Nothing Then
                Err.Raise(-100, , "object oConfig has not been INITIALIZED.")
            End If

            cnt = 0
            beginLine = 0
            beginPos = 0
            txt = ""
            subcnt = 0

            'Displaying the Header File Information
            _Tern.SetTerFont(CompanyFontName, True)
            _Tern.SetTerPointSize(CompanyFontSize, True)
            _Tern.SetTerParaFmt(1, True, True) 'center text
            res = _Tern.InsertTerText(companyName & vbCrLf, True)
            res = _Tern.SetTerFont(HeadingFontName, True)
            res = _Tern.SetTerPointSize(HeadingFontSize, True)
            res = _Tern.SetTerCharStyle(2, True, True)
            res = _Tern.InsertTerText("Performance Review " & FormDesigner.FormName, True)
            res = _Tern.InsertTerText(vbCrLf & vbCrLf, True)
            res = _Tern.SetTerParaFmt(1024, True, True)
            res = _Tern.SetTerCharStyle(2, False, True)
            res = _Tern.GetTerCursorPos(beginLine, beginPos)
            res = _Tern.SetTerCursorPos(beginLine, beginPos, True)
            col = -1
            res = _Tern.SetTerFont(HeadingFontName, True)
            res = _Tern.SetTerPointSize(HeadingFontSize, True)
            ' One table row per form field, with two columns: the field label and a blank cell to
            ' fill in by hand. cnt is the row index passed to AppendTextTable.
            res = _Tern.TerCreateTable2(_oForm.FormFields.Rows.Count, 2, True, True)
            res = _Tern.TerPosTable(0, 0, 0, 0)

            For Each Row In _oForm.FormFields.Rows

                ' A non-blank SubName takes priority over the default name. Competencies and
                ' sections below follow the same rule.
                If Row("SubName").ToString.Trim <> "" Then
                    txt = Row("SubName")
                Else
                    txt = Row("FieldName")
                End If
                txt += ":"
                AppendTextTable(0, txt, cnt, 0, HeadingFontName, HeadingFontSize, System.Drawing.Color.Black.ToArgb, True)
                AppendTextTable(0, "                                            ", cnt, 1, HeadingFontName, HeadingFontSize, System.Drawing.Color.Black.ToArgb, True)
                cnt += 1
            Next

            ' Moves the cursor past the table so that later text is not added inside its last
            ' cell.
            res = _Tern.TerPosAfterTable(True, True)
            res = _Tern.TerAppendText(vbCrLf)

            text = ""

            RaiseEvent BlankDoc_DispSection("Performance Competencies")

            ' The competency section is built here only when exactly one row has SectionID 22;
            ' otherwise it is skipped and only the other sections are written.
            Rows = _oForm.FormSections.Select("SectionID = 22")

            If Rows.Length = 1 Then
                Row = Rows(0)
                If Row("SubName").ToString.Trim <> "" Then
                    txt = Row("SubName")
                Else
                    txt = Row("Section")
                End If

                text = Row("SectionExplanatoryText")

                'Go to the Field 22: Performance Competencies Field
                _Tern.GetTerFields(sTernField)
                beginLine = sTernField.TotalLines
                res = _Tern.SetTerCursorPos(beginLine, 0, True)

                'Appending the Section22heading
                _Tern.SetTerFont(SectionFontName, True)
                _Tern.SetTerPointSize(SectionFontSize, True)
                _Tern.TerAppendText(vbCrLf)
                beginLine += 2
                res = _Tern.SetTerCursorPos(beginLine, 0, True)
                _Tern.SetTerCharStyle(2, True, True)
                ' The heading goes in as an editor field named SECTION_22, in upper case.
                _Tern.TerInsertField("SECTION_22", txt.Trim.ToUpper & vbCrLf, True)
                _Tern.SetTerCharStyle(2, False, True)
                _Tern.GetTerFields(sTernField)
                beginLine = sTernField.TotalLines
                res = _Tern.SetTerCursorPos(beginLine, 0, True)

                If text.Trim <> "" Then
                    ' The explanatory text goes in as its own field, and the line the cursor lands
                    ' on is tagged END_SECTION_REMARK.
                    _Tern.TerInsertField("SECTION_22_REMARK", text & vbCrLf, True)
                    res = _Tern.GetTerCursorPos(beginLine, 0)
                    res = _Tern.SetTerCursorPos(beginLine, 0, True)
                    Dim intLen As Integer = 0
                    Dim str As String = ""
                    Dim arrFields() As Integer = Nothing
                    intLen = _Tern.TerGetLine(beginLine, str, arrFields)
                    res = _Tern.TerSetTag(beginLine, 0, "END_SECTION_REMARK", "")
                End If

                _Tern.SetTerCharStyle(2, True, True)
                _Tern.TerAppendText("     RATINGS" & vbCrLf)
                _Tern.SetTerCharStyle(2, False, True)

                'Rating Scale
                For Each Row In _oForm.FormRatings.Rows
                    ' For example, RatingNumeric 3, RatingText "Meets", BreakpointLower 2.5 and
                    ' BreakpointUpper 3.49 give "     3", a tab, then "- Meets ( 2.50 - 3.49 )".
                    txt = "     " & Row("RatingNumeric") & vbTab & "- " & Row("RatingText").ToString.Trim & _
                                " ( " & VB6.Format(Row("BreakpointLower"), "##0.00") & " - " & VB6.Format(Row("BreakpointUpper"), "#0.00") & " )"
                    _Tern.TerAppendText(txt & vbCrLf)
                Next

                _Tern.TerAppendText(vbCrLf)

                'DISPLAYING THE COMPETENCIES AND FACTORS
                For Each Row In _oForm.FormElements.Rows
                    'Displaying the Competency
                    If Row("subname").ToString.Trim <> "" Then
                        txt = Row("subname")
                    Else
                        txt = Row("elementName")
                    End If

                    ' Counts competencies from 1 so each progress event reports its position out
                    ' of FormElements.Rows.Count.
                    subcnt += 1
                    RaiseEvent BlankDoc_DispSectionProgress("Performance Competencies - " & txt, subcnt, _oForm.FormElements.Rows.Count)
                    _Tern.SetTerFont(SectionFontName, True)
                    _Tern.SetTerPointSize(SectionFontSize, True)
                    _Tern.SetTerCharStyle(2, True, True)
                    _Tern.TerAppendText(txt & vbCrLf)
                    _Tern.SetTerCharStyle(2, False, True)

                    If Row("ElementExplanatoryText").ToString.Trim <> "" Then
                        txt = Row("ElementExplanatoryText")
                        _Tern.TerAppendText(txt & vbCrLf)
                    End If

                    'display the Weight
                    If _oForm.ElementWeightingEnabled Then
                        If IsDBNull(Row.Item("Weight")) Then
                            txt = ""
                        Else
                            txt = Row.Item("Weight")
                            If _oForm.WeightAsPercentage = True Then
                                txt += "%"
                            End If
                        End If

                        _Tern.SetTerCharStyle(2, True, True)
                        _Tern.TerAppendText("Weight : " & txt & vbCrLf)
                        _Tern.SetTerCharStyle(2, False, True)
                    End If

                    _Tern.TerAppendText(vbCrLf) 'empty line

                    dt = Nothing
                    ' When GetListFactors returns False, the competency gets neither factor lines
                    ' nor the "Overall" line. Otherwise each factor gets a blank to fill in.
                    If oConfig.GetListFactors("STD", REVIEW_TYPE.Elements, Row("ElementID"), dt) Then
                        col = -1
                        For Each subRow In dt.Rows
                            res = _Tern.TerAppendText(subRow("FactorName").ToString.Trim & ": ______" & vbCrLf)

                        Next
                        res = _Tern.TerAppendText("Overall: ______" & vbCrLf & vbCrLf)
                    End If
                Next
            End If

            'Other Sections
            ' in the form's order (Mono's DataTable.Select sorts by the filter's column)
            Rows = _oForm.FormSections.Rows.Cast(Of DataRow)().Where(Function(x) x("SectionID") <> 22).ToArray()

            subcnt = 0
            For Each subRow In Rows
                subcnt += 1

                If subRow("SubName").ToString.Trim <> "" Then
                    txt = subRow("SubName")
                Else
                    txt = subRow("Section")
                End If

                RaiseEvent BlankDoc_DispSectionProgress("Section - " & txt, subcnt, Rows.Length)

                text = subRow("SectionExplanatoryText")
                ' Each remaining section is written by AppendSection using its ID, display name
                ' and explanatory text.
                AppendSection(subRow("SectionID"), txt, text)
            Next

            Return True
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the review identified by this instance's ReviewID and Seq and returns
    ''' DeleteDocReview's result.
    ''' </summary>
    Public Function DeleteThisDocReview() As Boolean
        Return DeleteDocReview(ReviewID, Seq)
    End Function

#End Region

    Private Sub AddParameter(ByVal oCmd As OleDb.OleDbCommand, ByVal value As Object)
        oCmd.Parameters.AddWithValue("@p" & oCmd.Parameters.Count, value)
    End Sub

    ''' <summary>
    ''' A Nothing string is stored as an empty string.
    ''' </summary>
    Private Sub AddTextParameter(ByVal oCmd As OleDb.OleDbCommand, ByVal value As String)
        AddParameter(oCmd, If(value, ""))
    End Sub

End Class
