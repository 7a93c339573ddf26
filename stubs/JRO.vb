' Stand-in for JRO (Microsoft Jet and Replication Objects), the COM library that compacts a Jet
' database. The database here is SQLite (see OleDb.vb), so compaction writes a vacuumed copy.
Imports Mono.Data.Sqlite

Namespace Global.JRO

    Public Class JetEngine

        ''' <summary>Writes a compacted copy of the source database to the destination file.</summary>
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim strDest As String = Global.System.Data.OleDb.OleDbConnection.DataSourceOf(Destconnection)
            If IO.File.Exists(strDest) Then Throw New IO.IOException("Destination exists: " & strDest)
            Using con As New SqliteConnection("Data Source=" & Global.System.Data.OleDb.OleDbConnection.DataSourceOf(SourceConnection) & ";FailIfMissing=True")
                con.Open()
                Using cmd As New SqliteCommand("VACUUM INTO @dest", con)
                    cmd.Parameters.AddWithValue("@dest", strDest)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

    End Class

    Public Class JetEngineClass
        Inherits JetEngine
    End Class

End Namespace
