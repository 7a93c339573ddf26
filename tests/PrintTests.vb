' 登録工事一覧表印刷（frmItiranPrint）: 工事情報一覧リスト / 土量情報一覧リストを Excel 代替で作り、
' PrintPreview が書き戻す exe 横の Temp.xls（タブ区切り、改ページは改ページ文字だけの行）を読む
Public Class PrintTests

    ''' <summary>
    ''' Projects are kept in the order AddKouzi was called, and Click copies them in that order.
    ''' </summary>
    Private ReadOnly mTicked As New List(Of typSelKouzi)

    ' 工事を 1 件登録し（土量行 nDoryo 件: 奇数は搬出、偶数は搬入、土量 100×n）、frmKouziChkList と同じ形でチェックする
    Private Sub AddKouzi(ByVal id As Integer, ByVal rank As Integer, ByVal nDoryo As Integer)
        ' For id 23 this gives "20240101" & "0000023", a 15-character key that is shared by the
        ' project and its soil rows.
        Dim strEntry As String = "20240101" & id.ToString("0000000")
        gclsDB.ExecuteNonQuery("INSERT INTO DC_CONSTRUCTION VALUES ('1','01','01','0001','" & strEntry & "'," & rank & "," & id &
            ",'03-1111-" & id & "','03-2222-" & id & "','123','工務第一課','係長','山田','a@b.jp',1,1,'国道" & id &
            "号工事','3','13','101','丸の内1丁目','533946',354012,1394530,1,2024,0,'',1234567)", Nothing)
        For m As Integer = 1 To nDoryo
            ' 2 - m Mod 2 gives 1 for m = 1 or 3 and 2 for m = 2. The quantity is 100 × m, so soil
            ' row 29 holds 2900.
            gclsDB.ExecuteNonQuery("INSERT INTO DC_MUD VALUES ('1','01','01','0001','" & strEntry & "'," & rank & "," & id & "," & m & "," &
                (2 - m Mod 2) & ",202404,202503,2,'砂質土" & m & "'," & (100 * m) & ",1,1,1,2,1,1,'その他調整','その他搬出')", Nothing)
        Next
        mTicked.Add(New typSelKouzi With {.lngKouziID = id, .strHatyuDai = "1", .strHatyuTyu = "01", .strHatyuSyo = "01",
            .strHatyuSai = "0001", .strEntryData = strEntry, .intSurbeyRank = CShort(rank)})
    End Sub

    ' 実行の後と同じ状態で一覧ボタンを押し、出たメッセージを返す
    Private Function Click(ByVal blnDoryo As Boolean) As List(Of String)
        ' ReDim to Count yields indices 0 to Count. Only 1 to Count are filled, and index 0 stays
        ' empty.
        ReDim gusrSelKouziChk(mTicked.Count)
        For i As Integer = 1 To mTicked.Count
            gusrSelKouziChk(i) = mTicked(i - 1)
        Next
        ' A fresh search-info value is set on each call, so nothing from an earlier test carries
        ' over.
        gusrKensakuInfo = New typKensakuInfo With {.intDoryoExist = 2}
        Using boxes As New MsgBoxes(), frm As New frmItiranPrint
            frm.Show()
            If blnDoryo Then frm.cmdDosituList.PerformClick() Else frm.cmdItiranList.PerformClick()
            Return boxes.Texts
        End Using
    End Function

    ' 一覧ボタンを押し、Temp.xls を返す（改ページ行は除き、その位置は breaks に）
    Private Function Print(ByVal blnDoryo As Boolean, ByRef breaks As List(Of Integer)) As List(Of String())
        ' Printing must raise no message at all. Each form-feed line is dropped and recorded as
        ' the 1-based number of the row that follows it; for example, a feed after 48 rows is
        ' recorded as 49.
        Assert.Empty(Click(blnDoryo))
        Dim rows As New List(Of String())
        breaks = New List(Of Integer)
        For Each line As String In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Temp.xls"))
            If line = ControlChars.FormFeed Then breaks.Add(rows.Count + 1) Else rows.Add(line.Split(ControlChars.Tab))
        Next
        Return rows
    End Function

    ' 1 始まりの行・列の値（なければ ""）
    Private Shared Function Cell(ByVal rows As List(Of String()), ByVal row As Integer, ByVal col As Integer) As String
        ' Lines can be shorter than the widest page. For example, Cell(rows, 6, 5) reads
        ' rows(5)(4) and returns "" past the line's end.
        Return If(col <= rows(row - 1).Length, rows(row - 1)(col - 1), "")
    End Function

    <Fact>
    Public Sub ProjectListPutsTwoRowsAProjectAndSplitsPagesAt44Rows()
        ' No constructor here, so each test opens its own database.
        TestDb.Open()
        AddKouzi(1, 1, 1)
        AddKouzi(2, 2, 1)
        For id As Integer = 3 To 23
            AddKouzi(id, 1, 1)
        Next
        Dim breaks As List(Of Integer) = Nothing
        Dim rows As List(Of String()) = Print(False, breaks)
        Dim strToday As String = Now.ToString("yyyy/MM/dd")

        ' rows is 0-based, so rows(4) is row 5, the first line under the four heading lines. Each
        ' project takes two lines.
        Assert.Equal({"1", "予定", "東京国道事務所　工務第一課", "工務第一課", "03-1111-1", "国道1号工事", "1,234,567", "道路", "東京都千代田区丸の内1丁目"}, rows(4))
        Assert.Equal({"03-2222-1", "Ａ：発注済み"}, {Cell(rows, 6, 5), Cell(rows, 6, 8)})
        ' Project 2 has rank 2 and starts at row 7, marked 実績 where rank 1 shows 予定.
        Assert.Equal("実績", Cell(rows, 7, 2))
        ' 22 件で 1 ページ目（5〜48 行）が埋まり、23 件目は改ページの後、写した見出し（49〜52 行）の下に入る
        Assert.Equal({49}, breaks)
        Assert.Equal({"工事情報一覧リスト", strToday, strToday}, {Cell(rows, 49, 1), Cell(rows, 2, 9), Cell(rows, 50, 9)})
        ' rows(2) is row 3 and rows(50) is row 51, the same heading line on each page.
        Assert.Equal(rows(2), rows(50))
        Assert.Equal({"23", "03-2222-23"}, {Cell(rows, 53, 1), Cell(rows, 54, 5)})

        ' 雛形が無ければ、失敗を知らせる
        Dim strTemplate As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TEMP工事情報一覧リスト.xls")
        ' The template is restored in Finally so that later tests still find it even when the
        ' assert fails.
        IO.File.Move(strTemplate, strTemplate & ".off")
        Try
            Assert.Equal({"出力から例外発生"}, Click(False))
        Finally
            IO.File.Move(strTemplate & ".off", strTemplate)
        End Try
    End Sub

    <Fact>
    Public Sub SoilListPutsEachSoilRowAndFillsActualOnlyColumnsForRank2()
        TestDb.Open()
        AddKouzi(1, 1, 2)
        AddKouzi(2, 2, 30)
        AddKouzi(3, 2, 1)
        ' Project 3 has no contract amount. Row 73 is then checked for an empty cell rather than
        ' project 2's amount.
        gclsDB.ExecuteNonQuery("UPDATE DC_CONSTRUCTION SET ORDER_MONEY=NULL WHERE CONSTRUCTION_ID=3", Nothing)
        Dim breaks As List(Of Integer) = Nothing
        Dim rows As List(Of String()) = Print(True, breaks)

        Assert.Equal({"1", "予定", "東京国道事務所　工務第一課", "工務第一課", "係長", "03-1111-1", "123", "a@b.jp", "国道1号工事",
                      "1,234,567", "道路", "東京都千代田区丸の内1丁目", "533946", "35°40′12″", "現場内",
                      "搬出", "2024年4月 2025年3月", "第２種建設発生土", "確定", "指定処分", "100"}, rows(4))
        Assert.Equal({"", "", "", "", "山田", "03-2222-1", "", "", "", "", "Ａ：発注済み", "", "", "139°45′30″", "", "", "", "砂質土1", "盛土"}, rows(5))
        ' 予定の 2 件目の土量行: 工事の列は空、土量は MUD_ID 順
        Assert.Equal({"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "搬入", "2024年4月 2025年3月", "第２種建設発生土", "確定", "指定処分", "200"}, rows(6))
        ' 実績だけの列: 利用有無／搬出先、理由、その他1／2、各土量行の請負金額
        Assert.Equal({"実績", "1,234,567", "無", "工期が合わなかった", "その他調整"}, {Cell(rows, 9, 2), Cell(rows, 9, 10), Cell(rows, 9, 22), Cell(rows, 9, 23), Cell(rows, 9, 24)})
        Assert.Equal({"公共残土処分場", "その他搬出"}, {Cell(rows, 10, 22), Cell(rows, 10, 24)})
        Assert.Equal({"1,234,567", "搬入", "200"}, {Cell(rows, 11, 10), Cell(rows, 11, 16), Cell(rows, 11, 21)})
        ' 60 行で 1 ページ目（5〜64 行）が埋まり、残り 4 行は写した見出し（65〜68 行）の下
        Assert.Equal({65}, breaks)
        Assert.Equal({"土量情報一覧リスト", Now.ToString("yyyy/MM/dd")}, {Cell(rows, 65, 1), Cell(rows, 66, 24)})
        Assert.Equal({"2,900", "3,000", "砂質土30"}, {Cell(rows, 69, 21), Cell(rows, 71, 21), Cell(rows, 72, 18)})
        ' 請負金額の無い実績は、前の工事の金額を引き継がない
        Assert.Equal({"3", "実績", ""}, {Cell(rows, 73, 1), Cell(rows, 73, 2), Cell(rows, 73, 10)})

        ' 土量の無い行があれば、何も出さずにエラーを知らせる
        gclsDB.ExecuteNonQuery("UPDATE DC_MUD SET MUD_QUANTITY=NULL WHERE CONSTRUCTION_ID=3", Nothing)
        ' Only the number of messages is checked here, not the text.
        Assert.Single(Click(True))
    End Sub

End Class
