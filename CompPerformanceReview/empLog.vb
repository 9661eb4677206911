Imports System.Collections.Generic
Imports OleDb
Imports Microsoft.VisualBasic

''' <summary>
''' Every public method first clears _errMsg, then catches any exception and stores its message. On
''' failure it returns False, or -1 for the counting methods. Callers should check the return value
''' and then read ErrMessage for the reason.
''' </summary>
Public Class EmpLog
    ''' <summary>
    ''' Created once in the constructor and never replaced. If the path was blank it stays Nothing,
    ''' and any call that uses it inside a method's Try block fails there.
    ''' </summary>
    Private oDB As clsDatabase
    Private _cnStr As String = ""
    ''' <summary>
    ''' Holds only the error from the most recent call, because each method resets it on entry.
    ''' </summary>
    Private _errMsg As String = ""
    Private _dbPath As String = ""

    Public ReadOnly Property Database() As clsDatabase
        Get
            Return oDB
        End Get
    End Property
    Public ReadOnly Property ConnectionStr() As String
        Get
            Return _cnStr
        End Get
    End Property
    Public ReadOnly Property dbPath() As String
        Get
            Return _dbPath
        End Get
    End Property

    ''' <summary>
    ''' Returns an empty string when there is no error; otherwise the stored message gets the
    ''' "[EmpGoal] " prefix.
    ''' </summary>
    Public ReadOnly Property ErrMessage() As String
        Get
            Return IIf(_errMsg.Trim = "", "", "[EmpGoal] " & _errMsg)
        End Get
    End Property
    ''' <summary>
    ''' A blank path sets the error and returns before a database object is created. Otherwise the
    ''' clsDatabase is opened with the "ADMIN" user, and any error it reports is copied into
    ''' _errMsg.
    ''' </summary>
    Public Sub New(ByVal vdbPath As String)
        If vdbPath.Trim = "" Then
            _errMsg = "DB Path must be filled ..!"
            Return
        End If

        _dbPath = vdbPath

        ' Within the constructor oDB has not been assigned yet, so this branch always runs.
        If oDB Is Nothing Then
            oDB = New clsDatabase(_dbPath, "ADMIN", "", "")
            If oDB.ErrMessage.Trim <> "" Then
                _errMsg = oDB.ErrMessage : Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' One EmployeeLogs row; EmpTreeID maps to the EmployeeTreeID column. GetLog fills this
    ''' structure and SaveLog writes it back. A LogEntryID of -1 tells SaveLog to insert a new row
    ''' instead of updating.
    ''' </summary>
    Public Structure recLog
        Dim LogEntryID As Integer
        Dim EmpTreeID As Integer
        Dim EventTitle As String
        Dim CategoryName As String
        Dim EventDate As DateTime
        Dim EventText As String
        Dim DiscussionDate As DateTime
        Dim DiscussionText As String
        Dim LastModifiedByUserID As String
        Dim LastModifiedDateTime As DateTime
        Dim CreationDate As DateTime
        Dim CreationUserID As String
        Dim LogStatus As Integer
        Dim LogGroup As Integer

        Dim ActionPlan As String
        Dim EmpComment, MgrComment As String
    End Structure

    ''' <summary>
    ''' Returns every log row with no filter and no defined order.
    ''' </summary>
    Public Function GetListLog(ByRef otbl As DataTable) As Boolean
        _errMsg = ""
        Try
            otbl = oDB.GetDataTable("select * from employeelogs")
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(2, , oDB.ErrMessage)
            Return True
        Catch ex As Exception
            _errMsg = ex.Message : Return False
        End Try
    End Function
    ''' <summary>
    ''' Entries on the same EventDate are ordered by LogEntryID, so the order is stable across
    ''' calls.
    ''' </summary>
    Public Function GetListLog(ByVal EmpTreeID As Integer, ByRef otbl As DataTable) As Boolean
        _errMsg = ""
        Try
            otbl = oDB.GetDataTable("select * from employeelogs where employeeTreeID = " & EmpTreeID & " order by EventDate, LogEntryID")
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(2, , oDB.ErrMessage)
            End If
            Return True
        Catch ex As Exception
            _errMsg = ex.Message : Return False
        End Try
    End Function

    ''' <summary>
    ''' Year and month are compared through the SQL year() and month() functions, so imth must be
    ''' 1-12 to match any row.
    ''' </summary>
    Public Function GetListLog(ByVal EmpTreeID As Integer, ByVal iYr As Long, ByVal imth As Integer, ByRef otbl As DataTable) As Boolean
        _errMsg = ""
        Try
            Dim strSQL As String
            strSQL = "select * from employeelogs " & _
                    "where employeeTreeID = " & EmpTreeID & _
                    " and year(eventDate) = " & iYr & _
                    " and month(eventDate) = " & imth & _
                    " order by EventDate, LogEntryID"

            otbl = oDB.GetDataTable(strSQL)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(2, , oDB.ErrMessage)
            Return True

        Catch ex As Exception
            _errMsg = ex.Message : Return False
        End Try

    End Function

    ''' <summary>
    ''' Both bounds are inclusive and use only the date part, written as #yyyy-MM-dd# date literals.
    ''' Each bound compares as midnight of its day.
    ''' </summary>
    Public Function GetListLog(ByVal EmpTreeID As Integer, ByVal dtFrom As Date, ByVal dtTo As Date, ByRef otbl As DataTable) As Boolean
        _errMsg = ""
        Try
            Dim strSQL As String
            strSQL = "select * from employeelogs " & _
                    "where employeeTreeID = " & EmpTreeID & _
                    " and eventDate >=#" & Format(dtFrom, "yyyy-MM-dd") & "#  and eventDate <=#" & _
                    Format(dtTo, "yyyy-MM-dd") & "#  " & _
                    "order by EventDate, LogEntryID"

            otbl = oDB.GetDataTable(strSQL)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(2, , oDB.ErrMessage)
            Return True

        Catch ex As Exception
            _errMsg = ex.Message : Return False
        End Try

    End Function

    ''' <summary>
    ''' The attachment columns are listed explicitly. SaveAttachment calls this to see whether a log
    ''' already has attachments before replacing them. An error that oDB reports without throwing is
    ''' raised here, so both kinds of failure end in the Catch.
    ''' </summary>
    Public Function GetListAttachments(ByVal logID As Integer, ByRef oTbl As DataTable) As Boolean
        _errMsg = ""

        Try
            oTbl = oDB.GetDataTable("select attachmentID, attachmentTitle, attachmentPath, AttachmentDate " & _
                                    "from LogAttachments " & _
                                    "where logEntryID = " & logID)
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(2, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message : Return False
        End Try

    End Function
    Public Function GetDistinctEmployee(ByRef oTbl As DataTable, ByVal NotInList As String) As Boolean
        _errMsg = ""

        Try
            If NotInList.Trim <> "" Then
                Dim oCmd As OleDbCommand = oDB.Connection.CreateCommand
                Dim marks As New List(Of String)
                For Each item As String In NotInList.Split(","c)
                    If item.Trim = "" Then Continue For
                    Dim id As Long
                    If Not Long.TryParse(item.Trim, id) Then
                        Err.Raise(5, , "Invalid employee list ..!")
                    End If
                    marks.Add("?")
                    oCmd.Parameters.AddWithValue("@p" & marks.Count, id)
                Next
                oCmd.CommandText = "select distinct employeeTreeID from EmployeeLogs " & _
                                    "where employeeTreeID not in (" & String.Join(", ", marks) & ")"
                ' This branch fills through its own adapter instead of GetDataTable, so failures
                ' arrive only as exceptions, not through oDB.ErrMessage.
                oTbl = New DataTable
                Using oDA As New OleDbDataAdapter(oCmd)
                    oDA.Fill(oTbl)
                End Using
            Else

                oTbl = oDB.GetDataTable("select distinct employeeTreeID from EmployeeLogs")

                If oDB.ErrMessage.Trim <> "" Then
                    Err.Raise(2, , oDB.ErrMessage)
                End If
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message : Return False
        End Try
    End Function
    ''' <summary>
    ''' Same query as the unfiltered branch of the overload above.
    ''' </summary>
    Public Function GetDistinctEmployee(ByRef oTbl As DataTable) As Boolean
        _errMsg = ""

        Try
            oTbl = oDB.GetDataTable("select distinct employeeTreeID from EmployeeLogs")

            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(2, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message : Return False
        End Try
    End Function

    ''' <summary>
    ''' Finds employees whose latest entry is at least iDueDays old on iDate. Date subtraction in
    ''' the query yields a day count in Due. Example: latest EventDate 10 days before iDate with
    ''' iDueDays 7 gives Due 10, which is kept; iDueDays 12 would drop it. Employees with no log
    ''' rows never appear. Rows carry employeetreeID, Due and MaxLogDate.
    ''' </summary>
    Public Function GetDistinctEmployeeLastLog(ByVal iDate As Date, ByVal iDueDays As Integer, ByRef otbl As DataTable) As Boolean
        _errMsg = ""

        Try
            Dim qstr As String = ""

            qstr = "select * from ( " & _
                    "select  distinct employeetreeID, " & _
                    "(#" & Format(iDate, "yyyy-MM-dd") & "# - max(EventDate)) as Due, " & _
                    " max(EventDate) as MaxLogDate " & _
                    " from employeeLogs " & _
                    " group by employeetreeid ) z" & _
                   " where z.due >= " & iDueDays

            otbl = oDB.GetDataTable(qstr)
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(2, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message : Return False
        End Try
    End Function
    ''' <summary>
    ''' rec is reset before the query. On failure it therefore holds defaults, plus any fields
    ''' copied before the error. A missing row raises "Log Not found".
    ''' </summary>
    Public Function GetLog(ByVal LogId As Integer, ByRef rec As recLog) As Boolean
        _errMsg = ""

        Try
            Dim oRow As DataRow
            Dim oTbl As DataTable

            rec = New recLog

            oTbl = oDB.GetDataTable("select * from EmployeeLogs where logEntryID = " & LogId)
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(3, , oDB.ErrMessage)
            End If
            If oTbl.Rows.Count < 1 Then
                Err.Raise(4, , "Log Not found ...!")
            End If

            oRow = oTbl.Rows(0)

            ' Each column is converted implicitly from Object, so a DBNull in any copied column
            ' throws and the call returns False.
            rec.CategoryName = oRow("CategoryName")
            rec.CreationDate = oRow("CreationDate")
            rec.CreationUserID = oRow("CreationUserID")
            rec.DiscussionDate = oRow("DiscussionDate")
            rec.DiscussionText = oRow("DiscussionDate")
            rec.DiscussionText = oRow("DiscussionText")
            rec.EmpTreeID = oRow("EmployeeTreeID")
            rec.EventDate = oRow("EventDate")
            rec.EventText = oRow("EventText")
            rec.EventTitle = oRow("EventTitle")
            rec.LastModifiedByUserID = oRow("LastModifiedByUserID")
            rec.LastModifiedDateTime = oRow("LastModifiedDateTime")
            ' Taken from the argument, which equals the key the row was matched on.
            rec.LogEntryID = LogId
            rec.LogStatus = oRow("LogStatus")
            rec.LogGroup = oRow("LogGroup")

            rec.ActionPlan = oRow("ActionPlan")
            rec.EmpComment = oRow("EmpComment")
            rec.MgrComment = oRow("MgrComment")

            Return True
        Catch ex As Exception
            _errMsg = ex.Message : Return False
        End Try

    End Function

    ''' <summary>
    ''' The key -1 inserts a new row; any other value updates the row with that key. String fields
    ''' must not be Nothing, because each one is trimmed or has its quotes doubled. ActionPlan,
    ''' EmpComment and MgrComment are kept untrimmed. Dates are written as quoted yyyy-MM-dd text.
    ''' </summary>
    Public Function SaveLog(ByRef rec As recLog) As Boolean
        _errMsg = ""

        Try
            Dim qstr As String = ""

            If rec.LogEntryID = -1 Then 'add
                qstr = "insert into employeeLogs " & _
                        "(EmployeeTreeID, EventTitle, CategoryName, EventDate, EventText, " & _
                        " DiscussionDate, DiscussionText, LastModifiedByUserID, LastModifiedDateTime, CreationDate, " & _
                        " CreationUserID, LogStatus, LogGroup, ActionPlan, EmpComment, MgrComment " & _
                        " ) values ( " & _
                        rec.EmpTreeID & ", '" & rec.EventTitle.Trim.Replace("'", "''") & "', '" & rec.CategoryName.Trim.Replace("'", "''") & "', '" & _
                        Format(rec.EventDate, "yyyy-MM-dd") & "', '" & rec.EventText.Trim.Replace("'", "''") & "', '" & _
                        Format(rec.DiscussionDate, "yyyy-MM-dd") & "', '" & rec.DiscussionText.Trim.Replace("'", "''") & "', '" & _
                        rec.LastModifiedByUserID.Trim.Replace("'", "''") & "', '" & Format(rec.LastModifiedDateTime, "yyyy-MM-dd HH:mm:ss") & "', '" & _
                        Format(rec.CreationDate, "yyyy-MM-dd HH:mm:ss") & "', '" & _
                        rec.CreationUserID.Trim.Replace("'", "''") & "', " & rec.LogStatus & ", " & rec.LogGroup & ", '" & _
                        rec.ActionPlan.Replace("'", "''") & "', '" & rec.EmpComment.Replace("'", "''") & "', '" & _
                        rec.MgrComment.Replace("'", "''") & "'  )"

                oDB.ExecuteNonQuery(qstr)
                If oDB.ErrMessage.Trim <> "" Then
                    Err.Raise(2, , oDB.ErrMessage)
                End If

                ' @@identity gives the last identity value generated on the connection, so it must
                ' run right after the insert. It is written back into rec through ByRef, so a
                ' caller can pass the new ID to SaveAttachment.
                Dim logID As Integer = CInt(oDB.ExecuteScalar("select @@identity"))
                If oDB.ErrMessage.Trim <> "" Then
                    Err.Raise(2, , oDB.ErrMessage)
                End If

                rec.LogEntryID = logID

            Else 'update
                ' The update leaves EmployeeTreeID, CreationDate and CreationUserID untouched. It
                ' sets LastModifiedDateTime to the current time, to the minute, ignoring the value
                ' in rec.
                qstr = "update employeeLogs set " & _
                        " EventTitle = '" & rec.EventTitle.Trim.Replace("'", "''") & "', " & _
                        " CategoryName = '" & rec.CategoryName.Trim.Replace("'", "''") & "', " & _
                        " EventDate = '" & Format(rec.EventDate, "yyyy-MM-dd") & "', " & _
                        " EventText = '" & rec.EventText.Trim.Replace("'", "''") & "', " & _
                        " DiscussionDate = '" & Format(rec.DiscussionDate, "yyyy-MM-dd") & "', " & _
                        " DiscussionText = '" & rec.DiscussionText.Trim.Replace("'", "''") & "', " & _
                        " LastModifiedByUserID = '" & rec.LastModifiedByUserID.Trim.Replace("'", "''") & "', " & _
                        " LastModifiedDateTime = '" & Format(Now, "yyyy-MM-dd HH:mm") & "', " & _
                        " LogStatus = " & rec.LogStatus & ", " & _
                        " LogGroup = " & rec.LogGroup & ", " & _
                        " ActionPlan = '" & rec.ActionPlan.Replace("'", "''") & "', " & _
                        " EmpComment = '" & rec.EmpComment.Replace("'", "''") & "', " & _
                        " MgrComment = '" & rec.MgrComment.Replace("'", "''") & "' " & _
                        " where logEntryID = " & rec.LogEntryID

                oDB.ExecuteNonQuery(qstr)
                If oDB.ErrMessage.Trim <> "" Then
                    Err.Raise(2, , oDB.ErrMessage)
                End If

            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message : Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the count, which may be 0, or -1 when the query fails; in that case ErrMessage holds
    ''' the reason.
    ''' </summary>
    Public Function TotalAttachment(ByVal LogID As Integer) As Integer
        _errMsg = ""
        Dim FileTotal As Integer = -1

        Try
            FileTotal = CInt(oDB.ExecuteScalar("select count(*) from LogAttachments where LogEntryID = " & LogID))

        Catch ex As Exception
            _errMsg = ex.Message
        End Try

        Return FileTotal

    End Function


    ''' <summary>
    ''' Replaces all attachments of a log with the rows of iTbl. iTbl must have AttachmentTitle,
    ''' AttachmentPath and AttachmentDate columns. An empty iTbl removes every existing attachment.
    ''' </summary>
    Public Function SaveAttachment(ByVal LogID As Integer, ByVal iTbl As DataTable) As Boolean
        _errMsg = ""

        Dim List As DataTable
        Dim oCmd As OleDbCommand
        Dim oTrans As OleDbTransaction = Nothing

        Try
            ' Rejects keys below 1, including the -1 of a record that has not been saved yet.
            If LogID < 1 Then
                Err.Raise(7, , "LogID must be greater than ZERO ..!")
            End If

            List = New DataTable
            GetListAttachments(LogID, List)
            ' GetListAttachments has already set _errMsg. Here it is prefixed so the caller can
            ' tell the failure came from the existing-data check.
            If _errMsg.Trim <> "" Then
                _errMsg = "Fail verifiying existing data..!" & vbCrLf & _errMsg : Return False
            End If


            oCmd = oDB.Connection.CreateCommand

            ' BeginTransaction needs an open connection, so the connection is opened here if it is
            ' closed.
            If oDB.Connection.State = ConnectionState.Closed Then oDB.Connection.Open()
            oTrans = oDB.Connection.BeginTransaction
            oCmd.Transaction = oTrans

            ' The delete and the inserts share one transaction. If any insert fails, the old
            ' attachments are restored by the rollback.
            If List.Rows.Count > 0 Then
                oCmd.CommandText = "Delete from logAttachments where logEntryID = " & LogID
                oCmd.ExecuteNonQuery()
            End If
            ''================================================
            ''insert data
            ''===============================================

            Dim oRow As DataRow
            Dim strExec As String = ""
            For i As Integer = 0 To iTbl.Rows.Count - 1
                oRow = iTbl.Rows(i)
                ' AttachmentID is the row position plus one, so attachments are renumbered 1..n on
                ' every save. Example: three rows get IDs 1, 2 and 3.
                strExec = "insert into logAttachments (LogEntryID, AttachmentID, AttachmentTitle, AttachmentPath, AttachmentDate) values (" & LogID & ", " & i + 1 & ", ?, ?, " & "'" & Format(oRow("AttachmentDate"), "yyyy-MM-dd") & "'" & ") "
                oCmd.CommandText = strExec
                oCmd.Parameters.Clear()
                ' Appending "" turns a DBNull title or path into an empty string before it is
                ' bound.
                oCmd.Parameters.AddWithValue("@AttachmentTitle", oRow("AttachmentTitle") & "")
                oCmd.Parameters.AddWithValue("@AttachmentPath", oRow("AttachmentPath") & "")
                oCmd.ExecuteNonQuery()
            Next

            oTrans.Commit()
            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            If oTrans IsNot Nothing Then oTrans.Rollback()
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Arr is emptied first, so a failure or an empty table leaves a zero-length array. Years come
    ''' newest first. A failed query reports a fixed message instead of oDB's own text.
    ''' </summary>
    Public Function DistinctYear(ByRef Arr() As Integer) As Boolean
        _errMsg = ""

        Try
            Array.Resize(Arr, 0)

            Dim objR As DataTable
            Dim iSQL As String = "select distinct year(EventDate) as iyear " & _
            "from EmployeeLogs order by 1 desc"

            objR = oDB.GetDataTable(iSQL)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(800, , "Fail to get data Employee Logs")

            If objR.Rows.Count > 0 Then
                ReDim Arr(objR.Rows.Count - 1)
                For i As Integer = 0 To objR.Rows.Count - 1
                    Arr(i) = CInt(objR.Rows(i).Item("iyear"))
                Next
            End If

            Return True

        Catch ex As Exception
            _errMsg = ex.Message : Return False
        End Try

    End Function
    ''' <summary>
    ''' Lists the months with entries in iyear, highest month first. The column lookup "iMonth"
    ''' finds the "imonth" alias because DataRow lookups ignore case when there is no exact match.
    ''' </summary>
    Public Function DistinctYearMonth(ByVal iyear As Long, ByRef Arr() As Integer) As Boolean
        _errMsg = ""

        Try
            Array.Resize(Arr, 0)

            Dim objR As DataTable
            Dim iSQL As String = "select distinct month(EventDate) as imonth " & _
            "from EmployeeLogs where year(EventDate) = " & iyear & " order by 1 desc"

            objR = oDB.GetDataTable(iSQL)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(800, , "Fail to get data Employee Logs")

            If objR.Rows.Count > 0 Then
                ReDim Arr(objR.Rows.Count - 1)
                For i As Integer = 0 To objR.Rows.Count - 1
                    Arr(i) = CInt(objR.Rows(i).Item("iMonth"))
                Next
            End If

            Return True

        Catch ex As Exception
            _errMsg = ex.Message : Return False
        End Try

    End Function
    ''' <summary>
    ''' Lists the employees with at least one entry in the given year and month, in no set order.
    ''' </summary>
    Public Function DistinctYearMonthEmployee(ByVal iyear As Long, ByVal imonth As Integer, ByRef Arr() As Long) As Boolean
        _errMsg = ""

        Try
            Array.Resize(Arr, 0)

            Dim objR As DataTable
            Dim iSQL As String = "select distinct employeetreeID " & _
            "from EmployeeLogs where year(EventDate) = " & iyear & " and month(EventDate) = " & imonth

            objR = oDB.GetDataTable(iSQL)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(800, , "Fail to get data Employee Logs")

            If objR.Rows.Count > 0 Then
                ReDim Arr(objR.Rows.Count - 1)
                For i As Integer = 0 To objR.Rows.Count - 1
                    Arr(i) = CLng(objR.Rows(i).Item("employeeTreeID"))
                Next
            End If

            Return True

        Catch ex As Exception
            _errMsg = ex.Message : Return False
        End Try

    End Function

    ''' <summary>
    ''' Both deletes run in one transaction, so the log row and its attachments go together or not
    ''' at all. An ID that matches no rows still commits and returns True.
    ''' </summary>
    Public Function DeleteLog(ByVal logID As Integer) As Boolean
        _errMsg = ""
        Dim oCmd As OleDbCommand = Nothing
        Dim oTrans As OleDbTransaction = Nothing

        Try

            oCmd = oDB.Connection.CreateCommand

            If oDB.Connection.State = ConnectionState.Closed Then oDB.Connection.Open()
            oTrans = oDB.Connection.BeginTransaction
            oCmd.Transaction = oTrans

            oCmd.CommandText = "delete from EmployeeLogs where logEntryID = " & logID
            oCmd.ExecuteNonQuery()

            oCmd.CommandText = "delete from LogAttachments where logEntryID = " & logID
            oCmd.ExecuteNonQuery()


            oTrans.Commit()
            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            If oTrans IsNot Nothing Then oTrans.Rollback()
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns the number of entries with the given status, or -1 with ErrMessage set on failure.
    ''' </summary>
    Public Function CountRecByStatus(ByVal iStatus As Integer) As Integer
        Dim RecCount As Integer = 0
        _errMsg = ""

        Try
            RecCount = CInt(oDB.ExecuteScalar("select count(*) from employeeLogs where logstatus = " & iStatus))
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)

        Catch ex As Exception
            RecCount = -1 : _errMsg = ex.Message
        End Try

        Return RecCount
    End Function

    ''' <summary>
    ''' Works like CountRecByStatus, but filters on the categoryname column with the value placed in
    ''' the SQL unquoted.
    ''' </summary>
    Public Function CountRecByCategory(ByVal iCategory As Integer) As Integer
        Dim RecCount As Integer = 0
        _errMsg = ""

        Try
            RecCount = CInt(oDB.ExecuteScalar("select count(*) from employeeLogs where categoryname = " & iCategory))
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)

        Catch ex As Exception
            RecCount = -1 : _errMsg = ex.Message
        End Try

        Return RecCount
    End Function


End Class
