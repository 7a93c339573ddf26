' 起動（Sub Main）: Doryo.ini の読込、データベースの最適化、メインメニューまでの起動と終了
Public Class StartTests

    <Fact>
    Public Sub IniGivesTheShippedValuesAndTheDefaultForAMissingKey()
        ' The values are read from the Doryo.ini shipped beside the test binaries. A missing key
        ' returns the given default, and a missing section with the default omitted returns "".
        Assert.Equal("MudResearch.sys", pGetINI("PATH", "MDB", ""))
        Assert.Equal("16", pGetINI("RESEARCH_YEAR", "START", ""))
        Assert.Equal("38", pGetINI("RESEARCH_YEAR", "END", ""))
        Assert.Equal("0001", pGetINI("KIKAN_CODE", "KIKANSAI", ""))
        Assert.Equal("x", pGetINI("RESEARCH_YEAR", "NOKEY", "x"))
        Assert.Equal("", pGetINI("NOSECTION", "MDB"))
    End Sub

    <Fact>
    Public Sub FitDataBaseCompactsAndLeavesTheDatabaseWhole()
        Dim strPath As String = TestDb.Open()
        ' Deleting a row before compacting checks that the change survives, alongside an unchanged
        ' row count in another table.
        gclsDB.ExecuteQuery("DELETE FROM HD_UNREAL_REASON_CODE WHERE UNREAL_REASON_CODE = 1")
        Dim strCount As String = CStr(TestDb.Scalar("SELECT COUNT(*) FROM HD_MUD_KIND_CODE"))
        ' gclsDB is disconnected before pFitDataBase works on the file, and it is rebuilt
        ' afterwards.
        gclsDB.DisconnectDatabase()
        ' 前回の一時ファイルが残っていても消してから作り直す
        Dim strKari As String = IO.Path.ChangeExtension(strPath, Nothing) & "KARI.sys"
        IO.File.WriteAllText(strKari, "old")

        ' A result of -1 means success, and 0 is returned when the file cannot be compacted.
        Assert.Equal(CShort(-1), pFitDataBase(strPath))
        Assert.False(IO.File.Exists(strKari))
        gclsDB = New DBClass(strPath)
        Assert.True(gclsDB.IsEnabled)
        Assert.Equal("ok", TestDb.Scalar("PRAGMA integrity_check"))
        Assert.Equal(strCount, TestDb.Scalar("SELECT COUNT(*) FROM HD_MUD_KIND_CODE"))
        Assert.Equal("0", TestDb.Scalar("SELECT COUNT(*) FROM HD_UNREAL_REASON_CODE WHERE UNREAL_REASON_CODE = 1"))
        ' Reloading the code tables from the compacted file must also succeed.
        Assert.Equal(CShort(-1), pGetCombData())

        ' 最適化できないファイルは消さずに残す
        gclsDB.DisconnectDatabase()
        ' Text that is not a database makes compaction fail. MsgBoxes answers the warning that
        ' follows.
        IO.File.WriteAllText(strPath, "not a database")
        Using boxes As New MsgBoxes()
            Assert.Equal(CShort(0), pFitDataBase(strPath))
        End Using
        Assert.Equal("not a database", IO.File.ReadAllText(strPath))
        ' The test reopens a fresh database so the globals point at a working database for later
        ' tests.
        TestDb.Open()
    End Sub

    <Fact>
    Public Sub MainReachesTheMenuShowingTheCodeVersionAndExitEndsIt()
        Dim strDb As String = PutDatabaseBesideExe(TestDb.Open())
        Try
            ' 見出し2つ、終了後もメニューが開いているか、メッセージ
            Dim lstSeen As List(Of String) = RunMain()
            ' Three entries in all: the two titles, whether a main menu is still open after exit,
            ' and no message boxes.
            Assert.Equal(3, lstSeen.Count)
            Assert.Matches("^Ver\.\d+\.\d+\.\d+$", lstSeen(0))
            Assert.Equal("コードデータ：Ver.4", lstSeen(1))
            Assert.Equal("False", lstSeen(2))
        Finally
            IO.File.Delete(strDb)
        End Try
        TestDb.Open()
    End Sub

    <Fact>
    Public Sub MainStopsWithoutTheDatabaseOrWithOldCodeData()
        ' データベースが無ければ最適化は警告、接続できずに止まる（空のファイルは作らない）
        Assert.Equal({"DBの最適化に失敗しました。", "データベースに接続できません。"}, RunMain().Skip(1))
        Assert.False(IO.File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DBClass).Assembly.Location), pGetINI("PATH", "MDB", ""))))

        ' コードデータが Ver.4 より前なら取り込みを求めて止まる
        Dim strPath As String = TestDb.Open()
        ' Versions below 4 must make Main ask for a code data import and stop.
        gclsDB.ExecuteQuery("UPDATE DC_MASTER_IMPORT_HISTORY SET VERSION = 3")
        Dim strDb As String = PutDatabaseBesideExe(strPath)
        Try
            Assert.Equal({"コードデータの取り込み処理を行ってください。"}, RunMain())
        Finally
            gclsDB.DisconnectDatabase()
            IO.File.Delete(strDb)
        End Try
        TestDb.Open()
    End Sub

    ' Sub Main が開く場所（exe の横、Doryo.ini の [PATH] MDB の名前）に TestDb の最新のデータベースを置く
    Private Function PutDatabaseBesideExe(ByVal strFrom As String) As String
        gclsDB.DisconnectDatabase()
        ' Overwriting replaces a copy left by an earlier run. The caller deletes the copy in its
        ' Finally block.
        Dim strTo As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DBClass).Assembly.Location), pGetINI("PATH", "MDB", ""))
        IO.File.Copy(strFrom, strTo, True)
        Return strTo
    End Function

    ' Sub Main を別の AppDomain で動かす（その Application.Exit がこのドメインのフォームを止めないように）。
    ' メインメニューが出たらその見出しを読んで終了を押す。見出しと終了後の状態、出たメッセージを返す。
    ' ほかの MudResearch や xunit が動いていて二重起動で止められたときは待ってやり直す。
    Private Function RunMain() As List(Of String)
        Dim lstSeen As List(Of String) = Nothing
        ' Up to ten attempts are made, 3 seconds apart, each in its own domain, which is unloaded
        ' even when the callback throws. If every attempt meets the double-start message, the last
        ' list is returned.
        For intTry As Integer = 1 To 10
            ' Reusing this domain's setup lets the new domain load the same assemblies from the
            ' same base directory, where Doryo.ini and the database copy are found.
            Dim dom As AppDomain = AppDomain.CreateDomain("Main", Nothing, AppDomain.CurrentDomain.SetupInformation)
            Try
                dom.DoCallBack(AddressOf MainInDomain)
                ' The array set in the other domain is read back here, and the data crosses
                ' domains as a string array.
                lstSeen = New List(Of String)(CType(dom.GetData("seen"), String()))
            Finally
                AppDomain.Unload(dom)
            End Try
            If Not lstSeen.SequenceEqual({"既に起動されています｡"}) Then Exit For
            Threading.Thread.Sleep(3000)
        Next
        Return lstSeen
    End Function

    ''' <summary>
    ''' Shared, so the callback carries no test instance into the other domain.
    ''' </summary>
    Private Shared Sub MainInDomain()
        Dim lstSeen As New List(Of String)
        Using boxes As New MsgBoxes(), tmr As New Timer With {.Interval = 100}
            ' basMain.Main blocks in its message loop, so this timer polls every 100 ms from
            ' inside that loop until the menu is visible.
            AddHandler tmr.Tick, Sub()
                                     Dim frm As frmMain = Application.OpenForms.OfType(Of frmMain).FirstOrDefault
                                     If frm Is Nothing OrElse Not frm.Visible Then Exit Sub
                                     tmr.Stop()
                                     lstSeen.AddRange({frm.lblTitle2.Text, frm.lblTitle3.Text})
                                     frm.cmdExit.PerformClick()
                                     ' The recorded value is "False" once Exit has closed every
                                     ' main menu.
                                     lstSeen.Add(CStr(Application.OpenForms.OfType(Of frmMain).Any))
                                 End Sub
            tmr.Start()
            basMain.Main()
            ' Messages are added after Main returns, which is why the titles come first in the
            ' list.
            lstSeen.AddRange(boxes.Texts)
        End Using
        AppDomain.CurrentDomain.SetData("seen", lstSeen.ToArray())
    End Sub

End Class
