' Saves one performance review in a single OleDb transaction. It creates or updates the header row
' (Seq 0) in ReviewInfo, adds one more ReviewInfo row for each extra reviewer, then rebuilds the
' element, goal and element-factor rating rows for every seq. Header values come from the class's
' properties, reviewer rows from _dtReviewer, and detail rows from TblCompetency, TblCurrentGoals
' and _dtRating. Only the seq of the reviewer given by EmpTreeID (originER) gets the entered
' ratings and comments; every other seq gets neutral values. Any failure rolls all statements back
' and leaves the message in _Errmsg, and Option Strict Off lets DataRow items and scalars be
' converted and compared without casts.
Option Strict Off
Option Explicit On

Imports welvino.Utility.FileFolder
Imports welvino.Utility.DB
Imports welvino.Utility.XML
Imports System.Data
Imports System.Data.Odbc
Imports OleDb
Imports welvino.Utility
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class clsDocReview

#Region " Save Review Doc "

    ''' <summary>
    ''' Returns True after commit and False on any error. ReviewID = -1 marks a review not yet
    ''' stored, and its new ID ends up in _ReviewID. EmpTreeID decides which seq gets the entered
    ''' ratings. strUserID is written as ReviewInUseByUserID only when inserting a new header.
    ''' iPeriodMth is the month window used when isWillBeGroup searches for a review to share a
    ''' group with.
    ''' </summary>
    Public Function SaveReviewDoc(ByVal strUserID As String, ByVal EmpTreeID As Integer, ByVal isIncludeSelfReview As Boolean, ByVal isMultiReview As Boolean, ByVal isReviewedByMgr As Boolean, ByVal isWillBeGroup As Boolean, ByVal iPeriodMth As Integer) As Boolean
        ' Cleared first so a message from an earlier call is not reported after this save
        ' succeeds.
        _Errmsg = ""
        Dim cmd As OleDbCommand = Nothing
        Dim trans As OleDbTransaction = Nothing
        Try
            Dim reviewDocID As Long
            cmd = oDB.Connection.CreateCommand
            Dim rowUpdated As Integer
            Dim recordAdded As Integer
            Dim rowDeleted As Integer
            Dim reviewInfoSeq As Integer
            Dim revObjSeq As Integer
            Dim revObjID As Long
            Dim reviewGroupID As Integer
            ' Seq number whose rows receive the entered ratings; it stays 0 unless the EmpTreeID
            ' reviewer is found among the extra reviewers below.
            Dim originER As Integer

            ' Working copies of the ratings and comments for the row being inserted. They default
            ' to "0" or empty text, so rows of other reviewers carry neutral values.
            Dim strElementsSectionOverallRating As String
            Dim strElementsSectionOverallRatingText As String
            Dim strGoalsSectionOverallRating As String
            Dim strGoalsSectionOverallRatingText As String
            Dim strSummarySectionOverallRating As String
            Dim strSummarySectionOverallRatingText As String
            Dim strEmpComment As String
            Dim strRevComment As String

            ' OleDb will not run a command on a connection with a pending local transaction unless
            ' the command is enlisted in it. Once enlisted, every statement below commits or rolls
            ' back together.
            If oDB.Connection.State = ConnectionState.Closed Then oDB.Connection.Open()
            trans = oDB.Connection.BeginTransaction
            cmd.Transaction = trans

            reviewDocID = 0
            rowUpdated = 0
            reviewInfoSeq = 0
            revObjID = 0
            reviewGroupID = 0
            recordAdded = 0
            originER = 0
            strElementsSectionOverallRating = "0"
            strElementsSectionOverallRatingText = ""
            strGoalsSectionOverallRating = "0"
            strGoalsSectionOverallRatingText = ""
            strSummarySectionOverallRating = "0"
            strSummarySectionOverallRatingText = ""
            strEmpComment = ""
            strRevComment = ""
            ' When the EmpTreeID reviewer is the main reviewer, the header row carries the entered
            ' values. Otherwise the header is saved with neutral values and the ratings go to that
            ' reviewer's own seq later.
            If EmpTreeID = ReviewerID Then
                originER = 0
                strElementsSectionOverallRating = ElementsSectionOverallRating
                strElementsSectionOverallRatingText = ElementsSectionOverallRatingText
                strGoalsSectionOverallRating = GoalsSectionOverallRating
                strGoalsSectionOverallRatingText = GoalsSectionOverallRatingText
                strSummarySectionOverallRating = SummarySectionOverallRating
                strSummarySectionOverallRatingText = SummarySectionOverallRatingText
                strEmpComment = EmpComment
                strRevComment = ReviewerComment
            End If
            reviewGroupID = 0
            reviewInfoSeq = 0
            ' A new review gets a group ID and a new ReviewID. An existing review has its Seq 0
            ' row updated in place.
            If ReviewID = -1 Then
                recordAdded = 0
                ' When grouping, a stored review of the same employee whose period start is within
                ' iPeriodMth months of StartDate supplies its GroupReviewID. For example,
                ' iPeriodMth = 3 matches a month difference from -3 to 3. If nothing matches, a
                ' new ReviewGroup row is created.
                If isWillBeGroup Then
                    Dim dt As New DataTable
                    ' Uses Access-style # date literals and datediff('m', ...), counting months
                    ' from StartDate to each stored period start.
                    cmd.CommandText = "select * from reviewInfo where " & " employeeTreeID = " & EmployeeTreeID & " and " & " datediff('m', #" & VB6.Format(StartDate, "yyyy-MM-dd") & "#, reviewPeriodStartDate) <= " & iPeriodMth & " and " & " datediff('m', #" & VB6.Format(StartDate, "yyyy-MM-dd") & "#, reviewPeriodStartDate) >= -" & iPeriodMth
                    Dim dr As OleDbDataReader = cmd.ExecuteReader()
                    dt.Load(dr)
                    If dt.Rows.Count > 0 Then
                        ' The first returned row decides the group when several match; the value
                        ' is converted to Integer implicitly.
                        reviewGroupID = dt.Rows(0).Item("GroupReviewID")
                    Else
                        ' The next ID is max + 1. An empty table gives a DBNull maximum, so the
                        ' count starts from 0 and the first ID is 1.
                        cmd.CommandText = "select max(ReviewGroupID) from ReviewGroup"
                        If IsDBNull(cmd.ExecuteScalar) Then
                            reviewDocID = 0
                        Else
                            reviewDocID = cmd.ExecuteScalar
                        End If

                        ' Each pass tries the next ID; for example, a max of 41 tries 42, then 43.
                        ' The loop stops when exactly one row is inserted, fails when more than
                        ' one is, and gives up on the tenth attempt, with recordAdded counting the
                        ' attempts.
                        While (1 = 1)
                            recordAdded = recordAdded + 1
                            reviewDocID = reviewDocID + 1
                            cmd.CommandText = "insert into ReviewGroup(ReviewGroupID, CreatedDate) values (" & reviewDocID & ", #" & VB6.Format(Date.Now, "yyyy-MM-dd hh:mm:ss") & "#)"
                            rowUpdated = cmd.ExecuteNonQuery()
                            If rowUpdated = 1 Then
                                reviewGroupID = reviewDocID
                                Exit While
                            ElseIf rowUpdated > 1 Then
                                Err.Raise(902, , "Fail to save review info. Many record inserted (ReviewGroup).")
                            ElseIf recordAdded = 10 Then
                                Err.Raise(902, , "Fail to save review info. No record inserted (ReviewGroup).")
                            End If
                        End While
                    End If
                Else
                    ' Same max + 1 allocation as above, used when the review always gets its own
                    ' new group.
                    cmd.CommandText = "select max(ReviewGroupID) from ReviewGroup"
                    If IsDBNull(cmd.ExecuteScalar) Then
                        reviewDocID = 0
                    Else
                        reviewDocID = cmd.ExecuteScalar
                    End If

                    While (1 = 1)
                        recordAdded = recordAdded + 1
                        reviewDocID = reviewDocID + 1
                        cmd.CommandText = "insert into ReviewGroup(ReviewGroupID, CreatedDate) values (" & reviewDocID & ", #" & VB6.Format(Date.Now, "yyyy-MM-dd hh:mm:ss") & "#)"
                        rowUpdated = cmd.ExecuteNonQuery()
                        If rowUpdated = 1 Then
                            reviewGroupID = reviewDocID
                            Exit While
                        ElseIf rowUpdated > 1 Then
                            Err.Raise(902, , "Fail to save review info. Many record inserted (ReviewGroup).")
                        ElseIf recordAdded = 10 Then
                            Err.Raise(902, , "Fail to save review info. No record inserted (ReviewGroup).")
                        End If
                    End While
                End If
                ' Stops the save if no usable group ID was obtained, for example when a matched
                ' row's GroupReviewID is 0.
                If reviewGroupID = 0 Then Err.Raise(402, , "Fail Get or Set Group Review ID.")

                ' reviewDocID is reused here to allocate the new ReviewID, again as max + 1.
                cmd.CommandText = "select max(ReviewID) from ReviewInfo"
                If IsDBNull(cmd.ExecuteScalar) Then
                    reviewDocID = 0
                Else
                    reviewDocID = cmd.ExecuteScalar
                End If

                ' Value for the category column: 0 when the main reviewer is the employee being
                ' reviewed, 2 for a manager review, 1 otherwise.
                If ReviewerID = EmployeeTreeID Then
                    reviewInfoSeq = 0
                Else
                    If isReviewedByMgr Then
                        reviewInfoSeq = 2
                    Else
                        reviewInfoSeq = 1
                    End If
                End If

                ' recordAdded is not reset, so attempts already spent on ReviewGroup count toward
                ' the same limit of ten. For example, one group attempt leaves nine for
                ' ReviewInfo.
                While (1 = 1)
                    recordAdded = recordAdded + 1
                    reviewDocID = reviewDocID + 1
                    ' Header row with Seq 0. Text fields are inlined with single quotes doubled.
                    ' The sixteen ? placeholders are positional and are filled in the exact order
                    ' of the array below, so columns and array entries must stay aligned.
                    cmd.CommandText = "insert into ReviewInfo (ReviewID, Seq, EmployeeTreeID, EmployeeName, ReviewerID, " & "ReviewPeriodEndDate, ReviewPeriodStartDate, ReviewName, Gender, JobTitle, JobCode, Department, " & "Division, Location, ReviewerName, ReviewerTitle, LastReviewDate, NextReviewDate, Salary, " & "SalaryCur, Frequency, SalaryGrade, Exempt, UserDefined1, UserDefined2,UserDefined3, " & "UserDefined4, ReviewFormName, ReviewFormID, ElementsSectionOverallRating, " & "ElementsSectionOverallRatingText, GoalsSectionOverallRating, GoalsSectionOverallRatingText, " & "SummarySectionOverallRating, SummarySectionOverallRatingText, ElementsSectionWeight, " & "GoalsSectionWeight, ReviewDocument, ReviewInUseByUserID, ElementVersion, completed, " & "status, category, CreatedDate, GroupReviewID, EmpComment, RevComment " & " ) values (" & reviewDocID & ", 0, " & EmployeeTreeID & ", '" & EmployeeName.Replace("'", "''") & "', ?, " & "#" & VB6.Format(EndDate, "yyyy-MM-dd") & "#, #" & VB6.Format(StartDate, "yyyy-MM-dd") & "#, '" & ReviewName.Replace("'", "''") & "', " & Gender & ", '" & JobTitle.Replace("'", "''") & "', ?, '" & Department.Replace("'", "''") & "', '" & Division.Replace("'", "''") & "', '" & Location.Replace("'", "''") & "', '" & ReviewerName.Replace("'", "''") & "', " & "'" & ReviewerTitle.Replace("'", "''") & "', " & "#" & VB6.Format(LastReviewDate, "yyyy-MM-dd") & "#, #" & VB6.Format(NextReviewDate, "yyyy-MM-dd") & "#, " & Salary & ", " & "?, ?, ?, " & "?, '" & UDF1.Replace("'", "''") & "', '" & UDF2.Replace("'", "''") & "', '" & UDF3.Replace("'", "''") & "', " & "'" & UDF4.Replace("'", "''") & "', '" & ReviewFormName.Replace("'", "''") & "', " & ReviewFormID & ", " & "?, ?, ?, " & "?, ?, ?, " & "?, ?, '" & ReviewDocument.Replace("'", "''") & "', " & "?, ?, " & Completed & ", " & ReviewStatus & ", " & reviewInfoSeq & ", " & "#" & VB6.Format(Date.Now, "yyyy-MM-dd hh:mm:ss") & "#, " & reviewGroupID & ", '" & strEmpComment.Replace("'", "''") & "', " & "'" & strRevComment.Replace("'", "''") & "' )"
                    cmd.Parameters.Clear()
                    ' Order: ReviewerID, JobCode, SalaryCur, Frequency, SalaryGrade, taxstatus
                    ' (Exempt column), the six rating values, the two section weights, strUserID
                    ' (ReviewInUseByUserID), ElementVersion.
                    For Each v As String In New String() {ReviewerID, JobCode, SalaryCur, Frequency, SalaryGrade, taxstatus, strElementsSectionOverallRating, strElementsSectionOverallRatingText, strGoalsSectionOverallRating, strGoalsSectionOverallRatingText, strSummarySectionOverallRating, strSummarySectionOverallRatingText, ElementsSectionWeight, GoalsSectionWeight, strUserID, ElementVersion}
                        AddTextParameter(cmd, v)
                    Next
                    rowUpdated = cmd.ExecuteNonQuery()
                    If rowUpdated = 1 Then
                        ' rowDeleted counts this review's ReviewInfo rows (seqs 0 to
                        ' rowDeleted-1). The detail loops below use it to decide how many rows to
                        ' write for each rating.
                        rowDeleted = 1
                        Exit While
                    ElseIf rowUpdated > 1 Then
                        Err.Raise(902, , "Fail to save review info. Many record inserted.")
                    ElseIf recordAdded = 10 Then
                        Err.Raise(902, , "Fail to save review info. No record inserted.")
                    End If
                End While
                ' revObjID is the ReviewID used by every later statement.
                revObjID = reviewDocID
            Else
                ' An existing review keeps its ID. Its group is read back so the reviewer rows
                ' inserted below share it; a missing row yields Nothing, which converts to 0.
                revObjID = ReviewID
                cmd.CommandText = "select GroupReviewID from ReviewInfo where reviewID = " & revObjID
                reviewGroupID = cmd.ExecuteScalar

                ' Updates only the Seq 0 row. ReviewerID is inlined here, leaving fifteen
                ' placeholders, and ReviewInUseByUserID comes from the property rather than from
                ' strUserID.
                cmd.CommandText = "update ReviewInfo set EmployeeName = '" & EmployeeName.Replace("'", "''") & "', " & "ReviewerID = '" & ReviewerID.Replace("'", "''") & "', " & "ReviewPeriodEndDate = #" & VB6.Format(EndDate, "yyyy-MM-dd") & "#, ReviewPeriodStartDate = #" & VB6.Format(StartDate, "yyyy-MM-dd") & "#, ReviewName = '" & ReviewName.Replace("'", "''") & "', " & "Gender = " & Gender & ", JobTitle = '" & JobTitle.Replace("'", "''") & "', " & "JobCode = ?, Department = '" & Department.Replace("'", "''") & "', " & "Division = '" & Division.Replace("'", "''") & "'," & "Location = '" & Location.Replace("'", "''") & "', ReviewerName = '" & ReviewerName.Replace("'", "''") & "', " & "ReviewerTitle = '" & ReviewerTitle.Replace("'", "''") & " ', LastReviewDate = #" & VB6.Format(LastReviewDate, "yyyy-MM-dd") & "#, " & "NextReviewDate = #" & VB6.Format(NextReviewDate, "yyyy-MM-dd") & "#, Salary = " & Salary & ", " & "SalaryCur = ?, Frequency = ?, " & "SalaryGrade = ?, Exempt = ?, " & "UserDefined1 = '" & UDF1.Replace("'", "''") & "', UserDefined2 = '" & UDF2.Replace("'", "''") & "', " & "UserDefined3 = '" & UDF3.Replace("'", "''") & "', UserDefined4 = '" & UDF4.Replace("'", "''") & "', " & "ReviewFormName = '" & ReviewFormName.Replace("'", "''") & "', ReviewFormID = " & ReviewFormID & ", " & "ElementsSectionOverallRating = ?, " & "ElementsSectionOverallRatingText = ?, " & "GoalsSectionOverallRating = ?, " & "GoalsSectionOverallRatingText = ?, " & "SummarySectionOverallRating = ?, " & "SummarySectionOverallRatingText = ?, " & "ElementsSectionWeight = ?, GoalsSectionWeight = ?, " & "ReviewDocument = '" & ReviewDocument.Replace("'", "''") & "', " & "ReviewInUseByUserID = ?, " & "ElementVersion = ?, completed = " & Completed & ", " & "status = " & ReviewStatus & ", EmpComment = '" & strEmpComment.Replace("'", "''") & "', " & "RevComment = '" & strRevComment.Replace("'", "''") & "'  where reviewID = " & revObjID & " and seq = 0"
                cmd.Parameters.Clear()
                ' Same positional order as the insert, minus ReviewerID, with ReviewInUseByUserID
                ' in place of strUserID.
                For Each v As String In New String() {JobCode, SalaryCur, Frequency, SalaryGrade, taxstatus, strElementsSectionOverallRating, strElementsSectionOverallRatingText, strGoalsSectionOverallRating, strGoalsSectionOverallRatingText, strSummarySectionOverallRating, strSummarySectionOverallRatingText, ElementsSectionWeight, GoalsSectionWeight, ReviewInUseByUserID, ElementVersion}
                    AddTextParameter(cmd, v)
                Next
                rowUpdated = cmd.ExecuteNonQuery
                ' Exactly one header row must match; zero or several abort the save.
                If rowUpdated < 1 Then Err.Raise(902, , "Fail to save review info. No updated.")
                If rowUpdated > 1 Then Err.Raise(902, , "Fail to save review info. Many record updated.")
                rowDeleted = 1

                'delete reviews here, assume no reviewer
                cmd.CommandText = "delete from ReviewInfo where ReviewID = " & ReviewID & " and seq > 0"
                ' All seq > 0 rows are removed so reviewer rows can be rebuilt from _dtReviewer
                ' with fresh numbering. If neither flag below is set, the review keeps only its
                ' header.
                cmd.ExecuteNonQuery()
            End If

            ''''''''''''''''''''''''''''''''''''''''''''
            'Add Seq object and Self Assessment 20111003 
            If isIncludeSelfReview Or isMultiReview Then
                'Add Reviewer into Reviewer 20120524
                If isIncludeSelfReview Then
                    ' The employee is added as a SELF reviewer only if not already listed, so
                    ' repeated saves do not duplicate the entry.
                    Dim fResult() As DataRow = _dtReviewer.Select("EmployeeTreeID = " & EmployeeTreeID)
                    If fResult.Length = 0 Then
                        Dim dr As DataRow
                        dr = _dtReviewer.NewRow
                        dr("EmployeeTreeID") = EmployeeTreeID
                        dr("FullName") = EmployeeName
                        dr("ReviewType") = "SELF"
                        _dtReviewer.Rows.Add(dr)
                    End If
                End If
                'Add Reviewer into Reviewer 20120524

                recordAdded = 0 'is for seq 
                ' Rows matching the main reviewer are skipped because Seq 0 already stands for
                ' them; every other reviewer gets the next seq. For example, table order R (main),
                ' P, E gives P seq 1 and E seq 2, and rowDeleted ends at 3.
                For Each dr As DataRow In _dtReviewer.Rows
                    If dr.Item("EmployeeTreeID") <> ReviewerID Then
                        recordAdded = recordAdded + 1
                        ' The EmpTreeID reviewer's row gets the entered ratings and comments and
                        ' records its seq in originER; every other row is reset to neutral values.
                        If dr.Item("EmployeeTreeID") = EmpTreeID Then
                            originER = recordAdded

                            strElementsSectionOverallRating = ElementsSectionOverallRating
                            strElementsSectionOverallRatingText = ElementsSectionOverallRatingText
                            strGoalsSectionOverallRating = GoalsSectionOverallRating
                            strGoalsSectionOverallRatingText = GoalsSectionOverallRatingText
                            strSummarySectionOverallRating = SummarySectionOverallRating
                            strSummarySectionOverallRatingText = SummarySectionOverallRatingText
                            strEmpComment = EmpComment
                            strRevComment = ReviewerComment
                        Else
                            strElementsSectionOverallRating = "0"
                            strElementsSectionOverallRatingText = ""
                            strGoalsSectionOverallRating = "0"
                            strGoalsSectionOverallRatingText = ""
                            strSummarySectionOverallRating = "0"
                            strSummarySectionOverallRatingText = ""
                            strEmpComment = ""
                            strRevComment = ""
                        End If
                        ' Sets the category column. A ReviewType other than the three listed keeps
                        ' the value left by the previous row or the header.
                        Select Case dr.Item("ReviewType")
                            Case "SELF"
                                reviewInfoSeq = 0
                            Case "PEER"
                                reviewInfoSeq = 1
                            Case "MANAGER"
                                reviewInfoSeq = 2
                        End Select
                        ' Reviewer row: same columns as the header, but Seq is the running
                        ' counter, ReviewerName and ReviewerTitle come from the reviewer row,
                        ' ReviewInUseByUserID is stored as empty text, and fifteen placeholders
                        ' remain.
                        cmd.CommandText = _
                            "insert into ReviewInfo (ReviewID, Seq, EmployeeTreeID, EmployeeName, ReviewerID, " & _
                            "ReviewPeriodEndDate, ReviewPeriodStartDate, ReviewName, Gender, JobTitle, JobCode, Department, " & _
                            "Division, Location, ReviewerName, ReviewerTitle, LastReviewDate, NextReviewDate, Salary, " & _
                            "SalaryCur, Frequency, SalaryGrade, Exempt, UserDefined1, UserDefined2,UserDefined3, " & _
                            "UserDefined4, ReviewFormName, ReviewFormID, ElementsSectionOverallRating, " & _
                            "ElementsSectionOverallRatingText, GoalsSectionOverallRating, GoalsSectionOverallRatingText, " & _
                            "SummarySectionOverallRating, SummarySectionOverallRatingText, ElementsSectionWeight, " & _
                            "GoalsSectionWeight, ReviewDocument, ReviewInUseByUserID, ElementVersion, completed, " & _
                            "status, category, CreatedDate, GroupReviewID, EmpComment, RevComment " & _
                            ") values " & _
                            "(" & revObjID & ", " & recordAdded & ", " & EmployeeTreeID & ", " & _
                            "'" & EmployeeName.Replace("'", "''") & "', " & _
                            "?, #" & _
                            VB6.Format(EndDate, "yyyy-MM-dd") & "#, " & "#" & VB6.Format(StartDate, "yyyy-MM-dd") & "#, " & _
                            "'" & ReviewName.Replace("'", "''") & "', " & Gender & ", '" & JobTitle.Replace("'", "''") & "', " & _
                            "" & "?, " & _
                            "'" & Department.Replace("'", "''") & "', '" & Division.Replace("'", "''") & "', " & _
                            "'" & Location.Replace("'", "''") & "', " & _
                            "'" & dr.Item("FullName").ToString.Replace("'", "''") & "', " & _
                            "'" & dr.Item("JobTitle").ToString.Replace("'", "''") & "', " & _
                            "#" & VB6.Format(LastReviewDate, "yyyy-MM-dd") & "#, " & _
                            "#" & VB6.Format(NextReviewDate, "yyyy-MM-dd") & "#, " & Salary & ", " & _
                            "?, ?, ?, " & _
                            "" & "?, " & _
                            "'" & UDF1.Replace("'", "''") & "', '" & UDF2.Replace("'", "''") & "', " & _
                            "'" & UDF3.Replace("'", "''") & "', " & "'" & UDF4.Replace("'", "''") & "', " & _
                            "'" & ReviewFormName.Replace("'", "''") & "', " & ReviewFormID & ", " & _
                            "" & "?, " & _
                            "?, " & _
                            "?, " & _
                            "" & "?, " & _
                            "?, " & _
                            "?, " & _
                            "" & "?, " & _
                            "?, " & _
                            "'" & ReviewDocument.Replace("'", "''") & "', " & _
                            "'', " & "" & "?, " & _
                            Completed & ", " & ReviewStatus & ", " & reviewInfoSeq & ", " & _
                            "#" & VB6.Format(Date.Now, "yyyy-MM-dd hh:mm:ss") & "#, " & reviewGroupID & ", " & _
                            "" & "'" & strEmpComment.Replace("'", "''") & "', " & _
                            "'" & strRevComment.Replace("'", "''") & "' " & _
                            " " & ")"
                        cmd.Parameters.Clear()
                        ' Positional order: the reviewer's EmployeeTreeID (ReviewerID column),
                        ' JobCode, SalaryCur, Frequency, SalaryGrade, taxstatus, the six rating
                        ' values, the two weights, ElementVersion.
                        For Each v As String In New String() {dr.Item("EmployeeTreeID").ToString, JobCode, SalaryCur, Frequency, SalaryGrade, taxstatus, strElementsSectionOverallRating, strElementsSectionOverallRatingText, strGoalsSectionOverallRating, strGoalsSectionOverallRatingText, strSummarySectionOverallRating, strSummarySectionOverallRatingText, ElementsSectionWeight, GoalsSectionWeight, ElementVersion}
                            AddTextParameter(cmd, v)
                        Next
                        rowUpdated = cmd.ExecuteNonQuery()
                        If rowUpdated > 1 Then
                            Err.Raise(902, , "Fail to save review info. Many record inserted.")
                        End If
                        If rowUpdated < 1 Then
                            Err.Raise(902, , "Fail to save review info. No record inserted for self assessment.")
                        End If
                        ' Each added reviewer row widens the seq range covered by the detail loops
                        ' below.
                        rowDeleted = rowDeleted + 1
                    End If
                Next
            End If
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'End Add Seq object and Self Assessment 20111003

            cmd.Parameters.Clear()
            ' Detail rows of every seq are deleted and rebuilt, which keeps them in step with the
            ' rebuilt ReviewInfo rows.
            cmd.CommandText = "delete from ReviewRatings_elements where reviewID = " & revObjID
            cmd.ExecuteNonQuery()

            Dim intElementType As String
            ' Every element row is stored with type STD.
            intElementType = "STD"
            For Each dr As DataRow In TblCompetency.Rows
                Dim ER As String
                Dim drArray() As DataRow
                Dim dre As DataRow
                ER = ""
                ' ER joins the rate of each factor row of this element, in _dtRating order. For
                ' example, rates 3, 4 and 2 give "342".
                drArray = _dtRating.Select("elementID = " & dr.Item("elementID"))
                If drArray.Length > 0 Then
                    For Each dre In drArray
                        ER = ER & dre.Item("rate")
                    Next
                End If
                ' recordAdded walks seq 0 to rowDeleted-1, while revObjSeq only counts passes.
                ' Only originER's seq gets the rating string, RatingVal and comment; the others
                ' get empty text and 0.
                recordAdded = -1
                For revObjSeq = 1 To rowDeleted
                    recordAdded = recordAdded + 1
                    Dim ElementRating As String = ""
                    Dim ElementRatingVal As Double = 0
                    Dim ElemmentComment As String = ""
                    If originER = recordAdded Then
                        ElementRating = ER
                        ElementRatingVal = dr.Item("RatingVal")
                        ElemmentComment = dr.Item("EmpSupportText").ToString.Replace("'", "''")
                    End If
                    ' Weight is stored as trimmed text; the comment already had its quotes doubled
                    ' above.
                    cmd.CommandText = _
                    "insert into ReviewRatings_elements (ReviewID, Seq, ElementID, ElementType, ElementWeight, " & _
                    " FactorRatings, Result, EmpSupportText) values (" & _
                    "" & revObjID & ", " & recordAdded & ", " & dr.Item("elementID") & ", " & _
                    "'" & intElementType & "', " & "'" & dr.Item("Weight").ToString.Trim & "', " & _
                    "'" & ElementRating & "', " & ElementRatingVal & _
                    ", '" & ElemmentComment & "' " & ")"
                    ' Each insert must affect exactly one row; otherwise the raised error reaches
                    ' the Catch and the whole save is rolled back.
                    rowUpdated = cmd.ExecuteNonQuery()
                    If rowUpdated < 1 Then
                        Err.Raise(902, , "Fail to save competency. No record inserted")
                    End If
                    If rowUpdated > 1 Then
                        Err.Raise(902, , "Fail to save competency. Many records inserted")
                    End If
                Next
            Next

            ' Goals use the same delete-and-rebuild per seq as elements.
            cmd.CommandText = "delete from ReviewRatings_goals where reviewID = " & revObjID
            cmd.ExecuteNonQuery()
            For Each dr As DataRow In TblCurrentGoals.Rows
                Dim ElementRating As String
                recordAdded = -1
                For revObjSeq = 1 To rowDeleted
                    recordAdded = recordAdded + 1
                    ElementRating = ""
                    ' Despite its name, this holds the goal's RatingVal for GoalRating and
                    ' defaults to "0" for other seqs; GoalResults gets the Result text.
                    Dim ElemmentComment As String = "0"
                    If originER = recordAdded Then
                        ElementRating = dr.Item("Result").ToString.Replace("'", "''")
                        ElemmentComment = dr.Item("RatingVal")
                    End If
                    ' Goal fields other than result and rating are copied into every seq. Target,
                    ' Achieve and PCT are formatted with the invariant culture, so a value such as
                    ' 12.5 is written with a dot and stays a single SQL value.
                    cmd.CommandText = _
                    "insert into ReviewRatings_goals (ReviewID, Seq, GoalID, GoalTitle, GoalWeight, ReviewByDate, " & _
                    "GoalCategory, GoalDescription, GoalMeasurement, GoalResults, GoalRating, " & _
                    "GoalTarget, GoalAchieve, GoalPCT " & _
                    ") values " & _
                    "(" & revObjID & ", " & recordAdded & ", " & dr.Item("ID") & ", '" & dr.Item("Title").ToString.Replace("'", "''") & "', " & _
                    "" & "'" & dr.Item("Weight") & "', #" & _
                    VB6.Format(dr.Item("DueDate"), "yyyy-MM-dd") & "#, '" & dr.Item("Category").ToString.Replace("'", "''") & "'," & _
                    "'" & dr.Item("Description").ToString.Replace("'", "''") & "', '" & dr.Item("Measurement").ToString.Replace("'", "''") & "', " & _
                    "'" & ElementRating & "', '" & ElemmentComment & "', " & _
                    Convert.ToString(dr.Item("Target"), System.Globalization.CultureInfo.InvariantCulture) & ", " & Convert.ToString(dr.Item("Achieve"), System.Globalization.CultureInfo.InvariantCulture) & ", " & _
                    Convert.ToString(dr.Item("PCT"), System.Globalization.CultureInfo.InvariantCulture) & " )"
                    rowUpdated = cmd.ExecuteNonQuery()
                    If rowUpdated < 1 Then
                        Err.Raise(902, , "Fail to save goals. No record inserted")
                    End If
                    If rowUpdated > 1 Then
                        Err.Raise(902, , "Fail to save goals. Many records inserted")
                    End If
                Next
            Next

            cmd.CommandText = "delete from ReviewRatings_EleFact where reviewID = " & revObjID
            cmd.ExecuteNonQuery()
            ' One row per factor rating in _dtRating, repeated for each seq like the other detail
            ' tables.
            For Each dr As DataRow In _dtRating.Rows
                recordAdded = -1
                For revObjSeq = 1 To rowDeleted
                    recordAdded = recordAdded + 1
                    Dim intResultidx As Double = 0
                    Dim strResult As Double = 0
                    If originER = recordAdded Then
                        ' IIf evaluates both arguments, so GetRatingNumeric runs even when rate is
                        ' 0, though 0 is what gets used then. The Result column receives this
                        ' numeric value and idxResult receives the raw rate.
                        intResultidx = IIf(dr.Item("rate") = 0, 0, _oForm.GetRatingNumeric(dr.Item("rate")))
                        strResult = dr.Item("rate")
                    End If
                    cmd.CommandText = _
                    "insert into ReviewRatings_EleFact(ReviewID, Seq, ElementID, FactorID, Result, idxResult) " & _
                    " values " & _
                    "(" & revObjID & ", " & recordAdded & ", " & dr.Item("elementID") & ", " & _
                    "" & dr.Item("code") & ", " & intResultidx.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & strResult.ToString(System.Globalization.CultureInfo.InvariantCulture) & " )"
                    rowUpdated = cmd.ExecuteNonQuery()

                    If rowUpdated < 1 Then
                        Err.Raise(902, , "Fail to save competency-factors. No record inserted")
                    End If
                    If rowUpdated > 1 Then
                        Err.Raise(902, , "Fail to save competency-factors. Many records inserted")
                    End If
                Next
            Next

            ' For a new review, the allocated ID becomes the object's ReviewID only after every
            ' insert has succeeded.
            If ReviewID = -1 Then
                _ReviewID = reviewDocID
            End If
            ' The only commit; no statement above is kept unless execution reaches this line.
            trans.Commit()
            Return True
        Catch ex As Exception
            ' Err.Raise throws, so every failure above lands here. The message is kept for the
            ' caller, and all statements since BeginTransaction are undone.
            _Errmsg = ex.Message
            ' trans is Nothing when opening the connection or starting the transaction failed, and
            ' then there is nothing to roll back.
            If trans IsNot Nothing Then trans.Rollback()
            Return False
        End Try
    End Function

#End Region
End Class
