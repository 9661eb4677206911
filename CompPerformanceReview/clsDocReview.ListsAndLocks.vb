Partial Public Class clsDocReview

    ''' <summary>
    ''' Deletes review rows in ReviewInfo and the three rating tables inside one transaction. Either
    ''' all four tables change, or the rollback in the Catch leaves them as they were.
    ''' </summary>
    Public Function DeleteDocReview(ByVal iReviewID As Long, ByVal iseq As Byte) As Boolean
        Dim oCmd As OleDb.OleDbCommand
        Dim oTrans As OleDb.OleDbTransaction = Nothing
        _Errmsg = ""
        Try
            oCmd = oDB.Connection.CreateCommand
            ' The connection is opened only when it is closed, because BeginTransaction needs an
            ' open connection.
            If oDB.Connection.State = ConnectionState.Closed Then
                oDB.Connection.Open()
            End If
            oTrans = oDB.Connection.BeginTransaction
            ' The same command object runs every statement, so binding the transaction once covers
            ' all of them.
            oCmd.Transaction = oTrans
            If (iseq = 0) Then
                ' With seq 0 the ReviewID alone selects the rows, so every version of the review
                ' is removed.
                oCmd.CommandText = "delete from ReviewInfo where ReviewID = " & iReviewID
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "delete from ReviewRatings_Elements where ReviewID = " & iReviewID
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "delete from ReviewRatings_Goals where ReviewID = " & iReviewID
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "delete from ReviewRatings_EleFact where ReviewID = " & iReviewID
                oCmd.ExecuteNonQuery()
            Else
                oCmd.CommandText = "delete from ReviewInfo where ReviewID = " & iReviewID & " and seq = " & iseq
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "delete from ReviewRatings_Elements where ReviewID = " & iReviewID & " and seq = " & iseq
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "delete from ReviewRatings_Goals where ReviewID = " & iReviewID & " and seq = " & iseq
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "delete from ReviewRatings_EleFact where ReviewID = " & iReviewID & " and seq = " & iseq
                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "update ReviewInfo set seq = seq - 1 where ReviewID = " & iReviewID & " and seq > " & iseq
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "update ReviewRatings_Elements set seq = seq - 1 where ReviewID = " & iReviewID & " and seq > " & iseq
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "update ReviewRatings_Goals set seq = seq - 1 where ReviewID = " & iReviewID & " and seq > " & iseq
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "update ReviewRatings_EleFact set seq = seq - 1 where ReviewID = " & iReviewID & " and seq > " & iseq
                oCmd.ExecuteNonQuery()
            End If
            ' Commit is reached only after every statement has succeeded. Any exception above
            ' skips it and goes to the rollback.
            oTrans.Commit()
            ' InitilizeComponent is called only when the deleted review and seq match the loaded
            ' ReviewID and Seq. With iseq 0 this matches any loaded Seq of that review.
            If iReviewID = ReviewID And (iseq = 0 Or iseq = Seq) Then       'refer to current document deleted
                InitilizeComponent()
            End If
            Return True
        Catch ex As Exception
            _Errmsg = ex.Message
            If oTrans IsNot Nothing Then oTrans.Rollback()
            Return False
        End Try
    End Function

    'Outputs:
    '   -1  = error
    '   >=0 = number of transactions for a form
    Function GetTotalTransaction(ByVal ReviewFormID As Integer) As Integer
        ' Starts at -1 so that every failure path returns the error value documented above.
        Dim trans_count As Integer = -1
        _Errmsg = ""
        Try
            trans_count = oDB.ExecuteScalar("select count(*) from ReviewInfo where ReviewFormID = " & ReviewFormID)
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(100, , oDB.ErrMessage)
            End If
        Catch ex As Exception
            trans_count = -1
            _Errmsg = ex.Message
        End Try
        Return trans_count
    End Function
    ''' <summary>
    ''' Returns in oTbl each EmployeeTreeID that has a ReviewInfo row for the reviewer, once each
    ''' because of distinct. For example, NotInList "12, 7" appends "and EmployeeTreeID not in (12,7
    ''' )".
    ''' </summary>
    Function GetDistinctReviewee(ByVal ReviewerID As Long, ByRef oTbl As DataTable, Optional ByVal NotInList As String = "") As Boolean
        Dim strSQL As String
        _Errmsg = ""
        Try
            strSQL = "select distinct EmployeeTreeID from ReviewInfo where ReviewerID = " & ReviewerID
            ' A blank or whitespace-only list adds no filter, so all reviewees are returned.
            If NotInList.Trim <> "" Then
                strSQL &= " and EmployeeTreeID not in (" & ToIdList(NotInList) & " )"
            End If
            oTbl = oDB.GetDataTable(strSQL)
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(402, , oDB.ErrMessage)
            End If
            Return True
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Parses each comma-separated entry as an integer and rebuilds the list from the parsed
    ''' numbers, so only digits, minus signs and commas reach the SQL. An entry such as "x", or the
    ''' empty entry in "3,,4", throws ArgumentException, which the caller's Catch turns into False.
    ''' </summary>
    Private Function ToIdList(ByVal list As String) As String
        Dim ids As New System.Collections.Generic.List(Of String)
        For Each item As String In list.Split(","c)
            Dim id As Long
            If Not Long.TryParse(item.Trim, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, id) Then
                Throw New ArgumentException("Invalid identifier list.", "NotInList")
            End If
            ' The invariant culture keeps the output as plain digits whatever the machine's
            ' culture is.
            ids.Add(id.ToString(System.Globalization.CultureInfo.InvariantCulture))
        Next
        Return String.Join(",", ids)
    End Function
    ''' <summary>
    ''' Fills oTbl with every column of every ReviewInfo row, all versions included, for one
    ''' reviewer and reviewee pair.
    ''' </summary>
    Function GetReviewDocList(ByVal Reviewee As Long, ByVal ReviewerID As Long, ByRef oTbl As DataTable) As Boolean
        _Errmsg = ""
        Dim strSQL As String
        Try
            strSQL = "select * from ReviewInfo where ReviewerID = " & ReviewerID & " and employeeTreeID = " & Reviewee
            oTbl = oDB.GetDataTable(strSQL)
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(402, , oDB.ErrMessage)
            End If
            Return True
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Clears the lock on one review version by blanking ReviewInUseByUserID, which makes
    ''' DocumentIsInUsed report the document as free.
    ''' </summary>
    Function ReleaseLockReviewDocument(ByVal ReviewID As Long, ByVal seq As Byte) As Boolean
        _Errmsg = ""
        Try
            oDB.ExecuteNonQuery("update ReviewInfo set ReviewInUseByUserID='' where reviewID = " & ReviewID & " and seq = " & seq)
            If oDB.ErrMessage.Trim <> "" Then
                ' A fixed text replaces the wrapper's message, so _Errmsg does not carry the
                ' database detail.
                Err.Raise(903, , "Fail release review document. ")
            End If
            Return True
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes the lock unconditionally and overwrites any earlier holder, so callers check
    ''' DocumentIsInUsed first when the current holder matters.
    ''' </summary>
    Function LockReviewDocument(ByVal userid As String, ByVal ReviewID As Long, ByVal seq As Byte) As Boolean
        _Errmsg = ""
        Try
            ' Single quotes in userid are doubled so the value stays inside the SQL literal; for
            ' example, O'Neil is written as 'O''Neil'.
            oDB.ExecuteNonQuery("update ReviewInfo set ReviewInUseByUserID='" & Replace(userid, "'", "''") & "' where reviewID = " & ReviewID & " and seq = " & seq)
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(903, , "Fail lock review document. ")
            End If
            Return True
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Puts the lock holder of one review version into UsedBy and returns True only when that value
    ''' is non-blank. A failed check also returns False, so False alone does not tell a free
    ''' document from an error.
    ''' </summary>
    Function DocumentIsInUsed(ByVal reviewID As Long, ByVal seq As Long, ByRef UsedBy As String) As Boolean
        _Errmsg = ""
        Try
            ' Cleared first so that UsedBy stays blank if the query call itself throws.
            UsedBy = ""
            UsedBy = oDB.ExecuteScalar("select ReviewInUseByUserID from ReviewInfo where reviewID = " & reviewID & " and seq = " & seq)
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(903, , "Fail verify document. ")
            End If
            If UsedBy.Trim = "" Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            _Errmsg = ex.Message
            Return False
        End Try
    End Function


End Class
