' Handles the input behaviour of this form's combo boxes and buttons and saves what was entered.
' Version and use choices drive a last-version list read from HD_CARRY_LAST_CODE into a separate
' cache for each of the two visible rows. A choice of "その他" unlocks the matching free-text box.
' The delete box switches the input controls on and off. Entries are removed by compacting
' musrDoryoInfo (slots 0 to 15), with mintDispSNo and mintDispENo marking the part on screen.
' cmdKanryo_Click gathers the input, checks it, reads the error fields the checks fill (mErrCtl,
' mstrErrMsg, mintErrTab), and then deletes, inserts or updates inside one transaction.
Option Strict Off
Option Explicit On

Partial Friend Class frmZissekiTouroku
    Inherits System.Windows.Forms.Form

    '********************************************************************************
    '*　機能：施工箇所情報にﾏｳｽｶｿﾙがある場合、ﾎｲｰﾙがマイナスの時、１つ進める
    '********************************************************************************
    Public Sub mWheelMinus()

        ' Acts only while tab index 1 is selected. It calls the Next button's click handler
        ' directly, so a wheel step pages exactly as a button click would, with the same checks.
        If stabZisseki.SelectedIndex = 1 Then
            cmdNext_Click(cmdNext, New System.EventArgs())
        End If

    End Sub

    '********************************************************************************
    '*　機能：施工箇所情報にﾏｳｽｶｿﾙがある場合、ﾎｲｰﾙがプラスの時、１つ戻る
    '********************************************************************************
    Public Sub mWheelPlus()

        ' The counterpart of mWheelMinus: on tab index 1 it runs the Previous button's click
        ' handler.
        If stabZisseki.SelectedIndex = 1 Then
            cmdPre_Click(cmdPre, New System.EventArgs())
        End If

    End Sub
    '***************************************************************************************
    '** 機能: 断面区分コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboDKubun_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboDKubun.KeyPress
        Dim intKeyAsc As Short
        ' GetIndex maps the sender back to its position in the control array, so one handler
        ' serves the combo of every row.
        Dim Index As Short = cboDKubun.GetIndex(eventSender)

        ' The character code goes to the shared routine, which may change it. The result is
        ' written back below.
        intKeyAsc = Asc(eventArgs.KeyChar)

        '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
        pSetReturn(intKeyAsc, cboDKubun.Item(Index), Me, Nothing)


        ' The code the routine left is written back, so a replaced character reaches the combo
        ' instead of the typed one.
        eventArgs.KeyChar = Chr(intKeyAsc)

        ' A code of zero means the key is swallowed: marking it handled stops the combo from
        ' acting on it.
        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub

    '========================================================================================
    '= 機能: 版区分が変更されたときは、用途と最終版情報を再設定
    '========================================================================================
    Private Sub cboHanKubun_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHanKubun.SelectedIndexChanged
        Dim Index As Short = cboHanKubun.GetIndex(eventSender)

        ' The use combo is rebuilt only while the delete box is not checked, so a record marked
        ' for deletion keeps the use it shows.
        If chkDel.CheckState <> System.Windows.Forms.CheckState.Checked Then

            pChgYouto(cboHanKubun.Item(Index), cboYouto.Item(Index))

        End If

        ' Runs whatever the delete box holds, so the last-version list always follows the current
        ' version choice.
        mSetLastHan(Index)

    End Sub

    '****************************************************************************
    '*　機能：各変数、配列、コントロールへの設定クリア
    '*　機能：変数の初期化
    '****************************************************************************
    Private Sub mCrealPrivate()
        '**施工区間、施工箇所緯度経度クリア
        Dim typZahyoSNull As typSekouZahyo
        Dim typBasyoSNull As typSekouBasyo
        Dim typKouziNull As typKouziInfo

        ' New instances carry default values for every member. Assigning them over the form's
        ' fields below resets each whole structure at once.
        typZahyoSNull = New typSekouZahyo
        typBasyoSNull = New typSekouBasyo
        typKouziNull = New typKouziInfo

        '**Mesh値、緯度、経度、値クリア
        mstrdefIdo = ""
        mstrdefKeido = ""

        '**施工区間
        musrKikanDai = Nothing
        musrKikanTyu = Nothing
        musrKikanSyo = Nothing
        musrKikanSai = Nothing

        '**施工箇所
        musrSekouArea = Nothing
        musrSekouKen = Nothing
        musrSekouSiKu = Nothing

        '**施工箇所基本表示開始番号、終了番号
        mintDispSNo = 0
        mintDispENo = 0

        '**施工箇所緯度経度情報クリア
        musrSekouZahyo = typZahyoSNull

        '**工事基本情報クリア
        musrKouziInfo = typKouziNull

        ' Array.Clear sets every element back to its default and keeps the length. It throws if
        ' musrDoryoInfo is Nothing, so the array must already exist.
        System.Array.Clear(musrDoryoInfo, 0, musrDoryoInfo.Length)

        '**施工箇所
        musrSekouBasyo = typBasyoSNull

        '**制御変数のクリア
        '**エラーコントロール
        mErrCtl = Nothing
        '**エラーメッセージ
        mstrErrMsg = ""
        '**エラータブ
        mintErrTab = 0

        '**最終版情報変数クリア
        musrLastHan = Nothing
        ' These hold the last-version lists loaded for row 0 and row 1. Clearing them drops what
        ' mSetLastHan read.
        musrLastHan2 = Nothing
        musrRiyouZyokyo = Nothing

    End Sub

    '** 機能: 最終版情報のコンボボックスセット
    Private Sub mSetLastHan(ByRef rintIndex As Short)

        Dim bytHanKubun As Short
        Dim strData() As String
        Dim intKbnCode As Short, intRiyouCode As Short
        Dim bytRtn As Short

        ' Both combo positions are passed straight to mGetLastHan as database codes. Position 0
        ' counts as nothing chosen, which the test below relies on.
        intKbnCode = cboHanKubun.Item(rintIndex).SelectedIndex
        intRiyouCode = cboRiyouUmu.Item(rintIndex).SelectedIndex

        ' Rows 0 and 1 keep separate caches, so each row's combo positions line up with its own
        ' array. Any other index skips the lookup but still resets the text box at the end.
        Select Case rintIndex
            Case 0
                '' 版区分及び利用有無両方とも選択しているときのみ


                If intKbnCode > 0 And intRiyouCode > 0 Then

                    '** 区分コードから最終版の一覧を取得

                    bytRtn = mGetLastHan(intRiyouCode, intKbnCode, musrLastHan)
                    ' When the read fails (0), the combo keeps its previous items. Only a
                    ' successful read rebuilds it.
                    If bytRtn <> 0 Then

                        cboSaisyuu.Item(rintIndex).Items.Clear()
                        ' The loop starts at element 0, the blank slot mGetLastHan always creates,
                        ' so the first item is empty and combo position n matches element n. For
                        ' example, three rows give elements 0 to 3 and four items.
                        For bytHanKubun = 0 To UBound(musrLastHan)

                            ' VB string comparison treats Nothing and "" as equal, so a Nothing is
                            ' turned into an empty string and Items.Add, which rejects Nothing,
                            ' always gets a value.
                            If musrLastHan(bytHanKubun).strNaiyou = vbNullString Then

                                musrLastHan(bytHanKubun).strNaiyou = ""
                            End If
                            cboSaisyuu.Item(rintIndex).Items.Add(musrLastHan(bytHanKubun).strNaiyou)

                        Next

                    End If

                Else
                    ' With either choice missing, the list is emptied so no stale last version can
                    ' be picked.
                    cboSaisyuu.Item(rintIndex).Items.Clear()
                End If

            ' Same as row 0, but against musrLastHan2.
            Case 1

                '' 版区分及び利用有無両方とも選択しているときのみ
                If intKbnCode > 0 And intRiyouCode > 0 Then

                    '** 区分コードから最終版の一覧を取得
                    bytRtn = mGetLastHan(intRiyouCode, intKbnCode, musrLastHan2)

                    If bytRtn <> 0 Then
                        cboSaisyuu.Item(rintIndex).Items.Clear()
                        For bytHanKubun = 0 To UBound(musrLastHan2)

                            If musrLastHan2(bytHanKubun).strNaiyou = vbNullString Then

                                musrLastHan2(bytHanKubun).strNaiyou = ""
                            End If
                            cboSaisyuu.Item(rintIndex).Items.Add(musrLastHan2(bytHanKubun).strNaiyou)

                        Next

                    End If

                Else
                    cboSaisyuu.Item(rintIndex).Items.Clear()
                End If
        End Select

        '** 最終版情報のその他内容の表示クリア
        txtSonota2(rintIndex).Text = ""
        ' After a reload no last version is selected, so the "other" box is emptied, disabled and
        ' greyed to match.
        txtSonota2(rintIndex).Enabled = False
        txtSonota2(rintIndex).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)

    End Sub

    '** 機能: 最終版情報の一覧を取得
    Private Function mGetLastHan(ByRef rintRIndex As Short, ByRef rintHIndex As Short, ByRef rusrLastHan() As typCodeData) As Object
        ' Kept outside the error path so the handler can close whatever reader was opened.
        Dim rsd_SYS As System.Data.OleDb.OleDbDataReader = Nothing  '最終版データ取得変数

        On Error GoTo mFillLastHanData_Err

        Dim strSQL As String
        Dim intCnt As Short

        strSQL = ""
        strSQL = strSQL & "SELECT CARRY_LAST_CODE, CARRY_LAST_CONTENTS"
        strSQL = strSQL & " FROM HD_CARRY_LAST_CODE WHERE"
        ' Both codes are Short, so CStr yields plain digits. For example, use position 2 and
        ' version position 1 give CONSTRUCTION_ADJUSTMENT = 2 AND CARRY_CODE = 1.
        strSQL = strSQL & " CONSTRUCTION_ADJUSTMENT = " & CStr(rintRIndex) & " AND "
        strSQL = strSQL & " CARRY_CODE = " & CStr(rintHIndex)
        strSQL = strSQL & " ORDER BY CARRY_LAST_CODE"

        ' The reader comes back through the second argument.
        gclsDB.DataReader(strSQL, rsd_SYS)

        ' When the query returns no rows, the passed array holds only the blank element 0 and the
        ' function still returns -1.
        ReDim rusrLastHan(0)
        intCnt = 0
        Do While rsd_SYS.Read

            intCnt = intCnt + 1

            ' Each row grows the array by one, so row k lands in element k and element 0 stays
            ' blank.
            ReDim Preserve rusrLastHan(intCnt)

            ' Option Strict Off lets the reader's values convert implicitly to the field types. A
            ' failed conversion jumps to the error label.
            rusrLastHan(intCnt).intCode = rsd_SYS(0)
            rusrLastHan(intCnt).strNaiyou = rsd_SYS(1)

        Loop
        rsd_SYS.Close()
        rsd_SYS = Nothing

        ' -1 marks success. The caller only tests for a nonzero result.
        mGetLastHan = -1

        Exit Function

mFillLastHanData_Err:

        ' The reader may not exist if the failure came before or inside DataReader, hence the
        ' check before closing. The array may be partly filled at this point.
        If Not rsd_SYS Is Nothing Then
            rsd_SYS.Close()
            rsd_SYS = Nothing
        End If

        ' 0 tells mSetLastHan to leave its combo untouched.
        mGetLastHan = 0

    End Function

    '***************************************************************************************
    '** 機能: 版区分コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboHanKubun_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboHanKubun.KeyPress
        Dim intKeyAsc As Short
        Dim Index As Short = cboHanKubun.GetIndex(eventSender)

        ' Same key handling as the other combos: the shared routine may rewrite or cancel the key.
        intKeyAsc = Asc(eventArgs.KeyChar)

        '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
        pSetReturn(intKeyAsc, cboHanKubun.Item(Index), Me, Nothing)


        eventArgs.KeyChar = Chr(intKeyAsc)

        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub

    '***************************************************************************************
    '** 機能: 期間（終了）の単位コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboKikanE_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboKikanE.KeyPress
        Dim intKeyAsc As Short
        Dim Index As Short = cboKikanE.GetIndex(eventSender)

        intKeyAsc = Asc(eventArgs.KeyChar)

        '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
        pSetReturn(intKeyAsc, cboKikanE.Item(Index), Me, Nothing)


        eventArgs.KeyChar = Chr(intKeyAsc)

        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub

    '***************************************************************************************
    '** 機能: 期間（開始）の単位コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboKikanS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboKikanS.KeyPress
        Dim intKeyAsc As Short
        Dim Index As Short = cboKikanS.GetIndex(eventSender)

        intKeyAsc = Asc(eventArgs.KeyChar)

        '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
        pSetReturn(intKeyAsc, cboKikanS.Item(Index), Me, Nothing)


        eventArgs.KeyChar = Chr(intKeyAsc)

        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub


    '***************************************************************************************
    '** 機能: 工事種別コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboKouziKind_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboKouziKind.KeyPress

        Dim intKeyAsc As Short

        ' This combo is a single control, not an array, so it is passed directly and no GetIndex
        ' is needed.
        intKeyAsc = Asc(eventArgs.KeyChar)

        '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
        pSetReturn(intKeyAsc, cboKouziKind, Me, Nothing)


        eventArgs.KeyChar = Chr(intKeyAsc)

        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub

    '***************************************************************************************
    '** 機能: 置き場コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboOkiba_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboOkiba.KeyPress

        Dim intKeyAsc As Short

        ' Single control as well, handled like the kind combo.
        intKeyAsc = Asc(eventArgs.KeyChar)

        '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
        pSetReturn(intKeyAsc, cboOkiba, Me, Nothing)


        eventArgs.KeyChar = Chr(intKeyAsc)

        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub


    '***************************************************************************************
    '** 機能: 予定/実績コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboRank_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboRank.KeyPress

        Dim intKeyAsc As Short

        intKeyAsc = Asc(eventArgs.KeyChar)

        '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
        pSetReturn(intKeyAsc, cboRank, Me, Nothing)


        eventArgs.KeyChar = Chr(intKeyAsc)

        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub


    '***************************************************************************************
    '** 機能: 利用有無コンボボックス変更イベント
    '***************************************************************************************
    Private Sub cboRiyouUmu_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboRiyouUmu.SelectedIndexChanged

        ' The last-version list is reloaded first, because it depends on this combo together with
        ' the version combo of the same row.
        Dim Index As Short = cboRiyouUmu.GetIndex(eventSender)

        '** 最終版の情報をセットする
        mSetLastHan(Index)


        Dim intCode As Short


        ' While the delete box is checked, intCode keeps its default 0. The reason combo is then
        ' left alone and mintRiyouIndex ends up 0.
        If chkDel.CheckState <> System.Windows.Forms.CheckState.Checked Then

            ' The position indexes gusrTyoRiyouUmu directly, so that table needs one entry per
            ' combo position.
            intCode = cboRiyouUmu.Item(Index).SelectedIndex

            If intCode > 0 Then

                ' When the matching gusrTyoRiyouUmu entry has code 1, the reason combo is reset to
                ' its first entry and locked. Any other code unlocks it.
                If gusrTyoRiyouUmu(intCode).intCode = 1 Then

                    cboRiyuu.Item(Index).SelectedIndex = 0

                    cboRiyuu.Item(Index).Enabled = False

                Else
                    cboRiyuu.Item(Index).Enabled = True

                End If
            End If
        End If

        '** 「その他」のときは応募以外は入力不可とする
        txtSonota2(Index).Text = ""
        txtSonota2(Index).Enabled = False
        txtSonota2(Index).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)

        ' mintRiyouIndex is shared by both rows, so this compares against the last change made in
        ' either row.
        If mintRiyouIndex > 0 And (intCode <> mintRiyouIndex) Then

            '' その他の表示をクリアする
            txtSonota2(Index).Text = ""
            txtSonota2(Index).Enabled = False
            txtSonota2(Index).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)

        End If

        ' Remembered for the next change event.
        mintRiyouIndex = intCode
        Exit Sub

    End Sub

    '***************************************************************************************
    '** 機能: 利用有無コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboRiyouUmu_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboRiyouUmu.KeyPress
        Dim intKeyAsc As Short
        Dim Index As Short = cboRiyouUmu.GetIndex(eventSender)

        intKeyAsc = Asc(eventArgs.KeyChar)

        '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
        pSetReturn(intKeyAsc, cboRiyouUmu.Item(Index), Me, Nothing)


        eventArgs.KeyChar = Chr(intKeyAsc)

        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub


    '***************************************************************************************
    '** 機能: 利用不可の理由コンボボックス変更イベント
    '***************************************************************************************
    Private Sub cboRiyuu_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboRiyuu.SelectedIndexChanged

        Dim Index As Short = cboRiyuu.GetIndex(eventSender)

        ' Only an exact match on the item text unlocks the box. Any other choice, including none,
        ' clears it so no stale text stays behind.
        If cboRiyuu.Item(Index).Text = "その他" Then

            txtSonota1(Index).Enabled = True
            ' The enabled box takes the system window colour instead of the grey (Mono's FromOle
            ' reads the OLE system colour &H80000005 as black).
            txtSonota1(Index).BackColor = System.Drawing.SystemColors.Window
        Else
            txtSonota1(Index).Text = ""
            txtSonota1(Index).Enabled = False
            txtSonota1(Index).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
        End If


    End Sub

    '***************************************************************************************
    '** 機能: 利用不可の理由コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboRiyuu_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboRiyuu.KeyPress

        Dim intKeyAsc As Short
        Dim Index As Short = cboRiyuu.GetIndex(eventSender)

        intKeyAsc = Asc(eventArgs.KeyChar)

        '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
        pSetReturn(intKeyAsc, cboRiyuu.Item(Index), Me, Nothing)


        eventArgs.KeyChar = Chr(intKeyAsc)

        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub

    '***************************************************************************************
    '** 機能: 最終版の内容
    '***************************************************************************************
    Private Sub cboSaisyuu_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSaisyuu.SelectedIndexChanged
        Dim Index As Short = cboSaisyuu.GetIndex(eventSender)

        ' Same rule for the last-version "other" box. mSetLastHan also greys this box after each
        ' reload.
        If cboSaisyuu.Item(Index).Text = "その他" Then
            txtSonota2(Index).Enabled = True
            txtSonota2(Index).BackColor = System.Drawing.SystemColors.Window
        Else
            txtSonota2(Index).Text = ""
            txtSonota2(Index).Enabled = False
            txtSonota2(Index).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
        End If

    End Sub

    '***************************************************************************************
    '** 機能: 最終版の内容コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboSaisyuu_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboSaisyuu.KeyPress

        Dim intKeyAsc As Short

        Dim Index As Short = cboSaisyuu.GetIndex(eventSender)

        intKeyAsc = Asc(eventArgs.KeyChar)

        ' Row 1 is the lower of the two visible rows, so a key there moves on to the next entry
        ' instead of the next control.
        If Index = 1 Then
            ' While the "other" box is disabled, any key, not only Enter, starts the paging below.
            ' The shared routine is not called here, so the key goes on to the combo unchanged.
            If txtSonota2(Index).Enabled = False Then
                ' A mintDispENo of 15 means the last slot of the 0 to 15 range is on screen, so
                ' there is nowhere to page and a beep sounds instead.
                If mintDispENo = 15 Then
                    Beep()
                Else
                    cmdNext_Click(cmdNext, New System.EventArgs())

                    ' After paging, focus returns to the first input of the lower row.
                    cboHanKubun.Item(1).Focus()
                End If

            Else

                '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
                pSetReturn(intKeyAsc, cboSaisyuu.Item(Index), Me, Nothing)
            End If

        Else

            ' Row 0 goes through the shared routine like the other combos.
            pSetReturn(intKeyAsc, cboSaisyuu.Item(Index), Me, Nothing)


            '** その他がEnable->False->Trueと変わった場合は次のコントロールにフォーカスを移らせない処理
            If txtSonota2(Index).Enabled = False Then

                pSetReturn(intKeyAsc, cboSaisyuu.Item(Index), Me, Nothing)

                '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
                pSetReturn(intKeyAsc, cboSaisyuu.Item(Index), Me, Nothing)

            End If

        End If

        eventArgs.KeyChar = Chr(intKeyAsc)

        ' As in the other handlers, a code of zero cancels the key.
        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub


    '***************************************************************************************
    '** 機能: 施工箇所（住所）コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboSekouAddres_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboSekouAddres.KeyPress

        Dim intKeyAsc As Short
        Dim Index As Short = cboSekouAddres.GetIndex(eventSender)

        intKeyAsc = Asc(eventArgs.KeyChar)

        '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
        pSetReturn(intKeyAsc, cboSekouAddres.Item(Index), Me, Nothing)


        eventArgs.KeyChar = Chr(intKeyAsc)

        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub

    '***************************************************************************************
    '** 機能: 処分決定の有無コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboSyobunUmu_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboSyobunUmu.KeyPress

        Dim intKeyAsc As Short
        Dim Index As Short = cboSyobunUmu.GetIndex(eventSender)

        intKeyAsc = Asc(eventArgs.KeyChar)

        '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
        pSetReturn(intKeyAsc, cboSyobunUmu.Item(Index), Me, Nothing)


        eventArgs.KeyChar = Chr(intKeyAsc)

        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub

    '***************************************************************************************
    '** 機能: 用途コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboYouto_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboYouto.KeyPress

        Dim intKeyAsc As Short
        Dim Index As Short = cboYouto.GetIndex(eventSender)

        intKeyAsc = Asc(eventArgs.KeyChar)

        '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
        pSetReturn(intKeyAsc, cboYouto.Item(Index), Me, Nothing)


        eventArgs.KeyChar = Chr(intKeyAsc)

        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub

    '***************************************************************************************
    '** 機能: 残土 応募状況コンボボックスKeyPressイベント
    '***************************************************************************************
    Private Sub cboZyokyo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboZyokyo.KeyPress

        Dim intKeyAsc As Short
        Dim Index As Short = cboZyokyo.GetIndex(eventSender)

        intKeyAsc = Asc(eventArgs.KeyChar)

        '** ｺﾝﾎﾞﾎﾞｯｸｽKeyPress共通ｸﾞﾛｰﾊﾞﾙ関数
        pSetReturn(intKeyAsc, cboZyokyo.Item(Index), Me, Nothing)


        eventArgs.KeyChar = Chr(intKeyAsc)
        If intKeyAsc = 0 Then eventArgs.Handled = True

    End Sub


    '***************************************************************************************
    '** 機能: 削除ﾁｪｯｸボックス変化時のイベント
    '** 　　　 工事基本属性、残土・不足土属性、版履歴情報の入力コントロールを
    '**　　　 制御する
    '***************************************************************************************
    Private Sub chkDel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDel.CheckStateChanged

        ' Both Checked and Indeterminate lock the inputs. Only Unchecked unlocks them.
        If chkDel.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
            '** 各コントロールの可・不可制御
            mCtlONOff(False)
        Else

            '** 各コントロールの可・不可制御
            mCtlONOff(True)

        End If


    End Sub

    '***************************************************************************************
    '** 機能: コントロールオンオフ
    '***************************************************************************************
    Private Sub mCtlONOff(ByRef rblnFlg As Boolean)

        Dim Index As Short
        Dim intCode As Short

        '** 連絡先情報の制御
        For Index = 0 To 2

            ' The phone and fax fields are each split into three parts, at indexes 0 to 2.
            txtTel(Index).Enabled = rblnFlg
            txtFax(Index).Enabled = rblnFlg

        Next Index

        txtNaisen.Enabled = rblnFlg
        txtSyozoku.Enabled = rblnFlg
        txtYaku.Enabled = rblnFlg
        txtTantou.Enabled = rblnFlg
        txtMail.Enabled = rblnFlg

        '** 基本情報の制御
        cboKouziKind.Enabled = rblnFlg
        txtKouziName.Enabled = rblnFlg
        txtSekouBasyo.Enabled = rblnFlg
        txtMesh.Enabled = rblnFlg
        EdBoxIdo.Enabled = rblnFlg
        EdBoxKeido.Enabled = rblnFlg
        cboOkiba.Enabled = rblnFlg

        For Index = 0 To 2
            cboSekouAddres.Item(Index).Enabled = rblnFlg
        Next Index

        '** 不足土・残土情報
        For Index = 0 To 1
            ' Indexes 0 and 1 are the two entry rows visible at a time.
            cboHanKubun.Item(Index).Enabled = rblnFlg
            txtKikanS(Index).Enabled = rblnFlg
            cboKikanS.Item(Index).Enabled = rblnFlg
            txtKikanE(Index).Enabled = rblnFlg
            cboKikanE.Item(Index).Enabled = rblnFlg
            cboDKubun.Item(Index).Enabled = rblnFlg
            txtDosituName(Index).Enabled = rblnFlg
            txtDoryou(Index).Enabled = rblnFlg

            cboZyokyo.Item(Index).Enabled = rblnFlg

            cmdDel.Item(Index).Enabled = rblnFlg
            cmdHelp.Item(Index).Enabled = rblnFlg

            ' The use combo is switched only when a version is chosen and its code in gusrHanKubun
            ' is 2. Otherwise its enabled state is left as it was.
            If cboHanKubun.Item(Index).SelectedIndex > 0 Then

                '版区が「予定」の場合のみ処分決定の有無の入力を許可しないため
                intCode = gusrHanKubun(cboHanKubun.Item(Index).SelectedIndex).intCode

                If intCode = 2 Then
                    cboYouto.Item(Index).Enabled = rblnFlg
                End If

            End If

            cboRiyouUmu.Item(Index).Enabled = rblnFlg
            cboRiyuu.Item(Index).Enabled = rblnFlg
            cboSaisyuu.Item(Index).Enabled = rblnFlg
            cboSyobunUmu.Item(Index).Enabled = rblnFlg
            ' This is a single control, so each loop pass sets it to the same value.
            txtHMoney.Enabled = rblnFlg
        Next Index

        ' Repaints at once so the changed states show before further input.
        Me.Refresh()

    End Sub
    '***************************************************************************************
    '** 機能: 削除コマンドボタンのクリックイベント
    '***************************************************************************************
    Private Sub cmdDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDel.Click

        Dim Index As Short = cmdDel.GetIndex(eventSender)
        Dim intCnt As Short
        Dim intDNum As Short
        Dim intRtn As Short
        Dim strMSG As String

        Dim ctlCnt As Short

        Dim usrTemp(15) As typDoryoInfo
        Dim vntBtn As Object
        Dim intLoop As Short

        ' Counts the non-empty entries found below.
        ctlCnt = 0

        '削除対象の行番号
        intDNum = Index + mintDispSNo

        '表示中の入力はすべてメモリにセット
        intRtn = mGetInpDoryoData()

        ' Visible edits have just been copied into musrDoryoInfo. The delete is attempted only if
        ' that copy returned -1, so no typed value is lost.
        If intRtn = -1 Then

            ' Counts entries from the chosen one up to 15 that pChkInpDataDState marks with -1 in
            ' mode 2. If there are none, the click does nothing and shows no message.
            For intCnt = intDNum To 15

                intRtn = pChkInpDataDState(musrDoryoInfo(intCnt), 2)

                If intRtn = -1 Then ctlCnt = ctlCnt + 1

            Next intCnt

            If ctlCnt <> 0 Then

                strMSG = "土量情報" & CStr(intDNum) & "を削除します。よろしいですか？"

                ' Mode 1 asks for confirmation, and 1 is the OK answer.
                intRtn = pPutErrMsg(strMSG, 1, gstrSysName, vntBtn)

                '*** 削除の確認でＯＫの場合
                If intRtn = 1 Then

                    '指定されている土量情報の削除

                    '削除する行をのぞいた行を一旦仮の配列に作成する。
                    Call pIniDoryo(usrTemp)
                    ctlCnt = 0

                    ' Every entry except intDNum is copied into usrTemp from position 0, so later
                    ' entries shift up by one and usrTemp(15) keeps the state pIniDoryo gave it.
                    ' For example, deleting entry 5 moves 6 to 5 and 15 to 14.
                    For intCnt = 0 To 15
                        If intCnt <> intDNum Then

                            usrTemp(ctlCnt) = musrDoryoInfo(intCnt)
                            ctlCnt = ctlCnt + 1

                        End If
                    Next


                    ' The array is reset before the copy back, and all slots 0 to 15 are then
                    ' overwritten.
                    pIniDoryo(musrDoryoInfo)

                    '行を詰める
                    For intLoop = 0 To 15
                        musrDoryoInfo(intLoop) = usrTemp(intLoop)
                    Next

                    ' Redraws the visible rows from the compacted array.
                    mSetDoryoInfo()

                End If

            End If

        Else

            ' Reached when copying the visible input did not return -1.
            strMSG = "土量情報" & CStr(intDNum) & "を削除できませんでした。"

            intRtn = pPutErrMsg(strMSG, 0, gstrSysName, vntBtn)
        End If


    End Sub

    '***************************************************************************************
    '** 機能: ヘルプコマンドボタンのクリックイベント
    '***************************************************************************************
    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click

        Dim intCnt As Short
        Dim intRtn As Short
        Dim strHelpPath As String
        Dim strMSG As String
        Dim vntBtn As Object

        ' The button's index is read here but plays no part in locating the file.
        intCnt = cmdHelp.GetIndex(eventSender)

        '' HELPファイルの読込

        strHelpPath = My.Application.Info.DirectoryPath & "\" & gstrHelpFName

        '** HELPファイルが存在するか

        If pFileExistsCheck(strHelpPath) = True Then

            ' The help form is shown through its default instance.
            frmHelp.Show()

        Else

            '存在しない場合はエラーメッセージを表示

            strMSG = "「" & Mid(strHelpPath, 1, InStrRev(strHelpPath, "\") - 1) & "」に"

            ' The path is split at its last backslash: the part before is named as the folder and
            ' the part after as the missing file. For example, X\Y\h.txt gives folder X\Y and file
            ' h.txt.
            strMSG = strMSG & vbCr & "「" & Mid(strHelpPath, InStrRev(strHelpPath, "\") + 1)
            strMSG = strMSG & "」が存在しないため表示できません。"

            intRtn = pPutErrMsg(strMSG, 2, gstrSysName, vntBtn)

        End If

    End Sub

    '***************************************************************************************
    '** 機能: 中止コマンドボタンのクリックイベント
    '***************************************************************************************
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Dim intRtn As Short
        Dim strMSG As String
        Dim frmList As frmKouziList

        Dim vntBtn As Object

        strMSG = ""

        strMSG = "登録を中止します。よろしいですか？"

        ' Only 1 returns to the list. Any other answer leaves this form open with its input
        ' intact.
        intRtn = pPutErrMsg(strMSG, 1, gstrSysName, vntBtn)

        If intRtn = 1 Then
            '**工事名リストへ戻る

            frmList = New frmKouziList
            ' A new list form is created here, whereas cmdKanryo_Click shows the default instance.
            frmList.Show()

            Me.Close()

        ElseIf intRtn = 2 Then

        End If

    End Sub

    '***************************************************************************************
    '** 機能: 総延長を片方入れたときに1ヶ所入力欄に移すイベント
    '***************************************************************************************

    Private Sub cboDmy2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' All work is delegated to ClickComboDmy.
        ClickComboDmy()

    End Sub

    '***************************************************************************************
    '** 機能: 完了コマンドボタンのクリックイベント
    '***************************************************************************************
    Private Sub cmdKanryo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKanryo.Click

        Dim intCnt As Short
        Dim intRtn1 As Short
        Dim intRtn2 As Short
        Dim intRtn3 As Short

        Dim strMSG As String
        Dim vntBtn As Object

        Dim intStartNo As Short

        ' A runtime error here, or in a called procedure without its own handler, lands on
        ' DBInsert_err.
        On Error GoTo DBInsert_err

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        '*** 0-1 削除チェック(ON)

        If gusrSelKouzi.intSurbeyRank = 2 And chkDel.CheckState = System.Windows.Forms.CheckState.Checked Then

            ' The delete path runs only for a stored actual record (rank 2) with the box checked.
            ' In any other case the normal save path runs.
            strMSG = "実績工事を削除してもよろしいですか？（予定工事は削除されません）"

            intRtn1 = pPutErrMsg(strMSG, 1, gstrSysName, vntBtn)

            If intRtn1 = 1 Then

                '施工箇所・土量情報、実績工事名情報の削除
                intRtn1 = pDelKouzi(2, musrKouziInfo)

                ' pDelKouzi returns -1 on success. On failure gblnSelRow is set to -1 and
                ' CLOSE_DBInsert_err shows the deletion failure message.
                If intRtn1 <> -1 Then
                    gblnSelRow = -1
                    GoTo CLOSE_DBInsert_err
                End If

                ' A successful delete leaves through CLOSE_Register_err, which closes this form
                ' and returns to the list.
                GoTo CLOSE_Register_err

            Else
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            '*** 《通常処理モード》

        Else

            ' Input is gathered in order, header data first and then the entries. If either step
            ' fails, control falls out of these blocks to the generic error at DBInsert_err.
            intRtn1 = mGetInpKouziData()

            If intRtn1 = -1 Then

                intRtn2 = mGetInpDoryoData()

                If intRtn2 = -1 Then

                    ' Both checks always run. Between them they fill mErrCtl, mstrErrMsg and
                    ' mintErrTab, which are used below.
                    intRtn1 = mChkInpKData()
                    intRtn2 = mChkInpDData()

                    If intRtn1 <> -1 Or intRtn2 <> -1 Then

                        Cursor.Current = System.Windows.Forms.Cursors.Default

                        ' The frame and rows are redrawn before the tab switch, so the control
                        ' that gets focus is showing correct data.
                        mChgFrameDisp()

                        mSetDoryoInfo()

                        'エラータブのセレクト
                        stabZisseki.SelectedIndex = CShort(mintErrTab)

                        'エラーメッセージの表示
                        pPutErrMsg(mstrErrMsg, 0, gstrSysName, vntBtn)

                        '**エラー発生したコントロールへのフォーカスの設定
                        mErrCtl.Focus()

                        Exit Sub
                    End If

                    ' Checks the entry periods against the survey year. intStartNo returns the
                    ' entry at fault.
                    intRtn3 = pChkInpDDataKikan2(musrDoryoInfo, musrKouziInfo.intTyousaYear, intStartNo)

                    If intRtn3 <> -1 Then

                        stabZisseki.SelectedIndex = 1

                        ' mChkchgDispS turns that entry number into its row on screen, and
                        ' mSetDispS pages the display to the entry before its start-period box is
                        ' focused.
                        intCnt = mChkchgDispS(intStartNo)

                        mSetDispS(intStartNo)
                        mChgFrameDisp()
                        mSetDoryoInfo()

                        txtKikanS(intCnt).Focus()

                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        Exit Sub
                    End If

                    intRtn1 = pChkInpDataKind(musrDoryoInfo)

                    ' False converts to 0 in a Short. A result of 0 counts as an error, 2 ends
                    ' here without saving, and any other value goes on to saving.
                    If intRtn1 = False Then
                        GoTo DBInsert_err
                    Else
                        If intRtn1 = 2 Then
                            'エラーなら終了
                            Cursor.Current = System.Windows.Forms.Cursors.Default
                            Exit Sub
                        End If
                    End If

                    ' A rank-1 record is inserted as a new rank-2 record, and a rank-2 record is
                    ' updated in place. For any other rank nothing is written before the
                    ' completion message.
                    If gusrSelKouzi.intSurbeyRank = 1 Then

                        'DBへのInsertの実行

                        musrKouziInfo.intTyousaRank = 2

                        intRtn1 = mSetDBInpData()

                        If intRtn1 <> -1 Then GoTo Register_err

                    ElseIf gusrSelKouzi.intSurbeyRank = 2 Then

                        'DBへのUPDATEの実行
                        intRtn1 = mUpDBInpData()
                        If intRtn1 <> -1 Then GoTo Register_err

                    End If

                    strMSG = ""

                    strMSG = "登録が完了しました。"

                    intRtn1 = pPutErrMsg(strMSG, 2, gstrSysName, vntBtn)

                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    ' gblnSelRow is set to -1 both here and on a failed deletion.
                    gblnSelRow = -1
                    '工事名リストへ戻る
                    frmKouziList.Show()

                    ' The list's default instance is shown before this form closes, so an open
                    ' form remains.
                    Me.Close()

                    Exit Sub

                End If

            End If

        End If

        'エラー処理
DBInsert_err:
        ' The labels below are reached only by GoTo or by the error handler. Each resets the
        ' cursor first and then exits.
        Cursor.Current = System.Windows.Forms.Cursors.Default

        strMSG = "エラーが発生しました。"

        intRtn1 = pPutErrMsg(strMSG, 0, gstrSysName, vntBtn)

        Exit Sub

        '登録失敗時の処理
Register_err:
        Cursor.Current = System.Windows.Forms.Cursors.Default

        strMSG = "登録に失敗しました｡"

        intRtn1 = pPutErrMsg(strMSG, 0, gstrSysName, vntBtn)

        Exit Sub


CLOSE_DBInsert_err:


        Cursor.Current = System.Windows.Forms.Cursors.Default

        strMSG = "削除に失敗しました｡"

        intRtn1 = pPutErrMsg(strMSG, 0, gstrSysName, vntBtn)

        Exit Sub

' No message is shown on this path; it is the exit taken after a successful deletion.
CLOSE_Register_err:
        Cursor.Current = System.Windows.Forms.Cursors.Default
        '工事名リストへ戻る
        frmKouziList.Show()
        Me.Close()

        Exit Sub


    End Sub

    '***************************************************************************************
    '** 機能: 工事情報の更新
    '
    '***************************************************************************************
    Private Function mUpDBInpData() As Short

        Dim intCnt As Short

        'トランザクション
        Dim objTransaction As System.Data.OleDb.OleDbTransaction = Nothing

        ' pGetRegTime is called twice. A nonempty result becomes the update time; otherwise the
        ' field is blanked.
        If pGetRegTime() <> "" Then
            '*是正の登録用の時刻（変更）
            musrKouziInfo.strUpData = pGetRegTime()
        Else
            musrKouziInfo.strUpData = ""
        End If

        'トランザクションスタート
        objTransaction = gclsDB.BeginTansaction()

        ' Do While True runs only once, as a block. Exit Do on any failed step jumps to the
        ' rollback below.
        Do While True

            '*** 2.工事基本情報テーブルのアップデート
            intCnt = pKouziupdate(musrKouziInfo, objTransaction)


            ' -1 is success. The empty Then branch lets the next step run.
            If intCnt = -1 Then
            Else
                Exit Do
            End If

            '*** 3.土量情報のdelete
            intCnt = pDoryodelete(musrKouziInfo, objTransaction)

            ' Every stored entry row is deleted and then inserted again from musrDoryoInfo, so the
            ' table ends up mirroring the array exactly.
            If intCnt = -1 Then
            Else
                Exit Do
            End If

            '*** 4.土量情報のInsert
            intCnt = pDoryoinsert(musrKouziInfo, musrDoryoInfo, objTransaction)
            If intCnt = -1 Then
                ' Commit happens only after all three steps succeed, so the header and the entry
                ' rows are saved together or not at all.
                objTransaction.Commit()
                objTransaction = Nothing
                mUpDBInpData = -1
                Exit Function
            End If

            Exit Do

        Loop

        ' Reached after any failed step. It undoes everything done in the transaction and returns
        ' 0.
        objTransaction.Rollback()
        objTransaction = Nothing
        mUpDBInpData = 0

    End Function


End Class
