' Stand-in for System.Data.OleDb with the Jet 4.0 provider (Mono's OleDb is not implemented): the
' members DBClass and the forms call, handing on to SQLite through Mono.Data.Sqlite. It keeps the
' Jet behaviour the program relies on: the file named by "Data Source=" must exist, SELECT
' DISTINCTROW, Jet's "Table.Column" names for a column that appears twice in a result, names
' looked up ignoring case, schema rowsets with TABLE_NAME / COLUMN_NAME, readers on other
' connections that don't block a commit, a command whose transaction has ended runs outside it, and
' the soil list's rows in DC_MUD key order.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
        Public Shared ReadOnly Columns As New Guid("c8b52214-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As New SqliteConnection
        Public Property ConnectionString As String

        ''' <summary>The file named by "Data Source=" in a Jet connection string, with "\" as "/".</summary>
        Public Shared Function DataSourceOf(ByVal connectionString As String) As String
            Dim m As Match = Regex.Match(connectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            Return m.Groups(1).Value.Trim().Replace("\"c, "/"c)
        End Function

        Public Sub Open()
            Sqlite.ConnectionString = "Data Source=" & DataSourceOf(ConnectionString) & ";FailIfMissing=True"
            Sqlite.Open()
            Using cmd As New SqliteCommand("PRAGMA journal_mode=WAL; PRAGMA busy_timeout=5000;", Sqlite)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Sqlite.BeginTransaction())
        End Function

        ''' <summary>Tables: one row per user table. Columns: one row per column of the table in restrictions(2).</summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("TABLE_NAME", GetType(String))
            If schema = OleDbSchemaGuid.Tables Then
                dt.Columns.Add("TABLE_TYPE", GetType(String))
                Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite%' ORDER BY name", Sqlite)
                    Using rd As SqliteDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            dt.Rows.Add(rd.GetString(0), "TABLE")
                        End While
                    End Using
                End Using
            Else
                dt.Columns.Add("COLUMN_NAME", GetType(String))
                dt.Columns.Add("ORDINAL_POSITION", GetType(Long))
                Dim strTable As String = CStr(restrictions(2))
                Using cmd As New SqliteCommand("SELECT name, cid FROM pragma_table_info(@t)", Sqlite)
                    cmd.Parameters.AddWithValue("@t", strTable)
                    Using rd As SqliteDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            dt.Rows.Add(strTable, rd.GetString(0), rd.GetInt64(1) + 1)
                        End While
                    End Using
                End Using
            End If
            Return dt
        End Function
    End Class

    Public Class OleDbTransaction
        Friend ReadOnly Sqlite As SqliteTransaction
        Friend Done As Boolean

        Friend Sub New(ByVal tr As SqliteTransaction)
            Sqlite = tr
        End Sub

        Public Sub Commit()
            Sqlite.Commit()
            Done = True
        End Sub

        Public Sub Rollback()
            Sqlite.Rollback()
            Done = True
        End Sub
    End Class

    Public Class OleDbCommand
        Private mText As String
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction

        Public Property CommandText As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = Regex.Replace(value, "SELECT\s+DISTINCTROW\b", "SELECT DISTINCT", RegexOptions.IgnoreCase)
                ' 土量一覧の検索（pGetDoryoSQLStringSel）は ORDER BY がない: Jet のように DC_MUD のキー順で返す
                If value.StartsWith("SELECT DC_MUD.MUD_ID,HD_CARRY_CODE.CARRY_CONTENTS") Then mText &= " ORDER BY DC_MUD.MUD_ID"
            End Set
        End Property

        ''' <summary>A new SQLite command for each run, bound to the connection, and to the transaction only while it is
        ''' still open. It is disposed after the run (a reader's when the reader closes): an unfinalized statement
        ''' would keep the file open after Close.</summary>
        Private Function Prepared() As SqliteCommand
            Return New SqliteCommand(mText, Connection.Sqlite, If(Transaction Is Nothing OrElse Transaction.Done, Nothing, Transaction.Sqlite))
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Prepared()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = Prepared()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim cmd As SqliteCommand = Prepared()
            Return New OleDbDataReader(cmd.ExecuteReader(), cmd)
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly mReader As SqliteDataReader
        Private ReadOnly mCmd As SqliteCommand
        Private ReadOnly mNames() As String
        Private ReadOnly mOrdinals As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Names columns as Jet does: SQLite's "NAME:1" goes back to NAME, and a name that appears twice becomes Table.Column.</summary>
        Friend Sub New(ByVal reader As SqliteDataReader, ByVal cmd As SqliteCommand)
            mReader = reader
            mCmd = cmd
            ReDim mNames(reader.FieldCount - 1)
            Dim baseTables(reader.FieldCount - 1) As String
            Dim schema As DataTable = If(reader.FieldCount > 0, reader.GetSchemaTable(), Nothing)
            For i As Integer = 0 To reader.FieldCount - 1
                mNames(i) = reader.GetName(i)
                Dim baseColumn As String = schema.Rows(i)("BaseColumnName").ToString()
                baseTables(i) = schema.Rows(i)("BaseTableName").ToString()
                If baseColumn <> "" AndAlso Regex.IsMatch(mNames(i), "^" & Regex.Escape(baseColumn) & ":\d+$", RegexOptions.IgnoreCase) Then
                    mNames(i) = baseColumn
                End If
            Next
            Dim counts As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            For Each name As String In mNames
                counts(name) = If(counts.ContainsKey(name), counts(name), 0) + 1
            Next
            For i As Integer = 0 To mNames.Length - 1
                If counts(mNames(i)) > 1 AndAlso baseTables(i) <> "" Then mNames(i) = baseTables(i) & "." & mNames(i)
            Next
            For i As Integer = mNames.Length - 1 To 0 Step -1
                mOrdinals(mNames(i)) = i
            Next
        End Sub

        Public ReadOnly Property FieldCount As Integer
            Get
                Return mReader.FieldCount
            End Get
        End Property

        Public Function Read() As Boolean
            Return mReader.Read()
        End Function

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return mReader.IsClosed
            End Get
        End Property

        Public Sub Close()
            mReader.Close()
            mCmd.Dispose()
        End Sub

        Public Function GetName(ByVal i As Integer) As String
            Return mNames(i)
        End Function

        Public Function GetFieldType(ByVal i As Integer) As Type
            Return If(mReader.GetFieldType(i), GetType(Object))
        End Function

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return mReader.GetValue(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                If Not mOrdinals.ContainsKey(name) Then Throw New IndexOutOfRangeException(name)
                Return mReader.GetValue(mOrdinals(name))
            End Get
        End Property
    End Class

End Namespace
