' Handles the second tab's mouse-wheel paging, resets and seeds the form's working state, and
' switches the input controls on or off. It also checks whether anything has been entered before a
' copy overwrites it, routes combo-box key presses through basCheckInput.pSetReturn, and deletes
' one entry from the 16-slot musrDoryoInfo array. The four orderer combos (Dai, Tyu, Syo, Sai) and
' the three construction-site address combos form cascades: choosing an item at one level reloads
' the next level from a lookup call and clears every level below it. musrSelKikan and
' musrSekouBasyo hold the selected index for each level, with -1 meaning none. Each handler
' compares the new SelectedIndex with that stored value and skips repeats, so mCrealPrivate and
' then mSetIni must run before the cascades are used.
Option Strict Off
Option Explicit On

Imports MudResearch.basConst

Partial Friend Class frmYoteiTouroku
    Inherits System.Windows.Forms.Form

#Region "プロパティ"

    '*******************************************************************************
    '機能: マウスホイールをマイナスした時に実行されます

    '返り値:なし

    '備考: 2005/10/06 追加
    '     
    '*******************************************************************************
    Public Sub mWheelMinus()
        ' Wheel-down pages forward only while the tab at index 1 is selected. It reuses
        ' cmdNext_Click, so paging follows the same path as the button; on any other tab the wheel
        ' does nothing here.
        If stabYotei.SelectedIndex = 1 Then
            Call cmdNext_Click(cmdNext, New System.EventArgs())
        End If
    End Sub

    '*******************************************************************************
    '機能: マウスホイールをプラスした時に実行されます。

    '返り値:なし

    '備考: 2005/10/06 追加
    '     
    '*******************************************************************************
    Public Sub mWheelPlus()
        ' Mirrors mWheelMinus: paging goes back through cmdPre_Click, and only on tab index 1.
        If stabYotei.SelectedIndex = 1 Then
            Call cmdPre_Click(cmdPre, New System.EventArgs())
        End If

    End Sub


#End Region

#Region "プロシージャ"

    '*******************************************************************************
    '機能：  変数を初期化

    '返り値：なし

    '備考：  2005/02/23 追加
    '　　　　
    '*******************************************************************************
    Private Sub mCrealPrivate()
        ' These locals are never assigned, so they hold their types' default values; copying them
        ' into the module fields below resets those fields.
        Dim usrNoSekouPoint As typSekouZahyo
        Dim usrSekouArea As typSekouBasyo
        Dim usrHatyuSelKikan As typHatyuKikan
        Dim usrKouziInfo As typKouziInfo


        '変更前の経緯度
        mstrdefIdo = ""
        ' Cleared here; mSetIni later records the current latitude and longitude text as the
        ' values before editing.
        mstrdefKeido = ""

        '初期化
        musrKikanDai = Nothing
        ' The lookup arrays are dropped, and the cascade handlers index into them only after a
        ' pGetCmb... call has refilled them.
        musrKikanTyu = Nothing
        musrKikanSyo = Nothing
        musrKikanSai = Nothing
        musrSekouArea = Nothing
        musrSekouKen = Nothing
        musrSekouSiKu = Nothing


        ' Zero here; mSetIni sets the displayed range to entries 1 to 3.
        mintDispSNo = 0
        mintDispENo = 0

        musrSekouZahyo = usrNoSekouPoint
        musrKouziInfo = usrKouziInfo

        '2002/10/16 Add Start
        System.Array.Clear(musrDoryoInfo, 0, musrDoryoInfo.Length)
        '2002/10/16 Add End
        musrSelKikan = usrHatyuSelKikan
        ' Both selection structures go back to defaults here; mSetIni then marks each level -1 so
        ' the first real selection is never taken for a repeat.
        musrSekouBasyo = usrSekouArea


        ' The error control, message and tab index are cleared together so no stale error target
        ' survives into a new session.
        mErrCtl = Nothing 'コントロールポインタ初期化
        mstrErrMsg = "" 'エラーメッセージ初期化
        mintErrTab = 0 'タブコントロールインデックス初期化

        ' Stays False until cmdCopy_Click reaches mGetCopyData.
        mblnCopyFlg = False

    End Sub

    '*******************************************************************************
    '機能：  初期値をセットする

    '返り値：なし

    '備考：  2005/0221 追加
    '　　　　
    '*******************************************************************************
    Private Sub mSetIni()

        '変更前の経緯度
        mstrdefIdo = EdBoxIdo.Text
        ' Taken from the controls as they stand now, so these must already be filled when mSetIni
        ' runs.
        mstrdefKeido = EdBoxKeido.Text

        ' The form always opens on the first tab.
        stabYotei.SelectedIndex = 0

        '2002/07/10 Add Start
        musrKouziInfo.intTyousaRank = 1
        '2002/07/10 Add End

        mblnCopyFlg = False
        ' -1 is used rather than 0 because index 0 is a selectable row. With the stored value at
        ' -1, choosing row 0 still differs from it, so the handler runs and clears the lower
        ' levels instead of exiting early.
        musrSekouBasyo.intTikuArea = -1
        musrSekouBasyo.intKenArea = -1
        musrSekouBasyo.intSiArea = -1
        musrSelKikan.intDaiclass = -1
        musrSelKikan.intTyuclass = -1
        musrSelKikan.intSyouclass = -1
        musrSelKikan.intSaiclass = -1

        ' Three rows are displayed. cmdDel_Click adds mintDispSNo to a row index, and the key
        ' handlers treat mintDispENo = 15 as the last page.
        mintDispSNo = 1
        mintDispENo = 3
        ' Resets every musrDoryoInfo entry after the display range is set.
        Call pIniDoryo(musrDoryoInfo)
    End Sub

    '*******************************************************************************
    '機能：  値のセットを金入してコントロールを制御

    '返り値：なし

    '備考：  2001/11/16 追加
    '　　　　
    '*******************************************************************************
    Private Sub mCtlONOff(ByRef rblnFlg As Boolean)
        Dim i As Short

        ' Every input control is set to the same flag; each control array has three rows, indices
        ' 0 to 2.
        cboTourokuTime.Enabled = rblnFlg
        For i = 0 To 2
            txtTel(i).Enabled = rblnFlg
            txtFax(i).Enabled = rblnFlg
        Next
        txtNaisen.Enabled = rblnFlg
        txtSyozoku.Enabled = rblnFlg
        txtYaku.Enabled = rblnFlg
        txtTantou.Enabled = rblnFlg
        txtMail.Enabled = rblnFlg
        '2003.12.04 Add Start For V1.2
        cboRank.Enabled = rblnFlg
        '2003.12.04 Add End For V1.2
        cboKouziKind.Enabled = rblnFlg
        txtKouziName.Enabled = rblnFlg
        txtSekouBasyo.Enabled = rblnFlg
        txtMesh.Enabled = rblnFlg
        EdBoxIdo.Enabled = rblnFlg
        EdBoxKeido.Enabled = rblnFlg
        cboOkiba.Enabled = rblnFlg
        For i = 0 To 2
            cboSekouAddres(i).Enabled = rblnFlg
        Next

        For i = 0 To 2
            cboHanKubun(i).Enabled = rblnFlg
            txtKikanS(i).Enabled = rblnFlg
            cboKikanS(i).Enabled = rblnFlg
            txtKikanE(i).Enabled = rblnFlg
            cboKikanE(i).Enabled = rblnFlg
            cboDKubun(i).Enabled = rblnFlg
            txtDosituName(i).Enabled = rblnFlg
            txtDoryou(i).Enabled = rblnFlg
            cboZyokyo(i).Enabled = rblnFlg
            cmdDel(i).Enabled = rblnFlg
            cmdHelp(i).Enabled = rblnFlg
            ' A row's cboYouto follows the flag only when its cboHanKubun selection maps to code 2
            ' in gusrHanKubun. Otherwise its Enabled state is left unchanged, and row 0 of
            ' cboHanKubun never enables it.
            If cboHanKubun(i).SelectedIndex > 0 Then
                If gusrHanKubun(cboHanKubun(i).SelectedIndex).intCode = 2 Then
                    cboYouto(i).Enabled = rblnFlg
                End If
            End If
            cboSyobunUmu(i).Enabled = rblnFlg
        Next

        ' Repaints immediately so the enabled and disabled states show before any slow work that
        ' follows.
        Me.Refresh()

    End Sub

    '*******************************************************************************
    '機能：  入力済みのデータがあるかチェック

    '返り値：-1 入力あり  0 入力なし

    '備考：  2003/10/09 追加
    '　　　　
    '*******************************************************************************
    Private Function mChkAllInpData() As Short
        Dim i As Short
        ' Starts at -1 (input present), which every Exit Function returns. The result becomes 0
        ' only after every check below has found nothing.
        mChkAllInpData = -1

        'コピーしてきたの初期値。OpenとCancel以外のjude
        If cboHatyuDai.SelectedIndex > 0 Then
        ElseIf cboHatyuTyu.SelectedIndex > 0 Then
        ElseIf cboHatyuSyo.SelectedIndex > 0 Then
        ElseIf cboHatyuSai.SelectedIndex > 0 Then
        ElseIf cboTourokuTime.SelectedIndex > 0 Then
        Else

            ' Reached only when all five header combos have SelectedIndex 0 or -1. Any header
            ' combo above 0 falls through an empty ElseIf body and leaves -1.
            For i = 0 To 2
                If Len(txtTel(i).Text) > 0 Then
                    Exit Function
                End If
                If Len(txtFax(i).Text) > 0 Then
                    Exit Function
                End If
            Next
            ' For the masked boxes, AssignedEditPositionCount counts only positions the user has
            ' filled, so a box showing just its mask literals counts as empty.
            If Len(txtNaisen.Text) > 0 Then
            ElseIf Len(txtSyozoku.Text) > 0 Then
            ElseIf Len(txtYaku.Text) > 0 Then
            ElseIf Len(txtTantou.Text) > 0 Then
            ElseIf Len(txtMail.Text) > 0 Then
            ElseIf cboRank.SelectedIndex > 0 Then
            ElseIf cboKouziKind.SelectedIndex > 0 Then
            ElseIf Len(txtKouziName.Text) > 0 Then
            ElseIf Len(txtSekouBasyo.Text) > 0 Then
            ElseIf Len(txtMesh.Text) > 0 Then
            ElseIf EdBoxIdo.MaskedTextProvider.AssignedEditPositionCount > 0 Then
            ElseIf EdBoxKeido.MaskedTextProvider.AssignedEditPositionCount > 0 Then
            ElseIf cboOkiba.SelectedIndex > 0 Then
            Else
                ' Row 0 of each address combo counts as no input, the same as nothing selected.
                For i = 0 To 2
                    If cboSekouAddres(i).SelectedIndex > 0 Then
                        Exit Function
                    End If
                Next
                ' Only the three rows on screen are checked, not the musrDoryoInfo entries of
                ' other pages.
                For i = 0 To 2
                    If cboHanKubun(i).SelectedIndex > 0 Then
                        Exit Function
                    ElseIf Len(txtKikanS(i).Text) > 0 Then
                        Exit Function
                    ElseIf cboKikanS(i).SelectedIndex > 0 Then
                        Exit Function
                    ElseIf Len(txtKikanE(i).Text) > 0 Then
                        Exit Function
                    ElseIf cboKikanE(i).SelectedIndex > 0 Then
                        Exit Function
                    ElseIf cboDKubun(i).SelectedIndex > 0 Then
                        Exit Function
                    ElseIf Len(txtDosituName(i).Text) > 0 Then
                        Exit Function
                    ElseIf Len(txtDoryou(i).Text) > 0 Then
                        Exit Function
                    ElseIf cboZyokyo(i).SelectedIndex > 0 Then
                        Exit Function
                    ElseIf cboYouto(i).SelectedIndex > 0 Then
                        Exit Function
                    ElseIf cboSyobunUmu(i).SelectedIndex > 0 Then
                        Exit Function
                    End If
                Next
                ' 0 is reached only when no text box has any characters and no checked combo is
                ' above index 0.
                mChkAllInpData = 0
            End If
        End If
    End Function

#End Region

#Region "イベント"

    '工事情報タブ内、ｺﾝﾎﾞボックス

    '領土購入画面でキー押下時に実行 (事前入力のMouseDown、KeyDownの代わり)

    '2004/03/12 Add
    Private Sub cboDKubun_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboDKubun.KeyPress
        ' The key character is turned into a code, pSetReturn may rewrite it, and the result is
        ' written back; a code of 0 marks the key as handled.
        Dim Index As Short = cboDKubun.GetIndex(eventSender)
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)
        basCheckInput.pSetReturn(keyAscii, cboDKubun(Index), Me, Nothing)
        eventArgs.KeyChar = Chr(keyAscii)
        ' Handled is then forced True regardless, so no typed character reaches this combo's own
        ' text handling; only pSetReturn's effect remains.
        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
        '2004.02.27 Add Start For V1.2
        eventArgs.Handled = True
        '2004.02.27 Add End For V1.2
    End Sub

    '領土購入画面でキー押下時に実行 (事前入力のMouseDown、KeyDownの代わり)

    '2004/03/12 Add 
    Private Sub cboHanKubun_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboHanKubun.KeyPress
        ' Unlike cboDKubun, Handled is not forced here, so any key pSetReturn leaves non-zero
        ' passes on to the combo.
        Dim Index As Short = cboHanKubun.GetIndex(eventSender)
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)
        basCheckInput.pSetReturn(keyAscii, cboHanKubun(Index), Me, Nothing)
        eventArgs.KeyChar = Chr(keyAscii)
        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    '発注機関入力画面でキー押下時に実行 (事前入力のMouseDown、KeyDownの代わり)

    '2003/11/04 Add
    Private Sub cboHatyuDai_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboHatyuDai.KeyPress
        ' A single combo, so there is no index lookup; the pattern otherwise matches the array
        ' handlers.
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)
        basCheckInput.pSetReturn(keyAscii, cboHatyuDai, Me, Nothing)
        eventArgs.KeyChar = Chr(keyAscii)
        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    '発注機関入力画面でキー押下時に実行 (事前入力のMouseDown、KeyDownの代わり)

    '2003/11/04 Add
    Private Sub cboHatyuSai_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboHatyuSai.KeyPress
        ' Handled is forced True after the check, as for cboDKubun.
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)
        basCheckInput.pSetReturn(keyAscii, cboHatyuSai, Me, Nothing)
        eventArgs.KeyChar = Chr(keyAscii)
        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
        '2004.02.27 Add Start For V1.2
        eventArgs.Handled = True
        '2004.02.27 Add End For V1.2
    End Sub

    '発注機関入力画面でキー押下時に実行 (事前入力のMouseDown、KeyDownの代わり)

    '2003/11/04 Add
    Private Sub cboHatyuSyo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboHatyuSyo.KeyPress
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)
        basCheckInput.pSetReturn(keyAscii, cboHatyuSyo, Me, Nothing)
        eventArgs.KeyChar = Chr(keyAscii)
        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    '発注機関入力画面でキー押下時に実行 (事前入力のMouseDown、KeyDownの代わり)

    '2003/11/04 Add
    Private Sub cboHatyuTyu_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboHatyuTyu.KeyPress
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)
        basCheckInput.pSetReturn(keyAscii, cboHatyuTyu, Me, Nothing)
        eventArgs.KeyChar = Chr(keyAscii)
        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    '開始年月日終了年月日

    '領土購入画面でキー押下時に実行 (事前入力のMouseDown、KeyDownの代わり)

    '2004/03/12 Add
    Private Sub cboKikanE_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboKikanE.KeyPress
        Dim Index As Short = cboKikanE.GetIndex(eventSender)
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)
        basCheckInput.pSetReturn(keyAscii, cboKikanE(Index), Me, Nothing)
        eventArgs.KeyChar = Chr(keyAscii)
        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    '領土購入画面でキー押下時に実行 (事前入力のMouseDown、KeyDownの代わり)

    '2004/03/12 Add
    Private Sub cboKikanS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboKikanS.KeyPress
        Dim Index As Short = cboKikanS.GetIndex(eventSender)
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)
        basCheckInput.pSetReturn(keyAscii, cboKikanS(Index), Me, Nothing)
        eventArgs.KeyChar = Chr(keyAscii)
        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    '新規の工事情報画面でキー押下時に実行ｋ (事前入力のMouseDown、KeyDownの代わり)

    '2003/11/04 Add
    Private Sub cboKouziKind_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboKouziKind.KeyPress
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)

        basCheckInput.pSetReturn(keyAscii, cboKouziKind, Me, Nothing)
        eventArgs.KeyChar = Chr(keyAscii)

        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    '領土購入画面でキー押下時に実行 (事前入力のMouseDown、KeyDownの代わり)

    '2004/03/12 Add
    Private Sub cboSekouAddres_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboSekouAddres.KeyPress
        Dim Index As Short = cboSekouAddres.GetIndex(eventSender)
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)
        ' Only Enter is passed to pSetReturn; Asc of a carriage return equals Keys.Enter (13).
        ' Every other key is swallowed below, so typing cannot change the address combos.
        If keyAscii = Keys.Enter Then
            basCheckInput.pSetReturn(keyAscii, cboSekouAddres(Index), Me, Nothing)
            eventArgs.KeyChar = Chr(keyAscii)
            If keyAscii = 0 Then
                eventArgs.Handled = True
            End If
            ' Leaving here skips the forced Handled, so Enter passes on when pSetReturn leaves it
            ' non-zero.
            Exit Sub
        End If

        '2004.02.27 Add Start For V1.2
        eventArgs.Handled = True
        '2004.02.27 Add End For V1.2
    End Sub

    '領土購入画面でキー押下時に実行 (事前入力のMouseDown、KeyDownの代わり)

    '2004/03/12 Add
    Private Sub cboSyobunUmu_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboSyobunUmu.KeyPress
        ' Handled is forced True after the check, so typed characters never reach the combo.
        Dim Index As Short = cboSyobunUmu.GetIndex(eventSender)
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)
        basCheckInput.pSetReturn(keyAscii, cboSyobunUmu(Index), Me, Nothing)
        eventArgs.KeyChar = Chr(keyAscii)
        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
        '2004.02.27 Add Start For V1.2
        eventArgs.Handled = True
        '2004.02.27 Add End For V1.2
    End Sub

    '時間帯でキー押下時に実行 "CMLIB.BAS"で定義
    Private Sub cboTourokuTime_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboTourokuTime.KeyPress
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)
        basCheckInput.pSetReturn(keyAscii, cboTourokuTime, Me, Nothing)
        eventArgs.KeyChar = Chr(keyAscii)
        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    '用途でキー押下時に実行 "CMLIB.BAS"で定義

    '2004/03/11 Mod
    Private Sub cboYouto_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboYouto.KeyPress
        ' Row 2 is the bottom displayed row. There, any key (not only Enter) pages forward and
        ' focuses cboHanKubun(2), unless mintDispENo is already 15, in which case it beeps.
        Dim Index As Short = cboYouto.GetIndex(eventSender)
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)

        '2003/02/27 Mod Start For V1.1
        If Index = 2 Then
            If mintDispENo = 15 Then
                Beep()
            Else
                Call cmdNext_Click(cmdNext, New System.EventArgs())
                cboHanKubun(2).Focus()
            End If
        Else
            ' Rows 0 and 1 call pSetReturn three times with the same keyAscii, so each call sees
            ' whatever the previous call left in the code.
            basCheckInput.pSetReturn(keyAscii, cboYouto(Index), Me, Nothing)
            basCheckInput.pSetReturn(keyAscii, cboYouto(Index), Me, Nothing)
            basCheckInput.pSetReturn(keyAscii, cboYouto(Index), Me, Nothing)
        End If
        '2003/02/27 Mod End For V1.1
        eventArgs.KeyChar = Chr(keyAscii)
        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    '状況でキー押下時に実行 "CMLIB.BAS"で定義

    '2004/03/12 Mod
    Private Sub cboZyokyo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboZyokyo.KeyPress
        Dim Index As Short = cboZyokyo.GetIndex(eventSender)
        Dim keyAscii As Short = Asc(eventArgs.KeyChar)

        ' On the bottom row, when cboYouto(2) is disabled, cboZyokyo acts like the end of the row:
        ' a key pages forward, or beeps at entry 15. When cboYouto(2) is enabled, pSetReturn is
        ' called once.
        If Index = 2 Then
            If Not cboYouto(2).Enabled Then
                If mintDispENo <> 15 Then
                    cmdNext_Click(cmdNext, New System.EventArgs())
                    cboHanKubun(2).Focus()
                Else
                    Beep()
                End If
            Else
                basCheckInput.pSetReturn(keyAscii, cboZyokyo(Index), Me, Nothing)
            End If
        Else
            basCheckInput.pSetReturn(keyAscii, cboZyokyo(Index), Me, Nothing)
            ' The two extra pSetReturn calls depend on cboYouto(2)'s Enabled state, not on this
            ' row's own cboYouto(Index).
            If Not cboYouto(2).Enabled Then
                basCheckInput.pSetReturn(keyAscii, cboZyokyo(Index), Me, Nothing)
                basCheckInput.pSetReturn(keyAscii, cboZyokyo(Index), Me, Nothing)
            End If
        End If
        eventArgs.KeyChar = Chr(keyAscii)
        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
        ' Forced True, so the combo never receives a typed character from this handler.
        eventArgs.Handled = True

    End Sub

    '
    'コピー
    '

    '工事情報を公示路線の重複部分からｺﾋﾟｰする

    '2003/10/02 Mod
    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click

        Dim iRtn As Short

        Dim strMsg As String
        Dim pintDefButton As Short
        Dim strTitle As String

        '初期化
        Dim myObj As Object = Nothing
        ' -1 means something is already entered, so the user must confirm the overwrite; only a
        ' return of 1 from pPutErrMsg goes ahead.
        iRtn = mChkAllInpData()    'コピーしてきたの初期値。OpenとCancel以外のjude
        If iRtn = -1 Then
            strMsg = "入力済みの工事情報があります。" & vbCrLf & "上書きされますがよろしいですか？"
            pintDefButton = 1
            strTitle = "公共工事土量調査入力システム"

            iRtn = pPutErrMsg(strMsg, pintDefButton, strTitle, myObj)

            If iRtn = 1 Then
                ' The flag is set before mGetCopyData runs, in both the confirmed and the
                ' empty-form paths.
                mblnCopyFlg = True
                Call mGetCopyData()
            End If

        Else
            mblnCopyFlg = True
            Call mGetCopyData()
        End If
    End Sub

    '土量削除

    '締日付からカーソルがある部分の土量をｸﾘｱする

    '2002/4/9
    Private Sub cmdDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDel.Click
        Dim Index As Short = cmdDel.GetIndex(eventSender)
        Dim i As Short
        Dim j As Short
        Dim iRtn As Short
        Dim iDelIndex As Short
        Dim iCount As Short
        Dim usrDoryo(15) As typDoryoInfo
        Dim strMsg As String
        Dim pintDefButton As Short
        Dim strTitle As String
        Dim myObj As Object = Nothing


        ' Maps the row button to an array slot. For example, with mintDispSNo 4 the second row's
        ' button (Index 1) targets musrDoryoInfo(5).
        iDelIndex = Index + mintDispSNo
        ' Only a -1 from mGetInpDoryoData lets deletion continue; any other value shows a message
        ' naming the entry and changes nothing.
        iRtn = mGetInpDoryoData()
        If iRtn <> -1 Then
            strMsg = "土量情報" & iDelIndex & "を削除できませんでした。"
            pintDefButton = 0
            strTitle = "公共工事土量調査入力システム"
            iRtn = pPutErrMsg(strMsg, pintDefButton, strTitle, myObj)
            Exit Sub
        End If

        'ADD 2002/03/22
        For j = iDelIndex To 15
            ' Counts entries from iDelIndex to 15 for which pChkInpDataDState(..., 1) returns -1.
            ' If none do, the handler returns silently without asking.
            iRtn = pChkInpDataDState(musrDoryoInfo(j), 1)
            If iRtn = -1 Then
                iCount = iCount + 1
            End If
        Next
        If iCount = 0 Then Exit Sub
        'ADD 2002/03/22 END

        strMsg = "土量情報" & iDelIndex & "を削除します。よろしいですか？"
        pintDefButton = 1
        strTitle = "公共工事土量調査入力システム"

        ' Anything other than 1 from the confirmation cancels the deletion.
        iRtn = pPutErrMsg(strMsg, pintDefButton, strTitle, myObj)

        If (iRtn <> 1) Then Exit Sub

        '初期化
        Call pIniDoryo(usrDoryo)

        ' Copies every entry except iDelIndex into usrDoryo in order, so later entries move up
        ' one. For iDelIndex 5, entries 0-4 stay, 6-15 become 5-14, and slot 15 keeps pIniDoryo's
        ' initial value.
        iCount = 0
        For i = 0 To 15
            If i <> iDelIndex Then
                usrDoryo(iCount) = musrDoryoInfo(i)
                iCount = iCount + 1
            End If
        Next i
        ' Resets the field, then copies all 16 compacted entries back.
        Call pIniDoryo(musrDoryoInfo)
        For i = 0 To 15
            musrDoryoInfo(i) = usrDoryo(i)
        Next i

        ' Redisplays from the updated array so the screen matches the shifted entries.
        Call mSetDoryoInfo()
    End Sub

#Region " "

    ''' <summary>
    ''' Both cboDmy handlers delegate to ClickComboDmy. Neither has a Handles clause, so they run
    ''' only where AddHandler attaches them.
    ''' </summary>
    Private Sub cboDmy2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        '厳密にはThreadをキルしてからの方が良い

        ClickComboDmy()

    End Sub

    ''' <summary>
    ''' Does the same as cboDmy2_SelectedIndexChanged.
    ''' </summary>
    Private Sub cboDmy1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ClickComboDmy()

    End Sub

#End Region

    '用途選択

    '2004.03.12 Add
    Private Sub cboHanKubun_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHanKubun.SelectedIndexChanged
        ' Use-type combos are not rebuilt while chkDel is checked, or when gintYoteiSel is 1 and
        ' intSurbeyRank is 2. Otherwise pChgYouto updates the row's cboYouto from its cboHanKubun.
        Dim Index As Short = cboHanKubun.GetIndex(eventSender)
        If chkDel.CheckState = System.Windows.Forms.CheckState.Checked Then Exit Sub
        If gintYoteiSel = 1 And gusrSelKouzi.intSurbeyRank = 2 Then Exit Sub
        Call pChgYouto(cboHanKubun(Index), cboYouto(Index))
    End Sub

    '発注機関選択

    '2003.11.04 Add

    Private Sub cboHatyuDai_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHatyuDai.SelectedIndexChanged

        Dim iRtn As Short
        Dim intSelIndex As Short
        Dim strMsg As String
        Dim myObj As Object = Nothing

        ' A repeat selection of the stored index exits at once. For example, with 3 stored,
        ' reselecting 3 leaves the lower combos and their contents untouched.
        intSelIndex = cboHatyuDai.SelectedIndex() '発注機関（大）を取得するプロシージャすぐ下に続けてコマンドがある
        '同じ大分類が選択されているときでも、この関数に来るだけで何らかのぷろセスを行っている
        If musrSelKikan.intDaiclass = intSelIndex Then Exit Sub

        musrSelKikan.intDaiclass = intSelIndex

        ' Row 0 is the unselected row. Any other index loads musrKikanTyu using
        ' musrKikanDai(intSelIndex), so combo index and array index must stay aligned.
        If intSelIndex <> 0 Then
            iRtn = pGetCmbHatyuTyu(musrKikanDai(intSelIndex).strCode, musrKikanTyu)
            If iRtn = -1 Then
                'コンボボックスの発注機関（中）にフィールドの要素を挿入する
                Call mSetCombHatyuTyu()
            Else
                strMsg = "データベースから値を取得できませんでした｡"
                iRtn = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", myObj)
                ' On a failed lookup the handler exits with intDaiclass already set to the new
                ' index and the lower levels not yet reset.
                Exit Sub
            End If
        Else     '2003/10/09 Add
            ' Row 0 is stored as -1, so choosing row 0 again later is not treated as a repeat.
            musrSelKikan.intDaiclass = -1
            cboHatyuTyu.Items.Clear()
        End If

        ' Every change at this level resets the three lower levels and empties the Syo and Sai
        ' combos.
        musrSelKikan.intTyuclass = -1
        musrSelKikan.intSyouclass = -1
        musrSelKikan.intSaiclass = -1

        cboHatyuSyo.Items.Clear()
        Call mClear_Combo(cboHatyuSai)

    End Sub

    Private Sub cboHatyuSai_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHatyuSai.SelectedIndexChanged
        ' The Sai index is recorded only when gintYoteiSel is 0; otherwise the stored value stays
        ' as it was.
        If gintYoteiSel = 0 Then musrSelKikan.intSaiclass = cboHatyuSai.SelectedIndex()

    End Sub

    '2003/10/09 Add

    Private Sub cboHatyuTyu_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHatyuTyu.SelectedIndexChanged
        Dim iRtn As Short
        Dim intSelIndex As Short
        Dim intSlctDiclass As Short
        Dim strMsg As String
        Dim myObj As Object = Nothing

        ' The lookup below indexes musrKikanDai with this stored Dai index and musrKikanTyu with
        ' the new index.
        intSlctDiclass = musrSelKikan.intDaiclass  '2003/10/21
        intSelIndex = cboHatyuTyu.SelectedIndex() '発注機関（中）を取得する

        If musrSelKikan.intTyuclass = intSelIndex Then Exit Sub

        musrSelKikan.intTyuclass = intSelIndex

        ' VB's And evaluates both operands; the lookup needs both indexes to be non-zero.
        If intSlctDiclass <> 0 And intSelIndex <> 0 Then

            '2003/10/21 problem.No034 Mod Start
            iRtn = pGetCmbHatyuSyo(musrKikanDai(intSlctDiclass).strCode, musrKikanTyu(intSelIndex).strCode, musrKikanSyo)
            If iRtn = -1 Then
                'コンボボックスの発注機関（小）にフィールドの要素を挿入する
                Call mSetCombHatyuSyo()
            Else
                strMsg = "データベースから値を取得できませんでした｡"
                iRtn = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", myObj)
                Exit Sub
            End If
            '2003/10/21 problem.No034 End Add
        Else     '2003/10/09 Add
            musrSelKikan.intTyuclass = -1
            cboHatyuSyo.Items.Clear()
        End If
        ' The lower levels are reset whether or not the lookup ran; the failure path exits before
        ' reaching here.
        musrSelKikan.intSyouclass = -1
        musrSelKikan.intSaiclass = -1


        Call mClear_Combo(cboHatyuSai)
    End Sub

    '2003/10/09 Add

    Private Sub cboHatyuSyo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHatyuSyo.SelectedIndexChanged

        Dim iRtn As Short
        Dim intSelIndex As Short
        Dim intSlctDiclass As Short
        Dim intSlctTyoclass As Short
        Dim strMsg As String
        Dim myObj As Object = Nothing

        intSlctDiclass = musrSelKikan.intDaiclass  '2003/10/21
        intSlctTyoclass = musrSelKikan.intTyuclass  '2003/10/21
        intSelIndex = cboHatyuSyo.SelectedIndex() '発注機関（小）を取得する

        ' Same repeat guard as the upper levels.
        If musrSelKikan.intSyouclass = intSelIndex Then Exit Sub

        musrSelKikan.intSyouclass = intSelIndex

        '2003/10/21 problem.No034 Mod Start
        If intSlctDiclass <> 0 And intSlctTyoclass <> 0 And intSelIndex <> 0 Then

            iRtn = pGetCmbHatyuSai(musrKikanDai(intSlctDiclass).strCode, musrKikanTyu(intSlctTyoclass).strCode, musrKikanSyo(intSelIndex).strCode, musrKikanSai)
            If iRtn = -1 Then

                'コンボボックスの発注機関（細）にフィールドの要素を挿入する
                Call mSetComboBox_Table(cboHatyuSai, UBound(musrKikanSai) + 1, musrKikanSai)
            Else
                strMsg = "データベースから値を取得できませんでした｡"
                iRtn = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", myObj)
                Exit Sub
            End If
        Else
            ' Row 0 is stored as -1, and the Sai combo is emptied.
            musrSelKikan.intSyouclass = -1
            Call mClear_Combo(cboHatyuSai)
        End If

        '2003/10/21 problem.No034 End Add
        musrSelKikan.intSaiclass = 0

    End Sub

    '施工場所（アドレス）選択

    '2004/03/11 Add

    Private Sub cboSekouAddres_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSekouAddres.SelectedIndexChanged

        Dim Index As Short

        Index = cboSekouAddres.GetIndex(eventSender)
        ' All three address combos share one handler, which branches on the control-array index.
        Call mSetSekouAddressSelected(Index)

    End Sub

    '施工場所（アドレス）の設定
    '引数        {rIndex} 施工場所コンボボックス ( 0 : 地区コンボ ) ( 1 : 県コンボ ) ( 2 : 市区コンボ )

    '備考: 2004/03/12 Add
    '     2005.10/03 Chg
    '*******************************************************************************
    Private Function mSetSekouAddressSelected(ByRef rIndex As Short) As Short
        Dim iSelect As Short
        Dim iRtn As Short
        Dim iAddRow As Short

        Select Case rIndex
            Case 0

                iSelect = cboSekouAddres(rIndex).SelectedIndex()

                ' Each case compares the new SelectedIndex with the stored one; an unchanged
                ' selection does nothing.
                If musrSekouBasyo.intTikuArea <> iSelect Then

                    ' The prefecture and city levels are emptied and marked -1 before the
                    ' prefecture combo is reloaded.
                    If iSelect <> 0 Then
                        cboSekouAddres(1).Items.Clear()
                        Call mClear_Combo(cboSekouAddres(2))
                        musrSekouBasyo.intSiArea = -1
                        musrSekouBasyo.intKenArea = -1

                        '施工場所（2）の値の取得
                        iRtn = pGetCmbSekou2(musrSekouArea(iSelect).strCode, musrSekouKen)

                        '2005.10/03 Add Start
                        If gblnKensakuKeep Then
                            ' When gblnKensakuKeep is set, pSetCombSekouArea receives 4 as iAddRow
                            ' instead of the 1 used below.
                            iAddRow = 4
                            Call pSetCombSekouArea(iAddRow, cboSekouAddres(1), musrSekouKen)
                        Else
                            '2005.10/03 Add End
                            iAddRow = 1         '未選択の行を追加
                            Call pSetCombSekouArea(iAddRow, cboSekouAddres(1), musrSekouKen)
                        End If                          '2005.10/03 Add 

                        ' The district index is stored only after the reload; the iRtn from
                        ' pGetCmbSekou2 is not checked.
                        musrSekouBasyo.intTikuArea = iSelect
                    Else
                        cboSekouAddres(1).Items.Clear()
                        Call mClear_Combo(cboSekouAddres(2))
                        musrSekouBasyo.intTikuArea = -1
                        musrSekouBasyo.intKenArea = -1
                        musrSekouBasyo.intSiArea = -1
                    End If
                End If

            Case 1

                iSelect = cboSekouAddres(rIndex).SelectedIndex()

                If musrSekouBasyo.intKenArea <> iSelect Then
                    ' A non-zero prefecture clears the city level, then fills it from
                    ' musrSekouSiKu with UBound + 1 items.
                    If iSelect <> 0 Then

                        Call mClear_Combo(cboSekouAddres(2))
                        musrSekouBasyo.intSiArea = -1

                        '施工場所（3）の値の取得
                        iRtn = pGetCmbSekou3(musrSekouKen(iSelect).strCode, musrSekouSiKu)

                        Call mSetComboBox_Table(cboSekouAddres(2), UBound(musrSekouSiKu) + 1, musrSekouSiKu)

                        musrSekouBasyo.intKenArea = iSelect
                    Else
                        musrSekouBasyo.intKenArea = -1
                        Call mClear_Combo(cboSekouAddres(2))
                        musrSekouBasyo.intSiArea = -1
                    End If

                End If

            Case 2

                iSelect = cboSekouAddres(rIndex).SelectedIndex()

                If musrSekouBasyo.intSiArea <> iSelect Then
                    ' Uses > 0, so both row 0 and -1 take the else branch, clearing the mesh
                    ' through mSetSekouMesh(1).
                    If iSelect > 0 Then
                        musrSekouBasyo.intSiArea = iSelect

                        ' Indexes musrSekouKen with the stored prefecture index. That index was
                        ' set in case 1 before this city combo was filled, and the result fills
                        ' musrSekouZahyo for mSetSekouMesh(0).
                        iRtn = pGetMeshId(musrSekouKen(musrSekouBasyo.intKenArea).strCode, musrSekouSiKu(musrSekouBasyo.intSiArea).strCode, musrSekouZahyo)

                        Call mSetSekouMesh(0)

                    Else
                        musrSekouBasyo.intSiArea = -1
                        Call mSetSekouMesh(1)
                    End If
                End If
        End Select

    End Function

#End Region

End Class
