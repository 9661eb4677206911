' Loads one saved review version into the object's fields and in-memory tables, and answers two
' small queries on ReviewInfo. GetReviewDoc first calls InitilizeComponent, reads the ReviewInfo
' row and stops if another user holds it. It then writes the caller's lock and copies the row's
' columns into fields. After that it loads the review form and fills the competency, goal,
' summary, factor-rating and reviewer tables from the rating tables. It reports every failure
' through _Errmsg and a False result, as the other members of the class do. ListLockedTransaction
' reads the ReviewInUseByUserID values that the lock step writes, and CountRecByStatus counts rows
' by status.
Imports tern.ProductConfiguration
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class clsDocReview

  Public Delegate Sub BlankDoc_DispSectionEventHandler(ByVal SectionName As String)
  Public Delegate Sub BlankDoc_DispSectionProgressEventHandler(ByVal sectionName As String, ByVal ival As Integer, ByVal UpperLimit As Integer)

  ''' <summary>
  ''' Returns True only when every step completes. Any Err.Raise or conversion error goes to the
  ''' Catch, which stores the message in _Errmsg and returns False. A failed LockReviewDocument
  ''' returns False with the _Errmsg that it set itself.
  ''' </summary>
  Public Function GetReviewDoc(ByVal ReviewID As Long, ByVal seq As Byte, ByVal userid As String) As Boolean
    _Errmsg = ""
    Try
      Call InitilizeComponent()
      Dim dt As DataTable
      dt = oDB.GetDataTable("select * from reviewinfo where ReviewID = " & ReviewID & " and seq = " & seq)
      If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)
      ' An empty result raises 402 with a message naming the key, for example "Data appraisal 15,
      ' seq = 2 Not found".
      If dt.Rows.Count < 1 Then Err.Raise(402, , "Data appraisal " & ReviewID & ", seq = " & seq & " Not found")

      'Check if the record is locked (different user is access the same record)
      If Not IsDBNull(dt.Rows(0)("ReviewInUseByUserID")) Then
        ' A null or blank holder counts as free. The holder is compared trimmed and upper-cased,
        ' so "jsmith" and " JSMITH " match and the same user can reopen a document it already
        ' holds.
        If dt.Rows(0)("ReviewInUseByUserID").ToString.Trim <> "" Then
          If dt.Rows(0)("ReviewInUseByUserID").ToString.Trim.ToUpper <> userid.Trim.ToUpper Then Err.Raise(403, , "Record is in use by " & dt.Rows(0)("ReviewInUseByUserID"))
        End If
      End If
      'lock the review document
      If Not LockReviewDocument(userid, ReviewID, seq) Then Return False

      Dim oRow As DataRow
      oRow = dt.Rows(0)
      _ReviewID = ReviewID
      _Seq = seq

      ' CLng, CDate and CType throw on DBNull, so a null in any of these columns ends the load in
      ' the Catch with False.
      _EmployeeTreeID = CLng(oRow.Item("EmployeeTreeID"))
      _EmployeeName = CType(oRow.Item("EmployeeName"), String)
      _ReviewerID = CType(oRow.Item("ReviewerID"), String)
      _startDate = CDate(oRow.Item("ReviewPeriodStartDate"))
      _endDate = CDate(oRow.Item("ReviewPeriodEndDate"))
      _ReviewName = CType(oRow.Item("ReviewName"), String)
      _Gender = CType(oRow.Item("Gender"), Boolean)
      _JobTitle = CType(oRow.Item("JobTitle"), String)
      _JobCode = CType(oRow.Item("JobCode"), String)
      _Department = CType(oRow.Item("Department"), String)
      _Division = CType(oRow.Item("Division"), String)
      _Location = CType(oRow.Item("Location"), String)
      _ReviewerName = CType(oRow.Item("ReviewerName"), String)
      _ReviewerTitle = CType(oRow.Item("ReviewerTitle"), String)
      _LastReviewDate = CDate(oRow.Item("LastReviewDate"))
      _NextReviewDate = CDate(oRow.Item("NextReviewDate"))
      _Salary = CType(oRow.Item("Salary"), Double)
      _SalaryCur = CType(oRow.Item("SalaryCur"), String)
      _Frequency = CType(oRow.Item("Frequency"), String)
      _SalaryGrade = CType(oRow.Item("SalaryGrade"), String)
      _taxstatus = CType(oRow.Item("Exempt"), String)
      _UDF1 = CType(oRow.Item("UserDefined1"), String)
      _UDF2 = CType(oRow.Item("UserDefined2"), String)
      _UDF3 = CType(oRow.Item("UserDefined3"), String)
      _UDF4 = CType(oRow.Item("UserDefined4"), String)
      _ReviewFormName = CType(oRow.Item("ReviewFormName"), String)
      _ReviewFormID = CLng(oRow.Item("ReviewFormID"))
      _ElementsSectionOverallRating = CType(oRow.Item("ElementsSectionOverallRating"), String)
      _ElementsSectionOverallRatingText = CType(oRow.Item("ElementsSectionOverallRatingText"), String)
      _GoalsSectionOverallRating = CType(oRow.Item("GoalsSectionOverallRating"), String)
      _GoalsSectionOverallRatingText = CType(oRow.Item("GoalsSectionOverallRatingText"), String)
      _SummarySectionOverallRating = CType(oRow.Item("SummarySectionOverallRating"), String)
      _SummarySectionOverallRatingText = CType(oRow.Item("SummarySectionOverallRatingText"), String)
      _ElementsSectionWeight = CType(oRow.Item("ElementsSectionWeight"), String)
      _GoalsSectionWeight = CType(oRow.Item("GoalsSectionWeight"), String)
      _ReviewDocument = CType(oRow.Item("ReviewDocument"), String)
      ' This takes the caller's userid rather than the stored column, matching the value
      ' LockReviewDocument has just written.
      _ReviewInUseByUserID = userid
      _ElementVersion = CType(oRow.Item("ElementVersion"), String)
      _Completed = CType(oRow.Item("Completed"), Boolean)
      ' This overwrites the parameter value set above with the stored Seq column; the query
      ' filtered on that seq, so the two agree.
      _Seq = CType(oRow.Item("Seq"), Byte)
      _ReviewStatus = CType(oRow.Item("Status"), Integer)
      _isFinalDoc = CType(oRow.Item("isFinal"), Boolean)
      _ReviewerComment = CType(oRow.Item("RevComment"), String)
      _EmpComment = CType(oRow.Item("EmpComment"), String)

      '_---------------(05/30/2012) Shifted from FetchFormobj() to GetReviewDoc() -- Starts
      _oForm.GetForm(CInt(_ReviewFormID))
      ' The form is loaded by ReviewFormID before the loops below, which ask _oForm for rating
      ' text.
      If _oForm.ErrMessage.Trim <> "" Then Err.Raise(402, , _oForm.ErrMessage)

      dt = oDB.GetDataTable("select * from ReviewRatings_elements where ReviewID=" & ReviewID & " and seq = " & seq)
      If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)
      Dim sCompetency As String
      Dim oRow2 As DataRow
      Dim oRow3 As DataRow

      _dtCompetency.Rows.Clear()
      'CHANGED (06/04/2012)
      sCompetency = ""
      ' One Configuration serves both the element-name lookups in this loop and the factor-name
      ' lookups further down.
      Dim _con As New Configuration(dbConfigPath)
      If _con.ErrMessage.Trim <> "" Then Err.Raise(402, , _con.ErrMessage)
      '------------------------------------

      For Each oRow2 In dt.Rows
        oRow3 = _dtCompetency.NewRow
        oRow3("elementID") = oRow2.Item("elementID")
        ' A failed name lookup puts " ** ERROR **" into the row instead of ending the load.
        If Not _con.GetElementName(CInt(oRow2.Item("elementID")), CStr(oRow2.Item("elementType")), CInt(ElementVersion), sCompetency) Then
          sCompetency = " ** ERROR **"
        End If
        oRow3("competency") = sCompetency

        oRow3("Weight") = oRow2.Item("elementWeight")

        oRow3("RatingVal") = oRow2.Item("Result")
        ' sCompetency is reused here to hold the rating text. CDbl throws on a null Result, which
        ' ends the load.
        If Not _oForm.GetRatingText("VAL", CDbl(oRow2.Item("Result")), sCompetency) Then
          sCompetency = " ** ERROR **"
        End If
        ' A Result of 0 counts as unrated, so both texts stay blank even though the lookup ran.
        ' For example, a Result of 3.5 with text "Meets" gives Rating "3.50 - Meets".
        If oRow2.Item("Result") <> 0 Then
          oRow3("RatingText") = sCompetency
          oRow3("Rating") = VB6.Format(oRow2.Item("Result"), "##0.00") & " - " & sCompetency
        Else
          oRow3("RatingText") = ""
          oRow3("Rating") = ""
        End If

        oRow3("EmpSupportText") = oRow2.Item("EmpSupportText")
        _dtCompetency.Rows.Add(oRow3)
      Next
      '---------
      dt = oDB.GetDataTable("select * from ReviewRatings_goals where ReviewID=" & ReviewID & " and seq = " & seq)
      If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)

      _dtCurrentGoals.Rows.Clear()
      Dim oRow4 As DataRow
      Dim oRow5 As DataRow

      For Each oRow4 In dt.Rows
        oRow5 = _dtCurrentGoals.NewRow
        oRow5("ID") = oRow4("GoalID")
        oRow5("Title") = oRow4("GoalTitle")
        oRow5("Weight") = oRow4("GoalWeight")
        oRow5("Result") = oRow4("GoalResults")
        oRow5("Description") = oRow4("GoalDescription")
        oRow5("Measurement") = oRow4("GoalMeasurement")
        oRow5("DueDate") = oRow4("ReviewByDate")
        oRow5("Category") = oRow4("GoalCategory")
        oRow5("RatingVal") = oRow4("GoalRating")
        If Not _oForm.GetRatingText("VAL", CDbl(oRow4.Item("GoalRating")), sCompetency) Then
          sCompetency = " ** ERROR **"
        End If
        If oRow4.Item("GoalRating") <> 0 Then
          ' Unlike the competency rating, the number is joined as it stands, without the ##0.00
          ' format.
          oRow5("Rating") = oRow4("GoalRating") & " - " & sCompetency
        Else
          oRow5("Rating") = ""
        End If
        oRow5("target") = oRow4("GoalTarget")
        oRow5("achieve") = oRow4("GoalAchieve")
        oRow5("pct") = oRow4("GoalPCT")
        _dtCurrentGoals.Rows.Add(oRow5)
      Next
      '------------
      'Read Summary Section
      If ReviewFormID > 0 Then
        _dtSummary.Rows.Clear()
        For Each oSecRow As DataRow In FormDesigner.FormSections.Rows
          If oSecRow.Item("SectionID") = 22 Or oSecRow.Item("SectionID") = 24 Then
            Dim oNewRow As DataRow = _dtSummary.NewRow

            If oSecRow.Item("SectionID") = 22 Then
              oNewRow("Section") = "Competencies"
            Else
              oNewRow("Section") = "Current Goals"
            End If
            oNewRow("SectionID") = oSecRow.Item("SectionID")
            ' A null section weight on the form becomes 0 and "0%".
            oNewRow("Weight") = IIf(IsDBNull(oSecRow.Item("SectionWeight")), 0, oSecRow.Item("SectionWeight"))
            oNewRow("WeightText") = IIf(IsDBNull(oSecRow.Item("SectionWeight")), 0, oSecRow.Item("SectionWeight")) & "%"
            ' the weight saved with the review, where one was saved, stands over the form's
            Dim savedWeight As String = IIf(oSecRow.Item("SectionID") = 22, ElementsSectionWeight, GoalsSectionWeight)
            ' Both statements after Then belong to the single-line If. For example, a form weight
            ' of 40 with a saved ElementsSectionWeight of "60" gives Weight 60 and WeightText
            ' "60%"; a blank saved weight keeps 40.
            If savedWeight <> "" Then oNewRow("Weight") = savedWeight : oNewRow("WeightText") = savedWeight & "%"
            If oSecRow.Item("SectionID") = 22 Then
              oNewRow("RatingVal") = ElementsSectionOverallRating
              ' An overall rating of 0 leaves the summary Rating blank, as in the competency and
              ' goal rows.
              If oNewRow("RatingVal") = 0 Then
                oNewRow("Rating") = ""
              Else
                oNewRow("Rating") = ElementsSectionOverallRatingText
              End If

            Else
              oNewRow("RatingVal") = GoalsSectionOverallRating
              If oNewRow("RatingVal") = 0 Then
                oNewRow("Rating") = ""
              Else
                oNewRow("Rating") = GoalsSectionOverallRatingText
              End If

            End If

            _dtSummary.Rows.Add(oNewRow)

          End If
        Next
      End If

      '-----------------------------END:--(05/30/2012)-------------------------------
      dt = oDB.GetDataTable("select * from ReviewRatings_eleFact where ReviewID=" & ReviewID & " and seq = " & seq)
      If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)

      _dtRating.Rows.Clear()
      Dim oRow6 As DataRow
      Dim oRow7 As DataRow

      For Each oRow6 In dt.Rows
        oRow7 = _dtRating.NewRow
        '--- Changes fot the front end code
        oRow7("elementID") = oRow6.Item("elementID")
        ' The factor code is copied as stored, and the name lookup below always passes the element
        ' type "STD".
        oRow7("code") = oRow6.Item("factorID")
        '-------------------------------------
        'CHANGED ON (06/04/2012)
        If Not _con.GetFactorName(CInt(oRow6.Item("elementID")), "STD", CInt(ElementVersion), CStr(oRow6.Item("factorID")), sCompetency) Then
          sCompetency = " ** ERROR **"
        End If
        '-------------------------------------------

        oRow7("Desc") = sCompetency
        '-----------------------------
        oRow7("Rate") = oRow6.Item("idxResult")
        _dtRating.Rows.Add(oRow7)
      Next
      '--- Changes made on (09/20/2012)

      sCompetency = "select reviewerid, ReviewerName, ReviewerTitle, Category from ReviewInfo where reviewID = " & ReviewID & " order by seq"
      ' There is no seq filter, so the list has one row per version of the review, in seq order.
      ' sCompetency is reused here as the SQL text.
      dt = oDB.GetDataTable(sCompetency)
      If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)
      _dtReviewer.Rows.Clear()
      Dim dtrow As DataRow

      For Each dtrow In dt.Rows
        ' oRow is reused for the new reviewer rows; the ReviewInfo row it held is no longer read.
        oRow = _dtReviewer.NewRow
        oRow("employeeTreeID") = dtrow("ReviewerID")
        oRow("FullName") = dtrow("ReviewerName")
        '** Added in the latest build (06/18/2012) **
        oRow("JobTitle") = dtrow("ReviewerTitle")

        ' User maps to SELF and Peer maps to PEER; every other category value is shown as MANAGER.
        If dtrow("Category") = Employee.ReviewCategory.User Then
          oRow("ReviewType") = "SELF"
        ElseIf dtrow("Category") = Employee.ReviewCategory.Peer Then
          oRow("ReviewType") = "PEER"
        Else
          oRow("ReviewType") = "MANAGER"
        End If

        _dtReviewer.Rows.Add(oRow)
      Next

      Return True
    Catch ex As Exception
      _Errmsg = ex.Message
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Returns the count, or -1 when the query fails, with the message in _Errmsg.
  ''' </summary>
  Public Function CountRecByStatus(ByVal iStatus As Integer) As Integer
    Dim irecct As Integer = 0
    _Errmsg = ""
    Try
      irecct = CType(oDB.ExecuteScalar("select count(*) from ReviewInfo where status = " & iStatus), Integer)
      If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)
    Catch ex As Exception
      irecct = -1
      _Errmsg = ex.Message
    End Try
    Return irecct
  End Function

  Public Function ListLockedTransaction(ByVal UserId As String, ByRef oTbl As DataTable) As Boolean
    _Errmsg = ""
    ' If the GetDataTable call throws, the caller still receives this empty table rather than
    ' Nothing.
    oTbl = New DataTable
    Try
      ' Single quotes in UserId are doubled as in LockReviewDocument. The result lists every
      ' version whose lock field equals that user, which is what GetReviewDoc's lock step writes.
      oTbl = oDB.GetDataTable("select reviewID, seq, EmployeeName, JobTitle, ReviewPeriodStartDate, ReviewPeriodEndDate, ReviewerName from ReviewInfo where ReviewInUseByUserID = '" & Replace(UserId, "'", "''") & "'")
      If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)
      Return True
    Catch ex As Exception
      _Errmsg = ex.Message
      Return False
    End Try
  End Function

End Class
