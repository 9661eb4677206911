' Stands in for System.Data.OleDb with the Jet 4 provider (Mono's OleDb is unimplemented):
' the .kpd files are SQLite databases, opened through Mono.Data.Sqlite; Jet SQL is translated (JetSql.vb).
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Friend Inner As SqliteConnection
        Friend Tx As OleDbTransaction

        Public Sub New(connectionString As String)
            Inner = New SqliteConnection("Data Source=" & DataSourceOf(connectionString) & ";FailIfMissing=True")
        End Sub

        ''' <summary>The Data Source of a Jet connection string as a file path (backslashes become slashes).</summary>
        Public Shared Function DataSourceOf(connectionString As String) As String
            Dim m = Regex.Match(connectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ArgumentException("No Data Source in the connection string.")
            Return m.Groups(1).Value.Trim.Trim(""""c).Replace("\", "/")
        End Function

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Tx = Nothing
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
            Inner.Dispose()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand With {.Connection = Me}
        End Function

        Public Function BeginTransaction() As OleDbTransaction
            Tx = New OleDbTransaction(Me, Inner.BeginTransaction())
            Return Tx
        End Function

        ''' <summary>Only OleDbSchemaGuid.Tables: the user tables, restricted by name (third restriction).</summary>
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            ' The schema Guid is never read, so any schema gives this table list. Only the
            ' TABLE_NAME and TABLE_TYPE columns come back, where the real provider returns more
            ' columns for OleDbSchemaGuid.Tables.
            Dim name = If(restrictions IsNot Nothing AndAlso restrictions.Length > 2, restrictions(2), Nothing)
            Dim cmd As New OleDbCommand("select name as TABLE_NAME, 'TABLE' as TABLE_TYPE from sqlite_master where type = 'table'" &
                                        " and name not like 'sqlite%'" & If(name Is Nothing, "", " and name = ? collate nocase"), Me)
            If name IsNot Nothing Then cmd.Parameters.AddWithValue("@name", name)
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())
            Return dt
        End Function
    End Class

    Public Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbTransaction
        Friend Inner As SqliteTransaction
        Public ReadOnly Property Connection As OleDbConnection

        Friend Sub New(cn As OleDbConnection, tx As SqliteTransaction)
            Connection = cn
            Inner = tx
        End Sub

        Public Sub Commit()
            Inner.Commit()
            Connection.Tx = Nothing
        End Sub

        Public Sub Rollback()
            Inner.Rollback()
            Connection.Tx = Nothing
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    ''' <summary>Positional parameters: the n-th one fills the n-th ? marker, whatever its name.</summary>
    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name, .Value = value}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(sql As String, cn As OleDbConnection)
            CommandText = sql
            Connection = cn
        End Sub

        ''' <summary>A Mono.Data.Sqlite command with the translated SQL and the parameters bound by position.</summary>
        Private Function Build() As SqliteCommand
            Dim names As New List(Of String)
            Dim cmd As New SqliteCommand(JetSql.Translate(CommandText, names), Connection.Inner)
            ' The command joins the connection's open transaction on its own and never reads its
            ' Transaction property. The real provider instead throws when a connection with a
            ' pending transaction runs a command whose Transaction is not set.
            If Connection.Tx IsNot Nothing Then cmd.Transaction = Connection.Tx.Inner
            For i = 0 To names.Count - 1
                cmd.Parameters.Add(New SqliteParameter(names(i), JetSql.ToSqlite(Parameters(i).Value)))
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd = Build()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Using cmd = Build(), r = cmd.ExecuteReader()
                Return New OleDbDataReader(JetSql.ReadAll(r))
            End Using
        End Function

        ''' <summary>First column of the first row; Nothing when there is no row (or the SQL is no query).</summary>
        Public Function ExecuteScalar() As Object
            Dim dt = ExecuteReader().Table
            If dt.Rows.Count = 0 OrElse dt.Columns.Count = 0 Then Return Nothing
            Return dt.Rows(0)(0)
        End Function

        ''' <summary>
        ''' Empty here: Build creates and disposes its SQLite command on every run, so nothing is
        ''' held between calls.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>The whole result is read at once (typed as Jet types it), so no statement stays open on the file.</summary>
    Public Class OleDbDataReader
        Inherits Common.DbDataReader
        Friend ReadOnly Table As DataTable
        Private ReadOnly R As DataTableReader

        Friend Sub New(dt As DataTable)
            Table = dt
            R = dt.CreateDataReader()
        End Sub

        Public Overrides ReadOnly Property Depth As Integer = 0
        Public Overrides ReadOnly Property RecordsAffected As Integer = -1
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return R.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return R.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return R.IsClosed
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(i As Integer) As Object
            Get
                Return R(i)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return R(name)
            End Get
        End Property
        Public Overrides Sub Close()
            R.Close()
        End Sub
        Public Overrides Function Read() As Boolean
            Return R.Read()
        End Function
        Public Overrides Function NextResult() As Boolean
            Return R.NextResult()
        End Function
        Public Overrides Function GetSchemaTable() As DataTable
            Return R.GetSchemaTable()
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return R.GetEnumerator()
        End Function
        Public Overrides Function GetName(i As Integer) As String
            Return R.GetName(i)
        End Function
        Public Overrides Function GetOrdinal(name As String) As Integer
            Return R.GetOrdinal(name)
        End Function
        Public Overrides Function GetDataTypeName(i As Integer) As String
            Return R.GetDataTypeName(i)
        End Function
        Public Overrides Function GetFieldType(i As Integer) As Type
            Return R.GetFieldType(i)
        End Function
        Public Overrides Function GetValue(i As Integer) As Object
            Return R.GetValue(i)
        End Function
        Public Overrides Function GetValues(values As Object()) As Integer
            Return R.GetValues(values)
        End Function
        Public Overrides Function IsDBNull(i As Integer) As Boolean
            Return R.IsDBNull(i)
        End Function
        Public Overrides Function GetBoolean(i As Integer) As Boolean
            Return R.GetBoolean(i)
        End Function
        Public Overrides Function GetByte(i As Integer) As Byte
            Return R.GetByte(i)
        End Function
        Public Overrides Function GetBytes(i As Integer, o As Long, buf As Byte(), bo As Integer, n As Integer) As Long
            Return R.GetBytes(i, o, buf, bo, n)
        End Function
        Public Overrides Function GetChar(i As Integer) As Char
            Return R.GetChar(i)
        End Function
        Public Overrides Function GetChars(i As Integer, o As Long, buf As Char(), bo As Integer, n As Integer) As Long
            Return R.GetChars(i, o, buf, bo, n)
        End Function
        Public Overrides Function GetDateTime(i As Integer) As Date
            Return R.GetDateTime(i)
        End Function
        Public Overrides Function GetDecimal(i As Integer) As Decimal
            Return R.GetDecimal(i)
        End Function
        Public Overrides Function GetDouble(i As Integer) As Double
            Return R.GetDouble(i)
        End Function
        Public Overrides Function GetFloat(i As Integer) As Single
            Return R.GetFloat(i)
        End Function
        Public Overrides Function GetGuid(i As Integer) As Guid
            Return R.GetGuid(i)
        End Function
        Public Overrides Function GetInt16(i As Integer) As Short
            Return R.GetInt16(i)
        End Function
        Public Overrides Function GetInt32(i As Integer) As Integer
            Return R.GetInt32(i)
        End Function
        Public Overrides Function GetInt64(i As Integer) As Long
            Return R.GetInt64(i)
        End Function
        Public Overrides Function GetString(i As Integer) As String
            Return R.GetString(i)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Public Property SelectCommand As OleDbCommand

        Public Sub New(cmd As OleDbCommand)
            SelectCommand = cmd
        End Sub

        Public Sub New(sql As String, cn As OleDbConnection)
            SelectCommand = New OleDbCommand(sql, cn)
        End Sub

        Public Function Fill(dt As DataTable) As Integer
            Dim n = dt.Rows.Count
            dt.Load(SelectCommand.ExecuteReader())
            Return dt.Rows.Count - n
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
