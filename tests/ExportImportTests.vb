' 公共工事土量調査データ出力／取り込み（frmSelectFile）、取り込み履歴とクリア（frmTorikomi, frmRirekiList）
Public Class ExportImportTests

    Private Const OK As DialogResult = DialogResult.OK
    ''' <summary>
    ''' My.Forms default instances: every test reaches the same frmTorikomi and frmRirekiList,
    ''' recreated on access after they are closed.
    ''' </summary>
    Private Shared ReadOnly Forms As Global.MudResearch.My.MyProject.MyForms = Global.MudResearch.My.MyProject.Forms

    ' 予定（ランク1）の工事1件と土量 intMuds 行を登録し、出力対象に選ぶ（frmKouziChkList の選択結果と同じ形）
    Private Shared Sub AddProject(ByVal strEntry As String, ByVal intID As Integer, ByVal intMuds As Integer)
        Assert.Equal(CShort(-1), gclsDB.ExecuteQuery("INSERT INTO DC_CONSTRUCTION (C_DAIB,C_CHUB,C_SYOB,C_SAIB,ENTRY_DATE,SURVEY_RANK,CONSTRUCTION_ID," &
            "TEL_NO,CHARGE_AREA,INFORMATION_RANK,CONSTRUCTION_KIND_CODE,CONSTRUCTION_NAME,AREA_CODE,ADDRESS_JISCODE1,ADDRESS_JISCODE2," &
            "CONSTRUCTION_ADDRESS,SI_SECOND_MESH,CONSTRUCTION_LATITUDE,CONSTRUCTION_LONGITUDE,TEMPORARY_PUT_CODE,SURVEY_YEAR,DELETE_FLAG,UPDATE_DATE) " &
            "VALUES ('1','01','01','0001','" & strEntry & "',1," & intID & ",'03-1234-5678','工務課',1,1,'国道１号線工事','3','13','101'," &
            "'千代田区','533946',354100,1394500,1,2005,0,'" & strEntry & "')"))
        ' Soil rows get MUD_ID 1 to intMuds and quantity 1000 × i, so the second row carries 2000.
        For i As Integer = 1 To intMuds
            Assert.Equal(CShort(-1), gclsDB.ExecuteQuery("INSERT INTO DC_MUD (C_DAIB,C_CHUB,C_SYOB,C_SAIB,ENTRY_DATE,SURVEY_RANK,CONSTRUCTION_ID,MUD_ID," &
                "CARRY_CODE,MUD_CONSTRUCTION_START,MUD_CONSTRUCTION_END,MUD_KIND_CODE,MUD_QUANTITY,ADJUSTMENT_CONDITION,CARRY_USE_CODE,APPOINT_DISPOSE_CODE) " &
                "VALUES ('1','01','01','0001','" & strEntry & "',1," & intID & "," & i & ",2,200504,200512,1," & (1000 * i) & ",1,1,1)"))
        Next
        ' gusrSelKouziChk is used from index 1: Nothing gives n = 0, so the first project goes to
        ' index 1, and each later call appends one slot.
        Dim n As Integer = If(gusrSelKouziChk Is Nothing, 0, UBound(gusrSelKouziChk))
        ReDim Preserve gusrSelKouziChk(n + 1)
        With gusrSelKouziChk(n + 1)
            .strHatyuDai = "1" : .strHatyuTyu = "01" : .strHatyuSyo = "01" : .strHatyuSai = "0001"
            .strEntryData = strEntry : .intSurbeyRank = 1 : .lngKouziID = intID
        End With
    End Sub

    ' ファイル選択画面にパスを入れて確定を押し、出た順にメッセージを返す（gintMainSel 1:出力 2:取り込み）
    Private Shared Function Kakutei(ByVal intMainSel As Short, ByVal strPath As String, ByVal ParamArray answers() As DialogResult) As List(Of String)
        ' Set before frmSelectFile is constructed, so the form opens as export (1) or import (2).
        gintMainSel = intMainSel
        Using boxes As New MsgBoxes(answers), frm As New frmSelectFile
            frm.Show()
            frm.txtFName.Text = strPath
            frm.cmdKakutei.PerformClick()
            ' Read inside the Using, so the messages are collected before both MsgBoxes and the
            ' form are disposed.
            Return boxes.Texts
        End Using
    End Function

    ' 起動時（Sub Main）と同じく、コードデータのバージョンも読んでおく
    Private Shared Sub OpenDb()
        TestDb.Open()
        ' Export writes this version as its first line, and import compares the file's line with
        ' it.
        glngMasterVer = CInt(Scalar("SELECT MAX(VERSION) FROM DC_MASTER_IMPORT_HISTORY"))
    End Sub

    Private Shared Function ExportOne(Optional ByVal intMuds As Integer = 2) As String
        OpenDb()
        ' Cleared so that only this project is selected for export.
        gusrSelKouziChk = Nothing
        AddProject("200501011200000", 1, intMuds)
        ' A GUID gives every export a fresh file, because each export leaves its file read-only.
        Dim strCsv As String = IO.Path.Combine(IO.Path.GetTempPath(), "mud-" & Guid.NewGuid.ToString("N") & ".csv")
        Dim texts = Kakutei(1, strCsv, OK, OK)
        Assert.StartsWith("公共工事土量調査データは正常に出力されました", texts.Last)
        Return strCsv
    End Function

    Private Shared Function Count(ByVal strTable As String) As Integer
        Return CInt(Scalar("SELECT COUNT(*) FROM " & strTable))
    End Function

    <Fact>
    Public Sub ExportWritesVersionCaptionsAndOneLinePerSoilRowThenIsReadOnly()
        Dim strCsv As String = ExportOne()
        Dim lines() As String = IO.File.ReadAllLines(strCsv)
        ' The file holds the version line, a caption line of 41 fields, then one line per soil
        ' row.
        Assert.Equal(4, lines.Length)
        Assert.Equal("""Version"",4", lines(0))
        Assert.Equal(41, lines(1).Split(","c).Length)
        ' The first field joins the key parts: "1" & "01" & "01" & "0001" = "101010001". The entry
        ' value appears twice because AddProject also uses it as UPDATE_DATE.
        Assert.StartsWith("""101010001"",""200501011200000"",""200501011200000"",1,""3"",2005,1,0,", lines(2))
        Assert.Contains(",2,200504,200512,1,,2000,1,1,1,,,,,", lines(3))
        ' Because the file is read-only, the second export below stops with a single message and
        ' no confirmation.
        Assert.True((IO.File.GetAttributes(strCsv) And IO.FileAttributes.ReadOnly) <> 0)

        ' 2回目の出力：読み取り専用で保存できない
        Assert.Contains("同じ名前のファイルが読み取り専用に設定されています。", Kakutei(1, strCsv).Single)
    End Sub

    <Fact>
    Public Sub ImportAddsExportedProjectToFreshDbAndRecordsHistoryOnce()
        Dim strCsv As String = ExportOne()
        ' Reopening starts from an empty project table; VersionLineMustMatchMasterVersion counts 0
        ' projects after doing the same.
        OpenDb()
        ' 0 adds to the existing data; 1 deletes all registered data first, as the next test
        ' shows.
        gintTorikomi = 0
        Dim texts = Kakutei(2, strCsv, OK, OK)
        Assert.StartsWith("公共工事土量調査データは取り込まれました。", texts.Last)
        Assert.Equal(1, Count("DC_CONSTRUCTION WHERE C_DAIB='1' AND C_CHUB='01' AND C_SYOB='01' AND C_SAIB='0001' AND ENTRY_DATE='200501011200000' AND SURVEY_RANK=1 AND CONSTRUCTION_NAME='国道１号線工事'"))
        Assert.Equal(2, Count("DC_MUD WHERE ENTRY_DATE='200501011200000' AND MUD_ID IN (1,2)"))
        ' Only the bare file name is recorded, with ENTRY_COUNT 2 for the two data lines.
        Assert.Equal(IO.Path.GetFileName(strCsv), CStr(Scalar("SELECT FILE_NAME FROM DC_IMPORT_HISTORY WHERE ENTRY_COUNT=2")))

        ' 同じファイルをもう一度
        Assert.Equal("'" & IO.Path.GetFileName(strCsv) & "'は既に取り込まれています。", Kakutei(2, strCsv).Single)
        ' The repeated name is refused, so the history keeps one row.
        Assert.Equal(1, Count("DC_IMPORT_HISTORY"))
    End Sub

    <Fact>
    Public Sub ImportAfterDeletingAllReplacesDataAndHistory()
        Dim strCsv As String = ExportOne(1)
        OpenDb()
        AddProject("200402021200000", 7, 3)
        ' An older history row, which the delete-all import must also replace.
        gclsDB.ExecuteQuery("INSERT INTO DC_IMPORT_HISTORY VALUES ('old.csv',1,'20040101000000',3,'20040101000000')")
        gintTorikomi = 1
        Dim texts = Kakutei(2, strCsv, OK)
        Assert.StartsWith("登録済みデータを全て削除した後、", texts(0))
        Assert.StartsWith("公共工事土量調査データは取り込まれました。", texts.Last)
        ' Project 7 and its three soil rows are gone; only the file's project and its single soil
        ' row remain.
        Assert.Equal("200501011200000", CStr(Scalar("SELECT ENTRY_DATE FROM DC_CONSTRUCTION")))
        Assert.Equal(1, Count("DC_CONSTRUCTION"))
        Assert.Equal(1, Count("DC_MUD"))
        Assert.Equal(IO.Path.GetFileName(strCsv), CStr(Scalar("SELECT FILE_NAME FROM DC_IMPORT_HISTORY")))
        Assert.Equal(1, Count("DC_IMPORT_HISTORY"))

        ' 行にエラーのあるファイルなら、削除した登録済みデータと履歴を元に戻す
        Dim lines() As String = IO.File.ReadAllLines(strCsv)
        ' An 8-digit key breaks a field rule on the only data line.
        lines(2) = lines(2).Replace("""101010001""", """10101001""")
        ' Saved under a new name, so it is not refused as already imported and reaches the line
        ' checks.
        IO.File.WriteAllLines(strCsv & ".csv", lines)
        Assert.Equal("公共工事土量調査データの取り込みに失敗しました。", Kakutei(2, strCsv & ".csv", OK).Last)
        ' The failure restores the data and history of the previous import rather than leaving the
        ' tables empty.
        Assert.Equal({1, 1, 1}, {Count("DC_CONSTRUCTION"), Count("DC_MUD"), Count("DC_IMPORT_HISTORY")})
    End Sub

    <Fact>
    Public Sub HistoryListsImportedFiles()
        OpenDb()
        gclsDB.ExecuteQuery("INSERT INTO DC_IMPORT_HISTORY VALUES ('a.csv',100,'20050102030405',12,'20050203040506')")
        Using boxes As New MsgBoxes()
            Forms.frmTorikomi.Show()
            Forms.frmTorikomi.cmdRireki.PerformClick()
            Assert.Empty(boxes.Texts)
        End Using
        Dim grid = Forms.frmRirekiList.gridView
        Assert.Equal(1, grid.RowCount)
        Assert.Equal("2005/02/03　04:05:06", grid(0, 0).Value)
        Assert.Equal("a.csv", grid(1, 0).Value)
        Assert.Equal("2005/01/02　03:04:05", grid(2, 0).Value)
        Assert.Equal("12", grid(3, 0).Value)
        Forms.frmRirekiList.Close()
        Forms.frmTorikomi.Close()
    End Sub

    <Fact>
    Public Sub ClearEmptiesHistoryAfterConfirmation()
        OpenDb()
        gclsDB.ExecuteQuery("INSERT INTO DC_IMPORT_HISTORY VALUES ('a.csv',100,'20050102030405',12,'20050203040506')")
        Forms.frmRirekiList.Show()
        ' Cancel on the first click keeps the row; OK on the second empties the table.
        Using boxes As New MsgBoxes(DialogResult.Cancel, OK)
            Forms.frmRirekiList.cmdClear.PerformClick()
            Assert.Equal(1, Count("DC_IMPORT_HISTORY"))
            Forms.frmRirekiList.cmdClear.PerformClick()
            Assert.Equal(0, Count("DC_IMPORT_HISTORY"))
            ' With an empty table, the history button only reports 0 rows.
            Forms.frmTorikomi.cmdRireki.PerformClick()
            Assert.Equal({"全ての取り込み履歴をクリアします。よろしいですか？", "全ての取り込み履歴をクリアします。よろしいですか？", "履歴は0件でした。"}, boxes.Texts)
        End Using
        Forms.frmTorikomi.Close()
    End Sub

    <Fact>
    Public Sub FileNameChecks()
        OpenDb()
        Dim strDir As String = IO.Path.GetTempPath()
        ' " " counts as no file name.
        Assert.Equal("ファイル名を指定してください｡", Kakutei(1, " ").Single)
        Assert.Equal("ディレクトリを指定してください｡", Kakutei(1, "out.csv").Single)
        Assert.Equal("csv以外の拡張子は指定できません。", Kakutei(1, strDir & "out.txt").Single)
        ' Import also rejects a name without .csv.
        Assert.Equal("csv以外の拡張子は指定できません。", Kakutei(2, strDir & "out").Single)
        ' For export the directory is checked before writing, and it is quoted with its trailing
        ' "/".
        Assert.StartsWith("パス'" & strDir & "nowhere/'が正しくありません。", Kakutei(1, strDir & "nowhere/out.csv").Single)
        Assert.Equal("'" & strDir & "none.csv'は存在しません。", Kakutei(2, strDir & "none.csv").Single)
    End Sub

    ' 1行目のバージョンは DC_MASTER_IMPORT_HISTORY の最大値と等しいこと（古い・新しい・形が違う）
    <Fact>
    Public Sub VersionLineMustMatchMasterVersion()
        Dim strCsv As String = ExportOne(1)
        Dim lines() As String = IO.File.ReadAllLines(strCsv)
        Dim strBad As String = strCsv.Replace(".csv", "v.csv")
        OpenDb()
        gintTorikomi = 0
        ' Both 3 (older) and 5 (newer than master 4) are refused; only the newer one's message
        ' begins with "現在ご利用のシステムの".
        For Each strVer As String In {"3", "5"}
            lines(0) = """Version""," & strVer
            IO.File.WriteAllLines(strBad, lines)
            Dim strMsg As String = Kakutei(2, strBad).Single
            Assert.Contains("コードデータバージョンが古い可能性があります。", strMsg)
            Assert.Equal(strVer = "5", strMsg.StartsWith("現在ご利用のシステムの"))
        Next
        ' A wrong caption is reported as a format error, not as a version mismatch.
        lines(0) = """Ver"",4"
        IO.File.WriteAllLines(strBad, lines)
        Assert.Contains("はファイル形式が正しくない為、取り込めません。", Kakutei(2, strBad).Single)
        ' None of the rejected files imported anything.
        Assert.Equal(0, Count("DC_CONSTRUCTION"))
    End Sub

    ' 機関コードが8桁の行：エラーで止まり、履歴は残らない（後の行でも、先に取り込んだ行は戻す）
    <Fact>
    Public Sub DataLineBreakingFieldRuleStopsImport()
        Dim strCsv As String = ExportOne(2)
        Dim lines() As String = IO.File.ReadAllLines(strCsv)
        ' strCsv & ".csv" breaks only the second data line; strBad breaks both.
        lines(3) = lines(3).Replace("""101010001""", """10101001""")
        IO.File.WriteAllLines(strCsv & ".csv", lines)
        lines(2) = lines(2).Replace("""101010001""", """10101001""")
        Dim strBad As String = strCsv.Replace(".csv", "e.csv")
        IO.File.WriteAllLines(strBad, lines)
        OpenDb()
        gintTorikomi = 0
        Dim texts = Kakutei(2, strBad, OK)
        ' The first bad line stops the import with the error list, followed by the failure notice.
        Assert.StartsWith("取り込みデータにエラーがあります。", texts(1))
        Assert.Equal("公共工事土量調査データの取り込みに失敗しました。", texts(2))
        Assert.Equal(0, Count("DC_CONSTRUCTION"))
        Assert.Equal(0, Count("DC_IMPORT_HISTORY"))
        ' With only the second line bad, the project from the first line is rolled back too, so
        ' both tables end with no rows.
        Assert.Equal("公共工事土量調査データの取り込みに失敗しました。", Kakutei(2, strCsv & ".csv", OK).Last)
        Assert.Equal({0, 0}, {Count("DC_CONSTRUCTION"), Count("DC_MUD")})
    End Sub

End Class
