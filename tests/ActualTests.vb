' 実績工事登録（frmZissekiTouroku）: 予定工事から実績を登録し、更新・削除する
Public Class ActualTests

    ''' <summary>
    ''' Key of the one project OpenProject inserts. Every query appends " AND …" to it, so it must
    ''' keep its leading space and end without a terminator.
    ''' </summary>
    Private Const KEY As String = " WHERE C_DAIB='1' AND C_CHUB='01' AND C_SYOB='01' AND C_SAIB='0001' AND ENTRY_DATE='200406011200001'"

    ' 予定工事（ランク1、搬出と搬入の土量2行）と、intRank=2 ならその実績も入れ、
    ' frmKouziList が選んだときと同じく gusrSelKouzi を設定して実績工事登録を開く
    Private Function OpenProject(ByVal intRank As Short) As frmZissekiTouroku
        ' The missing-money test counts every rank-2 project in the table and expects none, so it
        ' relies on these inserts being the only project rows.
        TestDb.Open()
        ' With intRank 1 only the plan is inserted. With intRank 2 the loop runs again with the
        ' same key at rank 2, so the form finds actual data and shows the "・更新" title.
        For r As Short = 1 To intRank
            ' The last value is NULL for the plan and 2000000 for rank 2, which the update test
            ' expects to see shown as "2,000,000".
            Exec("INSERT INTO DC_CONSTRUCTION VALUES ('1','01','01','0001','200406011200001'," & r & ",1,'03-1234-5678','','','工事課','','',''," &
                 If(r = 1, 1, 5) & ",1,'国道１号線工事','3','13','101','千代田１丁目','533946',354100,1394500,1,2004,0,'200406011200001'," &
                 If(r = 1, "NULL", "2000000") & ")")
            ' The five trailing soil values stay NULL for the plan. For rank 2 each soil row gets
            ' a preset result, which the update test sees as "他の公共工事" in the second row.
            Dim strEnd As String = If(r = 1, "NULL,NULL,NULL,NULL,NULL)", "1,NULL,1,NULL,NULL)")
            ' Two soil rows, MUD_ID 1 and 2, whose next value is 1 and 2; the record test's prompt
            ' counts them as one 搬出 and one 搬入.
            Exec("INSERT INTO DC_MUD VALUES ('1','01','01','0001','200406011200001'," & r & ",1,1,1,200405,200502,1,'',1000,1,0,1," & strEnd)
            Exec("INSERT INTO DC_MUD VALUES ('1','01','01','0001','200406011200001'," & r & ",1,2,2,200405,200502,2,'',500,1,1,2," & strEnd)
        Next
        gintMainSel = 0
        gintTyousaSel = 1
        gusrSelKouzi = New typSelKouzi With {.strHatyuDai = "1", .strHatyuTyu = "01", .strHatyuSyo = "01", .strHatyuSai = "0001",
                                            .strEntryData = "200406011200001", .intSurbeyRank = intRank, .lngKouziID = 1}
        ' The globals above must be set before the form is created, since they point it at the
        ' project just inserted.
        Dim frm As New frmZissekiTouroku
        frm.Show()
        Return frm
    End Function

    Private Sub Exec(ByVal strSQL As String)
        ' -1 is the success value throughout these tests, so a bad fixture fails here rather than
        ' later inside the form.
        Assert.Equal(CShort(-1), gclsDB.ExecuteNonQuery(strSQL, Nothing))
    End Sub

    ' 完了を押し、出たメッセージを返す（フォームは閉じる）
    Private Function Kanryo(ByVal frm As frmZissekiTouroku, ByVal ParamArray answers() As DialogResult) As List(Of String)
        Using boxes As New MsgBoxes(answers)
            frm.cmdKanryo.PerformClick()
            ' 完了後に開く工事一覧も閉じる
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                f.Close()
            Next
            ' Texts is read inside the Using block, before MsgBoxes is disposed.
            Return boxes.Texts
        End Using
    End Function

    Private Function MudRow(ByVal intMudId As Short) As String
        ' NULL cells join as empty text, so "1||1||" means the second, fourth and fifth columns
        ' came back empty. Rows(0) throws when no rank-2 row with that MUD_ID exists.
        Return String.Join("|", gclsDB.GetDataTable("SELECT CONSTRUCTION_ADJUSTMENT, UNREAL_REASON_CODE, CARRY_LAST, ADJUSTMENT_CONTENTS, CARRY_LAST_CONTENTS FROM DC_MUD" &
                                                   KEY & " AND SURVEY_RANK=2 AND MUD_ID=" & intMudId).Rows(0).ItemArray)
    End Function

    <Fact>
    Public Sub RecordSavesActualRowsBesideThePlan()
        Dim frm As frmZissekiTouroku = OpenProject(1)
        Assert.Equal("実績工事登録", frm.lblTitle.Text)
        Assert.Equal("国道１号線工事", frm.txtKouziName.Text)
        frm.txtHMoney.Text = "1,500,000"
        ' 1行目: 工事間利用 無・理由 その他・搬出先 その他、2行目: 有・他の公共工事
        frm.cboRiyouUmu(0).SelectedIndex = 2
        frm.cboRiyuu(0).SelectedIndex = 5
        frm.txtSonota1(0).Text = "近くに現場がない"
        frm.cboSaisyuu(0).SelectedIndex = 3
        frm.txtSonota2(0).Text = "自社の置き場"
        frm.cboSyobunUmu(0).SelectedIndex = 1
        frm.cboRiyouUmu(1).SelectedIndex = 1
        frm.cboSaisyuu(1).SelectedIndex = 1
        frm.cboSyobunUmu(1).SelectedIndex = 2
        Assert.Equal({"搬出1件、搬入1件で登録します。よろしいですか？", "登録が完了しました。"}, Kanryo(frm))
        Assert.Equal(1500000, CInt(Scalar("SELECT ORDER_MONEY FROM DC_CONSTRUCTION" & KEY & " AND SURVEY_RANK=2 AND CONSTRUCTION_ID=1")))
        Assert.Equal("2|99|99|近くに現場がない|自社の置き場", MudRow(1))
        Assert.Equal("1||1||", MudRow(2))
        ' The plan's two soil rows are left in place next to the new actual rows.
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM DC_MUD" & KEY & " AND SURVEY_RANK=1")))
    End Sub

    <Fact>
    Public Sub UpdateSavesTheChangedActualResults()
        Dim frm As frmZissekiTouroku = OpenProject(2)
        Assert.Equal("実績工事登録・更新", frm.lblTitle.Text)
        Assert.Equal("2,000,000", frm.txtHMoney.Text)
        Assert.Equal("他の公共工事", frm.cboSaisyuu(1).Text)
        frm.txtHMoney.Text = "2,500,000"
        frm.cboRiyouUmu(1).SelectedIndex = 2
        frm.cboRiyuu(1).SelectedIndex = 3
        frm.cboSaisyuu(1).SelectedIndex = 2
        Assert.Equal("登録が完了しました。", Kanryo(frm).Last)
        Assert.Equal(2500000, CInt(Scalar("SELECT ORDER_MONEY FROM DC_CONSTRUCTION" & KEY & " AND SURVEY_RANK=2")))
        ' Worked mapping: 利用有無 index 2 → 2, 理由 index 3 → 3 and 搬出先 index 2 → 2, with both texts
        ' empty.
        Assert.Equal("2|3|2||", MudRow(2))
        ' There are still two rank-2 rows, so the update rewrites the existing rows instead of
        ' appending.
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM DC_MUD" & KEY & " AND SURVEY_RANK=2")))
    End Sub

    <Fact>
    Public Sub DeleteFlagsOnlyTheActualRow()
        Dim frm As frmZissekiTouroku = OpenProject(2)
        frm.chkDel.Checked = True
        Assert.Equal({"実績工事を削除してもよろしいですか？（予定工事は削除されません）"}, Kanryo(frm))
        ' Deleting sets DELETE_FLAG on the rank-2 row; the plan row stays 0.
        Assert.Equal(1, CInt(Scalar("SELECT DELETE_FLAG FROM DC_CONSTRUCTION" & KEY & " AND SURVEY_RANK=2")))
        Assert.Equal(0, CInt(Scalar("SELECT DELETE_FLAG FROM DC_CONSTRUCTION" & KEY & " AND SURVEY_RANK=1")))
    End Sub

    ' 請負金額なし、理由「その他」で入力欄が空: 一つの一覧で知らせ、何も保存しない
    <Fact>
    Public Sub MissingMoneyAndOtherTextAreListedAndNothingSaved()
        Dim frm As frmZissekiTouroku = OpenProject(1)
        frm.cboRiyouUmu(0).SelectedIndex = 2
        frm.cboRiyuu(0).SelectedIndex = 5
        Assert.Equal(Drawing.SystemColors.Window, frm.txtSonota1(0).BackColor)
        frm.cboSaisyuu(0).SelectedIndex = 1
        frm.cboSyobunUmu(0).SelectedIndex = 1
        frm.cboRiyouUmu(1).SelectedIndex = 1
        frm.cboSaisyuu(1).SelectedIndex = 1
        frm.cboSyobunUmu(1).SelectedIndex = 2
        ' Both problems come in one message, each line preceded by vbNewLine, so the text starts
        ' with a line break.
        Assert.Equal({vbNewLine & "請負金額を入力してください。" & vbNewLine & "その他入力欄を入力してください。"}, Kanryo(frm))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM DC_CONSTRUCTION WHERE SURVEY_RANK=2")))
    End Sub

    ' 利用有無と搬出入区分で最終的な搬出先の一覧が HD_CARRY_LAST_CODE から決まり、
    ' 利用有無「有」では理由欄を閉じる（理由の表にコード1がなくても）
    <Fact>
    Public Sub RiyouUmuSetsCarryLastListAndReasonLock()
        Dim frm As frmZissekiTouroku = OpenProject(1)
        Exec("DELETE FROM HD_UNREAL_REASON_CODE WHERE UNREAL_REASON_CODE=1")
        ' The code lists are reloaded after the delete, so the globals no longer hold code 1 when
        ' the selections below run.
        pGetCombData()
        frm.cboRiyouUmu(0).SelectedIndex = 1
        frm.cboRiyouUmu(1).SelectedIndex = 2
        Assert.Equal({"", "他の公共工事", "民間工事", "その他"}, frm.cboSaisyuu(0).Items.Cast(Of String))
        Assert.Equal({"", "土取場（購入土）", "民間ストックヤード", "その他"}, frm.cboSaisyuu(1).Items.Cast(Of String))
        ' 有 disables the reason combo while 無 leaves it enabled.
        Assert.False(frm.cboRiyuu(0).Enabled)
        Assert.True(frm.cboRiyuu(1).Enabled)
        frm.Close()
    End Sub

    ' 土質区分ヘルプ: 土量欄のヘルプボタンで絵を開く（Sub Main と同じファイル名）
    <Fact>
    Public Sub HelpButtonShowsTheSoilPicture()
        Dim frm As frmZissekiTouroku = OpenProject(1)
        gstrHelpFName = "土質区分ヘルプ.jpg"
        frm.stabZisseki.SelectedIndex = 1
        Using boxes As New MsgBoxes()
            frm.cmdHelp(0).PerformClick()
            ' Single also checks that exactly one help window opened.
            Assert.NotNull(Application.OpenForms.OfType(Of frmHelp).Single().picSample.Image)
            Assert.Empty(boxes.Texts)
        End Using
        frm.Close()
    End Sub

End Class
