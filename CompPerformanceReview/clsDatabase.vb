Imports OleDb


Public Class clsDatabase
    ''' <summary>
    ''' Connection string fixed by the constructor; every method that opens its own OleDbConnection
    ''' reuses it, so all of them reach the same database.
    ''' </summary>
    Dim _cnStr As String
    ''' <summary>
    ''' Shared connection created lazily by isConnected and reused by GetDataTable, ExecuteNonQuery
    ''' and ExecuteScalar; Dispose sets it to Nothing so the next isConnected builds a fresh one.
    ''' </summary>
    Dim _cn As OleDbConnection
    ''' <summary>
    ''' Holds only the message from the most recent failure; most public methods clear it on entry,
    ''' so read it right after the call you care about.
    ''' </summary>
    Dim _errMsg As String = ""
    ''' <summary>
    ''' Stays -1 after a failed or unconnected ExecuteNonQuery, so -1 means no count is available.
    ''' </summary>
    Dim _rowAffected As Integer
    ''' <summary>
    ''' Filled only by the four-argument constructor; an instance built from a raw connection string
    ''' keeps it empty.
    ''' </summary>
    Dim _dbPath As String = ""

    Public ReadOnly Property ConnectionSts() As Integer
        Get
            Dim tmp As Integer
            Try
                ' The enum value becomes an Integer, so an open connection reports 1 and a closed
                ' one 0.
                tmp = CType(_cn.State, ConnectionState)
                Return tmp
            Catch ex As Exception
                ' Reached when _cn is Nothing, as before the first successful connect or after
                ' Dispose, because reading State then throws.
                Return -99
            End Try
        End Get
    End Property

    Public ReadOnly Property Connection() As OleDbConnection
        Get
            Return _cn
        End Get
    End Property

    Public ReadOnly Property ConnectionStr() As String
        Get
            Return _cnStr
        End Get
    End Property

    Public ReadOnly Property ErrMessage() As String
        Get
            Return _errMsg
        End Get
    End Property

    Public ReadOnly Property RowAffected() As Integer
        Get
            Return _rowAffected
        End Get
    End Property

    Public ReadOnly Property dbPath() As String
        Get
            Return _dbPath.Trim
        End Get
    End Property


    Public Sub New(ByVal dbPath As String, ByVal UID As String, ByVal PWD As String, ByVal dbPWD As String)
        ' The user password is wrapped in literal double quotes inside the string, while the
        ' database password is appended as is.
        Me._cnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbPath & ";User Id=" & UID & ";Password=""" & PWD & """;" & _
                    "Jet OLEDB:Database Password=" & dbPWD & ";" & _
                    "Jet OLEDB:Engine Type=5;"

        ' The connection is opened immediately; a failure is not raised but left in ErrMessage.
        isConnected()
        _dbPath = dbPath
    End Sub

    Public Sub New(ByVal strConnectionString As String)
        Me._cnStr = strConnectionString
        isConnected()
    End Sub

    Private Function isConnected() As Boolean
        Try
            _errMsg = ""
            ' The connection object is built only once; later calls just reopen it when its state
            ' is no longer Open.
            If _cn Is Nothing Then
                ' An empty connection string fails early with a message instead of letting
                ' OleDbConnection throw.
                If ConnectionStr.Trim = "" Then
                    _errMsg = "Cannot establist connection. Connection String is missing!"
                    Return False
                End If
                _cn = New OleDbConnection(ConnectionStr)
                _cn.Open()
            End If

            If _cn.State <> ConnectionState.Open Then
                _cn.Open()
            End If

            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function

    Public Function GetDataTable(ByVal strSQL As String) As DataTable
        Dim dt As New DataTable
        Dim cmd As New OleDbCommand
        _errMsg = ""

        Try

            If Not isConnected() Then
                ' An empty table is also what a query with no rows yields, so callers must check
                ' ErrMessage to tell a failure from no data.
                Return dt
            End If

            cmd = _cn.CreateCommand
            cmd.CommandText = strSQL
            Using dr As OleDbDataReader = cmd.ExecuteReader
                dt.Load(dr)
            End Using

        Catch ex As Exception
            _errMsg = ex.Message
        End Try

        Return dt

    End Function

    Public Function ExecuteNonQuery(ByVal strSQL As String) As Boolean
        _errMsg = ""
        _rowAffected = -1
        Dim cmd As OleDbCommand
        Dim tran As OleDbTransaction = Nothing

        Try

            If Not isConnected() Then
                Return False
            End If

            cmd = _cn.CreateCommand
            ' The single statement runs inside its own transaction, so it is committed only after
            ' ExecuteNonQuery returns without an exception.
            tran = _cn.BeginTransaction()

            cmd.CommandText = strSQL
            cmd.Transaction = tran

            _rowAffected = cmd.ExecuteNonQuery
            tran.Commit()

        Catch ex As Exception
            _errMsg = ex.Message
            If tran IsNot Nothing Then tran.Rollback()
            Return False
        End Try

        Return True

    End Function

    Public Function ExecuteScalar(ByVal strSQL As String) As Object
        _errMsg = ""
        ' Starting from a plain Object means a failed call returns a non-Nothing value; only
        ' ErrMessage shows that the query never ran.
        Dim v As New Object

        Try

            If Not isConnected() Then
                Return v
            End If

            Dim cmd As OleDbCommand
            cmd = _cn.CreateCommand
            cmd.CommandText = strSQL
            v = cmd.ExecuteScalar()

        Catch ex As Exception
            _errMsg = ex.Message
        End Try

        Return v

    End Function

    Public Function CheckIfTableExists(ByVal TableName As String) As Boolean
        Dim oleCon As OleDbConnection = Nothing
        Dim tbl As DataTable
        Dim ret As Boolean

        Try
            oleCon = New OleDbConnection(_cnStr)
            oleCon.Open()

            ' The restriction array is catalog, schema, table name, table type; filtering on
            ' "TABLE" leaves views and system tables out, so only a user table named TableName
            ' gives a row.
            tbl = oleCon.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, TableName, "TABLE"})

            If tbl.Rows.Count > 0 Then
                ret = True
            Else
                ret = False
            End If

            ' A separate short-lived connection is used so the shared connection's state is never
            ' touched.
            oleCon.Close()
            Return ret

        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        Finally
            If oleCon IsNot Nothing AndAlso oleCon.State <> ConnectionState.Closed Then
                oleCon.Close()
            End If
        End Try

    End Function

    Public Function DoesFieldExist(ByVal tblName As String, ByVal fldName As String) As Boolean
        Dim oleCon As OleDbConnection = Nothing
        Dim oleDa As OleDbDataAdapter
        Dim dt As New DataTable
        Dim ret As Boolean = False
        Dim strSQL As String

        Try
            oleCon = New OleDbConnection(_cnStr)
            oleCon.Open()

            ' TOP 1 keeps the read small; the column list is filled even when the table has no
            ' rows, so an empty table can still report a field.
            strSQL = "Select TOP 1 * from " & tblName

            oleDa = New OleDbDataAdapter(strSQL, oleCon)
            oleDa.Fill(dt)

            If dt.Columns.IndexOf(fldName) = -1 Then
                ret = False
            Else
                ret = True
            End If

        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        Finally
            ' Cleanup errors are swallowed so they can neither replace the result nor overwrite
            ' ErrMessage.
            Try
                dt = Nothing
                oleDa = Nothing
                If Not oleCon.State = ConnectionState.Closed Then oleCon.Close()
                oleCon.Dispose()
            Catch ex As Exception
            End Try
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Unlike GetDataTable, this opens a private connection for each call and returns Nothing
    ''' rather than an empty table on failure.
    ''' </summary>
    Public Function ExecuteReader(ByVal sql As String) As DataTable
        Dim oleCon As OleDbConnection = Nothing
        Dim oleCmd As OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        Dim dt As DataTable

        Try
            oleCon = New OleDbConnection(ConnectionStr)
            oleCmd = New OleDbCommand
            oleCmd.Connection = oleCon
            oleCon.Open()

            oleCmd.CommandText = sql
            dr = oleCmd.ExecuteReader

            dt = New DataTable
            dt.Load(dr)

            dr.Close()
            oleCon.Close()

            Return dt

        Catch ex As Exception
            _errMsg = ex.Message
            Return Nothing
        Finally
            ' Covers the path where an exception left the reader or connection open before the
            ' explicit Close calls ran.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            If oleCon IsNot Nothing AndAlso Not oleCon.State = ConnectionState.Closed Then oleCon.Close()
        End Try

    End Function

    Public Sub Dispose()
        Try
            ' A Closed or Broken connection is left as it is; any other state is closed before the
            ' reference is dropped.
            If Not _cn.State = ConnectionState.Closed And Not _cn.State = ConnectionState.Broken Then _cn.Close()
        Catch ex As Exception
            Dim s As String = ex.Message
        Finally
            _cn = Nothing
        End Try
    End Sub


End Class
