' 予定/実績重複データのチェック（frmZyuhuku → frmZyuhukuList）と削除データの復元（frmKensaku → frmKouziChkList）
Public Class DuplicateRestoreTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test reopens TestDb here and Dispose
    ''' closes whatever forms it left.
    ''' </summary>
    Public Sub New()
        TestDb.Open()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
    End Sub

    ''' <summary>工事を1件登録する。既定値どうしは通常・厳・緩のすべてで重複する。</summary>
    Private Sub Kouji(ByVal id As Integer, ByVal rank As Integer, Optional ByVal del As Integer = 0, Optional ByVal saib As String = "0001",
                      Optional ByVal name As String = "国道１号線工事", Optional ByVal addr As String = "丸の内", Optional ByVal jis As String = "101")
        ' ENTRY_DATE is "2024010112000" followed by the id, e.g. 1 → "20240101120001" and 40000 →
        ' "202401011200040000", so ids never share a date; CONSTRUCTION_ID is the id itself.
        Assert.Equal(CShort(-1), gclsDB.ExecuteQuery(String.Format(
            "INSERT INTO DC_CONSTRUCTION (C_DAIB,C_CHUB,C_SYOB,C_SAIB,ENTRY_DATE,SURVEY_RANK,CONSTRUCTION_ID,CHARGE_AREA,CHARGE_POST,CHARGE_NAME," &
            "INFORMATION_RANK,CONSTRUCTION_KIND_CODE,CONSTRUCTION_NAME,AREA_CODE,ADDRESS_JISCODE1,ADDRESS_JISCODE2,CONSTRUCTION_ADDRESS,SI_SECOND_MESH," &
            "CONSTRUCTION_LATITUDE,CONSTRUCTION_LONGITUDE,SURVEY_YEAR,DELETE_FLAG) VALUES ('1','01','01','{0}','2024010112000{1}',{2},{1},'工務','道路係','山田'," &
            "1,1,'{3}','1','13','{4}','{5}','533946',354100,1394500,21,{6})", saib, id, rank, name, jis, addr, del)))
    End Sub

    Private Function DelFlag(ByVal id As Integer, ByVal rank As Integer) As Integer
        ' Assumes exactly one row per id and rank.
        Return CInt(Scalar("SELECT DELETE_FLAG FROM DC_CONSTRUCTION WHERE CONSTRUCTION_ID=" & id & " AND SURVEY_RANK=" & rank))
    End Function

    Private Function OpenForm(Of T As Form)() As T
        ' Picks the most recently opened form of that type, or Nothing when none is open.
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    ''' <summary>公共工事土量調査登録 → 予定(3)/実績(4)重複データのチェック → 重複条件ボタン。開いたリスト（なければ Nothing）を返す。</summary>
    Private Function DupList(ByVal intTyousaSel As Short, ByVal pick As Func(Of frmZyuhuku, Button)) As frmZyuhukuList
        Dim touroku As New frmTouroku
        touroku.Show()
        ' 3 starts the planned check through cmdZyuhuku; any other value uses cmdZyuhukuZ.
        If intTyousaSel = 3 Then touroku.cmdZyuhuku.PerformClick() Else touroku.cmdZyuhukuZ.PerformClick()
        pick(OpenForm(Of frmZyuhuku)).PerformClick()
        ' This is Nothing when no list opened, but only if no earlier list is still open; that is
        ' why the conditions test disposes each list first.
        Return OpenForm(Of frmZyuhukuList)()
    End Function

    Private Function ListedIds(ByVal grid As DataGridView) As String
        ' Column 0 is the tick box the tests set; column 1 holds the id compared here.
        Return String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
    End Function

    <Fact>
    Public Sub PlannedDuplicateIsTickedAndDeleted()
        Kouji(1, 1) : Kouji(2, 1)
        Using boxes As New MsgBoxes(DialogResult.OK, DialogResult.OK, DialogResult.OK)
            Dim list As frmZyuhukuList = DupList(3, Function(z) z.cmdZyuhuku)
            Assert.Equal("予定重複データチェック", list.lblTitle.Text)
            Assert.Equal("1,2", ListedIds(list.gridView))
            ' The first confirm, with nothing ticked, only reports that no row is marked.
            list.cmdKakutei.PerformClick()
            ' The indexer is (column, row), so this ticks the second row, id 2; only it gets
            ' flagged and id 1 stays 0.
            list.gridView(0, 1).Value = True
            list.cmdKakutei.PerformClick()
            Assert.Equal({"マークされている工事情報はありません。", "選択した工事情報を削除します。" & vbNewLine & "よろしいですか？",
                          "1件の工事情報を削除しました。"}, boxes.Texts)
        End Using
        Assert.Equal(0, DelFlag(1, 1))
        Assert.Equal(1, DelFlag(2, 1))

        ' 工事IDが Short の範囲（32767）を超えていても削除できる
        Kouji(40000, 1)
        Using boxes As New MsgBoxes(DialogResult.OK, DialogResult.OK)
            Dim list As frmZyuhukuList = DupList(3, Function(z) z.cmdZyuhuku)
            ' Id 2 is already flagged, so only 1 and 40000 pair up, and row 1 is 40000.
            Assert.Equal("1,40000", ListedIds(list.gridView))
            list.gridView(0, 1).Value = True
            list.cmdKakutei.PerformClick()
        End Using
        Assert.Equal(1, DelFlag(40000, 1))
    End Sub

    <Fact>
    Public Sub ActualDuplicateDeletesOnlyTheActualRow()
        Kouji(1, 1) : Kouji(1, 2) : Kouji(2, 1) : Kouji(2, 2)
        Using boxes As New MsgBoxes(DialogResult.OK, DialogResult.OK)
            Dim list As frmZyuhukuList = DupList(4, Function(z) z.cmdZyuhuku)
            Assert.Equal("実績重複データチェック", list.lblTitle.Text)
            Assert.Equal("1,2", ListedIds(list.gridView))
            ' Column 19 of the first row holds "2", matching the rank of the rows listed.
            Assert.Equal("2", CStr(list.gridView(19, 0).Value))
            list.gridView(0, 0).Value = True
            list.cmdKakutei.PerformClick()
            Assert.Equal("1件の工事情報を削除しました。", boxes.Texts.Last())
        End Using
        ' Only the ticked id's rank-2 row is flagged; its plan and the other actual row stay 0.
        Assert.Equal(1, DelFlag(1, 2))
        Assert.Equal(0, DelFlag(1, 1))
        Assert.Equal(0, DelFlag(2, 2))
    End Sub

    <Fact>
    Public Sub EachConditionComparesItsFieldsAndSkipsDeletedAndOtherRankRows()
        Kouji(1, 1) : Kouji(2, 1, addr:="大手町")                      ' 施工場所だけ違う：通常・緩で重複、厳では別
        Kouji(3, 1, saib:="0002", name:="県道工事")                    ' 発注機関・工事名称が違う：緩だけで重複
        Kouji(4, 1, jis:="104") : Kouji(5, 1, jis:="104", del:=1) : Kouji(4, 2, jis:="104")   ' 相手は削除済みと実績だけ
        Using boxes As New MsgBoxes()
            ' Id 4's only partners are a deleted row and a rank-2 row, so it is never listed.
            Assert.Equal("1,2", ListedIds(DupList(3, Function(z) z.cmdZyuhuku).gridView))
            ' Disposed so the next DupList cannot return this stale list, and so the last call can
            ' come back Nothing.
            OpenForm(Of frmZyuhukuList).Dispose()
            Assert.Equal("1,2,3", ListedIds(DupList(3, Function(z) z.cmdZyuhukuK).gridView))
            OpenForm(Of frmZyuhukuList).Dispose()
            ' No match opens no list; the 0-result notice is the only message in this block.
            Assert.Null(DupList(3, Function(z) z.cmdZyuhukuG))
            Assert.Equal({"重複結果0件でした。"}, boxes.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub RestoreTicksDeletedProjectsAndClearsTheirFlags()
        Kouji(1, 1, del:=1) : Kouji(2, 1, del:=1) : Kouji(2, 2, del:=1) : Kouji(3, 1, del:=1) : Kouji(4, 1)
        Using boxes As New MsgBoxes(DialogResult.OK, DialogResult.OK, DialogResult.OK)
            Dim touroku As New frmTouroku
            touroku.Show()
            touroku.cmdHukugen.PerformClick()
            OpenForm(Of frmKensaku).cmdKakutei.PerformClick()
            Dim list As frmKouziChkList = OpenForm(Of frmKouziChkList)()
            Assert.Equal("削除データの復元", list.lblTitle.Text)
            ' Id 2 is listed once, although two of its rows are deleted.
            Assert.Equal("1,2,3", ListedIds(list.gridView))
            list.cmdKakutei.PerformClick()
            list.gridView(0, 0).Value = True
            list.gridView(0, 1).Value = True
            ' Ticking rows 0 and 1 restores ids 1 and 2. "2件" counts projects: both ranks of id 2
            ' are cleared while id 3 stays 1.
            list.cmdKakutei.PerformClick()
            Assert.Equal({"マークされている工事情報はありません。", "選択した工事情報を復元します。" & vbCrLf & "よろしいですか？",
                          "2件の削除データを復元しました。"}, boxes.Texts)
        End Using
        Assert.Equal({0, 0, 0, 1}, {DelFlag(1, 1), DelFlag(2, 1), DelFlag(2, 2), DelFlag(3, 1)})

        ' 工事IDが Short の範囲（32767）を超えていても復元できる
        Kouji(40000, 1, del:=1)
        Using boxes As New MsgBoxes(DialogResult.OK, DialogResult.OK)
            Dim touroku As New frmTouroku
            touroku.Show()
            touroku.cmdHukugen.PerformClick()
            OpenForm(Of frmKensaku).cmdKakutei.PerformClick()
            Dim list As frmKouziChkList = OpenForm(Of frmKouziChkList)()
            ' Ids 1 and 2 are already restored, so row 1 is 40000.
            Assert.Equal("3,40000", ListedIds(list.gridView))
            list.gridView(0, 1).Value = True
            list.cmdKakutei.PerformClick()
        End Using
        Assert.Equal(0, DelFlag(40000, 1))
    End Sub

End Class
