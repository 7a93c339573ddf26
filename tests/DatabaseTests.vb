' データベース（DBClass と OleDb の代役、MudResearch.sql のスキーマ）: 開く、コード読込、列追加、ENTRY_DATE、土量一覧の列名
Public Class DatabaseTests

    <Fact>
    Public Sub OpensTheBuiltDatabaseButNotAMissingFile()
        ' TestDb.Open returns the database path, so the missing file can be placed in the same
        ' folder.
        Dim strPath As String = TestDb.Open()
        Assert.True(gclsDB.IsEnabled)
        Dim strMissing As String = IO.Path.Combine(IO.Path.GetDirectoryName(strPath), "NONE.sys")
        ' A missing file leaves the DBClass disabled, and the attempt does not create the file.
        Assert.False(New DBClass(strMissing).IsEnabled)
        Assert.False(IO.File.Exists(strMissing))
    End Sub

    <Fact>
    Public Sub CodeListsAndSurveyYearsLoad()
        TestDb.Open()
        Assert.Equal(CShort(-1), pGetCombData())
        For Each lst As typCodeData() In {gusrInfoRank, gusrKouziKind, gusrKariokiba, gusrHanKubun, gusrDosituKubun, gusrRiyouZyokyo, gusrHanYouto, gusrTyousaRank, gusrTyoRiyouUmu, gusrTyoRiyuu, gusrSyobunUmu}
            ' The lists are used from index 1, so UBound ≥ 2 means at least two entries were
            ' loaded.
            Assert.True(UBound(lst) >= 2)
        Next
        Assert.Equal("搬出", gusrHanKubun(1).strNaiyou)
        Assert.Equal("砂、礫及びこれらに準ずるもの", gusrDosituKubun(1).strSetumei)
        ' There is one entry per year from 平成16 to 平成38: 38 − 16 + 1 = 23.
        Assert.Equal(38 - 16 + 1, UBound(gusrTyousaTime))
        Assert.Equal("平成１６年度", gusrTyousaTime(1).strNaiyou)
        ' 年度のコードは表示の年（平成２０年度は 2008）
        gstrTyousaTimeS = "20"
        ' With the start year "20", entry 1 becomes 平成２０年度 with code 1988 + 20 = 2008.
        Assert.Equal(CShort(-1), pGetCmbTyousaTime(gusrTyousaTime))
        Assert.Equal({"平成２０年度", "2008"}, {gusrTyousaTime(1).strNaiyou, CStr(gusrTyousaTime(1).intCode)})

        ' コード表が無ければ SQL のエラーが表に出て、失敗を返す（Sub Main は起動を止める）
        gclsDB.ExecuteQuery("DROP TABLE HD_APPOINT_DISPOSE_CODE")
        Using boxes As New MsgBoxes()
            ' A single missing code table is enough for pGetCombData to return 0 after exactly one
            ' message.
            Assert.Equal(CShort(0), pGetCombData())
            Assert.Single(boxes.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub AddFieldAddsAMissingColumnAndLeavesAnExistingOne()
        TestDb.Open()
        gclsDB.ExecuteQuery("ALTER TABLE DC_MUD DROP COLUMN CARRY_LAST_CONTENTS")
        ' -1 means success, and the column count is back to 22.
        Assert.Equal(-1, pAddField(gclsDB, "DC_MUD", "CARRY_LAST_CONTENTS", "TEXT(100)"))
        Dim dt As DataTable = gclsDB.GetColumns("DC_MUD")
        Assert.Equal(22, dt.Rows.Count)
        Assert.Contains(dt.Rows.Cast(Of DataRow), Function(r) CStr(r("COLUMN_NAME")) = "CARRY_LAST_CONTENTS")
        ' pGetDoryoData は位置 21 で読むので、追加した列は末尾に付く
        Assert.Equal(CShort(-1), WriteSoilRow(1))
        Assert.Equal("繰越", ReadSoilRow(1).strCarry_Last)

        Using boxes As New MsgBoxes()
            ' For a column that already exists the call still returns -1, shows nothing and leaves
            ' the count at 22.
            Assert.Equal(-1, pAddField(gclsDB, "DC_MUD", "ADJUSTMENT_CONTENTS", "TEXT(100)"))
            Assert.Empty(boxes.Texts)
        End Using
        Assert.Equal(22, gclsDB.GetColumns("DC_MUD").Rows.Count)
    End Sub

    <Fact>
    Public Sub SoilRowIsFoundAgainByTheEntryDateLiteralWithItsBlank()
        TestDb.Open()
        Assert.Equal(CShort(-1), WriteSoilRow(1))
        Dim usrDoryo As typDoryoInfo = ReadSoilRow(1)
        Assert.Equal(1234, usrDoryo.lngDoryo)
        Assert.Equal(2011, usrDoryo.lngKikianYearS)
        Assert.Equal(4, usrDoryo.lngKikianMonthS)
        Assert.Equal("砂", usrDoryo.strDosituName)
    End Sub

    <Theory>
    <InlineData("1")>
    <InlineData("2")>
    Public Sub SoilListGivesTheTableColumnNamesThePrintReads(ByVal strRank As String)
        TestDb.Open()
        Assert.Equal(CShort(-1), WriteSoilRow(CShort(strRank)))
        ' Index 0 is left empty; indexes 1–4 are the key parts, 5 the entry date and 6 the rank.
        Dim strField() As String = {"", "1", "01", "01", "0001", ENTRY, strRank}
        Dim strSQL As String = ""
        pGetDoryoSQLStringSel(strField, New typKensakuInfo, strSQL)
        Dim row As DataRow = gclsDB.GetDataTable(strSQL).Rows(0)
        ' Both tables have MUD_KIND_NAME, so the result keeps the table-qualified names the print
        ' reads.
        Assert.Equal("第１種建設発生土", row("HD_MUD_KIND_CODE.MUD_KIND_NAME"))
        Assert.Equal("砂", row("DC_MUD.MUD_KIND_NAME"))
        Assert.Equal("搬出", row("CARRY_CONTENTS"))
        ' Only rank 2 brings in a second ADJUSTMENT_CONTENTS column, so only then are both
        ' qualified; rank 1 returns it bare.
        If strRank = "2" Then
            Assert.Equal("確定", row("HD_ADJUSTMENT_CONDITION.ADJUSTMENT_CONTENTS"))
            Assert.Equal("有", row("HD_CONSTRUCTION_ADJUSTMENT.ADJUSTMENT_CONTENTS"))
            Assert.Equal("他の公共工事", row("CARRY_LAST_CONTENTS"))
            Assert.Equal("繰越", row("SONOTA2"))
        Else
            Assert.Equal("確定", row("ADJUSTMENT_CONTENTS"))
        End If
    End Sub

    Private Const ENTRY As String = "200501301234567"

    ' 土量を一行、登録と同じ pDoryoinsert で書く（ランク 2 では利用欄も入れる）
    Private Function WriteSoilRow(ByVal intRank As Short) As Short
        ' The insert takes a one-element array from index 0, while pGetDoryoData fills from index
        ' 1; that is why ReadSoilRow returns usrDoryo(1).
        Dim usrDoryo(0) As typDoryoInfo
        With usrDoryo(0)
            .intHankubun = 1 : .lngKikianYearS = 2011 : .lngKikianMonthS = 4 : .lngKikianYearE = 2011 : .lngKikianMonthE = 9
            .intDosituKubun = 1 : .strDosituName = "砂" : .lngDoryo = 1234 : .intZyokyo = 1 : .intHanYouto = 1 : .intSyobunUmu = 1
            ' Rank 2 sets all three usage fields to 1, which the soil list shows as 有 and 他の公共工事;
            ' rank 1 passes -1.
            .intRiyouUmu = If(intRank = 2, 1S, -1S) : .intRiyou = .intRiyouUmu : .intSaisyuu = .intRiyouUmu
            .strAdjutment = "" : .strCarry_Last = "繰越"
        End With
        Return pDoryoinsert(Kouzi(intRank), usrDoryo, Nothing)
    End Function

    ' 読み戻しは工事の読込と同じ pGetDoryoData（ENTRY_DATE は末尾に空白の付いた '… ' で比べる）
    Private Function ReadSoilRow(ByVal intRank As Short) As typDoryoInfo
        Dim usrDoryo(1) As typDoryoInfo
        Assert.Equal(CShort(-1), pGetDoryoData(usrDoryo, Kouzi(intRank)))
        Return usrDoryo(1)
    End Function

    Private Function Kouzi(ByVal intRank As Short) As typKouziInfo
        Return New typKouziInfo With {.strHatyuDai = "1", .strHatyuTyu = "01", .strHatyuSyo = "01", .strHatyuSai = "0001",
                                      .strEntryData = ENTRY, .intTyousaRank = intRank, .lngID = 1}
    End Function

End Class
