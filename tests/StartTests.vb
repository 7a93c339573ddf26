' 起動（Sub Main）: Doryo.ini の読込、データベースの最適化、メインメニューまでの起動と終了
Public Class StartTests

    <Fact>
    Public Sub IniGivesTheShippedValuesAndTheDefaultForAMissingKey()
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
        gclsDB.ExecuteQuery("DELETE FROM HD_UNREAL_REASON_CODE WHERE UNREAL_REASON_CODE = 1")
        Dim strCount As String = CStr(TestDb.Scalar("SELECT COUNT(*) FROM HD_MUD_KIND_CODE"))
        gclsDB.DisconnectDatabase()
        ' 前回の一時ファイルが残っていても消してから作り直す
        Dim strKari As String = IO.Path.ChangeExtension(strPath, Nothing) & "KARI.sys"
        IO.File.WriteAllText(strKari, "old")

        Assert.Equal(CShort(-1), pFitDataBase(strPath))
        Assert.False(IO.File.Exists(strKari))
        gclsDB = New DBClass(strPath)
        Assert.True(gclsDB.IsEnabled)
        Assert.Equal("ok", TestDb.Scalar("PRAGMA integrity_check"))
        Assert.Equal(strCount, TestDb.Scalar("SELECT COUNT(*) FROM HD_MUD_KIND_CODE"))
        Assert.Equal("0", TestDb.Scalar("SELECT COUNT(*) FROM HD_UNREAL_REASON_CODE WHERE UNREAL_REASON_CODE = 1"))
        Assert.Equal(CShort(-1), pGetCombData())
    End Sub

    <Fact>
    Public Sub MainReachesTheMenuShowingTheCodeVersionAndExitEndsIt()
        Dim strTitles() As String = Nothing
        Dim blnOpen As Boolean
        Dim strDb As String = PutDatabaseBesideExe(TestDb.Open())
        Try
            Assert.Empty(RunMain(Sub(frm)
                                     strTitles = {frm.lblTitle2.Text, frm.lblTitle3.Text}
                                     frm.cmdExit.PerformClick()
                                     blnOpen = Application.OpenForms.OfType(Of frmMain).Any
                                 End Sub))
        Finally
            gclsDB.DisconnectDatabase()
            IO.File.Delete(strDb)
        End Try
        Assert.NotNull(strTitles)
        Assert.Matches("^Ver\.\d+\.\d+\.\d+$", strTitles(0))
        Assert.Equal("コードデータ：Ver.4", strTitles(1))
        Assert.False(blnOpen)
        TestDb.Open()
    End Sub

    <Fact>
    Public Sub MainStopsWithoutTheDatabaseOrWithOldCodeData()
        ' データベースが無ければ最適化は警告、接続できずに止まる（空のファイルは作らない）
        Assert.Equal({"DBの最適化に失敗しました。", "データベースに接続できません。"}, RunMain(Nothing).Skip(1))
        Assert.False(IO.File.Exists(gstrDBName.Replace("\", "/")))

        ' コードデータが Ver.4 より前なら取り込みを求めて止まる
        Dim strPath As String = TestDb.Open()
        gclsDB.ExecuteQuery("UPDATE DC_MASTER_IMPORT_HISTORY SET VERSION = 3")
        Dim strDb As String = PutDatabaseBesideExe(strPath)
        Try
            Assert.Equal({"コードデータの取り込み処理を行ってください。"}, RunMain(Nothing))
        Finally
            gclsDB.DisconnectDatabase()
            IO.File.Delete(strDb)
        End Try
        TestDb.Open()
    End Sub

    ' Sub Main が開く場所（exe の横、Doryo.ini の [PATH] MDB の名前）に TestDb の最新のデータベースを置く
    Private Function PutDatabaseBesideExe(ByVal strFrom As String) As String
        gclsDB.DisconnectDatabase()
        Dim strTo As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DBClass).Assembly.Location), pGetINI("PATH", "MDB", ""))
        IO.File.Copy(strFrom, strTo, True)
        Return strTo
    End Function

    ' Sub Main を別スレッドで動かし（その Application.Exit はスレッドのメッセージループを止めたままにする）、
    ' メインメニューが出たら onMenu を呼ぶ。出たメッセージを返す。ほかの MudResearch や xunit が動いていて
    ' 二重起動で止められたときは待ってやり直す。
    Private Function RunMain(ByVal onMenu As Action(Of frmMain)) As List(Of String)
        Dim lstTexts As List(Of String) = Nothing
        For intTry As Integer = 1 To 10
            Dim th As New Threading.Thread(
                Sub()
                    Using boxes As New MsgBoxes(), tmr As New Timer With {.Interval = 100}
                        AddHandler tmr.Tick, Sub()
                                                 Dim frm As frmMain = Application.OpenForms.OfType(Of frmMain).FirstOrDefault
                                                 If frm Is Nothing OrElse Not frm.Visible Then Exit Sub
                                                 tmr.Stop()
                                                 onMenu(frm)
                                             End Sub
                        tmr.Start()
                        basMain.Main()
                        lstTexts = boxes.Texts
                    End Using
                End Sub)
            th.SetApartmentState(Threading.ApartmentState.STA)
            th.Start()
            Assert.True(th.Join(60000))
            If Not lstTexts.SequenceEqual({"既に起動されています｡"}) Then Exit For
            Threading.Thread.Sleep(3000)
        Next
        Return lstTexts
    End Function

End Class
