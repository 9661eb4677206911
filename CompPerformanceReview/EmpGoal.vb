Option Strict On
Option Explicit On 


Public Class EmpGoal
    ''' <summary>
    ''' Created once by the constructor and used by every method; after each call the method reads
    ''' its ErrMessage, because clsDatabase reports failures there rather than by throwing.
    ''' </summary>
    Dim oDB As clsDatabase
    Dim _cnStr As String = ""
    ''' <summary>
    ''' Each public data method clears this first, so it only ever holds the error from the most
    ''' recent call.
    ''' </summary>
    Dim _errMsg As String = ""
    Dim _dbPath As String = ""

    Public ReadOnly Property DataBase() As clsDatabase
        Get

            Return oDB
        End Get
    End Property
    Public ReadOnly Property ConnectionStr() As String
        Get

            Return _cnStr
        End Get
    End Property
    ReadOnly Property dbPath() As String
        Get
            Return _dbPath
        End Get
    End Property
    ReadOnly Property ErrMessage() As String
        Get
            ' A stored error is returned with a class tag, for example "timeout" comes back as
            ' "[EmpGoal] timeout"; blank or whitespace-only text yields an empty string.
            Return CStr(IIf(_errMsg.Trim = "", "", "[EmpGoal] " & _errMsg))
        End Get

    End Property
    Sub New(ByVal vdbPath As String)
        ' A blank path records an error and leaves oDB unset, so every later data call throws
        ' inside its Try and ends in its Catch branch with that exception's message.
        If vdbPath.Trim = "" Then
            _errMsg = "DB Path must be filled ..!"
            Exit Sub
        End If
        _dbPath = vdbPath
        If oDB Is Nothing Then
            oDB = New clsDatabase(_dbPath, "ADMIN", "", "")
            _cnStr = oDB.ConnectionStr
            If oDB.ErrMessage.Trim <> "" Then
                _errMsg = oDB.ErrMessage
            End If
        End If
    End Sub
    ''' <summary>
    ''' The list is comma-separated employee tree IDs; the rows are grouped per employee, then
    ''' sorted by review date and goal ID.
    ''' </summary>
    Public Function GetGoalList(ByVal ListEmpTreeID As String, ByRef oTbl As DataTable) As Boolean
        _errMsg = "" 'reset err msg
        Try
            ' ToIdList runs before the query is sent, so a non-numeric or empty entry throws here
            ' and no query reaches the database.
            oTbl = oDB.GetDataTable("select * from EmployeeGoals where employeeTreeID in(" & ToIdList(ListEmpTreeID) & ") order by EmployeeTreeID, ReviewByDate, GoalID")
            ' Turning the database's error text into an exception routes it through the same Catch
            ' that handles thrown errors, so _errMsg is set in one place.
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(1, , oDB.ErrMessage)
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Any negative ID returns every goal in the table, sorted by date first and then by employee;
    ''' zero or above returns only that employee's goals.
    ''' </summary>
    Public Function GetGoalList(ByVal EmpTreeID As Integer, ByRef oTbl As DataTable) As Boolean
        _errMsg = "" 'reset err msg
        Try
            If EmpTreeID < 0 Then
                oTbl = oDB.GetDataTable("select * from EmployeeGoals order by ReviewByDate, EmployeeTreeID, GoalID")
            Else
                oTbl = oDB.GetDataTable("select * from EmployeeGoals where employeeTreeID = " & EmpTreeID & " order by ReviewByDate, GoalID")
            End If

            If oDB.ErrMessage.Trim <> "" Then Err.Raise(1, , oDB.ErrMessage)
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    Public Function GetGoalList(ByVal emptreeid As Integer, ByVal dtFrom As Date, ByRef oTbl As DataTable) As Boolean
        _errMsg = "" 'reset err msg
        Try
            ' Dates are written as #yyyy-MM-dd# literals, so any time part of dtFrom is dropped;
            ' the lower bound is inclusive.
            Dim s As String = "select * from EmployeeGoals where employeeTreeID = " & emptreeid & " and ReviewByDate >= #" & Format(dtFrom, "yyyy-MM-dd") & "#  order by ReviewByDate, GoalID"
            oTbl = oDB.GetDataTable(s)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(1, , oDB.ErrMessage)
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Both date bounds are inclusive and compared at day precision, since each is formatted
    ''' without its time.
    ''' </summary>
    Public Function GetGoalList(ByVal emptreeid As Integer, ByVal dtFrom As Date, ByVal dtTo As Date, ByRef oTbl As DataTable) As Boolean
        _errMsg = "" 'reset err msg
        Try
            Dim s As String = "select * from EmployeeGoals where employeeTreeID = " & emptreeid & " and ReviewByDate >= #" & Format(dtFrom, "yyyy-MM-dd") & "#  and ReviewByDate <= #" & Format(dtTo, "yyyy-MM-dd") & "#  order by ReviewByDate, GoalID"
            ' A negative ID replaces the whole statement, dropping the employee filter but keeping
            ' the date range, and adds employee to the sort.
            If emptreeid < 0 Then
                s = "select * from EmployeeGoals where  ReviewByDate >= #" & Format(dtFrom, "yyyy-MM-dd") & "#  and ReviewByDate <= #" & Format(dtTo, "yyyy-MM-dd") & "#  order by ReviewByDate, EmployeeTreeID, GoalID"

            End If

            oTbl = oDB.GetDataTable(s)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(1, , oDB.ErrMessage)
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    Public Function GetGoalList(ByVal ListEmptreeid As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByRef oTbl As DataTable) As Boolean
        _errMsg = "" 'reset err msg
        Try
            ' The ID list goes through the same ToIdList check as the first overload before the
            ' date range is applied.
            Dim s As String = "select * from EmployeeGoals where employeeTreeID in (" & ToIdList(ListEmptreeid) & ")  and ReviewByDate >= #" & Format(dtFrom, "yyyy-MM-dd") & "#  and ReviewByDate <= #" & Format(dtTo, "yyyy-MM-dd") & "#  order by ReviewByDate, GoalID"
            oTbl = oDB.GetDataTable(s)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(1, , oDB.ErrMessage)
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' GoalID set to -1 marks a record that SaveEmpGoal must insert; any other value names an
    ''' existing row to update.
    ''' </summary>
    Structure recGoal
        Dim GoalID As Integer '@@identity
        Dim employeeTreeID As Integer
        Dim GoalTitle As String
        Dim ReviewByDate As Date
        Dim GoalWeight As String
        Dim GoalCategory As String
        Dim GoalDescription As String
        Dim GoalMeasurement As String
        Dim GoalStatus As Integer
        Dim GoalTarget As Double
        Dim GoalAchieve As Double
        Dim GoalPct As Double

    End Structure

    ''' <summary>
    ''' rec is passed ByRef so that after an insert the caller's copy holds the new GoalID; every
    ''' string field must be set, since Trim on Nothing throws and makes the method return False.
    ''' </summary>
    Public Function SaveEmpGoal(ByRef rec As recGoal) As Boolean
        _errMsg = "" 'reset err msg
        Try
            Dim s As String = ""
            ' The insert lists every column except GoalID, so the database assigns the key and it
            ' is read back afterwards.
            If rec.GoalID = -1 Then 'insert new as GoalID = -1
                s = "insert into employeeGoals (employeeTreeID, GoalTitle, ReviewByDate, GoalWeight, GoalCategory, GoalDescription, GoalMeasurement, GoalStatus, GoalTarget, GoalAchieve, GoalPct) values (" _
                    & rec.employeeTreeID & ", '" _
                    & rec.GoalTitle.Trim.Replace("'", "''") & "', '" _
                    & Format(rec.ReviewByDate, "yyyy-MM-dd") & "', '" _
                    & rec.GoalWeight.Replace("'", "''") & "', '" _
                    & rec.GoalCategory.Trim.Replace("'", "''") & "', '" _
                    & rec.GoalDescription.Trim.Replace("'", "''") & "', '" _
                    & rec.GoalMeasurement.Trim.Replace("'", "''") & "', " _
                    & rec.GoalStatus & ", " _
                    & rec.GoalTarget.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " _
                    & rec.GoalAchieve.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " _
                    & rec.GoalPct.ToString(System.Globalization.CultureInfo.InvariantCulture) & " ) "

                oDB.ExecuteNonQuery(s)
                If oDB.ErrMessage.Trim <> "" Then Err.Raise(2, , oDB.ErrMessage)

                ' @@identity returns the last key generated on the connection, so it must run
                ' directly after the insert and before any other insert on oDB.
                Dim newGoalID As Integer = CType(oDB.ExecuteScalar("select @@identity"), Integer)
                If oDB.ErrMessage.Trim <> "" Then Err.Raise(2, , oDB.ErrMessage)
                rec.GoalID = newGoalID
            Else
                ' The update rewrites every column except employeeTreeID, so a goal keeps its
                ' owner; an ID with no matching row changes nothing and still returns True.
                s = "update employeeGoals set GoalTitle = '" & rec.GoalTitle.Trim.Replace("'", "''") _
                    & "', ReviewByDate = '" & Format(rec.ReviewByDate, "yyyy-MM-dd") _
                    & "', GoalWeight = '" & rec.GoalWeight.Trim.Replace("'", "''") _
                    & "', GoalCategory ='" & (rec.GoalCategory.Trim.Replace("'", "''")) _
                    & "', GoalDescription = '" & rec.GoalDescription.Trim.Replace("'", "''") _
                    & "', GoalMeasurement = '" & rec.GoalMeasurement.Trim.Replace("'", "''") _
                    & "', GoalStatus = " & rec.GoalStatus _
                    & ", GoalTarget = " & rec.GoalTarget.ToString(System.Globalization.CultureInfo.InvariantCulture) _
                    & ", GoalAchieve = " & rec.GoalAchieve.ToString(System.Globalization.CultureInfo.InvariantCulture) _
                    & ", GoalPct = " & rec.GoalPct.ToString(System.Globalization.CultureInfo.InvariantCulture) _
                    & " where GoalId = " & rec.GoalID


                oDB.ExecuteNonQuery(s)
                If oDB.ErrMessage.Trim <> "" Then Err.Raise(2, , oDB.ErrMessage)

            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function

    Public Function GetEmpGoal(ByVal GoalID As Integer, ByRef oTbl As DataTable) As Boolean
        _errMsg = "" 'reset err msg
        Try
            ' An unknown ID yields an empty table with a True result, so callers must check the
            ' row count.
            oTbl = oDB.GetDataTable("select * from EmployeeGoals where goalID = " & GoalID)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(3, , oDB.ErrMessage)
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    Public Function DeleteEmpGoal(ByVal GoalID As Integer) As Boolean
        _errMsg = "" 'reset err msg
        Try
            ' Deleting an ID that does not exist affects no rows and is not treated as an error.
            oDB.ExecuteNonQuery("delete from EmployeeGoals where GoalID = " & GoalID)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(4, , oDB.ErrMessage)
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    Public Function GetDistinctEmp(ByRef Otbl As DataTable) As Boolean
        _errMsg = "" 'reset err msg
        Try
            ' Each employee appears once however many goals they have, giving the set of employees
            ' that own at least one goal.
            Otbl = oDB.GetDataTable("select distinct employeeTreeID from employeeGoals")
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(300, , oDB.ErrMessage)
            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Return distinct employeeTreeID from employeeGoals in database
    ''' </summary>
    ''' <param name="NotInlist">List of empTreeID as string format separted by comma</param>
    Public Function GetDistinctEmp(ByRef Otbl As DataTable, ByVal NotInlist As String) As Boolean
        _errMsg = "" 'reset err msg
        Try
            ' A blank exclusion list skips ToIdList, which would throw on an empty entry, and
            ' returns all employees; otherwise every listed ID is left out.
            If NotInlist.Trim <> "" Then
                Otbl = oDB.GetDataTable("select distinct employeeTreeID from employeeGoals where employeeTreeID not in (" & ToIdList(NotInlist) & ")")
            Else
                Otbl = oDB.GetDataTable("select distinct employeeTreeID from employeeGoals")
            End If

            If oDB.ErrMessage.Trim <> "" Then Err.Raise(300, , oDB.ErrMessage)
            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Parses each comma-separated entry as an integer and writes it back in invariant form, so
    ''' only digits and a sign reach the SQL text; for example " 3, 012 ,7" becomes "3,12,7".
    ''' </summary>
    Private Shared Function ToIdList(ByVal list As String) As String
        Dim parts As String() = list.Split(","c)
        For i As Integer = 0 To parts.Length - 1
            ' A blank entry, such as the one a trailing comma produces, or any non-numeric text
            ' makes Integer.Parse throw, and the caller's Catch stores the message.
            parts(i) = Integer.Parse(parts(i).Trim, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Next
        Return String.Join(",", parts)
    End Function

    Public Function CountRecByStatus(ByVal iStatus As Integer) As Integer
        Dim iRecCnt As Integer = 0
        _errMsg = "" 'reset err msg
        Try
            ' The count comes back through ExecuteScalar and is converted to Integer; a status
            ' with no goals gives 0.
            iRecCnt = CType(oDB.ExecuteScalar("select count(*) from employeegoals where goalstatus = " & iStatus), Integer)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)

        Catch ex As Exception
            ' A failure returns -1 so it can be told apart from a real count of zero; the reason
            ' is in ErrMessage.
            iRecCnt = -1
            _errMsg = ex.Message
        End Try
        Return iRecCnt
    End Function

    Public Function CountRecByCategory(ByVal iCategory As Integer) As Integer
        Dim iRecCnt As Integer = 0
        _errMsg = "" 'reset err msg
        Try
            ' The integer is placed inside quotes, so the category column is matched as text, for
            ' example 3 is compared with '3'.
            iRecCnt = CType(oDB.ExecuteScalar("select count(*) from employeegoals where GoalCategory = '" & iCategory & "'"), Integer)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)

        Catch ex As Exception
            ' As with the status count, -1 signals failure and ErrMessage holds the cause.
            iRecCnt = -1
            _errMsg = ex.Message
        End Try
        Return iRecCnt
    End Function

End Class
