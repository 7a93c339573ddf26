' Builds the search conditions for construction records and opens the list form that matches the
' current menu mode. The mode comes from the shared gintMainSel, gintTyousaSel and gintYoteiSel.
' On load, the ordering-agency and site top levels are filled, along with the code-list combos.
' Agency has four chained levels and site has three. Each selection handler stores its combo index
' in musrSelKikan or musrSekouBasyo, loads the next level for the chosen code and clears every
' lower level; -1 means nothing is chosen and index 0 is the placeholder item. On confirm,
' mChkKensakuJouken validates the inputs, mSetKensakuJouken copies them into the shared
' gusrKensakuInfo, and pGetDBIsHit decides whether a result form opens. When gblnKensakuKeep is
' set, load first pushes the saved gusrKensakuInfo back into the controls, level by level from the
' top.
Imports MudResearch.basConst
Imports MudResearch.basCheckInput
Imports MudResearch.basGetComboData
Imports MudResearch.basLongCombo
Imports MudResearch.basInit
Imports MudResearch.basTouroku

''' <summary>
''' Search-condition form. Its agency and site fields only mean something together with the combos
''' whose item positions they index.
''' </summary>
Friend Class frmKensaku
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Large-class agency entries. Entry i is shown as combo item i, so a combo's SelectedIndex
	''' indexes this array directly. Entry 0 is treated as the "please select" placeholder.
	''' </summary>
	Private musrKikanDai() As typStrCodeData
	''' <summary>
	''' Middle-class agency entries. This array is reloaded each time a different large class is
	''' chosen.
	''' </summary>
	Private musrKikanTyu() As typStrCodeData
	''' <summary>
	''' Small-class agency entries. This array is reloaded for each large/middle pair.
	''' </summary>
	Private musrKikanSyo() As typStrCodeData
	''' <summary>
	''' Fine-class agency entries. They are shown through a data-bound, owner-drawn combo rather
	''' than through Items.
	''' </summary>
	Private musrKikanSai() As typStrCodeData
	''' <summary>
	''' Selected combo index for each of the four agency levels. -1 means no choice, and
	''' mSetKensakuJouken only reads the code when the value is above 0.
	''' </summary>
	Public musrSelKikan As typHatyuKikan

	''' <summary>
	''' Area, prefecture and municipality entries behind the three elements of the cboSekouAddres
	''' control array. Element i of each array matches combo item i.
	''' </summary>
	Private musrSekouArea() As typStrCodeData
	Private musrSekouKen() As typStrCodeData
	Private musrSekouSiKu() As typStrCodeData
	''' <summary>
	''' Selected index for the area, prefecture and municipality levels, with -1 for none, kept in
	''' step with the cboSekouAddres elements.
	''' </summary>
	Private musrSekouBasyo As typSekouBasyo

	Private musrTyousaTime() As typCodeData

	Dim cmbTable As New DataTable("data1")

	'ダイナミックコンボボックス用の

	Dim cboHatyuSai_Extend As ExtendComboBox
	''' <summary>
	''' Owner-draw helpers for the combos bound to a DataTable. They are created in
	''' mSetComboBox_Table or mSetComboBox_Table2 by matching the control name, and the DrawItem
	''' handlers below delegate to them.
	''' </summary>
	Dim cboSekouAddres_2_Extend As ExtendComboBox
	Dim cboZyokyo_Extend As ExtendComboBox
	Dim cboDKubun_Extend As ExtendComboBox

	Dim iFind As Integer

	''' <summary>
	''' Every typed character is discarded, so the soil-class combo can't be changed by typing. Its
	''' KeyDown handler near the end does the same for key-down events.
	''' </summary>
	Private Sub cboDKubun_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboDKubun.KeyPress
		eventArgs.Handled = True
	End Sub

	Private Sub cboHanKubun_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboHanKubun.KeyPress
		' pSetReturn gets the character code by reference and may change it. The code is written
		' back, and a result of 0 marks the key as handled so the control never sees it. The other
		' KeyPress handlers below follow the same pattern.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call pSetReturn(KeyAscii, cboHanKubun, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

    ''' <summary>
    ''' Key handling for the large-class agency combo goes through pSetReturn; selection changes are
    ''' handled in cboHatyuDai_SelectedIndexChanged.
    ''' </summary>
    Private Sub cboHatyuDai_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboHatyuDai.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call pSetReturn(KeyAscii, cboHatyuDai, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

	''' <summary>
	''' The fine-class combo is data-bound and owner-drawn. Typed characters are dropped here, and
	''' KeyDown is also swallowed further down.
	''' </summary>
	Private Sub cboHatyuSai_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboHatyuSai.KeyPress
		eventArgs.Handled = True
	End Sub

	''' <summary>
	''' Same pSetReturn key filtering as the other combos, for the small-class agency combo.
	''' </summary>
	Private Sub cboHatyuSyo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboHatyuSyo.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call pSetReturn(KeyAscii, cboHatyuSyo, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' Same pSetReturn key filtering, for the middle-class agency combo.
	''' </summary>
	Private Sub cboHatyuTyu_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboHatyuTyu.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call pSetReturn(KeyAscii, cboHatyuTyu, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

	''' <summary>
	''' End-month combo of the earthwork period. Its SelectedIndex is later stored directly as the
	''' month number.
	''' </summary>
	Private Sub cboKikanE_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboKikanE.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call pSetReturn(KeyAscii, cboKikanE, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' Start-month combo of the earthwork period, filtered through pSetReturn like the others.
	''' </summary>
	Private Sub cboKikanS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboKikanS.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call pSetReturn(KeyAscii, cboKikanS, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub cboSekouAddres_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboSekouAddres.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' cboSekouAddres is a control array. GetIndex returns 0 for area, 1 for prefecture and 2
		' for municipality, so pSetReturn is called with the element that raised the event.
		Dim index As Short = cboSekouAddres.GetIndex(eventSender)
		Call pSetReturn(KeyAscii, cboSekouAddres(index), Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' Survey-rank combo key filtering through pSetReturn.
	''' </summary>
	Private Sub cboTyousaRank_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboTyousaRank.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call pSetReturn(KeyAscii, cboTyousaRank, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' Survey-time combo key filtering through pSetReturn.
	''' </summary>
	Private Sub cboTyousaTime_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboTyousaTime.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call pSetReturn(KeyAscii, cboTyousaTime, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' Usage-status combo is data-bound and owner-drawn, so all typed characters are discarded.
	''' </summary>
	Private Sub cboZyokyo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboZyokyo.KeyPress
		eventArgs.Handled = True
	End Sub

	''' <summary>
	''' Order matters here. Private arrays are erased, the selection records are set to -1, the
	''' top-level lists are loaded, and saved conditions may be restored. Only after that is the
	''' shared gusrKensakuInfo zeroed, so restored values survive only in the controls until confirm
	''' rebuilds the record.
	''' </summary>
	Private Sub frmKensaku_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim lRet As Integer

        'フォーム上の項目のクリア
        Call mClearPrivate()
        
        'メニューの非表示化
        lRet = Remove_SysMenu(Me.Handle.ToInt32, &HF060)

        '発注機関
        musrSekouBasyo.intTikuArea = -1
        musrSekouBasyo.intKenArea = -1
        musrSekouBasyo.intSiArea = -1

        ' Same -1 reset for the agency levels, so the first SelectedIndexChanged from each combo
        ' always passes the "index changed" test.
        musrSelKikan.intDaiclass = -1
        musrSelKikan.intTyuclass = -1
        musrSelKikan.intSyouclass = -1
        musrSelKikan.intSaiclass = -1
        'データベースから項目を取得する
        lRet = pGetCmbHatyuDai(musrKikanDai)
        Call mSetCombHatyuDai()
        ' The lower agency arrays are prepared through pIniCombHensuStr before any upper level is
        ' chosen; they are refilled by the selection handlers.
        Call pIniCombHensuStr(musrKikanTyu)
        Call pIniCombHensuStr(musrKikanSyo)
        Call pIniCombHensuStr(musrKikanSai)
        ' mSetCombo fills survey time, rank and judgment as plain item lists. mSetCombo2 binds
        ' soil class and usage status to DataTables with owner-draw helpers.
        Call mSetCombo()
        Call mSetCombo2()
        '施工場所
        lRet = pGetCmbSekou1(musrSekouArea)
        ' Mode 0 clears all three site combos and lists musrSekouArea in the area combo.
        ' Prefecture and municipality stay empty until an area is picked.
        Call mSetCombSekouArea((0))
        Call pIniCombHensuStr(musrSekouKen)
        Call pIniCombHensuStr(musrSekouSiKu)

        ' gblnKensakuKeep is still True while mIniSetKensakuJoken runs, which makes
        ' mSetSekouAddressSelected fill the prefecture combo in mode 4 instead of 1. The flag is
        ' cleared only afterwards.
        If gblnKensakuKeep = True Then
            Call mIniSetKensakuJoken()
            gblnKensakuKeep = False
        End If
        '検索条件の前処理
        Call mClearKensakuJouken()
        ' cmdKakutei sets this flag True only in the mode where gintMainSel, gintTyousaSel and
        ' gintYoteiSel are all 0.
        gblnKensakuOK = False

    End Sub

    'UPGRADE_WARNING: イベント cboHatyuDai.SelectedIndexChanged は、イベント ハンドラに渡す各パラメータを表すので、ハンドラとの関連付けに使用できないファンクション パターンでデリゲートを作成する場合があります。 このイベントを処理するには、'Sub cboDmy_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDmy.SelectedIndexChanged' を使用します。
    Private Sub cboHatyuDai_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHatyuDai.SelectedIndexChanged
        ' Cascades the large-class choice to the middle class. The function's return value is not
        ' used.
        Dim intWork As Short
        intWork = mSetHatyuDaiSelected()
    End Sub

    'UPGRADE_WARNING: イベント cboHatyuTyu.SelectedIndexChanged は、イベント ハンドラに渡す各パラメータを表すので、ハンドラとの関連付けに使用できないファンクション パターンでデリゲートを作成する場合があります。 このイベントを処理するには、'Sub cboDmy_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDmy.SelectedIndexChanged' を使用します。
    Private Sub cboHatyuTyu_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHatyuTyu.SelectedIndexChanged
        ' Loads the small-class list for the stored large class and the newly chosen middle class.
        Dim intWork As Short
        intWork = mSetHatyuTyuSelected()
    End Sub

    'UPGRADE_WARNING: イベント cboHatyuSyo.SelectedIndexChanged は、イベント ハンドラに渡す各パラメータを表すので、ハンドラとの関連付けに使用できないファンクション パターンでデリゲートを作成する場合があります。 このイベントを処理するには、'Sub cboDmy_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDmy.SelectedIndexChanged' を使用します。
    Private Sub cboHatyuSyo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHatyuSyo.SelectedIndexChanged
        ' Loads the fine-class DataTable for the chosen large/middle/small codes.
        Dim intWork As Short
        intWork = mSetHatyuSyoSelected()
    End Sub

    'UPGRADE_WARNING: イベント cboSekouAddres.SelectedIndexChanged は、イベント ハンドラに渡す各パラメータを表すので、ハンドラとの関連付けに使用できないファンクション パターンでデリゲートを作成する場合があります。 このイベントを処理するには、'Sub cboDmy_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDmy.SelectedIndexChanged' を使用します。
    Private Sub cboSekouAddres_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSekouAddres.SelectedIndexChanged
        ' One handler serves all three site combos; the array index selects the area, prefecture
        ' or municipality branch in mSetSekouAddressSelected.
        Dim index As Short = cboSekouAddres.GetIndex(eventSender)
        Dim intWork As Short
        intWork = mSetSekouAddressSelected((index))
    End Sub

    ''' <summary>
    ''' No Handles clause is attached, so this runs only if wired up with AddHandler.
    ''' </summary>
    Private Sub cboDmy2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Call ClickComboDmy()
    End Sub

    'ボタン動作
    Private Sub cmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
        ' Goes back according to the menu globals. With gintMainSel 0 and gintTyousaSel 0,
        ' frmYotei is shown only when gintYoteiSel is 1; when it is 0, no form is shown. Any other
        ' gintTyousaSel shows frmTouroku, and any other gintMainSel shows gFrmMain. The global
        ' that chose the branch is reset to -1 before the form opens, and this form closes in
        ' every case.
        Select Case gintMainSel
            Case 0
                Select Case gintTyousaSel
                    Case 0
                        If gintYoteiSel = 1 Then
                            gintYoteiSel = -1
                            frmYotei.Show()
                        ElseIf gintYoteiSel = 0 Then
                        End If
                    Case Else
						gintTyousaSel = -1
                        frmTouroku.Show()
				End Select
			Case Else
                gintMainSel = -1
                gFrmMain.Show()
        End Select
        Me.Close()
    End Sub
    
    ''' <summary>
    ''' Confirms the search. The two shared row-selection globals are reset, the inputs are
    ''' validated and then copied into gusrKensakuInfo. Then intDeleteFlg and intDoryoExist are set
    ''' for the mode, and pGetDBIsHit checks for hits. With no hits, a message appears and the form
    ''' stays open with the conditions intact; otherwise a result form opens and this form closes.
    ''' </summary>
    Private Sub cmdKakutei_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKakutei.Click
        Dim intWork As Integer
        Dim blnExist As Boolean
        Dim i As Short
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor '砂時計
        gblnSelRow = 0
        glngSelRow = 0
        '検索条件の読み込みとチェック
        intWork = mChkKensakuJouken()
        If intWork = -1 Then
            'エラーが無い場合
            '検索条件の読み込み
            intWork = mSetKensakuJouken()
            ' Flag pairs (intDeleteFlg, intDoryoExist) by mode: main 0 with survey 0 uses (0,0),
            ' survey 1 uses (0,1), survey 2 uses (1,0), main 1 uses (-1,0) and main 3 uses (0,2).
            ' Survey mode 3 and main modes without a Case set nothing but still reach Me.Close.
            Select Case gintMainSel
                Case 0
                    Select Case gintTyousaSel
                        Case 0
                            gusrKensakuInfo.intDeleteFlg = 0
                            gusrKensakuInfo.intDoryoExist = 0
                            intWork = pGetDBIsHit(gusrKensakuInfo, blnExist)
                            If blnExist = False Then
                                '検索結果が０件の場合
                                i = MsgBox("検索結果0件でした。", MsgBoxStyle.Exclamation, "公共工事土量調査入力システム")
                                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                                Exit Sub
                            End If
                            ' In this mode, gintYoteiSel 1 opens the construction list.
                            ' gintYoteiSel 0 only sets gblnKensakuOK, and the form that opened
                            ' this search can read that flag after it closes.
                            If gintYoteiSel = 1 Then
                                '修正、追加の場合
                                Dim NewfrmKouziList As New frmKouziList
                                NewfrmKouziList.Show()
                            ElseIf gintYoteiSel = 0 Then
                                gblnKensakuOK = True
                            End If
                        ' Records that have soil-volume data (intDoryoExist 1) are listed in
                        ' frmKouziList.
                        Case 1
                            gusrKensakuInfo.intDeleteFlg = 0
                            gusrKensakuInfo.intDoryoExist = 1
                            intWork = pGetDBIsHit(gusrKensakuInfo, blnExist)
                            If blnExist = False Then
                                '検索結果が０件の場合
                                i = MsgBox("検索結果0件でした。", MsgBoxStyle.Exclamation, "公共工事土量調査入力システム")
                                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                                Exit Sub
                            End If
                            '工事一覧表の作成
                            Dim NewfrmKouziList As New frmKouziList
                            NewfrmKouziList.Show()
                        ' intDeleteFlg 1 selects candidates for deletion, which are shown in
                        ' frmKouziChkList with its default title.
                        Case 2
                            '検索条件に合った数をゲットする
                            gusrKensakuInfo.intDeleteFlg = 1
                            gusrKensakuInfo.intDoryoExist = 0
                            intWork = pGetDBIsHit(gusrKensakuInfo, blnExist)
                            If blnExist = False Then
                                '検索結果が０件の場合
                                i = MsgBox("検索結果0件でした。", MsgBoxStyle.Exclamation, "公共工事土量調査入力システム")
                                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                                Exit Sub
                            End If
                            '削除工事候補一覧の作成
                            Dim NewfrmKouziChkList As New frmKouziChkList
                            NewfrmKouziChkList.Show()
                        Case 3
                    End Select
                ' Output mode. intDeleteFlg -1 is passed, and the same check-list form is reused
                ' with the data-output title set on lblTitle before Show.
                Case 1
                    '検索条件に合った数をゲットする
                    gusrKensakuInfo.intDeleteFlg = -1
                    gusrKensakuInfo.intDoryoExist = 0
                    intWork = pGetDBIsHit(gusrKensakuInfo, blnExist)
                    If blnExist = False Then
                        '検索結果が０件の場合
                        i = MsgBox("検索結果0件でした。", MsgBoxStyle.Exclamation, "公共工事土量調査入力システム")
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
                    '出力工事候補一覧の作成
                    Dim NewfrmKouziChkList As New frmKouziChkList
                    NewfrmKouziChkList.lblTitle.Text = "公共工事土量調査データ出力"
                    NewfrmKouziChkList.Show()
                ' Print mode. intDoryoExist 2 is passed, and frmKouziChkList gets the print title.
                Case 3 '登録工事一覧表の作成
                    '検索条件に合った数をゲットする
                    gusrKensakuInfo.intDeleteFlg = 0
                    gusrKensakuInfo.intDoryoExist = 2
                    intWork = pGetDBIsHit(gusrKensakuInfo, blnExist)
                    If blnExist = False Then
                        '検索結果が０件の場合
                        i = MsgBox("検索結果0件でした。", MsgBoxStyle.Exclamation, "公共工事土量調査入力システム")
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
                    Dim NewfrmKouziChkList As New frmKouziChkList
                    NewfrmKouziChkList.lblTitle.Text = "登録工事一覧表印刷"
                    NewfrmKouziChkList.Show()
            End Select
            ' Reached only after a hit or an unhandled mode. Every zero-hit branch exits earlier
            ' with the wait cursor restored.
            Me.Close()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Else
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

    End Sub

    '==========================================================================
    '   機能        :入力された検索条件を型情報に設定する
    '   関数名      :mSetKensakuJouken
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :入力された検索条件を型情報に設定する
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Private Function mSetKensakuJouken() As Short
        '調査時点
        If cboTyousaTime.SelectedIndex <> -1 Then
            ' 選択されていれば
            gusrKensakuInfo.lngTyousaTime = gusrTyousaTime(cboTyousaTime.SelectedIndex).intCode
        Else
            ' mSetKensakuJouken copies the controls into gusrKensakuInfo. Unselected code-list
            ' combos become -1, and unselected agency or site levels become an empty string. For
            ' survey time, the combo index picks the entry in gusrTyousaTime, whose intCode is
            ' stored.
            gusrKensakuInfo.lngTyousaTime = -1
        End If

        '調査ランク
        If cboTyousaRank.SelectedIndex <> -1 Then
            ' 選択されていれば
            gusrKensakuInfo.intTyousaRank = gusrTyousaRank(cboTyousaRank.SelectedIndex).intCode
        Else
            ' Same pattern for survey rank: the index picks the gusrTyousaRank entry whose intCode
            ' is stored.
            gusrKensakuInfo.intTyousaRank = -1
        End If

        '調査機関　大分類
        If musrSelKikan.intDaiclass > 0 Then
            ' The test is "> 0", so both -1 (nothing chosen) and 0 (the placeholder item) leave
            ' the large-class code empty.
            gusrKensakuInfo.strHatyuDai = musrKikanDai(musrSelKikan.intDaiclass).strCode
        Else
            gusrKensakuInfo.strHatyuDai = ""
        End If

        '調査機関　中分類
        If musrSelKikan.intTyuclass > 0 Then
            ' The stored index points into the musrKikanTyu currently loaded for the chosen large
            ' class, so the code read here belongs to that class.
            gusrKensakuInfo.strHatyuTyu = musrKikanTyu(musrSelKikan.intTyuclass).strCode
        Else
            gusrKensakuInfo.strHatyuTyu = ""
        End If

        '調査機関　小分類
        If musrSelKikan.intSyouclass > 0 Then
            ' Small-class code, read from the list loaded for the chosen large/middle pair.
            gusrKensakuInfo.strHatyuSyo = musrKikanSyo(musrSelKikan.intSyouclass).strCode
        Else
            gusrKensakuInfo.strHatyuSyo = ""
        End If

        '調査機関　細分類
        If musrSelKikan.intSaiclass > 0 Then
            ' mSetHatyuSaiSelected stores the fine-class index without a placeholder check; the ">
            ' 0" test here treats index 0 as no choice.
            gusrKensakuInfo.strHatyuSai = musrKikanSai(musrSelKikan.intSaiclass).strCode
        Else
            gusrKensakuInfo.strHatyuSai = ""
        End If

        '施工場所　地区エリア
        If musrSekouBasyo.intTikuArea > 0 Then
            ' Site area. The same "> 0" rule maps -1 and the placeholder to an empty string.
            gusrKensakuInfo.strSekouArea = musrSekouArea(musrSekouBasyo.intTikuArea).strCode
        Else
            gusrKensakuInfo.strSekouArea = ""
        End If

        '施工場所　都道府県
        If musrSekouBasyo.intKenArea > 0 Then
            ' The prefecture code comes from the musrSekouKen loaded for the chosen area.
            gusrKensakuInfo.strSekouKen = musrSekouKen(musrSekouBasyo.intKenArea).strCode
        Else
            gusrKensakuInfo.strSekouKen = ""
        End If

        '施工場所　市区町村
        If musrSekouBasyo.intSiArea > 0 Then
            ' The municipality code comes from the list bound to cboSekouAddres(2) for the chosen
            ' prefecture.
            gusrKensakuInfo.strSekouSiku = musrSekouSiKu(musrSekouBasyo.intSiArea).strCode
        Else
            gusrKensakuInfo.strSekouSiku = ""
        End If

        '利用状況
        If cboZyokyo.SelectedIndex <> -1 Then
            ' 選択されていれば
            gusrKensakuInfo.lngZyokyo = gusrRiyouZyokyo(cboZyokyo.SelectedIndex).intCode
        Else
            ' Usage status. The index points into gusrRiyouZyokyo, the same array bound to
            ' cboZyokyo in mSetCombo2, so row order and array order match.
            gusrKensakuInfo.lngZyokyo = -1
        End If

        '判定
        If cboHanKubun.SelectedIndex <> -1 Then
            ' 選択されていれば
            gusrKensakuInfo.lngHankubun = gusrHanKubun(cboHanKubun.SelectedIndex).intCode
        Else
            ' Judgment. The combo was filled from gusrHanKubun in index order in mSetCombo.
            gusrKensakuInfo.lngHankubun = -1
        End If

        '土質区分
        If cboDKubun.SelectedIndex <> -1 Then
            ' 選択されていれば
            gusrKensakuInfo.lngDosituKubun = gusrDosituKubun(cboDKubun.SelectedIndex).intCode
        Else
            ' Soil class, read through the same array that was bound to cboDKubun.
            gusrKensakuInfo.lngDosituKubun = -1
        End If

        '土工期間
        gusrKensakuInfo.lngKikianMonthS = cboKikanS.SelectedIndex
        gusrKensakuInfo.lngKikianMonthE = cboKikanE.SelectedIndex
        ' Years are converted with CInt only after mChkKensakuJouken accepted the text as
        ' half-width digits; an empty box stores -1.
        If Len(Trim(txtKikanS.Text)) > 0 Then
            gusrKensakuInfo.lngKikianYearS = CInt(Trim(txtKikanS.Text))
        Else
            gusrKensakuInfo.lngKikianYearS = -1
        End If
        If Len(Trim(txtKikanE.Text)) > 0 Then
            gusrKensakuInfo.lngKikianYearE = CInt(Trim(txtKikanE.Text))
        Else
            gusrKensakuInfo.lngKikianYearE = -1
        End If

        '土量規模
        Dim sTemp As String
        If Len(Trim(txtDoryoKiboMin.Text)) > 0 Then
            ' Thousands separators are removed before conversion, so "12,500" is stored as 12500.
            sTemp = Replace(txtDoryoKiboMin.Text, ",", "")
            gusrKensakuInfo.lngDoryoMin = CInt(sTemp)
        Else
            gusrKensakuInfo.lngDoryoMin = -1
        End If
        If Len(Trim(txtDoryoKiboMax.Text)) > 0 Then
            sTemp = Replace(Trim(txtDoryoKiboMax.Text), ",", "")
            gusrKensakuInfo.lngDoryoMax = CInt(sTemp)
        Else
            gusrKensakuInfo.lngDoryoMax = -1
        End If

        ' Any value other than -1 from pGetDBIsHit does not stop cmdKakutei; only blnExist decides
        ' the outcome.
        mSetKensakuJouken = False
        mSetKensakuJouken = True

    End Function

    '==========================================================================
    '   機能        :大分類コンボボックスの設定をする
    '   関数名      :mSetCombHatyuDai
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :大分類コンボボックス設定
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Public Sub mSetCombHatyuDai()
        ' Rebuilds the large-class list. It also empties the three lower combos, because their
        ' entries belong to a previous large-class choice. The fine-class combo is data-bound, so
        ' it is cleared through mClear_Combo rather than Items.Clear.
        Dim i As Short
        cboHatyuDai.Items.Clear()
        cboHatyuTyu.Items.Clear()     '項目初期化
        cboHatyuSyo.Items.Clear()     '項目初期化
        Call mClear_Combo(cboHatyuSai)     '項目初期化
        ' Adds items from index 0 to UBound, which keeps combo position i equal to array index i;
        ' the selection handlers rely on this.
        For i = 0 To UBound(musrKikanDai)
            cboHatyuDai.Items.Add(musrKikanDai(i).strNaiyou)
        Next i
    End Sub

    '==========================================================================
    '   機能        :中分類コンボボックスの設定をする
    '   関数名      :mSetCombHatyuTyu
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :中分類コンボボックス設定
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Public Sub mSetCombHatyuTyu()
        ' Refills the middle-class combo from musrKikanTyu as loaded by pGetCmbHatyuTyu. The lower
        ' combos are cleared by the caller.
        Dim i As Short
        cboHatyuTyu.Items.Clear()     '項目初期化
        For i = 0 To UBound(musrKikanTyu)
            cboHatyuTyu.Items.Add(musrKikanTyu(i).strNaiyou)
        Next i
    End Sub

    '==========================================================================
    '   機能        :小分類コンボボックスの設定をする
    '   関数名      :mSetCombHatyuSyo
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :小分類コンボボックス設定
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Public Sub mSetCombHatyuSyo()
        ' Refills the small-class combo from the musrKikanSyo just loaded for the chosen
        ' large/middle pair.
        Dim i As Short
        cboHatyuSyo.Items.Clear()     '項目初期化
        For i = 0 To UBound(musrKikanSyo)
            cboHatyuSyo.Items.Add(musrKikanSyo(i).strNaiyou)
        Next i
    End Sub

    '==========================================================================
    '   機能        :細分類コンボボックスの設定をする
    '   関数名      :mSetCombHatyuSai
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :細分類コンボボックス設定
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Public Sub mSetCombHatyuSai()
        ' Fills the fine-class combo as a plain item list. mClear_Combo first removes any
        ' DataSource, because Items can't be changed while one is set.
        Dim i As Short
        Call mClear_Combo(cboHatyuSai)     '項目初期化
        For i = 0 To UBound(musrKikanSai)
            cboHatyuSai.Items.Add(musrKikanSai(i).strNaiyou)
        Next i
    End Sub

    ''' <summary>
    ''' Binds a code list to a combo through a three-column DataTable: CODE, NAME1 and NAME2. It
    ''' also records the largest VBStrings.LenB of the description and explanation texts. Those
    ''' maxima become the column widths for the ExtendComboBox created when the control is cboZyokyo
    ''' or cboDKubun; other controls are bound without a helper.
    ''' </summary>
    Public Sub mSetComboBox_Table2(ByRef comboBox1 As System.Windows.Forms.ComboBox, ByVal mIndex As Integer, ByRef dest() As typCodeData)
        Dim naiyou_maxLen As Integer = 0
        Dim setumei_maxLen As Integer = 0
        Dim i As Integer
        Dim dt As New DataTable("data1")
        dt.Columns.Add("CODE", Type.GetType("System.String"))
        dt.Columns.Add("NAME1", Type.GetType("System.String"))
        dt.Columns.Add("NAME2", Type.GetType("System.String"))
        ' mIndex is an entry count; callers pass the array Length so every entry is added. The
        ' numeric intCode is converted to text for the CODE column.
        For i = 0 To mIndex - 1
            dt.Rows.Add(New String() {dest(i).intCode, dest(i).strNaiyou, dest(i).strSetumei})
            If (naiyou_maxLen < VBStrings.LenB(dest(i).strNaiyou)) Then
                naiyou_maxLen = VBStrings.LenB(dest(i).strNaiyou)
            End If
            If (setumei_maxLen < VBStrings.LenB(dest(i).strSetumei)) Then
                setumei_maxLen = VBStrings.LenB(dest(i).strSetumei)
            End If
        Next i

        comboBox1.DataSource = dt
        If comboBox1.Name = "cboZyokyo" Then
            cboZyokyo_Extend = New ExtendComboBox(comboBox1, New Integer() {0, naiyou_maxLen, setumei_maxLen}, "NAME1", dt)
        ElseIf comboBox1.Name = "cboDKubun" Then
            cboDKubun_Extend = New ExtendComboBox(comboBox1, New Integer() {0, naiyou_maxLen, setumei_maxLen}, "NAME1", dt)
        End If
    End Sub

    ''' <summary>
    ''' Same binding as mSetComboBox_Table2 for string-coded lists. Odd width maxima are also
    ''' rounded up to the next even number.
    ''' </summary>
    Public Sub mSetComboBox_Table(ByRef comboBox1 As System.Windows.Forms.ComboBox, ByVal mIndex As Integer, ByRef dest() As typStrCodeData)
        Dim naiyou_maxLen As Integer = 0
        Dim setumei_maxLen As Integer = 0
        Dim i As Integer
        Dim dt As New DataTable("data1")
        dt.Columns.Add("CODE", Type.GetType("System.String"))
        dt.Columns.Add("NAME1", Type.GetType("System.String"))
        dt.Columns.Add("NAME2", Type.GetType("System.String"))
        For i = 0 To mIndex - 1
            dt.Rows.Add(New String() {dest(i).strCode, dest(i).strNaiyou, dest(i).strSetumei})
            If (naiyou_maxLen < VBStrings.LenB(dest(i).strNaiyou)) Then
                naiyou_maxLen = VBStrings.LenB(dest(i).strNaiyou)
            End If
            If (setumei_maxLen < VBStrings.LenB(dest(i).strSetumei)) Then
                setumei_maxLen = VBStrings.LenB(dest(i).strSetumei)
            End If
        Next i

        ' Example: a longest description of 7 by LenB becomes 8, and 10 stays 10.
        If (naiyou_maxLen Mod 2 = 1) Then
            naiyou_maxLen += 1
        End If
        If (setumei_maxLen Mod 2 = 1) Then
            setumei_maxLen += 1
        End If

        comboBox1.DataSource = dt
        ' Only the fine-class combo and element 2 of the site array get an owner-draw helper.
        ' "_cboSekouAddres_2" is the control name of that array element.
        If comboBox1.Name = "cboHatyuSai" Then
            cboHatyuSai_Extend = New ExtendComboBox(comboBox1, New Integer() {0, naiyou_maxLen, setumei_maxLen}, "NAME1", dt)
        ElseIf comboBox1.Name = "_cboSekouAddres_2" Then
            cboSekouAddres_2_Extend = New ExtendComboBox(comboBox1, New Integer() {0, naiyou_maxLen, setumei_maxLen}, "NAME1", dt)
        End If
    End Sub


    ''' <summary>
    ''' DataSource is set to Nothing first because a bound combo's Items collection cannot be
    ''' modified; clearing both covers combos filled either way.
    ''' </summary>
    Public Sub mClear_Combo(ByRef combobox1 As System.Windows.Forms.ComboBox)
        combobox1.DataSource = Nothing
        combobox1.Items.Clear()
    End Sub

    '==========================================================================
    '   機能        :施工場所　エリア部分のコンボボックス設定をする
    '   関数名      :mSetCombSekouArea
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :施工場所　エリア部分のコンボボックス設定
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Public Sub mSetCombSekouArea(ByRef rintNo As Short)
        ' rintNo selects the level being reset. 0 clears all three site combos and lists the
        ' areas, 1 clears the prefecture and municipality combos and lists musrSekouKen, and 2
        ' only clears the municipality combo. The stored musrSekouBasyo indexes are left
        ' unchanged.
        Dim i As Short
        Dim intMax As Short
        Select Case rintNo
            Case 0
                'エリアを変更
                cboSekouAddres(0).Items.Clear()
                cboSekouAddres(1).Items.Clear() '都道府県のコンボボックスをクリア
                ' The municipality combo may be data-bound, so it is cleared through mClear_Combo.
                Call mClear_Combo(cboSekouAddres(2)) '市区町村のコンボボックスをクリア
                intMax = UBound(musrSekouArea)
                For i = 0 To intMax
                    cboSekouAddres(rintNo).Items.Add(musrSekouArea(i).strNaiyou)
                Next i
            Case 1
                '都道府県を変更
                cboSekouAddres(1).Items.Clear() '都道府県のコンボボックスをクリア
                Call mClear_Combo(cboSekouAddres(2)) '市区町村のコンボボックスをクリア
                intMax = UBound(musrSekouKen)
                For i = 0 To intMax
                    cboSekouAddres(rintNo).Items.Add(musrSekouKen(i).strNaiyou)
                Next i
            Case 2
                '市区町村を変更
                Call mClear_Combo(cboSekouAddres(2)) '市区町村のコンボボックスをクリア
        End Select
    End Sub

    '==========================================================================
    '   機能        :調査時点、調査ランク、判定、土質区分等のコンボボックスの設定をする
    '   関数名      :mSetCombo
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :コンボボックスの設定
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Private Sub mSetCombo()
        ' Fills survey time, rank and judgment from the shared arrays in index order, so
        ' mSetKensakuJouken and pGetCodeToIndex can map between combo position and array entry.
        Dim i As Short
        Dim intMax As Short
        '調査時点
        cboTyousaTime.Items.Clear()
        intMax = UBound(gusrTyousaTime)
        For i = 0 To intMax
            cboTyousaTime.Items.Add(gusrTyousaTime(i).strNaiyou)
        Next i

        '調査ランク
        cboTyousaRank.Items.Clear()
        intMax = UBound(gusrTyousaRank)
        For i = 0 To intMax
            cboTyousaRank.Items.Add(gusrTyousaRank(i).strNaiyou)
        Next i


        '判定
        cboHanKubun.Items.Clear()
        intMax = UBound(gusrHanKubun)
        For i = 0 To intMax
            cboHanKubun.Items.Add(gusrHanKubun(i).strNaiyou)
        Next i

    End Sub

    ''' <summary>
    ''' Soil class and usage status are bound as DataTables and get ExtendComboBox helpers for owner
    ''' drawing. The whole array is passed through Length.
    ''' </summary>
    Private Sub mSetCombo2()
        Call mSetComboBox_Table2(cboDKubun, gusrDosituKubun.Length, gusrDosituKubun)
        Call mSetComboBox_Table2(cboZyokyo, gusrRiyouZyokyo.Length, gusrRiyouZyokyo)
    End Sub

    ''' <summary>
    ''' Cancel is read and written back unchanged, so closing always goes ahead.
    ''' </summary>
    Private Sub frmKensaku_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        eventArgs.Cancel = Cancel
    End Sub

    '==========================================================================
    '   機能        :発注機関　大分類コンボボックスの選択動作
    '   関数名      :mSetHatyuDaiSelected
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :発注機関　大分類コンボボックスの選択動作
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Private Function mSetHatyuDaiSelected() As Short
        ' Runs only when the index differs from the stored one. A real large class loads its
        ' middle classes through pGetCmbHatyuTyu and lists them. The placeholder stores -1 and
        ' empties the middle combo. Either way the small and fine levels are reset and cleared.
        ' The return value is never assigned, so it is 0.
        Dim intWork As Short
        Dim intIndex As Short

        intIndex = cboHatyuDai.SelectedIndex
        If musrSelKikan.intDaiclass <> intIndex Then
            '選択された場合
            musrSelKikan.intDaiclass = intIndex
            If intIndex <> 0 Then
                '「選択して下さい｡」以外の場合
                intWork = pGetCmbHatyuTyu(musrKikanDai(intIndex).strCode, musrKikanTyu)
                ' pGetCmbHatyuTyu signals success with -1. On any other value the message is shown
                ' and the function exits before the lower levels are reset, so their lists and
                ' stored indexes stay as they were.
                If intWork = -1 Then
                    Call mSetCombHatyuTyu()
                Else
                    intWork = MsgBox("データベースから値を取得できませんでした｡", MsgBoxStyle.Exclamation, "公共工事土量調査入力システム")
                    Exit Function
                End If
            Else
                '「選択して下さい｡」だった場合
                musrSelKikan.intDaiclass = -1
                cboHatyuTyu.Items.Clear()
            End If
            musrSelKikan.intTyuclass = -1
            musrSelKikan.intSyouclass = -1
            musrSelKikan.intSaiclass = -1
            cboHatyuSyo.Items.Clear()
            Call mClear_Combo(cboHatyuSai)
        End If

    End Function

    '==========================================================================
    '   機能        :発注機関　中分類コンボボックスの選択動作
    '   関数名      :mSetHatyuTyuSelected
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :発注機関　中分類コンボボックスの選択動作
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Private Function mSetHatyuTyuSelected() As Short
        ' The middle-class change uses the stored large-class index, not the large-class combo.
        ' Example: with large index 3 and middle index 2, pGetCmbHatyuSyo gets
        ' musrKikanDai(3).strCode and musrKikanTyu(2).strCode. Picking the middle placeholder
        ' stores -1 and empties the small combo; the fine combo is cleared in both cases.
        Dim intWork As Short
        Dim intIndexD As Short
        Dim intIndexT As Short

        intIndexD = musrSelKikan.intDaiclass
        intIndexT = cboHatyuTyu.SelectedIndex
        If musrSelKikan.intTyuclass <> intIndexT Then
            '選択された場合
            musrSelKikan.intTyuclass = intIndexT
            ' The large-class test compares with 0, so a stored -1 passes it.
            If intIndexD <> 0 And intIndexT <> 0 Then
                intWork = pGetCmbHatyuSyo(musrKikanDai(intIndexD).strCode, musrKikanTyu(intIndexT).strCode, musrKikanSyo)
                If intWork = -1 Then
                    Call mSetCombHatyuSyo()
                Else
                    intWork = MsgBox("データベースから値を取得できませんでした｡", MsgBoxStyle.Exclamation, "公共工事土量調査入力システム")
                    Exit Function
                End If
            Else
                musrSelKikan.intTyuclass = -1
                cboHatyuSyo.Items.Clear()
            End If
            musrSelKikan.intSyouclass = -1
            musrSelKikan.intSaiclass = -1
            Call mClear_Combo(cboHatyuSai)
        End If
    End Function

    '==========================================================================
    '   機能        :発注機関　小分類コンボボックスの選択動作
    '   関数名      :mSetHatyuSyoSelected
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :発注機関　小分類コンボボックスの選択動作
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Private Function mSetHatyuSyoSelected() As Short
        ' The small-class change loads the fine classes for all three stored codes and binds them
        ' with mSetComboBox_Table, which also creates the owner-draw helper. The placeholder
        ' clears the fine combo instead. Either way the fine-class index is reset to -1.
        Dim intWork As Short
        Dim intIndexD As Short
        Dim intIndexT As Short
        Dim intIndexS As Short

        intIndexD = musrSelKikan.intDaiclass
        intIndexT = musrSelKikan.intTyuclass
        intIndexS = cboHatyuSyo.SelectedIndex
        If musrSelKikan.intSyouclass <> intIndexS Then
            '選択された場合
            musrSelKikan.intSyouclass = intIndexS
            If intIndexD <> 0 And intIndexT <> 0 And intIndexS <> 0 Then
                ' Passes musrKikanSai.Length after the load, so every fetched entry becomes a row.
                intWork = pGetCmbHatyuSai(musrKikanDai(intIndexD).strCode, musrKikanTyu(intIndexT).strCode, musrKikanSyo(intIndexS).strCode, musrKikanSai)
                If intWork = -1 Then
                    Call mSetComboBox_Table(cboHatyuSai, musrKikanSai.Length, musrKikanSai)
                Else
                    intWork = MsgBox("データベースから値を取得できませんでした｡", MsgBoxStyle.Exclamation, "公共工事土量調査入力システム")
                    Exit Function
                End If
            Else
                musrSelKikan.intSyouclass = -1
                Call mClear_Combo(cboHatyuSai)
            End If
            musrSelKikan.intSaiclass = -1
        End If
    End Function

    '==========================================================================
    '   機能        :発注機関　細分類コンボボックスの選択動作
    '   関数名      :mSetHatyuSaiSelected
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :発注機関　細分類コンボボックスの選択動作
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Private Function mSetHatyuSaiSelected() As Short

        ' The fine class has no lower level, so the combo index is stored directly, placeholder
        ' included.
        musrSelKikan.intSaiclass = cboHatyuSai.SelectedIndex


    End Function

    '==========================================================================
    '   機能        :施工場所　選択された住所コンボボックスがどこかにより動作が変化する
    '   関数名      :mSetSekouAddressSelected
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :施工場所　選択された住所コンボボックスがどこかにより動作が変化する
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Private Function mSetSekouAddressSelected(ByRef rIndex As Short) As Short
        ' rIndex picks the level: 0 area, 1 prefecture, 2 municipality. Each branch acts only when
        ' the combo index differs from the stored one. A real choice loads and lists the next
        ' level and resets everything below. The placeholder stores -1 and clears the lower
        ' combos. The return value is never assigned.
        Dim intWork As Short
        Dim rtn As Short
        Select Case rIndex
            Case 0
                'エリアが変更された場合
                rtn = cboSekouAddres(rIndex).SelectedIndex
                If musrSekouBasyo.intTikuArea <> rtn Then
                    If rtn <> 0 Then
                        'コンボボックスの値を消去
                        cboSekouAddres(1).Items.Clear()
                        Call mClear_Combo(cboSekouAddres(2))
                        musrSekouBasyo.intSiArea = -1
                        musrSekouBasyo.intKenArea = -1
                        ' The status returned by pGetCmbSekou2 is kept but not checked before the
                        ' prefecture combo is filled.
                        intWork = pGetCmbSekou2(musrSekouArea(rtn).strCode, musrSekouKen)
                        ' During restore in frmKensaku_Load, gblnKensakuKeep is still True, so
                        ' pSetCombSekouArea is called with mode 4 instead of 1.
                        If gblnKensakuKeep = True Then
                            Call pSetCombSekouArea(4, cboSekouAddres(1), musrSekouKen)
                        Else
                            Call pSetCombSekouArea(1, cboSekouAddres(1), musrSekouKen)
                        End If
                        ' The area index is recorded only after the lower lists are rebuilt.
                        musrSekouBasyo.intTikuArea = rtn
                    Else
                        'コンボボックスの値を消去
                        cboSekouAddres(1).Items.Clear()
                        Call mClear_Combo(cboSekouAddres(2))
                        musrSekouBasyo.intTikuArea = -1
                        musrSekouBasyo.intKenArea = -1
                        musrSekouBasyo.intSiArea = -1
                    End If
                End If
            Case 1
                '都道府県が変更された場合
                rtn = cboSekouAddres(rIndex).SelectedIndex
                If musrSekouBasyo.intKenArea <> rtn Then
                    If rtn <> 0 Then
                        'コンボボックスの値を消去
                        Call mClear_Combo(cboSekouAddres(2))
                        musrSekouBasyo.intSiArea = -1
                        ' Loads the municipalities of the chosen prefecture and binds them with
                        ' mSetComboBox_Table, which also creates cboSekouAddres_2_Extend for owner
                        ' drawing.
                        intWork = pGetCmbSekou3(musrSekouKen(rtn).strCode, musrSekouSiKu)
                        Call mSetComboBox_Table(cboSekouAddres(2), musrSekouSiKu.Length, musrSekouSiKu)
                        musrSekouBasyo.intKenArea = rtn
                    Else
                        musrSekouBasyo.intKenArea = -1
                        'コンボボックスの値を消去
                        Call mClear_Combo(cboSekouAddres(2))
                        musrSekouBasyo.intSiArea = -1
                    End If
                End If
            Case 2
                '市区町村が変更された場合
                rtn = cboSekouAddres(rIndex).SelectedIndex
                ' The municipality is the last level, so only its index is stored; the placeholder
                ' maps to -1.
                If musrSekouBasyo.intSiArea <> rtn Then
                    If rtn <> 0 Then
                        musrSekouBasyo.intSiArea = rtn
                    Else
                        musrSekouBasyo.intSiArea = -1
                    End If
                End If
        End Select
    End Function
    '==========================================================================
    '   機能        :検索条件を設定する
    '   関数名      :mIniSetKensakuJoken
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :検索条件を設定する
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Private Function mIniSetKensakuJoken() As Short
        ' Restores saved conditions into the controls from the top level down. Before each
        ' assignment the stored index is set to -1. SelectedIndexChanged fires only when the index
        ' really changes, so the explicit call after each assignment covers the case where the
        ' restored index equals the current one. When the event has already run, the call finds no
        ' change and does nothing.
        Dim intWork As Short

        '------------発注機関
        '選択解除
        musrSelKikan.intDaiclass = -1
        ' pGetHatyuCodeToIndex maps the saved code back to a position in musrKikanDai, which must
        ' already be loaded by frmKensaku_Load.
        cboHatyuDai.SelectedIndex = pGetHatyuCodeToIndex(gusrKensakuInfo.strHatyuDai, musrKikanDai)
        '中分類へ
        intWork = mSetHatyuDaiSelected
        '選択解除
        musrSelKikan.intTyuclass = -1
        ' This runs after mSetHatyuDaiSelected, so musrKikanTyu holds the middle classes of the
        ' restored large class and the saved code can be found there.
        cboHatyuTyu.SelectedIndex = pGetHatyuCodeToIndex(gusrKensakuInfo.strHatyuTyu, musrKikanTyu)

        '中分類へ
        intWork = mSetHatyuTyuSelected
        '選択解除
        musrSelKikan.intSyouclass = -1
        ' Same for the small class: the list is loaded for the restored large and middle classes
        ' before the lookup.
        cboHatyuSyo.SelectedIndex = pGetHatyuCodeToIndex(gusrKensakuInfo.strHatyuSyo, musrKikanSyo)
        '小分類へ
        intWork = mSetHatyuSyoSelected
        '選択解除
        cboHatyuSai.SelectedIndex = pGetHatyuCodeToIndex(gusrKensakuInfo.strHatyuSai, musrKikanSai)

        '------------施工場所
        '選択解除
        musrSekouBasyo.intTikuArea = -1
        ' Site levels are restored the same way, each list loaded by the level above before its
        ' code is looked up.
        cboSekouAddres(0).SelectedIndex = pGetBasyoCodeToIndex(gusrKensakuInfo.strSekouArea, musrSekouArea)
        '地区から
        intWork = mSetSekouAddressSelected(0)
        '選択解除
        musrSekouBasyo.intKenArea = -1
        ' musrSekouKen was reloaded for the restored area by mSetSekouAddressSelected(0).
        cboSekouAddres(1).SelectedIndex = pGetBasyoCodeToIndex(gusrKensakuInfo.strSekouKen, musrSekouKen)
        '都道府県から
        intWork = mSetSekouAddressSelected(1)
        '選択解除
        musrSekouBasyo.intSiArea = -1
        ' musrSekouSiKu was reloaded for the restored prefecture just above.
        cboSekouAddres(2).SelectedIndex = pGetBasyoCodeToIndex(gusrKensakuInfo.strSekouSiku, musrSekouSiKu)
        '市区町村から
        intWork = mSetSekouAddressSelected(2)
        '----------------------------------
        '調査時点
        cboTyousaTime.SelectedIndex = pGetCodeToIndex(CShort(gusrKensakuInfo.lngTyousaTime), gusrTyousaTime)
        '調査ランク
        cboTyousaRank.SelectedIndex = pGetCodeToIndex(gusrKensakuInfo.intTyousaRank, gusrTyousaRank)
        ' Long fields are narrowed with CShort to match pGetCodeToIndex's parameter. Unselected
        ' values were saved as -1.
        cboZyokyo.SelectedIndex = pGetCodeToIndex(CShort(gusrKensakuInfo.lngZyokyo), gusrRiyouZyokyo)
        '判定
        cboHanKubun.SelectedIndex = pGetCodeToIndex(CShort(gusrKensakuInfo.lngHankubun), gusrHanKubun)
        '土質区分
        cboDKubun.SelectedIndex = pGetCodeToIndex(CShort(gusrKensakuInfo.lngDosituKubun), gusrDosituKubun)
        '土工期間
        cboKikanS.SelectedIndex = gusrKensakuInfo.lngKikianMonthS
        ' Months were saved as combo indexes, so they go straight back into SelectedIndex.
        cboKikanE.SelectedIndex = gusrKensakuInfo.lngKikianMonthE
        ' A saved value of -1 or 0 leaves the year box empty.
        If gusrKensakuInfo.lngKikianYearS > 0 Then
            txtKikanS.Text = gusrKensakuInfo.lngKikianYearS
        Else
            txtKikanS.Text = ""
        End If
        If gusrKensakuInfo.lngKikianYearE > 0 Then
            txtKikanE.Text = gusrKensakuInfo.lngKikianYearE
        Else
            txtKikanE.Text = ""
        End If
        '土量規模
        If gusrKensakuInfo.lngDoryoMin > 0 Then
            ' Saved volumes are plain numbers; SetCurrencyFormat reformats the box, as the Leave
            ' handlers do after typing.
            txtDoryoKiboMin.Text = gusrKensakuInfo.lngDoryoMin
            intWork = SetCurrencyFormat(txtDoryoKiboMin)
        Else
            txtDoryoKiboMin.Text = ""
        End If
        If gusrKensakuInfo.lngDoryoMax > 0 Then
            txtDoryoKiboMax.Text = gusrKensakuInfo.lngDoryoMax
            intWork = SetCurrencyFormat(txtDoryoKiboMax)
        Else
            txtDoryoKiboMax.Text = ""
        End If

        mIniSetKensakuJoken = True
    End Function

    '==========================================================================
    '   機能        :入力された調査時点の期間の前後チェック
    '   関数名      :mChkInpData_d2
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :入力された調査時点の期間の前後チェック
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Private Function mChkInpData_d2(ByRef rstrYearS As String, ByRef rintMonthS As Short, ByRef rstrYearE As String, ByRef rintMonthE As Short) As Short
        ' Compares periods as year*100 + month. Example: start year 5 month 11 gives 511 and end
        ' year 6 month 2 gives 602, so it passes. Equal periods pass too. It returns True (-1) or
        ' False (0), and the caller compares with -1.
        Dim mlngRangeS As Integer
        Dim mlngRangeE As Integer

        mlngRangeS = CInt(rstrYearS) * 100 + rintMonthS
        mlngRangeE = CInt(rstrYearE) * 100 + rintMonthE

        If mlngRangeS <= mlngRangeE Then
            mChkInpData_d2 = True
        Else
            mChkInpData_d2 = False
        End If

    End Function

    '==========================================================================
    '   機能        :入力された検索条件の入力チェック
    '   関数名      :mChkKensakuJouken
    '   戻値        :設定の成否
    '                 True   - 正常設定 
    '                 False  - 異常設定 
    '   機能説明    :入力された検索条件の入力チェック
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
    Private Function mChkKensakuJouken() As Short
        ' mChkKensakuJouken validates in a fixed order: year format, year paired with month,
        ' period order, volume format, volume order. The first failure shows its message through
        ' pPutErrMsg, focuses the offending control and jumps to the label that returns 0. Success
        ' returns True, which is -1 as a Short, the value cmdKakutei expects.
        Dim intWork As Short
        Dim strMsg As String
        Dim varWork As Object
        Dim strKMin As String
        Dim strKMax As String

        '調査時点
        varWork = Nothing
        If Len(Trim(txtKikanS.Text)) > 0 Then
            '年の半角数字チェック(開始)
            intWork = pChkHankaku(Trim(txtKikanS.Text))
            If intWork <> -1 Then
                strMsg = "土工期間「開始年」 は半角数字で入力してください。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                txtKikanS.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
            'チェック(開始年/数字)
            intWork = pChkNum(Trim(txtKikanS.Text))
            If intWork <> -1 Then
                strMsg = "土工期間「開始年」 は半角数字で入力してください。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                txtKikanS.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
        End If

        If Len(Trim(txtKikanE.Text)) > 0 Then
            '年の半角数字チェック(終了)
            intWork = pChkHankaku(Trim(txtKikanE.Text))
            If intWork <> -1 Then
                strMsg = "土工期間「終了年」 は半角数字で入力してください。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                txtKikanE.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
            'チェック(終了年/数字)
            intWork = pChkNum(Trim(txtKikanE.Text))
            If intWork <> -1 Then
                strMsg = "土工期間「終了年」 は半角数字で入力してください。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                txtKikanE.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
        End If

        ' A year needs a month above index 0, and a month needs a year. Focus goes to whichever of
        ' the pair is missing.
        If Len(Trim(txtKikanS.Text)) > 0 Then
            '年の入力した場合の月のチェック（開始）
            If cboKikanS.SelectedIndex <= 0 Then
                strMsg = "土工期間の年、月は両方入力してください。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                cboKikanS.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
        Else
            If cboKikanS.SelectedIndex > 0 Then
                strMsg = "土工期間の年、月は両方入力してください。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                txtKikanS.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
        End If
        If Len(Trim(txtKikanE.Text)) > 0 Then
            '年の入力した場合の月のチェック（終了）
            If cboKikanE.SelectedIndex <= 0 Then
                strMsg = "土工期間の年、月は両方入力してください。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                cboKikanE.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
        Else
            If cboKikanE.SelectedIndex > 0 Then
                strMsg = "土工期間の年、月は両方入力してください。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                txtKikanE.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
        End If
        ' Order is checked only when both years are present. By this point the checks above
        ' guarantee both months are chosen.
        If Len(Trim(txtKikanS.Text)) > 0 And Len(Trim(txtKikanE.Text)) > 0 Then
            '前後のチェック
            intWork = mChkInpData_d2(Trim(txtKikanS.Text), CShort(cboKikanS.SelectedIndex), Trim(txtKikanE.Text), CShort(cboKikanE.SelectedIndex))
            If intWork <> -1 Then
                strMsg = "土工期間の開始と終了が矛盾しています。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                txtKikanS.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
        End If

        '文字列として数字のカンマを抜き取る
        strKMin = ""
        strKMax = ""
        If Len(Trim(txtDoryoKiboMin.Text)) > 0 Then
            strKMin = Replace(txtDoryoKiboMin.Text, ",", "")
        End If
        If Len(Trim(txtDoryoKiboMax.Text)) > 0 Then
            strKMax = Replace(txtDoryoKiboMax.Text, ",", "")
        End If

        '土量
        If Len(Trim(strKMin)) > 0 Then
            '数値以外が入力された場合のチェック
            intWork = pChkHankaku(Trim(strKMin))
            If intWork <> -1 Then
                strMsg = "土量は半角数字で入力してください。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                txtDoryoKiboMin.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
            intWork = pChkNum(Trim(strKMin))
            If intWork <> -1 Then
                strMsg = "土量は半角数字で入力してください。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                txtDoryoKiboMin.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
        End If
        If Len(Trim(strKMax)) > 0 Then
            '数値以外が入力された場合のチェック
            intWork = pChkHankaku(Trim(strKMax))
            If intWork <> -1 Then
                strMsg = "土量は半角数字で入力してください。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                txtDoryoKiboMax.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
            intWork = pChkNum(Trim(strKMax))
            If intWork <> -1 Then
                strMsg = "土量は半角数字で入力してください。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                txtDoryoKiboMax.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
        End If
        ' Unlike the period, equal bounds are rejected: minimum 500 with maximum 500 fails, and
        ' the minimum must be strictly smaller.
        If Len(Trim(strKMin)) > 0 And Len(Trim(strKMax)) > 0 Then
            If CInt(Trim(strKMin)) >= CInt(Trim(strKMax)) Then
                strMsg = "土量の最小と最大が矛盾しています。"
                intWork = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", varWork)
                txtDoryoKiboMin.Focus()
                GoTo mChkKensakuJouken_chk2
            End If
        End If
        mChkKensakuJouken = True
        Exit Function
' Target of every failed check: returns 0 after the message has been shown.
mChkKensakuJouken_chk2:
        mChkKensakuJouken = 0
    End Function

    Private Sub txtDoryoKiboMin_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDoryoKiboMin.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim col, ml As Short
        col = txtDoryoKiboMin.MaxLength
        ' Digit limit passed to Numeric_Check. With MaxLength 11, Fix(11/3) is 3 and the limit is
        ' 11 - 2 = 9; nine digits plus their two commas fill exactly 11 characters.
        ml = col - (Fix((col) / 3) - 1)
        Call Numeric_Check(KeyAscii, txtDoryoKiboMin, ml, 0, 0)
        Call pSetReturn(KeyAscii, txtDoryoKiboMin, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

	''' <summary>
	''' Reformats the minimum volume through SetCurrencyFormat when focus leaves the box.
	''' </summary>
	Private Sub txtDoryoKiboMin_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDoryoKiboMin.Leave
		Dim lRet As Short
		lRet = SetCurrencyFormat(txtDoryoKiboMin)
	End Sub

    ''' <summary>
    ''' Same length derivation and filtering as the minimum-volume box.
    ''' </summary>
    Private Sub txtDoryoKiboMax_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDoryoKiboMax.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim col, ml As Short
        col = txtDoryoKiboMax.MaxLength
        ml = col - (Fix((col) / 3) - 1)
        Call Numeric_Check(KeyAscii, txtDoryoKiboMax, ml, 0, 0)
        Call pSetReturn(KeyAscii, txtDoryoKiboMax, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

	''' <summary>
	''' Reformats the maximum volume on leaving, like the minimum.
	''' </summary>
	Private Sub txtDoryoKiboMax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDoryoKiboMax.Leave
		Dim lRet As Short
		lRet = SetCurrencyFormat(txtDoryoKiboMax)
	End Sub

	Private Sub txtKikanS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKikanS.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Year boxes use the full MaxLength as the limit and pass 1 as the last Numeric_Check
		' argument, where the volume boxes pass 0.
		Call Numeric_Check(KeyAscii, txtKikanS, CShort(txtKikanS.MaxLength), 0, 1)
		Call pSetReturn(KeyAscii, txtKikanS, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtKikanE_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKikanE.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Same key filtering as the start-year box.
		Call Numeric_Check(KeyAscii, txtKikanE, CShort(txtKikanE.MaxLength), 0, 1)
		Call pSetReturn(KeyAscii, txtKikanE, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	'==========================================================================
	'   機能        :検索条件をクリア
	'   関数名      :mClearKensakuJouken
	'   戻値        :クリアの成否
	'                 True   - 正常設定 
	'                 False  - 異常設定 
	'   機能説明    :検索条件をクリア
	'   備考        :
	' 　 補足説明  :
	'==========================================================================
	'
	Private Function mClearKensakuJouken() As Short
		' Assigning a freshly declared structure resets every field to 0 or Nothing, not to -1.
		' Only mSetKensakuJouken writes the -1 markers.
		Dim ZeroKensakuInfo As typKensakuInfo
        gusrKensakuInfo = ZeroKensakuInfo
		mClearKensakuJouken = True
	End Function

	'==========================================================================
	'   機能        :入力クリア
	'   関数名      :mClearPrivate
	'   戻値        :クリアの成否
	'                 True   - 正常設定 
	'                 False  - 異常設定 
	'   機能説明    :入力クリア
	'   備考        :
	' 　 補足説明  :
	'==========================================================================
	'
	Private Function mClearPrivate() As Short
		' Erased arrays become Nothing and both selection records go back to all zeros.
		' frmKensaku_Load then sets the selection indexes to -1 before filling any combo.
		Erase musrKikanDai
		Erase musrKikanTyu
		Erase musrKikanSyo '小分類
		Erase musrKikanSai '細分類
		Dim ZeroHatyurKikan As typHatyuKikan
		musrSelKikan = ZeroHatyurKikan
		Erase musrSekouArea '地区
		Erase musrSekouKen '都道府県
		Erase musrSekouSiKu '市区町村
		Dim ZeroSekouBasyo As typSekouBasyo
		musrSekouBasyo = ZeroSekouBasyo
		Erase musrTyousaTime

        mClearPrivate = True
	End Function
	'==========================================================================
	'   機能        :土量区分　コンボボックスのリストを閉じた場合
	'   関数名      :
	'   戻値        :
	'                 
	'   機能説明    :土量区分　コンボボックスのリストを閉じた場合
	'   備考        :
	' 　 補足説明  :
	'==========================================================================
	'
	Private Sub cboDKubun_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDKubun.Leave
		' GetKeyState's result is negative while the key is held down, so LostFocusCombo runs only
		' when focus leaves by Tab.
		If GetKeyState(Keys.Tab) < 0 Then
			Call LostFocusCombo()
		End If
	End Sub

	'==========================================================================
	'   機能        :利用状況　コンボボックスのリストを閉じた場合
	'   関数名      :
	'   戻値        :
	'                 
	'   機能説明    :利用状況　コンボボックスのリストを閉じた場合
	'   備考        :
	' 　 補足説明  :
	'==========================================================================
	'
	Private Sub cboZyokyo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboZyokyo.Leave
		' Same Tab-only handling for the usage-status combo.
		If GetKeyState(Keys.Tab) < 0 Then
			Call LostFocusCombo()
		End If
	End Sub

	''' <summary>
	''' No Handles clause is attached; this runs only if added with AddHandler.
	''' </summary>
	Private Sub cboDmy3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ClickComboDmy()
	End Sub

	''' <summary>
	''' No Handles clause is attached; this runs only if added with AddHandler.
	''' </summary>
	Private Sub cboDmy4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ClickComboDmy()
	End Sub
    '==========================================================================
    '   機能        :発注機関　細分類のコンボボックスがフォーカスを失った場合
    '   関数名      :cboHatyuSai_Leave
    '   戻値        :
    '                 
    '   機能説明    :発注機関　細分類のコンボボックスがフォーカスを失った場合
    '   備考        :
    ' 　 補足説明  :
    '==========================================================================
    '
	Private Sub cboHatyuSai_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHatyuSai.Leave

		' Same Tab-only handling when the fine-class combo loses focus.
		If GetKeyState(Keys.Tab) < 0 Then
			Call LostFocusCombo()
		End If
	End Sub

	Private Sub cboSekouAddres_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSekouAddres.Leave
        Dim index As Short = cboSekouAddres.GetIndex(eventSender)
		' Only the municipality element, the owner-drawn one, gets the Tab handling.
		If index = 2 Then
			If GetKeyState(Keys.Tab) < 0 Then
				Call LostFocusCombo()
			End If
		End If
	End Sub

	''' <summary>
	''' Drawing is delegated to the helper created when mSetComboBox_Table bound the fine-class
	''' list.
	''' </summary>
	Private Sub cboHatyuSai_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboHatyuSai.DrawItem
		cboHatyuSai_Extend.DrawItem(sender, e)
	End Sub

	Private Sub cboSekouAddres_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboSekouAddres.DrawItem
        Dim index As Short = cboSekouAddres.GetIndex(sender)
		' Only element 2 has a helper (cboSekouAddres_2_Extend), so drawing for the other site
		' combos is not delegated here.
		If index = 2 Then
			cboSekouAddres_2_Extend.DrawItem(sender, e)
		End If
	End Sub

	''' <summary>
	''' Drawing is delegated to the helper created in mSetComboBox_Table2.
	''' </summary>
	Private Sub cboZyokyo_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboZyokyo.DrawItem
		cboZyokyo_Extend.DrawItem(sender, e)
	End Sub

	''' <summary>
	''' Drawing is delegated to the helper created in mSetComboBox_Table2.
	''' </summary>
	Private Sub cboDKubun_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboDKubun.DrawItem
		cboDKubun_Extend.DrawItem(sender, e)
	End Sub

	''' <summary>
	''' Stores the fine-class index so mSetKensakuJouken can read its code.
	''' </summary>
	Private Sub cboHatyuSai_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboHatyuSai.SelectedIndexChanged
		Dim rtn As Short = mSetHatyuSaiSelected()
	End Sub

    ''' <summary>
    ''' Typed characters are dropped for the owner-drawn municipality combo.
    ''' </summary>
    Private Sub _cboSekouAddres_2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _cboSekouAddres_2.KeyPress
        e.Handled = True
    End Sub

	''' <summary>
	''' Every KeyDown on the fine-class combo is flagged handled, matching its KeyPress handler.
	''' </summary>
	Private Sub cboHatyuSai_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboHatyuSai.KeyDown
		e.Handled = True
	End Sub

	''' <summary>
	''' Same KeyDown handling for the municipality combo.
	''' </summary>
	Private Sub _cboSekouAddres_2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _cboSekouAddres_2.KeyDown
		e.Handled = True
	End Sub

	''' <summary>
	''' Same KeyDown handling for the usage-status combo.
	''' </summary>
	Private Sub cboZyokyo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboZyokyo.KeyDown
		e.Handled = True
	End Sub

	''' <summary>
	''' Same KeyDown handling for the soil-class combo.
	''' </summary>
	Private Sub cboDKubun_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDKubun.KeyDown
		e.Handled = True
	End Sub

End Class
