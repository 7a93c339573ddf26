' Validates and navigates the earth-volume rows of the registration form. The form shows two
' consecutive rows of musrDoryoInfo at a time, in frame groups 0 and 1, over the window
' mintDispSNo to mintDispENo. mChkInpDData walks the rows and reports each missing or malformed
' field through mMakeErrMsg, using the control of the group chosen by mChkchgDispS; mSetDispS then
' moves the window onto the failing row. cmdNext and cmdPre save the shown inputs with
' mGetInpDoryoData, slide the window by one row, retitle the frames with mChgFrameDisp and
' redisplay them with mSetDoryoInfo. The load handler runs mSetIni before the combo setup and the
' database reads, so the window, combo indices and row array are reset before data is loaded into
' them.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmZissekiTouroku
	Inherits System.Windows.Forms.Form
	
    '**********************************************************************************
    '処 理 名：工事間利用入力データチェック
    '**********************************************************************************
    Private Function mChkInpDData() As Short
        ' Result flag: starts at -1, meaning every checked row passed, and is set to 0 by any
        ' failed check; the caller gets -1 for success and 0 for failure.
        Dim intCheckRtn As Short
        Dim intRtn As Short
        Dim intRE As Short
        Dim strErrMsg As String = ""
        Dim intDataNo As Short
        Dim strChkData As String

        intRtn = 0
        intCheckRtn = -1

        ' Rows are checked from index 1, so element 0 of musrDoryoInfo is never validated here.
        For intDataNo = 1 To UBound(musrDoryoInfo)  'データ数分繰り返す

            ' Only rows for which pChkInpDataDState returns -1 are checked; a row with any other
            ' state is skipped entirely.
            intRE = pChkInpDataDState(musrDoryoInfo(intDataNo), 2)

            If intRE = -1 Then
                '搬出入区分
                If pGetHairetuNo(musrDoryoInfo(intDataNo).intHankubun, gusrHanKubun) < 0 Then
                    ' Reached when pGetHairetuNo finds no entry in gusrHanKubun for the row's
                    ' code. Each failed check below follows the same pattern: pick the frame group
                    ' that shows the row, report against that group's control, move the window if
                    ' mMakeErrMsg returns True, and clear the result flag.
                    intRE = mChkchgDispS(intDataNo)
                    strErrMsg = "搬出入区分を選択してください。"
                    If mMakeErrMsg(1, cboHanKubun(intRE), strErrMsg) Then
                        mSetDispS(intDataNo)
                    End If
                    intCheckRtn = 0
                End If
                ' The year fields use -1 for an empty entry and -2 for a non-numeric one, judging
                ' by the messages. Any other value is converted to a string (Option Strict Off)
                ' and run through pChkHankaku and then pChkNum, each of which must return -1.
                If musrDoryoInfo(intDataNo).lngKikianYearS = -1 Then
                    intRE = mChkchgDispS(intDataNo)
                    strErrMsg = "土工期間「開始年」 を入力してください。"
                    If mMakeErrMsg(1, txtKikanS(intRE), strErrMsg) Then
                        mSetDispS(intDataNo)
                    End If
                    intCheckRtn = 0
                ElseIf musrDoryoInfo(intDataNo).lngKikianYearS = -2 Then
                    intRE = mChkchgDispS(intDataNo)
                    strErrMsg = "土工期間「開始年」 は半角数字で入力してください。"
                    If mMakeErrMsg(1, txtKikanS(intRE), strErrMsg) Then
                        mSetDispS(intDataNo)
                    End If
                    intCheckRtn = 0
                Else
                    ' The nesting means pChkNum runs only after pChkHankaku passes, so at most one
                    ' start-year message is raised per row.
                    strChkData = musrDoryoInfo(intDataNo).lngKikianYearS
                    intRtn = pChkHankaku(strChkData)
                    If intRtn <> -1 Then
                        intRE = mChkchgDispS(intDataNo)
                        strErrMsg = "土工期間「開始年」 は半角数字で入力してください。"
                        If mMakeErrMsg(1, txtKikanS(intRE), strErrMsg) Then
                            mSetDispS(intDataNo)
                        End If
                        intCheckRtn = 0
                    Else
                        strChkData = musrDoryoInfo(intDataNo).lngKikianYearS
                        intRtn = pChkNum(strChkData)
                        If intRtn <> -1 Then
                            intRE = mChkchgDispS(intDataNo)
                            strErrMsg = "土工期間「開始年」 は半角数字で入力してください。"
                            If mMakeErrMsg(1, txtKikanS(intRE), strErrMsg) Then
                                mSetDispS(intDataNo)
                            End If
                            intCheckRtn = 0
                        End If
                    End If
                End If
                If musrDoryoInfo(intDataNo).lngKikianMonthS < 1 Then
                    intRE = mChkchgDispS(intDataNo)
                    strErrMsg = "土工期間「開始月」 を入力してください。"
                    If mMakeErrMsg(1, cboKikanS(intRE), strErrMsg) Then
                        mSetDispS(intDataNo)
                    End If
                    intCheckRtn = 0
                End If
                If musrDoryoInfo(intDataNo).lngKikianYearE = -1 Then
                    intRE = mChkchgDispS(intDataNo)
                    strErrMsg = "土工期間「終了年」 を入力してください。"
                    If mMakeErrMsg(1, txtKikanE(intRE), strErrMsg) Then
                        mSetDispS(intDataNo)
                    End If
                    intCheckRtn = 0
                ElseIf musrDoryoInfo(intDataNo).lngKikianYearE = -2 Then
                    intRE = mChkchgDispS(intDataNo)
                    strErrMsg = "土工期間「終了年」 は半角数字で入力してください。"
                    If mMakeErrMsg(1, txtKikanE(intRE), strErrMsg) Then
                        mSetDispS(intDataNo)
                    End If
                    intCheckRtn = 0
                Else
                    ' Unlike the start year, both string checks run here one after the other, and
                    ' each reports its own failure.
                    strChkData = musrDoryoInfo(intDataNo).lngKikianYearE
                    intRtn = pChkHankaku(strChkData)
                    If intRtn <> -1 Then
                        intRE = mChkchgDispS(intDataNo)
                        strErrMsg = "土工期間「終了年」 は半角数字で入力してください。"
                        If mMakeErrMsg(1, txtKikanE(intRE), strErrMsg) Then
                            mSetDispS(intDataNo)
                        End If
                        intCheckRtn = 0
                    End If
                    strChkData = musrDoryoInfo(intDataNo).lngKikianYearE
                    intRtn = pChkNum(strChkData)
                    If intRtn <> -1 Then
                        intRE = mChkchgDispS(intDataNo)
                        strErrMsg = "土工期間「終了年」 は半角数字で入力してください。"
                        If mMakeErrMsg(1, txtKikanE(intRE), strErrMsg) Then
                            mSetDispS(intDataNo)
                        End If
                        intCheckRtn = 0
                    End If
                End If
                If musrDoryoInfo(intDataNo).lngKikianMonthE < 1 Then
                    intRE = mChkchgDispS(intDataNo)
                    strErrMsg = "土工期間「終了月」 を入力してください。"
                    If mMakeErrMsg(1, cboKikanE(intRE), strErrMsg) Then
                        mSetDispS(intDataNo)
                    End If
                    intCheckRtn = 0
                End If

                ' The period check runs only when both years hold real values and both months are
                ' at least 1; otherwise the empty-field messages above already cover it.
                If musrDoryoInfo(intDataNo).lngKikianYearS <> -1 And musrDoryoInfo(intDataNo).lngKikianYearS <> -2 And _
                    musrDoryoInfo(intDataNo).lngKikianYearE <> -1 And musrDoryoInfo(intDataNo).lngKikianYearE <> -2 And _
                    musrDoryoInfo(intDataNo).lngKikianMonthS > 0 And musrDoryoInfo(intDataNo).lngKikianMonthE > 0 Then
                    '期間が記入されていた場合
                    intRtn = pChkInpDDataKikan1(musrDoryoInfo(intDataNo))
                    ' A return of 1 from pChkInpDDataKikan1 produces the year-2000 message; any
                    ' other value except -1 produces the start/end contradiction message.
                    If intRtn = 1 Then
                        intRE = mChkchgDispS(intDataNo)
                        strErrMsg = "土工期間は西暦2000年度以上を入力してください。"
                        If mMakeErrMsg(1, txtKikanS(intRE), strErrMsg) Then
                            mSetDispS(intDataNo)
                        End If
                        intCheckRtn = 0
                    ElseIf intRtn <> -1 Then
                        intRE = mChkchgDispS(intDataNo)
                        strErrMsg = "土工期間の開始と終了が矛盾しています。"
                        If mMakeErrMsg(1, txtKikanS(intRE), strErrMsg) Then
                            mSetDispS(intDataNo)
                        End If
                        intCheckRtn = 0
                    End If
                End If

                '土質区分
                If musrDoryoInfo(intDataNo).intDosituKubun < 0 Then
                    ' Negative combo indices mean nothing is selected; the same convention is used
                    ' for the status, usage, reason, destination and disposal checks below.
                    intRE = mChkchgDispS(intDataNo)
                    strErrMsg = "土質区分を選択してください。"
                    If mMakeErrMsg(1, cboDKubun(intRE), strErrMsg) Then
                        mSetDispS(intDataNo)
                    End If
                    intCheckRtn = 0
                End If
                '土量
                If musrDoryoInfo(intDataNo).lngDoryo = -1 Then
                    ' -1 marks an empty volume; any other value goes through the same half-width
                    ' and numeric checks as the start year.
                    intRE = mChkchgDispS(intDataNo)
                    strErrMsg = "土量を入力してください。"
                    If mMakeErrMsg(1, txtDoryou(intRE), strErrMsg) Then
                        mSetDispS(intDataNo)
                    End If
                    intCheckRtn = 0
                Else
                    strChkData = musrDoryoInfo(intDataNo).lngDoryo
                    intRtn = pChkHankaku(strChkData)
                    If intRtn <> -1 Then
                        intRE = mChkchgDispS(intDataNo)
                        strErrMsg = "土量は半角数字で入力してください。"
                        If mMakeErrMsg(1, txtDoryou(intRE), strErrMsg) Then
                            mSetDispS(intDataNo)
                        End If
                        intCheckRtn = 0
                    Else
                        strChkData = musrDoryoInfo(intDataNo).lngDoryo
                        intRtn = pChkNum(strChkData)
                        If intRtn <> -1 Then
                            intRE = mChkchgDispS(intDataNo)
                            strErrMsg = "土量は半角数字で入力してください。"
                            If mMakeErrMsg(1, txtDoryou(intRE), strErrMsg) Then
                                mSetDispS(intDataNo)
                            End If
                            intCheckRtn = 0
                        End If
                    End If
                End If
                '決定状況
                If musrDoryoInfo(intDataNo).intZyokyo < 0 Then
                    intRE = mChkchgDispS(intDataNo)
                    strErrMsg = "工事間利用の決定状況を選択してください。"
                    If mMakeErrMsg(1, cboZyokyo(intRE), strErrMsg) Then
                        mSetDispS(intDataNo)
                    End If
                    intCheckRtn = 0
                End If
                '搬入用途
                intRtn = pGetHairetuNo(musrDoryoInfo(intDataNo).intHankubun, gusrHanKubun)
                ' A usage is required only when the transfer kind resolves to an entry whose
                ' intCode is 2. When the kind is not found, the usage is not checked; the missing
                ' kind was already reported above.
                If intRtn <> -1 Then
                    If gusrHanKubun(intRtn).intCode = 2 Then '搬入なら用途はいる
                        If musrDoryoInfo(intDataNo).intHanYouto < 0 Then
                            intRE = mChkchgDispS(intDataNo)
                            strErrMsg = "搬入(利用)用途を選択してください。"
                            If mMakeErrMsg(1, cboYouto(intRE), strErrMsg) Then
                                mSetDispS(intDataNo)
                            End If
                            intCheckRtn = 0
                        End If
                    End If
                End If
                '土質情報
                If musrDoryoInfo(intDataNo).strDosituName <> "" Then
                    ' Soil information is optional: it is checked for full-width characters only
                    ' when it is non-empty.
                    intRtn = pChkZenkaku(musrDoryoInfo(intDataNo).strDosituName)
                    If intRtn <> -1 Then
                        intRE = mChkchgDispS(intDataNo)
                        strErrMsg = "土質情報は全角文字で入力してください。"
                        If mMakeErrMsg(1, txtDosituName(intRE), strErrMsg) Then
                            mSetDispS(intDataNo)
                        End If
                        intCheckRtn = 0
                    End If
                End If
                '利用有無
                If musrDoryoInfo(intDataNo).intRiyouUmu < 0 Then
                    intRE = mChkchgDispS(intDataNo)
                    strErrMsg = "工事間利用の有無を選択してください。"
                    If mMakeErrMsg(1, cboRiyouUmu(intRE), strErrMsg) Then
                        mSetDispS(intDataNo)
                    End If
                    intCheckRtn = 0
                End If

                ' A reason is demanded only when intRiyouUmu is not 1. Reason code 99 further
                ' requires the free-text field strAdjutment to be non-empty and full-width.
                If musrDoryoInfo(intDataNo).intRiyouUmu <> 1 Then
                    '利用理由
                    If musrDoryoInfo(intDataNo).intRiyou < 0 Then
                        intRE = mChkchgDispS(intDataNo)
                        strErrMsg = "実現しなかった理由を選択してください。"
                        If mMakeErrMsg(1, cboRiyuu(intRE), strErrMsg) Then
                            mSetDispS(intDataNo)
                        End If
                        intCheckRtn = 0
                    End If
                    If musrDoryoInfo(intDataNo).intRiyou = 99 Then
                        If Len(musrDoryoInfo(intDataNo).strAdjutment) = 0 Then
                            intRE = mChkchgDispS(intDataNo)
                            strErrMsg = "その他入力欄を入力してください。"
                            If mMakeErrMsg(1, txtSonota1(intRE), strErrMsg) Then
                                mSetDispS(intDataNo)
                            End If
                            intCheckRtn = 0
                        Else
                            intRtn = pChkZenkaku(musrDoryoInfo(intDataNo).strAdjutment)
                            If intRtn <> -1 Then
                                intRE = mChkchgDispS(intDataNo)
                                strErrMsg = "その他入力欄は全角文字で入力してください。"
                                If mMakeErrMsg(1, txtSonota1(intRE), strErrMsg) Then
                                    mSetDispS(intDataNo)
                                End If
                                intCheckRtn = 0
                            End If
                        End If
                    End If
                End If

                '最終的な搬出入先
                If musrDoryoInfo(intDataNo).intSaisyuu < 0 Then
                    intRE = mChkchgDispS(intDataNo)
                    strErrMsg = "最終的な搬出先・搬入元を選択してください。"
                    If mMakeErrMsg(1, cboSaisyuu(intRE), strErrMsg) Then
                        mSetDispS(intDataNo)
                    End If
                    intCheckRtn = 0
                End If
                ' Destination code 99 likewise requires strCarry_Last to be filled and full-width.
                ' Len counts a Nothing string as 0, so an unset field is reported as empty.
                If musrDoryoInfo(intDataNo).intSaisyuu = 99 Then
                    If Len(musrDoryoInfo(intDataNo).strCarry_Last) = 0 Then
                        intRE = mChkchgDispS(intDataNo)
                        strErrMsg = "その他入力欄を入力してください。"
                        If mMakeErrMsg(1, txtSonota2(intRE), strErrMsg) Then
                            mSetDispS(intDataNo)
                        End If
                        intCheckRtn = 0
                    Else
                        intRtn = pChkZenkaku(musrDoryoInfo(intDataNo).strCarry_Last)
                        If intRtn <> -1 Then
                            intRE = mChkchgDispS(intDataNo)
                            strErrMsg = "その他入力欄は全角文字で入力してください。"
                            If mMakeErrMsg(1, txtSonota2(intRE), strErrMsg) Then
                                mSetDispS(intDataNo)
                            End If
                            intCheckRtn = 0
                        End If
                    End If
                End If

                '指定処分の有無
                If musrDoryoInfo(intDataNo).intSyobunUmu < 0 Then
                    intRE = mChkchgDispS(intDataNo)
                    strErrMsg = "指定処分の有無を選択してください。"
                    If mMakeErrMsg(1, cboSyobunUmu(intRE), strErrMsg) Then
                        mSetDispS(intDataNo)
                    End If
                    intCheckRtn = 0
                End If


                ' Checking stops after the first row that failed any check. All checks of that row
                ' have already run, so several messages can appear for one row, but later rows are
                ' not examined.
                If intCheckRtn <> -1 Then
                    GoTo mChkInpDData_err
                End If
            End If

        Next intDataNo

        ' Reaching here means no checked row failed, so intCheckRtn is still -1.
        mChkInpDData = intCheckRtn
        Exit Function

mChkInpDData_err:
        ' The error exit always returns 0, the same value intCheckRtn holds when the jump is
        ' taken.
        mChkInpDData = 0
    End Function

    '**********************************************************************************
    '処 理 名：Frame用データ番号設定
    '**********************************************************************************
    Private Function mChkchgDispS(ByRef rintDataNo As Short) As Short

        ' Maps a row number to frame group 0 or 1. Example: with window 3–4, row 3 gives 0 and row
        ' 4 gives 1. Row 15 gives 1 because mSetDispS places it in window 14–15. Any other row
        ' outside the window, say 7, gives 0, matching the window 7–8 that mSetDispS will set.
        If mintDispSNo = rintDataNo Then '開始位置と同じ
            mChkchgDispS = 0
        ElseIf mintDispENo = rintDataNo Then '終了位置と同じ
            mChkchgDispS = 1
        ElseIf rintDataNo = 15 Then '続く場合
            mChkchgDispS = 1
        Else '範囲外の場合はグループ0にとりあえず入れる
            mChkchgDispS = 0
        End If

    End Function

    '**********************************************************************************
    '処 理 名：データ番号可視範囲設定
    '**********************************************************************************
    Private Sub mSetDispS(ByRef rintStart As Short)
        '範囲外なら範囲を開始位置で再設定
        If (rintStart < mintDispSNo) Or (rintStart > mintDispENo) Then
            ' Rows 14 and 15 both yield window 14–15, so the window never runs past row 15. Any
            ' other out-of-window row becomes the first of the two visible rows.
            If rintStart = 15 Then
                mintDispSNo = 14
            ElseIf rintStart = 14 Then
                mintDispSNo = 14
            Else
                mintDispSNo = rintStart
            End If
            ' The window is always two rows wide. This routine changes only the two window fields
            ' and does not itself call mChgFrameDisp or mSetDoryoInfo.
            mintDispENo = mintDispSNo + 1

        End If

    End Sub

    ''' <summary>
    ''' Moves the two-row window one row forward, saving the current inputs first.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        Dim uRtn As Short
        Dim sMsg As String
        Dim oDummy As Object

        ' The end of the window may not pass row 15; at 14–15 the click does nothing.
        If mintDispENo >= 15 Then Exit Sub '15行目ならダメ

        '現在の入力データを退化させる。
        uRtn = mGetInpDoryoData()
        ' mGetInpDoryoData must return -1. It runs before the window moves, while the frames still
        ' show the old rows. On failure the window stays put and a message is shown.
        If (uRtn <> -1) Then
            GoTo cmdNext_Click_Err
        End If

        ' Both bounds shift together, keeping the window two rows wide, e.g. 3–4 becomes 4–5.
        mintDispSNo = mintDispSNo + 1
        mintDispENo = mintDispENo + 1
        Call mChgFrameDisp() '該当するデータ出力フィールドの可視・表示信号チェンジ

        '取得したデータを出力
        Call mSetDoryoInfo()

        Exit Sub

cmdNext_Click_Err:
        'エラーメッセージの設定
        sMsg = "入力データの取得に失敗しました。"
        uRtn = pPutErrMsg(sMsg, 0, "公共工事土量調査入力システム", oDummy)
    End Sub

    ''' <summary>
    ''' Mirror of cmdNext_Click: saves the inputs, then moves the window one row back.
    ''' </summary>
    Private Sub cmdPre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPre.Click
        Dim uRtn As Short
        Dim sMsg As String
        Dim oDummy As Object

        ' The window may not start before row 1, so at 1–2 the click does nothing.
        If mintDispSNo <= 1 Then Exit Sub '1行目ならダメ

        '現在の入力データを退化させる。
        uRtn = mGetInpDoryoData()
        If (uRtn <> -1) Then
            GoTo cmdPre_Click_Err
        End If

        mintDispSNo = mintDispSNo - 1
        mintDispENo = mintDispENo - 1
        Call mChgFrameDisp() '該当するデータ出力フィールドの可視・表示信号チェンジ

        '取得したデータを出力
        Call mSetDoryoInfo()

        Exit Sub

cmdPre_Click_Err:
        'エラーメッセージの設定
        sMsg = "入力データの取得に失敗しました。"
        uRtn = pPutErrMsg(sMsg, 0, "公共工事土量調査入力システム", oDummy)
    End Sub

    ''' <summary>
    ''' Passes the typed character to pSetReturn as a numeric code and writes back whatever code it
    ''' leaves.
    ''' </summary>
    Private Sub EdBoxIdo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles EdBoxIdo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call pSetReturn(KeyAscii, EdBoxIdo, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
        ' When pSetReturn sets the code to 0, the key is marked handled so the text box does not
        ' receive it.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same key handling as EdBoxIdo_KeyPress, applied to the EdBoxKeido box.
    ''' </summary>
    Private Sub EdBoxKeido_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles EdBoxKeido.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call pSetReturn(KeyAscii, EdBoxKeido, Me, Nothing)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub


    '**********************************************************************************
    '処 理 名：初期設定
    '**********************************************************************************
    Private Sub mSetIni()
        Dim intCounter As Short
        Dim inti As Short
        '位置座標
        mstrdefIdo = EdBoxIdo.Text
        mstrdefKeido = EdBoxKeido.Text

        stabZisseki.SelectedIndex = 0

        'コンボボックス番号初期化
        With musrSekouBasyo
            ' -1 marks no selection for the three location-area combo indices.
            .intTikuArea = -1
            .intKenArea = -1
            .intSiArea = -1

        End With

        'Frame用データ番号
        mintDispSNo = 1
        ' The window starts at rows 1–2, matching the frame groups 0 and 1.
        mintDispENo = 2

        '土量情報初期化
        pIniDoryo(musrDoryoInfo)
        '利用状況情報作成
        intCounter = 0
        ' Copies every gusrRiyouZyokyo entry except code 2 into musrRiyouZyokyo, growing it by one
        ' per copy. Example: codes 1, 2, 3 give entries 1 and 3 at indices 0 and 1. If every entry
        ' has code 2, musrRiyouZyokyo is not resized here.
        For inti = 0 To UBound(gusrRiyouZyokyo)
            If gusrRiyouZyokyo(inti).intCode <> 2 Then
                ReDim Preserve musrRiyouZyokyo(intCounter)
                musrRiyouZyokyo(intCounter) = gusrRiyouZyokyo(inti)
                intCounter = intCounter + 1
            End If
        Next inti

    End Sub

    ''' <summary>
    ''' Closes the help form together with this form.
    ''' </summary>
    Private Sub frmZissekiTouroku_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'ヘルプフォームを消す
        frmHelp.Close()


    End Sub

    ''' <summary>
    ''' The order matters: the private state and defaults are reset, then the combos are filled,
    ''' then the work and row data are read and displayed.
    ''' </summary>
    Private Sub frmZissekiTouroku_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '処 理 名:フォーム初期表示処理
        '機能説明:次の処理を行う
        '       ：1.Form部品初期化
        '       ：2.工事コンボボックス作成
        'パラメータ:なし

        Dim inti As Short
        Dim strMsg As String
        Dim iRtn As Short
        Dim lngRtn As Integer
        Dim oDummy As Object

        ' The wait cursor is restored to the default on the success path and on both error exits.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lngRtn = Remove_SysMenu(Me.Handle.ToInt32, &HF060)

        '前処理
        Call mCrealPrivate()

        ' mSetIni calls pIniDoryo on musrDoryoInfo, which pGetDoryoData fills further down.
        mSetIni() '初期設定
        Call mSetCombo() '主コンボセット
        Call mSetCombo2() '従コンボセット

        '施工場所コンボセット
        iRtn = pGetCmbSekou1(musrSekouArea)
        ' Helper routines report success with -1; any other value aborts the load with the general
        ' error message.
        If iRtn <> -1 Then
            GoTo FormLoad_err
        End If

        'コンボーボックスの番号保持変数を初期化
        Call pIniCombHensuStr(musrSekouKen)

        Call pIniCombHensuStr(musrSekouSiKu)

        Call pSetCombSekouArea(0, cboSekouAddres(0), musrSekouArea)

        '工事情報取得
        With musrKouziInfo
            .strHatyuDai = gusrSelKouzi.strHatyuDai
            .strHatyuTyu = gusrSelKouzi.strHatyuTyu
            .strHatyuSyo = gusrSelKouzi.strHatyuSyo
            .strHatyuSai = gusrSelKouzi.strHatyuSai
            .strEntryData = gusrSelKouzi.strEntryData
            .intTyousaRank = gusrSelKouzi.intSurbeyRank
            .lngID = gusrSelKouzi.lngKouziID
        End With

        ' An ID of -1 means the selected work has none, so the field shows 1.
        If musrKouziInfo.lngID <> -1 Then 'IDが存在する場合
            txtID.Text = musrKouziInfo.lngID
        Else
            txtID.Text = "1"
        End If

        For inti = 0 To 3
            '発注機関
            Call pSetSelKeyData(lblHatyu(inti), musrKouziInfo, inti)
        Next inti

        iRtn = mGetTourokuData() '登録時間、登録者氏名取得
        If iRtn <> -1 Then
            GoTo FormLoad_DBerr
        End If
        cboTourokuTime.Enabled = False
        ' The row array is loaded after the registration data; a failure from either read jumps to
        ' the database error message.
        iRtn = pGetDoryoData(musrDoryoInfo, musrKouziInfo) '土量情報配列を返す
        If iRtn <> -1 Then
            GoTo FormLoad_DBerr
        End If
        '土量情報の設定
        Call mSetDoryoInfo()

        ' Survey rank 1 gets the register-only title and hides the delete label and checkbox; any
        ' other rank shows them under the register/update title.
        If gusrSelKouzi.intSurbeyRank = 1 Then
            lblTitle.Text = "実績工事登録"
            lblDel.Visible = False
            chkDel.Visible = False
        Else
            lblTitle.Text = "実績工事登録・更新"
            lblDel.Visible = True
            chkDel.Visible = True
        End If

        Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub

' Reached only from the location-combo setup failure; the message appends Err.Description.
FormLoad_err:
        'エラーメッセージの設定、表示
        Cursor.Current = System.Windows.Forms.Cursors.Default

        strMsg = "エラーが発生しました。"
        iRtn = pPutErrMsg(strMsg & " " & Err.Description, 0, "公共工事土量調査入力システム", oDummy)
        Exit Sub

' Reached when mGetTourokuData or pGetDoryoData fails.
FormLoad_DBerr:
        'エラーメッセージの設定、表示
        Cursor.Current = System.Windows.Forms.Cursors.Default

        strMsg = "データベースから値を取得できませんでした｡"
        iRtn = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム", oDummy)

    End Sub

    '**********************************************************************************
    '処 理 名：データ番号はみ出し範囲制御
    '**********************************************************************************
    Private Sub mChgFrameDisp()
        Dim uRtn As Short
        Dim inti As Short
        Dim intNow As Short
        Dim intGrNo As Short

        ' Frame groups are numbered from 0, while row numbers follow the window.
        intGrNo = 0 '初期化
        ' Titles each visible frame with its row number. Example: for window 3–4, fraDoryou(0)
        ' gets 土量情報3 and fraDoryou(1) gets 土量情報4.
        For inti = mintDispSNo To mintDispENo
            'フレーム内容クリア
            fraDoryou(intGrNo).Text = ""
            'タイトル設定
            fraDoryou(intGrNo).Text = "土量情報" & inti
            intGrNo = intGrNo + 1
        Next inti


    End Sub

End Class
