' 予定工事（frmYoteiTouroku）: 新規登録・データコピー・更新・削除・土質区分ヘルプ
Public Class PlannedTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts on a fresh database from
    ''' TestDb.Open and with these globals reset. The globals are the selection indexes, the help
    ''' picture name used by HelpShowsSoilClassPicture, and the default agency flag and its four
    ''' codes.
    ''' </summary>
    Public Sub New()
        TestDb.Open()
        gintMainSel = 0 : gintTyousaSel = 0
        gstrHelpFName = "土質区分ヘルプ.jpg"
        gblnDefKikanUmu = True
        gstrDefKikan = {"1", "01", "01", "0001"}
    End Sub

    ''' <summary>Opens 予定工事新規登録 as frmYotei does and fills 工事情報 and a 搬出 and a 搬入 row.</summary>
    Private Function NewPlan(Optional ByVal strTel As String = "03") As frmYoteiTouroku
        ' Mode 0 opens the form for new registration. OpenForUpdate sets 1 instead, so the form is
        ' reached through the search and the list.
        gintYoteiSel = 0
        Dim frm As New frmYoteiTouroku
        frm.Show()
        frm.cboTourokuTime.SelectedIndex = 1       ' 平成１６年度 (2004)
        ' An empty strTel also blanks the other two telephone parts.
        ' RegisterWithoutTelephoneSavesNothing relies on this to reach the telephone check.
        frm.txtTel(0).Text = strTel
        frm.txtTel(1).Text = If(strTel = "", "", "1234")
        frm.txtTel(2).Text = If(strTel = "", "", "5678")
        frm.txtSyozoku.Text = "工務課"
        frm.cboRank.SelectedIndex = 2              ' Ｂ：設計中
        frm.cboKouziKind.SelectedIndex = 1
        frm.txtKouziName.Text = "国道１号線改良工事"
        frm.cboSekouAddres(0).SelectedIndex = 1
        frm.cboSekouAddres(1).SelectedIndex = 1
        frm.cboSekouAddres(2).SelectedIndex = 1
        frm.txtSekouBasyo.Text = "霞が関"
        For i As Short = 0 To 1
            frm.cboHanKubun(i).SelectedIndex = i + 1   ' 搬出, 搬入
            frm.txtKikanS(i).Text = "2004" : frm.cboKikanS(i).SelectedIndex = 4
            frm.txtKikanE(i).Text = "2005" : frm.cboKikanE(i).SelectedIndex = 3
            frm.cboDKubun(i).SelectedIndex = 2
            frm.txtDoryou(i).Text = "1500"
            frm.cboZyokyo(i).SelectedIndex = 1
        Next
        frm.cboYouto(1).SelectedIndex = 1
        Return frm
    End Function

    Private Sub Register()
        ' With no answers queued, every confirmation gets OK, so the plan is saved. The form stays
        ' open until Dispose closes it.
        Using boxes As New MsgBoxes()
            NewPlan().cmdKanryo.PerformClick()
        End Using
    End Sub

    ''' <summary>予定工事の更新、削除: search (no conditions), pick the first row in the list, return the opened form.</summary>
    Private Function OpenForUpdate() As frmYoteiTouroku
        gintYoteiSel = 1
        ' Confirming the search with no conditions opens the list. Single then requires exactly
        ' one list and, later, exactly one registration form to be open. Otherwise the test fails
        ' instead of working on the wrong window.
        Dim srch As frmKensaku = MudResearch.My.MyProject.Forms.frmKensaku
        srch.Show()
        srch.cmdKakutei.PerformClick()
        Dim lst As frmKouziList = Application.OpenForms.OfType(Of frmKouziList).Single()
        lst.gridView.Rows(0).Selected = True
        lst.cmdKakutei.PerformClick()
        Return Application.OpenForms.OfType(Of frmYoteiTouroku).Single()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing every open form after each test keeps later Single lookups on
        ' Application.OpenForms from seeing forms left by an earlier test.
        CloseForms()
    End Sub

    <Fact>
    Public Sub RegisterSavesProjectAndSoilRows()
        ' The first answer goes to the confirmation. The completion message then falls back to OK
        ' once the queue is empty.
        Using boxes As New MsgBoxes(DialogResult.OK)
            Dim frm As frmYoteiTouroku = NewPlan()
            Assert.Equal("国土交通省", frm.cboHatyuDai.Text)      ' [KIKAN_CODE] preselected
            Assert.IsType(Of DataRowView)(frm.cboHatyuSai.SelectedItem) ' 細分類 bound by columns, as when picked by hand
            Assert.Equal("533946", frm.txtMesh.Text)
            frm.cmdKanryo.PerformClick()
            Assert.Equal({"搬出1件、搬入1件で登録します。よろしいですか？", "登録が完了しました。"}, boxes.Texts)
        End Using
        ' INFORMATION_RANK 2 comes from cboRank index 2. The three telephone parts are joined with
        ' hyphens. ENTRY_DATE is checked only by length: 15 characters, the same length as the
        ' 8-digit date plus 7-digit id that the print tests write.
        Assert.Equal("1|1|1|2|03-1234-5678|15", Scalar("SELECT C_DAIB||'|'||SURVEY_RANK||'|'||CONSTRUCTION_ID||'|'||INFORMATION_RANK||'|'||TEL_NO||'|'||length(ENTRY_DATE) FROM DC_CONSTRUCTION"))
        Assert.Equal("1:1:200404:200503:1500,2:2:200404:200503:1500", Scalar("SELECT group_concat(MUD_ID||':'||CARRY_CODE||':'||MUD_CONSTRUCTION_START||':'||MUD_CONSTRUCTION_END||':'||MUD_QUANTITY) FROM DC_MUD"))
    End Sub

    <Fact>
    Public Sub RegisterWithoutTelephoneSavesNothing()
        Using boxes As New MsgBoxes()
            NewPlan("").cmdKanryo.PerformClick()
            Assert.Contains("電話番号を入力してください。", boxes.Texts.Single())
        End Using
        ' A failed check must stop the save before any project row is written.
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM DC_CONSTRUCTION"))
    End Sub

    <Fact>
    Public Sub NonNumberInSoilVolumeAsksForDigits()
        Dim frm As frmYoteiTouroku = NewPlan()
        frm.txtDoryou(0).Text = "abc"
        Using boxes As New MsgBoxes()
            ' The check runs when the value is formatted. A non-digit entry shows the message and
            ' the box is cleared.
            SetCurrencyFormat(frm.txtDoryou(0))
            Assert.Equal({"半角数字を入力してください。"}, boxes.Texts)
        End Using
        Assert.Equal("", frm.txtDoryou(0).Text)
    End Sub

    <Fact>
    Public Sub CopyFillsProjectFieldsFromSearch()
        Register()
        gintYoteiSel = 0
        Dim frm As New frmYoteiTouroku
        frm.Show()
        ' cmdCopy opens the search and the list as modal dialogs. The handler confirms the search
        ' as it is and picks row 0 of the list. The asserts show that project fields are copied
        ' but soil volumes are not.
        Using boxes As New MsgBoxes(), dlg As New Dialogs(Sub(f) PickRow(f, 0))
            frm.cmdCopy.PerformClick()
        End Using
        Assert.Equal("国道１号線改良工事", frm.txtKouziName.Text)
        Assert.Equal("1234", frm.txtTel(1).Text)
        Assert.Equal(2, frm.cboRank.SelectedIndex)
        Assert.Equal("", frm.txtDoryou(0).Text)
    End Sub

    <Fact>
    Public Sub UpdateShowsSavedFieldsAndSavesChange()
        Register()
        ' Every modal program dialog that appears during the update is closed unanswered.
        Using boxes As New MsgBoxes(), dlg As New Dialogs(Sub(f) f.Close())
            Dim frm As frmYoteiTouroku = OpenForUpdate()
            Assert.Equal(2, frm.cboRank.SelectedIndex)
            ' The 1500 stored as a plain number comes back with a thousands separator.
            Assert.Equal("1,500", frm.txtDoryou(1).Text)
            frm.cboRank.SelectedIndex = 3
            frm.txtKouziName.Text = "国道２号線改良工事"
            frm.cmdKanryo.PerformClick()
            Assert.Contains("登録が完了しました。", boxes.Texts)
        End Using
        Assert.Equal("国道２号線改良工事|3", Scalar("SELECT CONSTRUCTION_NAME||'|'||INFORMATION_RANK FROM DC_CONSTRUCTION"))
        ' The update changes the project row but still leaves exactly the two soil rows, with none
        ' duplicated.
        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM DC_MUD"))
    End Sub

    <Fact>
    Public Sub DeleteAsksAndFlagsProject()
        Register()
        Using boxes As New MsgBoxes()
            Dim frm As frmYoteiTouroku = OpenForUpdate()
            frm.chkDel.CheckState = CheckState.Checked
            frm.cmdKanryo.PerformClick()
            Assert.Equal({"削除してもよろしいですか？"}, boxes.Texts)
        End Using
        ' The project is only flagged, not removed, yet the reopened list no longer shows it.
        Assert.Equal(0, MudResearch.My.MyProject.Forms.frmKouziList.gridView.RowCount)     ' the list again, now empty
        Assert.Equal(1L, Scalar("SELECT DELETE_FLAG FROM DC_CONSTRUCTION"))
    End Sub

    <Fact>
    Public Sub ListReturnsToSearchAfterUpdateAndDelete()
        Register()
        Register()
        ' The handler receives both the next search and the list that follow an update. Row 1
        ' selects the second registered project.
        Using boxes As New MsgBoxes(), dlg As New Dialogs(Sub(f) PickRow(f, 1))
            OpenForUpdate().cmdKanryo.PerformClick()      ' update, then the next project from the list
            Dim frm As frmYoteiTouroku = Application.OpenForms.OfType(Of frmYoteiTouroku).Single()
            frm.chkDel.CheckState = CheckState.Checked
            ' This second form is the project picked from the list after the first update.
            ' Deleting it exercises the flow that follows the update.
            frm.cmdKanryo.PerformClick()
        End Using
        MudResearch.My.MyProject.Forms.frmKouziList.cmdReturn.PerformClick()
        ' cmdReturn on the list must bring back the search form, and it must be visible.
        Assert.True(Application.OpenForms.OfType(Of frmKensaku).Single().Visible)
    End Sub

    <Fact>
    Public Sub DeleteWarnsWhenActualResultsExist()
        Register()
        ' 実績: the same project with SURVEY_RANK 2
        gclsDB.ExecuteQuery("INSERT INTO DC_CONSTRUCTION (C_DAIB, C_CHUB, C_SYOB, C_SAIB, ENTRY_DATE, SURVEY_RANK, CONSTRUCTION_ID, CHARGE_AREA, CONSTRUCTION_NAME, CONSTRUCTION_ADDRESS, DELETE_FLAG)" &
                            " SELECT C_DAIB, C_CHUB, C_SYOB, C_SAIB, ENTRY_DATE, 2, CONSTRUCTION_ID, CHARGE_AREA, CONSTRUCTION_NAME, CONSTRUCTION_ADDRESS, 0 FROM DC_CONSTRUCTION")
        Using boxes As New MsgBoxes()
            Dim frm As frmYoteiTouroku = OpenForUpdate()
            frm.chkDel.CheckState = CheckState.Checked
            frm.cmdKanryo.PerformClick()
            Assert.Contains("削除を実行すると、実績工事の情報も削除されます。よろしいですか？", boxes.Texts)
            Assert.DoesNotContain("削除してもよろしいですか？", boxes.Texts)
        End Using
        ' A sum of 2 means both the planned row and the copied 実績 row were flagged.
        Assert.Equal(2L, Scalar("SELECT SUM(DELETE_FLAG) FROM DC_CONSTRUCTION"))
    End Sub

    <Fact>
    Public Sub HelpShowsSoilClassPicture()
        gintYoteiSel = 0
        Dim frm As New frmYoteiTouroku
        frm.Show()
        frm.stabYotei.SelectedIndex = 1     ' 土量情報
        ' The help button on the soil tab opens frmHelp, which must load the picture named by
        ' gstrHelpFName into picSample.
        frm.cmdHelp(0).PerformClick()
        Dim hlp As frmHelp = MudResearch.My.MyProject.Forms.frmHelp
        Assert.True(hlp.Visible)
        Assert.NotNull(hlp.picSample.Image)
    End Sub

    ''' <summary>
    ''' PickRow serves as a Dialogs handler. It confirms a search form as it stands, selects intRow
    ''' in a list and confirms it, and ignores any other form.
    ''' </summary>
    Private Shared Sub PickRow(ByVal frm As Form, ByVal intRow As Integer)
        If TypeOf frm Is frmKensaku Then
            DirectCast(frm, frmKensaku).cmdKakutei.PerformClick()
        ElseIf TypeOf frm Is frmKouziList Then
            DirectCast(frm, frmKouziList).gridView.Rows(intRow).Selected = True
            DirectCast(frm, frmKouziList).cmdKakutei.PerformClick()
        End If
    End Sub

    ''' <summary>Hands each modal dialog of the program (not a message box) to the handler once.</summary>
    Private Class Dialogs
        Implements IDisposable

        Private ReadOnly mHandler As Action(Of Form)
        ''' <summary>
        ''' mSeen records each dialog already passed on. HashSet.Add returns False for a repeat, so
        ''' a dialog that stays open across several ticks is handled only once.
        ''' </summary>
        Private ReadOnly mSeen As New HashSet(Of Form)
        ''' <summary>
        ''' A WinForms timer still ticks while ShowDialog runs its own message loop, which is what
        ''' lets this poll reach modal dialogs.
        ''' </summary>
        Private WithEvents mTimer As New Timer With {.Interval = 50}

        Public Sub New(ByVal handler As Action(Of Form))
            mHandler = handler
            mTimer.Start()
        End Sub

        Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
            ' The open forms are copied first because the handler may close forms while the loop
            ' runs. Message boxes are left to MsgBoxes.
            For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                If frm.Modal AndAlso frm.Visible AndAlso frm.GetType().Name <> "MessageBoxForm" AndAlso mSeen.Add(frm) Then mHandler(frm)
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            mTimer.Dispose()
        End Sub
    End Class

End Class
