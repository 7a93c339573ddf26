' Wraps one Jet OLE DB database file behind helper methods that take SQL strings and show failures
' in a message box instead of throwing. The constructor opens a main connection with a shared
' command. The scalar, non-query, table, code-list and item methods all use that connection. It
' also opens three reader connections, each with its own command, which only DataReader uses, so
' its readers can stay open while the main connection keeps working. Most methods return -1 for
' success and 0 for failure, or Nothing on failure; check IsEnabled after construction and call
' DisconnectDatabase to close every connection.
Option Strict On

Imports System
Imports System.Data
Imports System.Data.OleDb

Public Class DBClass

    ''' <summary>
    ''' One row of a code lookup as filled by GetCodeData: column 0, column 1 and, when the query
    ''' returns a third column, column 2.
    ''' </summary>
    Structure typCodeList
        Dim strCode As String
        Dim strNaiyou As String
        Dim strSetumei As String
    End Structure
    '接続！！
    Private _conn As New OleDb.OleDbConnection
    ''' <summary>
    ''' Every method except DataReader uses this command, so its CommandText and Transaction carry
    ''' over from one call to the next.
    ''' </summary>
    Private _cmd As New OleDb.OleDbCommand
    ''' <summary>
    ''' Three reader connections (indexes 0 to 2), each paired with the command at the same index in
    ''' _cmdR; DataReader leaves its reader open on one of them.
    ''' </summary>
    Private _conR(2) As OleDb.OleDbConnection
    Private _cmdR(2) As OleDb.OleDbCommand
    ''' <summary>
    ''' Becomes True only after every connection in the constructor has opened.
    ''' </summary>
    Private _Enabled As Boolean = False

    Private _strMdbPath As String
    Private _strError As String
    ''' <summary>
    ''' Row count from the latest ExecuteNonQuery or ExecuteQuery; a failed call leaves the previous
    ''' count in place.
    ''' </summary>
    Private _recordsAffected As Integer

    Public Sub New(ByVal strMdbPath As String)
        Try
            _strMdbPath = strMdbPath

            _conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & _strMdbPath
            _conn.Open()
            _cmd.Connection = _conn

            'こっちもリーダー用に
            For i As Integer = 0 To _conR.Length - 1
                _conR(i) = New OleDbConnection
                _cmdR(i) = New OleDbCommand
                _conR(i).ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & _strMdbPath
                _conR(i).Open()
                _cmdR(i).Connection = _conR(i)
            Next

            _Enabled = True
        Catch ex As Exception
            ' If any connection fails to open, the error text is kept, the main connection is
            ' closed and dropped, and _Enabled stays False.
            _strError = ex.Message

            If Not _conn Is Nothing Then
                _conn.Close()
            End If
            _conn = Nothing
        End Try

    End Sub
    'データベースファイルパスを返す
    Public ReadOnly Property MdbPath() As String
        Get
            MdbPath = _strMdbPath
        End Get
    End Property
    '変更レコード数を返す !!3/16
    Public ReadOnly Property RecordAffected() As Integer
        Get
            RecordAffected = _recordsAffected
        End Get
    End Property

    ''' <summary>
    ''' Closes the main connection and each reader connection, carrying on past a failed close so
    ''' every slot is still set to Nothing; returns False if any close threw, keeping the last error
    ''' text.
    ''' </summary>
    Public Function DisconnectDatabase() As Boolean
        DisconnectDatabase = True
        Try
            If Not _conn Is Nothing Then
                _conn.Close()
            End If
        Catch ex As Exception
            _strError = ex.Message
            DisconnectDatabase = False
        End Try
        _conn = Nothing

        For i As Integer = 0 To _conR.Length - 1
            Try
                If Not _conR(i) Is Nothing Then
                    _conR(i).Close()
                End If
            Catch ex As Exception
                _strError = ex.Message
                DisconnectDatabase = False
            End Try
            _conR(i) = Nothing
        Next

    End Function

    Public Function IsEnabled() As Boolean
        IsEnabled = _Enabled

    End Function

    Public Function GetDbSchemaTable() As DataTable
        Dim dt As DataTable
        Try
            ' The restrictions are catalog, schema, table name and type; only the type TABLE is
            ' given, so user tables are listed without views.
            dt = _conn.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, _
                New Object() {Nothing, Nothing, Nothing, "TABLE"})
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "例外発生")
        End Try
        Return Nothing
    End Function

    Public Function GetColumns(ByVal strTableName As String) As DataTable
        Dim dt As DataTable
        Try
            dt = _conn.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Columns, _
                New Object() {Nothing, Nothing, strTableName, Nothing})
            Return dt
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "例外発生")
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' The transaction belongs to the main connection, so it must be passed to ExecuteNonQuery for
    ''' statements to run inside it; Nothing comes back when it cannot start, for example while
    ''' another is pending, since OleDb connections do not allow parallel transactions.
    ''' </summary>
    Public Function BeginTansaction() As OleDb.OleDbTransaction
        Dim tr As OleDb.OleDbTransaction = Nothing
        Try
            tr = _conn.BeginTransaction()
        Catch ex As System.Exception
            MessageBox.Show(ex.ToString, "例外発生")
            tr = Nothing
        End Try
        Return tr
    End Function
    'データーベースを最適化、データの圧縮
    Public Function CompactDatabase(ByVal strNewDB As String) As Short

        Dim jetEng As JRO.JetEngine
        Dim strConn As String
        Dim strConnNew As String
        ' -1 is the success value; the catch returns 0 instead.
        Dim ans As Short = -1

        jetEng = New JRO.JetEngineClass

        strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Me._strMdbPath
        strConnNew = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strNewDB

        Try
            jetEng.CompactDatabase(strConn, strConnNew)
        Catch ex As System.Exception
            MessageBox.Show(ex.ToString, "例外発生")
            Return 0
        End Try

        Return ans
    End Function

    Public Function ExecuteScalar(ByVal strSQL As String) As Object
        Dim obj As Object
        obj = Nothing
        Try
            _cmd.CommandText = strSQL
            ' CStr converts the first column of the first row to a String; on failure obj stays
            ' Nothing after the message box.
            obj = CStr(_cmd.ExecuteScalar)
        Catch ex As System.Exception
            MessageBox.Show(ex.ToString, "例外発生")
        End Try
        Return obj
    End Function

    ' SQL文を実行する(1レコード更新)
    Public Function ExecuteNonQuery(ByVal strSQL As String, ByRef tr As OleDbTransaction) As Short

        Dim ans As Short = -1
        Try
            ' The command must be enlisted because OleDb refuses to run a command on a connection
            ' with a pending transaction otherwise; the transaction then stays set on the shared
            ' command for later calls.
            _cmd.Transaction = tr
            _cmd.CommandText = strSQL
            '3.16
            _recordsAffected = _cmd.ExecuteNonQuery() '変更レコード数
        Catch ex As System.Exception
            MessageBox.Show(ex.ToString, "例外発生")
            Return 0
        End Try

        ' Returns -1 on success whatever the row count; an UPDATE touching 3 rows gives -1 here
        ' and 3 in RecordAffected.
        Return ans

    End Function
    ' SQL文を実行する(1レコード挿入・更新)
    Public Function ExecuteQuery(ByVal strSQL As String) As Short

        Dim ans As Short = -1
        Try
            ' Runs with whatever Transaction the shared command still holds from the last
            ' ExecuteNonQuery call.
            _cmd.CommandText = strSQL
            '3.16
            _recordsAffected = _cmd.ExecuteNonQuery() '変更レコード数
        Catch ex As System.Exception
            MessageBox.Show(ex.ToString, "例外発生")
            Return 0
        End Try

        Return ans

    End Function
    ' SQL文を実行する(データリーダーで取得)
    Public Function DataReader(ByVal strSQL As String, ByRef dr As OleDbDataReader) As Short
        ' Uses reader connection 0.
        Return DataReader(0, strSQL, dr)
    End Function

    ''' <summary>
    ''' useCon picks reader slot 0 to 2; an index outside that range throws inside the Try and
    ''' returns 0. The reader stays open for the caller, who must close it before that slot runs
    ''' another reader, because a connection allows only one open reader.
    ''' </summary>
    Public Function DataReader(ByVal useCon As Integer, ByVal strSQL As String, ByRef dr As OleDbDataReader) As Short

        Dim ans As Short = -1
        'ダメな時はインスタンスメンバーにlegacyDataSupport = Trueを追加
        Try
            _cmdR(useCon).CommandText = strSQL
            dr = _cmdR(useCon).ExecuteReader()
        Catch ex As System.Exception
            MessageBox.Show(ex.ToString, "例外発生")
            Return 0
        End Try

        Return ans

    End Function
    'SQL文の実行（データテーブルを取得）
    Public Function GetDataTable(ByVal strSQL As String) As DataTable
        'こんなに書かなくても
        Dim dr As OleDbDataReader = Nothing
        Dim ds As New DataSet
        Dim dt As DataTable = Nothing

        Dim i As Integer
        Dim dw As DataRow

        'データセットから取得、それをデータテーブルに入れる

        Try
            _cmd.CommandText = strSQL
            dr = _cmd.ExecuteReader()

            '■データテーブルにカラムを追加
            ds.Tables.Add("DataTable")
            dt = ds.Tables(0)
            ' Each column copies its field's name and .NET type from the reader, so SELECT code,
            ' name yields a two-column table typed like the source.
            For i = 0 To dr.FieldCount - 1
                dt.Columns.Add(dr.GetName(i), dr.GetFieldType(i))
            Next
            '■データをデータリーダーからデータテーブルにコピー
            While dr.Read()
                dw = dt.NewRow()
                For i = 0 To dr.FieldCount - 1
                    dw(i) = dr(i)
                Next
                dt.Rows.Add(dw)
            End While


        Catch ex As System.Exception
            MessageBox.Show(ex.ToString, "例外発生")
            ' Any failure, even after some rows were copied, returns Nothing rather than a partial
            ' table.
            dt = Nothing
        Finally
            ' Closing in Finally frees the main connection for the next command, which it cannot
            ' run while a reader is open.
            If Not dr Is Nothing Then
                dr.Close()
                dr = Nothing
            End If
        End Try

        Return dt

    End Function
    'コードとその内容を取得
    Public Function GetCodeData(ByRef codeList() As typCodeList, ByVal strSQL As String) As Short

        Dim dr As OleDbDataReader = Nothing
        Dim ix As Integer = 0
        Dim ans As Short = -1
        Try
            _cmd.CommandText = strSQL
            dr = _cmd.ExecuteReader()

            '■ 1要素目にはカラの構造体を設定しておく
            ReDim codeList(0)
            codeList(0).strCode = ""
            codeList(0).strNaiyou = ""
            codeList(0).strSetumei = ""

            '■ レコードセットからコードリストへコピー
            While dr.Read

                ix += 1
                ' Each row grows the array by one, so rows land at index 1 upward; three rows give
                ' an array of four with the blank entry at 0.
                ReDim Preserve codeList(ix)

                ' A DBNull in column 0 makes CStr throw, ending the copy with ans 0 while the
                ' entries already copied stay in codeList.
                codeList(ix).strCode = CStr(dr(0))
                If IsDBNull(dr(1)) = False Then
                    codeList(ix).strNaiyou = CStr(dr(1))
                Else
                    codeList(ix).strNaiyou = ""
                End If

                ' With only two columns strSetumei is left as Nothing rather than an empty string.
                If dr.FieldCount > 2 Then
                    If IsDBNull(dr(2)) = False Then
                        codeList(ix).strSetumei = CStr(dr(2))
                    Else
                        codeList(ix).strSetumei = ""
                    End If
                End If
            End While


        Catch ex As System.Exception
            MessageBox.Show(ex.ToString, "例外発生")
            ans = 0
        Finally
            If Not dr Is Nothing Then
                dr.Close()
            End If
        End Try

        ' -1 on success, 0 on any failure.
        Return ans

    End Function

    ' SQL文を実行する(1レコード1項目の検索結果0を返却)
    Public Function GetItem(ByVal strSQL As String) As Object

        Dim dr As OleDbDataReader = Nothing
        Dim obj, ans As Object
        obj = Nothing
        ans = -1

        Try
            _cmd.CommandText = strSQL
            dr = _cmd.ExecuteReader()
            ' Each row overwrites obj, so with several rows the first column of the last row is
            ' returned; no rows gives Nothing.
            While dr.Read
                obj = dr(0)
            End While
        Catch ex As System.Exception
            MessageBox.Show(ex.ToString, "例外発生")
            ans = 0
        Finally
            If Not dr Is Nothing Then
                dr.Close()
            End If
        End Try
        Return obj
    End Function
    ' SQL文を実行する(1レコード複数項目の検索結果0を返却)
    Public Function GetMultiItem(ByVal strSQL As String) As Object()
        Dim dr As OleDbDataReader = Nothing
        Dim objList() As Object = Nothing
        Dim i As Integer

        Dim ans As Object = -1
        Try

            _cmd.CommandText = strSQL
            dr = _cmd.ExecuteReader()

            ' Using FieldCount as the upper bound makes FieldCount + 1 slots; only the first
            ' FieldCount are filled and the last stays Nothing.
            ReDim objList(dr.FieldCount)
            ' As in GetItem, each row overwrites the values, so the last row wins; with no rows
            ' every slot stays Nothing.
            While dr.Read
                For i = 0 To dr.FieldCount - 1
                    objList(i) = dr(i)
                Next
            End While

        Catch ex As System.Exception
            MessageBox.Show(ex.ToString, "例外発生")
            ans = 0

        Finally
            If Not dr Is Nothing Then
                dr.Close()
            End If
        End Try

        ' An error before the ReDim returns Nothing; an error after it returns the array as filled
        ' so far.
        Return objList

    End Function

    'DB用stringを作成
    Public Function GetByString(ByVal objVal As Object) As String
        ' Both Nothing and DBNull give an empty string, so reader values can go straight into text
        ' fields.
        Dim ans As String = ""
        If (Not objVal Is Nothing) Then
            If Not IsDBNull(objVal) Then
                ans = CStr(objVal)
            End If
        End If
        Return ans
    End Function

End Class
