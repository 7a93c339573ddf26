' Starts the application: Main reads the version numbers and stops if another copy is already
' running. It then loads the default period codes and the survey year range from the INI settings,
' builds the database path, runs the optimisation step, opens the shared gclsDB connection and
' shows the main form. Main treats -1 from each step as success. It stops at the first failure,
' except after optimisation, where it reports the error and carries on. The code-master and field
' checks must come after the database is opened, because they query gclsDB.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb


Module basMain

    ''' <summary>
    ''' Compacts one Jet database file into another through JRO, building a Jet 4.0 OLE DB
    ''' connection string for each path. It returns -1 when the engine call completes, and 0 after
    ''' showing the exception text in a message box.
    ''' </summary>
    Public Function CompactDatabase(ByVal strOldDB As String, ByVal strNewDB As String) As Short

        Dim objJEngine As JRO.JetEngine
        Dim strDestConn, strSourceConn As String

        ' -1 is set before the call, so only the Catch branch can change the result to 0.
        CompactDatabase = -1

        objJEngine = New JRO.JetEngine

        strSourceConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strOldDB
        strDestConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strNewDB

        Try
            objJEngine.CompactDatabase(strSourceConn, strDestConn)

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "例外発生")
            CompactDatabase = 0

        End Try

    End Function

    '二重起動の判定：自分以外に同じプログラムのプロセスがあれば True
    '（Mono ではほかのプロセスの名前が mono になるため、そのコマンドラインも見る）
    Private Function PrevInstance() As Boolean
        Dim prcMe As Process = Process.GetCurrentProcess
        Dim strExe As String = IO.Path.GetFileName(GetType(basMain).Assembly.Location)
        For Each prc As Process In Process.GetProcesses
            Try
                If prc.Id = prcMe.Id Then Continue For
                ' A second process with the same process name counts as a duplicate at once,
                ' before /proc is read.
                If prc.ProcessName = prcMe.ProcessName Then Return True
                ' /proc/<id>/cmdline holds the process arguments separated by NUL characters; the
                ' first is the executable being run.
                Dim strArgs() As String = IO.File.ReadAllText("/proc/" & prc.Id & "/cmdline").Split(ChrW(0))
                ' A match needs a runtime name starting with mono and any argument equal to this
                ' assembly's file name, e.g. the arguments mono and myapp.exe while this assembly
                ' is myapp.exe.
                If IO.Path.GetFileName(strArgs(0)).StartsWith("mono") AndAlso Array.Exists(strArgs, Function(a) IO.Path.GetFileName(a) = strExe) Then Return True
            Catch ex As Exception
                '終了中のプロセス、/proc の無い環境は数えない
            End Try
        Next
        Return False
    End Function

    '----------------------------------------------------
    '   main
    '公共工事土量調査システム　初期処理
    '----------------------------------------------------
    Sub Main()
        Dim Ignore As Object = Nothing
        Dim test As String
        Dim test1 As Short
        Dim test2 As String


        'VERSION読込み
        gstrVerMajor = My.Application.Info.Version.Major
        gstrVerMinor = My.Application.Info.Version.Minor
        gstrVerRevision = My.Application.Info.Version.Revision

        Dim stErr As String
        Dim shtMB As Short

        '二重起動チェック
        If PrevInstance() Then
            ' On a duplicate start, Main reports the message and returns before any settings or
            ' database work.
            test = "既に起動されています｡"
            test1 = 3
            test2 = "公共工事土量調査入力システム"
            pPutErrMsg(test, test1, test2, Ignore)
            Exit Sub
        End If

        '調査期間(年度)コードをクリア
        Array.Clear(gstrDefKikan, 0, gstrDefKikan.Length)

        '調査期間(年度)デフォルト取得
        gblnDefKikanUmu = mGetDefKikan()

        '調査期間(年度)開始年度
        gstrTyousaTimeS = pGetINI("RESEARCH_YEAR", _
                                              "START", "")

        '調査期間(年度)終了年度
        gstrTyousaTimeE = pGetINI("RESEARCH_YEAR", _
                                              "END", "")

        '土質区分ヘルプ 
        gstrHelpFName = "土質区分ヘルプ.jpg"
        Dim strDbName As String

        'データベースパス取得
        strDbName = pGetINI("PATH", _
                                              "MDB", "")
        ' The PATH/MDB file name is placed under the application directory; an empty setting
        ' leaves only the directory and a trailing backslash.
        gstrDBName = My.Application.Info.DirectoryPath & "\" & strDbName

        Dim intPubRet As Short

        'データベース最適化
        intPubRet = pFitDataBase(gstrDBName)

        ' A failed optimisation is only reported, and startup still goes on to open the database.
        If intPubRet <> -1 Then
            stErr = "DBの最適化に失敗しました。"
            shtMB = 3
            test2 = "公共工事土量調査入力システム"
            pPutErrMsg(stErr, shtMB, test2, Ignore)
        End If

        'データベースオープン

        gclsDB = New DBClass(gstrDBName)
        ' Every later check queries gclsDB, so an unusable connection ends startup here.
        If gclsDB.IsEnabled = False Then

            stErr = "データベースに接続できません。"
            shtMB = 3
            test2 = "公共工事土量調査入力システム"
            pPutErrMsg(stErr, shtMB, test2, Ignore)
            Exit Sub
        End If

        'コードマスタの存在チェック
        intPubRet = pGetCombData()

        ' As with the other checks, a value other than -1 stops startup after the message.
        If intPubRet <> -1 Then
            stErr = "データベースから値を取得できませんでした｡"
            shtMB = 3
            test2 = "公共工事土量調査入力システム"
            pPutErrMsg(stErr, shtMB, test2, Ignore)
            Exit Sub
        End If

        ' A result other than -1 means the import history table is missing or empty, its highest
        ' version is below 4, or the check failed. The user is then told to run the code data
        ' import first.
        intPubRet = mCheckInpMaster()

        If intPubRet <> -1 Then
            stErr = "コードデータの取り込み処理を行ってください。"
            shtMB = 0
            test2 = "公共工事土量調査入力システム"
            pPutErrMsg(stErr, shtMB, test2, Ignore)
            Exit Sub
        End If

        ' Each call returns -1 both when the column already exists and when the ALTER TABLE
        ' commits, so repeated starts leave existing columns untouched.
        intPubRet = pAddField(gclsDB, "DC_MUD", "ADJUSTMENT_CONTENTS", _
                                            "TEXT(100)")

        If intPubRet <> -1 Then
            stErr = "フィールドの追加に失敗しました"
            shtMB = 0
            test2 = "公共工事土量調査入力システム"
            pPutErrMsg(stErr, shtMB, test2, Ignore)
            Exit Sub
        End If

        intPubRet = pAddField(gclsDB, "DC_MUD", "CARRY_LAST_CONTENTS", _
                                             "TEXT(100)")

        If intPubRet <> -1 Then
            stErr = "フィールドの追加に失敗しました"
            shtMB = 0
            test2 = "公共工事土量調査入力システム"
            pPutErrMsg(stErr, shtMB, test2, Ignore)
            Exit Sub
        End If

        'フォームの表示
        gFrmMain = New frmMain
        ' Run blocks until the main form closes.
        System.Windows.Forms.Application.Run(gFrmMain)
        System.Windows.Forms.Application.Exit()

    End Sub


    ''' <summary>
    ''' Reads the KIKAN_CODE keys KIKANDAI, KIKANTYU, KIKANSYOU and KIKANSAI, trimmed, into
    ''' gstrDefKikan slots 0 to 3. The result starts True and turns False if any key is blank, yet
    ''' every slot is still written, blank ones as empty strings. An error jumps to L0 and returns
    ''' False.
    ''' </summary>
    Private Function mGetDefKikan() As Boolean
        On Error GoTo L0

        Dim strKital As String
        Dim strSec As String
        Dim strKey As String

        mGetDefKikan = True

        strSec = "KIKAN_CODE"
        strKey = "KIKANDAI"
        strKital = Trim(pGetINI(strSec, strKey, ""))

        If strKital <> "" Then
            gstrDefKikan(0) = strKital
        Else
            gstrDefKikan(0) = ""
            ' And False always gives False, so once cleared the flag stays False for the remaining
            ' keys.
            mGetDefKikan = mGetDefKikan And False
        End If

        strSec = "KIKAN_CODE"
        strKey = "KIKANTYU"
        strKital = Trim(pGetINI(strSec, strKey, ""))

        If strKital <> "" Then
            gstrDefKikan(1) = strKital
        Else
            gstrDefKikan(1) = ""
            mGetDefKikan = mGetDefKikan And False
        End If

        strSec = "KIKAN_CODE"
        strKey = "KIKANSYOU"
        strKital = Trim(pGetINI(strSec, strKey, ""))

        If strKital <> "" Then
            gstrDefKikan(2) = strKital
        Else
            gstrDefKikan(2) = ""
            mGetDefKikan = mGetDefKikan And False
        End If

        strSec = "KIKAN_CODE"
        strKey = "KIKANSAI"
        strKital = Trim(pGetINI(strSec, strKey, ""))

        If strKital <> "" Then
            gstrDefKikan(3) = strKital
        Else
            gstrDefKikan(3) = ""
            mGetDefKikan = mGetDefKikan And False
        End If

        Exit Function

L0:
        mGetDefKikan = False

    End Function


    ''' <summary>
    ''' Returns -1 only when DC_MASTER_IMPORT_HISTORY exists, has at least one VERSION value and its
    ''' highest VERSION is 4 or more. A missing table, an empty table, a lower version or any error
    ''' all end at L1 with 0.
    ''' </summary>
    Private Function mCheckInpMaster() As Short
        'コードマスター入り込み表のレコードカウント、最終バージョンの取得

        On Error GoTo L1

        Dim strTbl As String
        Dim intCount As Short
        Dim objRCount As Object
        Dim strSQL As String

        strTbl = "DC_MASTER_IMPORT_HISTORY"
        intCount = 0
        intCount = pChkExistTable(gclsDB, strTbl)
        ' pChkExistTable gives -1 for a present table, so the empty Then branch sends a missing
        ' table straight to L1.
        If intCount <> -1 Then
        Else
            intCount = 0
            strSQL = "SELECT COUNT(VERSION) FROM " & strTbl

            objRCount = gclsDB.ExecuteScalar(strSQL)
            intCount = CInt(gclsDB.ExecuteScalar(strSQL))

            If intCount = 0 Then
                GoTo L1
            End If

            strSQL = "SELECT MAX(VERSION) FROM " & strTbl
            ' The highest version is kept in the shared glngMasterVer, e.g. rows with versions 2
            ' and 5 store 5.
            glngMasterVer = CInt(gclsDB.ExecuteScalar(strSQL))

            ' The string 4 is converted for a numeric comparison, so version 3 falls through to 0
            ' while 4 or above returns -1.
            If glngMasterVer < "4" Then
            Else
                mCheckInpMaster = -1
                Exit Function
            End If
        End If
L1:
        mCheckInpMaster = 0
    End Function

    '================================================
    'データベースにフィールドを追加する
    '================================================
    Function pAddField(ByRef rObject As DBClass, ByRef rstrTbl As String, _
                       ByRef rstrField As String, ByRef rstrType As String) As Integer

        On Error GoTo L1

        Dim intRet As Integer

        ' mChkExistField gives -1 when the column is already there, so ALTER TABLE runs only for a
        ' missing column.
        intRet = mChkExistField(rObject, rstrTbl, rstrField)

        If intRet <> -1 Then
            intRet = mAlterTable(rObject, rstrTbl, rstrField, rstrType)
            ' A failed alter returns 0 through L1. An existing column and a committed alter both
            ' reach Return -1.
            If intRet <> -1 Then
                GoTo L1
            End If
        End If

        Return -1

L1:
        Return 0

    End Function

    '=============================
    '　テーブルスキーマの取得
    Public Function pChkExistTable(ByRef objDb As DBClass, ByRef rstrTable As String) As Short

        Dim i As Integer
        Dim dt As DataTable

        ' Scans TABLE_NAME in the schema table for an exact, case-sensitive match and returns -1
        ' if found, 0 otherwise. The lookup goes through gclsDB, not objDb.
        dt = gclsDB.GetDbSchemaTable
        For i = 0 To dt.Rows.Count - 1
            If dt.Rows(i).Item("TABLE_NAME").ToString.Equals(rstrTable) Then
                Return -1
            End If
        Next


        Return 0

    End Function


    Private Function mChkExistField(ByRef rObject As DBClass, ByRef rstrTbl As String, ByRef rstrField As String) As Integer

        Dim i As Integer

        Dim dt As DataTable

        ' Returns -1 when any COLUMN_NAME in the table's column list equals rstrField exactly, 0
        ' otherwise. The lookup uses gclsDB, not rObject.
        dt = gclsDB.GetColumns(rstrTbl)

        '指定されたテーブルのフィールド数分ループする
        For i = 0 To dt.Rows.Count - 1
            If dt.Rows(i).Item("COLUMN_NAME").ToString.Equals(rstrField) Then
                Return -1

            End If
        Next

        Return 0

    End Function

    ''' <summary>
    ''' Runs ALTER TABLE ... ADD COLUMN inside a transaction taken from rObject, e.g. ALTER TABLE
    ''' DC_MUD ADD COLUMN ADJUSTMENT_CONTENTS TEXT(100). A nonzero count from ExecuteNonQuery
    ''' commits and returns -1. A zero count or any error falls into L0, which rolls back and
    ''' returns 0.
    ''' </summary>
    Private Function mAlterTable(ByRef rObject As DBClass, ByRef rstrTbl As String, _
                                 ByRef rstrField As String, ByRef rstrType As String) As Integer

        On Error GoTo L0

        Dim intRet As Integer
        Dim strSQL As String
        Dim tran As OleDbTransaction

        tran = rObject.BeginTansaction

        ' Table, column and type are joined unquoted, so they must be plain identifiers and a type
        ' Jet accepts.
        strSQL = "ALTER TABLE " & rstrTbl
        strSQL = strSQL & " ADD COLUMN "
        strSQL = strSQL & rstrField & " " & rstrType

        intRet = rObject.ExecuteNonQuery(strSQL, tran)

        If intRet <> 0 Then
            tran.Commit()
            tran = Nothing
            Return -1
        Else

        End If

L0:
        tran.Rollback()
        tran = Nothing
        Return 0

    End Function

End Module
