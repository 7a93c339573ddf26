' Gathers the registration form's entries into the construction record musrKouziInfo and the
' per-row soil-volume records musrDoryoInfo, then writes both to the database in one transaction.
' mGetInpKouziData reads the header fields, phone and fax segments, combo-box lookup codes and
' location codes, and mGetInpDoryoData maps the visible rows onto musrDoryoInfo entries.
' mSetDBInpData saves whatever those two records hold, so the gathering functions are expected to
' run before it. Each function returns -1 on success and 0 on failure, and blank or unselected
' inputs are stored as -1 or "".
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Partial Friend Class frmZissekiTouroku
    Inherits System.Windows.Forms.Form

    '入力データをＤＢに登録
    Private Function mSetDBInpData() As Short
        ' A non-empty registration time from pGetRegTime becomes the record's update stamp;
        ' otherwise the stamp is cleared to "".
        If pGetRegTime() <> "" Then
            musrKouziInfo.strUpData = pGetRegTime()
        Else
            musrKouziInfo.strUpData = ""
        End If

        Dim wTRNS As OleDb.OleDbTransaction
        Dim intRET As Short
        ' Existing rows are replaced by delete-then-insert, first for the construction record and
        ' then for the soil rows. Each step must return -1; any other value jumps to the rollback
        ' so that a completed delete is never left without its insert.
        wTRNS = gclsDB.BeginTansaction()
        intRET = pKouzidelete(musrKouziInfo, wTRNS)
        If intRET <> -1 Then : GoTo ExitHandler : End If

        intRET = pKouziinsert(musrKouziInfo, wTRNS)
        If intRET <> -1 Then : GoTo ExitHandler : End If

        intRET = pDoryodelete(musrKouziInfo, wTRNS)
        If intRET <> -1 Then : GoTo ExitHandler : End If

        intRET = pDoryoinsert(musrKouziInfo, musrDoryoInfo, wTRNS)
        If intRET <> -1 Then : GoTo ExitHandler : End If
        ' Commit is reached only after all four steps returned -1.
        wTRNS.Commit()
        wTRNS = Nothing
        mSetDBInpData = -1
        Exit Function
ExitHandler:
        ' This label is reached only through a non -1 step result, since this function sets no
        ' error trap. The rollback undoes every step already done in the transaction.
        wTRNS.Rollback()
        wTRNS = Nothing
        mSetDBInpData = 0

    End Function
    '土量データの取得
    Private Function mGetInpDoryoData() As Short
        ' Any runtime error, such as CInt overflowing on a very large number, returns 0 and leaves
        ' records filled up to the failing row.
        On Error GoTo err_Renamed

        Dim wi, wj, wk As Short
        Dim wStr As String

        ' wj indexes the on-screen control arrays from 0, and wi indexes the records from
        ' mintDispSNo. For example, with rows 4 to 5 displayed, controls 0 and 1 fill records 4
        ' and 5.
        wj = 0
        For wi = mintDispSNo To mintDispENo
            '判別区分
            If cboHanKubun(wj).SelectedIndex > 0 Then
                ' Index 0 counts as no selection. Other indexes map directly into gusrHanKubun, so
                ' the combo's item order must match that array.
                wk = cboHanKubun(wj).SelectedIndex
                musrDoryoInfo(wi).intHankubun = gusrHanKubun(wk).intCode
            Else
                musrDoryoInfo(wi).intHankubun = -1
            End If

            '期間FROM
            If Trim(txtKikanS(wj).Text) <> "" Then
                wStr = Trim(txtKikanS(wj).Text)
                If IsNumeric(wStr) Then
                    ' Year text is stored as -1 when blank and -2 when not numeric, so later
                    ' checks can tell the two apart. CInt rounds decimals, so "12.6" becomes 13.
                    musrDoryoInfo(wi).lngKikianYearS = CInt(wStr)
                Else
                    musrDoryoInfo(wi).lngKikianYearS = -2
                End If
            Else
                musrDoryoInfo(wi).lngKikianYearS = -1
            End If
            ' The month is kept as the raw combo index, not as a lookup code.
            musrDoryoInfo(wi).lngKikianMonthS = cboKikanS(wj).SelectedIndex

            '期間TO
            If Trim(txtKikanE(wj).Text) <> "" Then
                wStr = Trim(txtKikanE(wj).Text)
                If IsNumeric(wStr) Then
                    musrDoryoInfo(wi).lngKikianYearE = CInt(wStr)
                Else
                    musrDoryoInfo(wi).lngKikianYearE = -2
                End If
            Else
                musrDoryoInfo(wi).lngKikianYearE = -1
            End If
            musrDoryoInfo(wi).lngKikianMonthE = cboKikanE(wj).SelectedIndex

            '土質区分
            If cboDKubun(wj).SelectedIndex > 0 Then
                wk = cboDKubun(wj).SelectedIndex
                musrDoryoInfo(wi).intDosituKubun = gusrDosituKubun(wk).intCode
            Else
                musrDoryoInfo(wi).intDosituKubun = -1
            End If

            '土質名
            musrDoryoInfo(wi).strDosituName = Trim(txtDosituName(wj).Text)

            '土量
            If txtDoryou(wj).Text <> "" Then
                ' Thousands separators are removed first, so "1,200" is stored as 1200.
                wStr = Replace(txtDoryou(wj).Text, ",", "")
                If IsNumeric(wStr) Then
                    musrDoryoInfo(wi).lngDoryo = CInt(wStr)
                Else
                    musrDoryoInfo(wi).lngDoryo = -2
                End If
            Else
                musrDoryoInfo(wi).lngDoryo = -1
            End If

            '状況
            If cboZyokyo(wj).SelectedIndex > 0 Then
                wk = cboZyokyo(wj).SelectedIndex
                ' This combo is looked up in the form-level musrRiyouZyokyo list, not in a global
                ' table.
                musrDoryoInfo(wi).intZyokyo = musrRiyouZyokyo(wk).intCode
            Else
                musrDoryoInfo(wi).intZyokyo = -1
            End If

            '搬出用途
            If cboYouto(wj).SelectedIndex > 0 Then
                wk = cboYouto(wj).SelectedIndex
                musrDoryoInfo(wi).intHanYouto = gusrHanYouto(wk).intCode
            Else
                musrDoryoInfo(wi).intHanYouto = -1
            End If

            '利用有無
            If cboRiyouUmu(wj).SelectedIndex > 0 Then
                wk = cboRiyouUmu(wj).SelectedIndex
                musrDoryoInfo(wi).intRiyouUmu = gusrTyoRiyouUmu(wk).intCode
            Else
                musrDoryoInfo(wi).intRiyouUmu = -1
            End If

            '調査事由
            If cboRiyuu(wj).SelectedIndex > 0 Then
                wk = cboRiyuu(wj).SelectedIndex
                musrDoryoInfo(wi).intRiyou = gusrTyoRiyuu(wk).intCode
            Else
                musrDoryoInfo(wi).intRiyou = -1
            End If

            '調査事由その他内容
            If musrDoryoInfo(wi).intRiyou = 99 Then
                ' Free text is kept only for code 99. It is cleared otherwise, so text typed under
                ' an earlier choice is not saved.
                musrDoryoInfo(wi).strAdjutment = Trim(txtSonota1(wj).Text)
            Else
                musrDoryoInfo(wi).strAdjutment = ""
            End If

            '終着区分
            If cboSaisyuu(wj).SelectedIndex > 0 Then
                wk = cboSaisyuu(wj).SelectedIndex

                ' Each row has its own final-destination list: control row 0 uses musrLastHan and
                ' row 1 uses musrLastHan2. For any other wj, intSaisyuu keeps its previous value.
                If wj = 0 Then
                    musrDoryoInfo(wi).intSaisyuu = musrLastHan(wk).intCode
                ElseIf wj = 1 Then
                    musrDoryoInfo(wi).intSaisyuu = musrLastHan2(wk).intCode
                End If
            Else
                musrDoryoInfo(wi).intSaisyuu = -1
            End If

            '終着区分その他記述
            If musrDoryoInfo(wi).intSaisyuu = 99 Then
                musrDoryoInfo(wi).strCarry_Last = Trim(txtSonota2(wj).Text)
            Else
                musrDoryoInfo(wi).strCarry_Last = ""
            End If

            '処分有無
            If cboSyobunUmu(wj).SelectedIndex > 0 Then
                wk = cboSyobunUmu(wj).SelectedIndex
                musrDoryoInfo(wi).intSyobunUmu = gusrSyobunUmu(wk).intCode
            Else
                musrDoryoInfo(wi).intSyobunUmu = -1
            End If

            '次処理
            wj = wj + 1
        Next

        ' Success is reported only when every displayed row was read without error.
        mGetInpDoryoData = -1
        Exit Function
err_Renamed:
        mGetInpDoryoData = 0

    End Function
    '工事データの取得
    Private Function mGetInpKouziData() As Short
        Dim i As Short
        Dim wStr As String
        Dim strTel, strFax As String
        Dim wstrIdo, wstrKeido As String


        strTel = ""
        strFax = ""
        ' From here on, errors show a message box and return 0.
        On Error GoTo err_Renamed

        '複数年計画
        If cboTourokuTime.SelectedIndex > 0 Then
            musrKouziInfo.intTyousaYear = gusrTyousaTime(cboTourokuTime.SelectedIndex).intCode
        Else
            musrKouziInfo.intTyousaYear = -1
        End If

        '電話番号
        For i = 0 To txtTel.UBound
            wStr = Trim(txtTel(i).Text)
            strTel = strTel & wStr & "-"
        Next i

        '最終の[-]削除
        If VB.Right(strTel, 1) = "-" Then
            strTel = Trim(VB.Left(strTel, Len(strTel) - 1))
        End If
        musrKouziInfo.strTel = strTel

        'FAX
        For i = 0 To txtFax.UBound
            wStr = Trim(txtFax(i).Text)
            strFax = strFax & wStr & "-"
        Next i

        '最終の[-]削除
        If VB.Right(strFax, 1) = "-" Then
            strFax = Trim(VB.Left(strFax, Len(strFax) - 1))
        End If
        musrKouziInfo.strFax = strFax

        '内線
        musrKouziInfo.strNaisen = Trim(txtNaisen.Text)

        '所属
        musrKouziInfo.strSyozoku = txtSyozoku.Text

        '役職
        musrKouziInfo.strYakuName = txtYaku.Text

        '担当者
        musrKouziInfo.strTantou = txtTantou.Text

        'E-mail
        musrKouziInfo.strEMail = txtMail.Text

        'ランク
        If cboRank.SelectedIndex > 0 Then
            musrKouziInfo.intInfoRank = gusrInfoRank(cboRank.SelectedIndex).intCode
        Else
            musrKouziInfo.intInfoRank = -1
        End If

        '現場区分
        If cboKouziKind.SelectedIndex > 0 Then
            musrKouziInfo.intKouziKind = gusrKouziKind(cboKouziKind.SelectedIndex).intCode
        Else
            musrKouziInfo.intKouziKind = -1
        End If

        '工事名称
        musrKouziInfo.strKouziName = txtKouziName.Text

        '発注金額
        If txtHMoney.Text <> "" Then
            ' The comma-free text is converted implicitly under Option Strict Off. Non-numeric
            ' text raises an error that goes to the handler.
            musrKouziInfo.curHMoney = Trim(Replace(txtHMoney.Text, ",", ""))
        Else
            musrKouziInfo.curHMoney = -1
        End If

        'ＣＯＤＥ取得処理
        '施工場所ＣＯＤＥ

        If UBound(musrSekouArea) > 0 Then
            '施工区域
            If musrSekouBasyo.intTikuArea > 0 Then
                ' The selected area index points into musrSekouArea. An index of 0, or an array
                ' holding nothing past index 0, means no choice and stores "".
                musrKouziInfo.strSekouArea = musrSekouArea(musrSekouBasyo.intTikuArea).strCode
            Else
                musrKouziInfo.strSekouArea = ""
            End If

        Else
            musrKouziInfo.strSekouArea = ""

        End If

        If UBound(musrSekouKen) > 0 Then
            '施工県名
            If musrSekouBasyo.intKenArea > 0 Then
                ' The same index rule as the area applies to the prefecture list.
                musrKouziInfo.strSekouKen = musrSekouKen(musrSekouBasyo.intKenArea).strCode
            Else
                musrKouziInfo.strSekouKen = ""
            End If
        Else
            '施工県名
            musrKouziInfo.strSekouKen = ""
        End If

        If UBound(musrSekouSiKu) > 0 Then
            '施工市区
            If musrSekouBasyo.intSiArea > 0 Then
                ' The same index rule applies to the city list.
                musrKouziInfo.strSekouSiku = musrSekouSiKu(musrSekouBasyo.intSiArea).strCode
            Else
                musrKouziInfo.strSekouSiku = ""
            End If
        Else
            musrKouziInfo.strSekouSiku = ""
        End If


        '施工場所
        musrKouziInfo.strSekouBasyo = txtSekouBasyo.Text


        '仮置き場所
        If cboOkiba.SelectedIndex > 0 Then
            musrKouziInfo.intKariBasyo = gusrKariokiba(cboOkiba.SelectedIndex).intCode
        Else
            musrKouziInfo.intKariBasyo = -1
        End If

        '施工場所座標
        musrSekouZahyo.strMesh = txtMesh.Text

        ' The degree, minute and second marks are stripped, so "35°40′12″" is stored as "354012".
        wstrIdo = EdBoxIdo.Text
        wstrIdo = Replace(EdBoxIdo.Text, "°", "")
        wstrIdo = Replace(wstrIdo, "′", "")
        wstrIdo = Replace(wstrIdo, "″", "")
        musrSekouZahyo.strIdo = wstrIdo


        wstrKeido = EdBoxKeido.Text
        wstrKeido = Replace(EdBoxKeido.Text, "°", "")
        wstrKeido = Replace(wstrKeido, "′", "")
        wstrKeido = Replace(wstrKeido, "″", "")
        musrSekouZahyo.strKeido = wstrKeido

        ' The coordinates are attached to the record only after both values are set.
        musrKouziInfo.usrSekouZahyo = musrSekouZahyo
        mGetInpKouziData = -1
        Exit Function
err_Renamed:
        mGetInpKouziData = 0
        ' The error text is shown, and OK and Cancel both simply end the function with 0.
        Select Case MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OKCancel, "実績データ入力状況確認")
            Case MsgBoxResult.OK

            Case MsgBoxResult.Cancel

        End Select

    End Function

End Class
