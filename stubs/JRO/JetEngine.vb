' Stands in for JRO (Jet and Replication Objects, COM): CompactDatabase writes a compacted copy of the
' source SQLite database into the destination file (VACUUM INTO) and throws when it can't.
Namespace JRO

    Public Class JetEngine
        ''' <summary>Both arguments are Jet connection strings; only their Data Source is used.</summary>
        Public Sub CompactDatabase(SourceConnection As String, Destconnection As String)
            Dim dest = OleDb.OleDbConnection.DataSourceOf(Destconnection)
            If IO.File.Exists(dest) Then Throw New IO.IOException("Database '" & dest & "' already exists.")
            Using cn As New OleDb.OleDbConnection(SourceConnection)
                cn.Open()
                Dim cmd As New OleDb.OleDbCommand("vacuum into ?", cn)
                cmd.Parameters.AddWithValue("@dest", dest)
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

End Namespace
