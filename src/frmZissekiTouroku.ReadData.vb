' Loads one registered survey record from DC_CONSTRUCTION into this form's controls, fills the
' combo boxes from the module and global code arrays, and handles the area-to-city address cascade
' and key filtering for the input boxes. mGetTourokuData turns each stored code into a list
' position through pGetHairetuNo or pGetHairetuNo2, so the combos must already hold those same
' lists, as mSetCombo and mSetCombo2 fill them. musrSekouBasyo remembers the selected area,
' prefecture and city positions (-1 for none) between address events, and musrSekouZahyo carries
' the mesh and coordinates that mSetSekouMesh shows. The key handlers share one pattern: helpers
' rewrite KeyAscii, and 0 means the key is dropped.
Option Strict Off
Option Explicit On

Partial Friend Class frmZissekiTouroku
	Inherits System.Windows.Forms.Form



    '************************************************************
    '　関数名：Function mGetTourokuData() As Short
    '   機能：基本情報の検索レコード取得
    '　戻り値：Short(-1=正常、0=異常）
    '************************************************************
    Private Function mGetTourokuData() As Short
        ' The reader starts as Nothing before On Error is armed, so Errentry can tell whether a
        ' reader was ever opened.
        Dim rdTYOUSA As OleDb.OleDbDataReader
        rdTYOUSA = Nothing
        ' Any runtime error, such as CStr on a DBNull column, jumps to Errentry and returns 0;
        ' controls filled before the error keep their new text.
        On Error GoTo Errentry

        'SQL文の生成(調査項目)
        Dim strSQL As String
        ' Each string key has its single quotes doubled so it stays one SQL literal; SURVEY_RANK
        ' is numeric and is appended unquoted.
        strSQL = ""
        strSQL = strSQL & "SELECT * FROM DC_CONSTRUCTION WHERE"
        strSQL = strSQL & " C_DAIB =  '" & Replace(musrKouziInfo.strHatyuDai, "'", "''") & "' AND"
        strSQL = strSQL & " C_CHUB =  '" & Replace(musrKouziInfo.strHatyuTyu, "'", "''") & "' AND"
        strSQL = strSQL & " C_SYOB =  '" & Replace(musrKouziInfo.strHatyuSyo, "'", "''") & "' AND"
        strSQL = strSQL & " C_SAIB =  '" & Replace(musrKouziInfo.strHatyuSai, "'", "''") & "' AND"
        strSQL = strSQL & " ENTRY_DATE =  '" & Replace(musrKouziInfo.strEntryData, "'", "''") & " ' AND"
        strSQL = strSQL & " SURVEY_RANK = " & musrKouziInfo.intTyousaRank
        ' The open reader comes back through the second argument; the loop below reads from it.
        basConst.gclsDB.DataReader(strSQL, rdTYOUSA)

        'レコード取得
        Dim strBuf, strRet As String
        Dim i, j, intLen, idx As Short
        Dim rintRet As Short
        Dim dblTmpNumber As Double
        Dim sMeshID As Short
        ' Every matching row is written into the same controls, so when several rows match, the
        ' last row's values are what remain shown.
        Do While rdTYOUSA.Read()
            '調査員情報
            '電話番号
            strBuf = ""
            ' The phone number is split at each hyphen into consecutive txtTel boxes; for example
            ' "03-1234-5678" gives "03", then "1234", and when no hyphen is left the remainder
            ' "5678" goes into txtTel(2).
            i = 0
            If Not IsDBNull(rdTYOUSA.Item("TEL_NO")) Then
                strBuf = CStr(rdTYOUSA.Item("TEL_NO"))
            End If
            ' A number without any hyphen never enters the loop, so the txtTel boxes keep whatever
            ' text they already had.
            Do While InStr(strBuf, "-") > 0
                intLen = Len(strBuf)
                idx = InStr(strBuf, "-")
                txtTel(i).Text = Trim(Microsoft.VisualBasic.Left(strBuf, idx - 1))
                strBuf = Mid(strBuf, idx + 1, intLen - idx)
                i = i + 1
                If InStr(strBuf, "-") = 0 Then txtTel(i).Text = strBuf
            Loop
            'ＦＡＸ
            i = 0
            strBuf = ""
            ' The fax number is split the same way as the phone number, but its parts are not
            ' trimmed.
            If Not IsDBNull(rdTYOUSA.Item("FAX_NO")) Then
                strBuf = CStr(rdTYOUSA.Item("FAX_NO"))
            End If
            Do While InStr(strBuf, "-") > 0
                intLen = Len(strBuf)
                idx = InStr(strBuf, "-")
                txtFax(i).Text = Microsoft.VisualBasic.Left(strBuf, idx - 1)
                strBuf = Mid(strBuf, idx + 1, intLen - idx)
                i = i + 1
                If InStr(strBuf, "-") = 0 Then txtFax(i).Text = strBuf
            Loop
            '内線番号
            If Not IsDBNull(rdTYOUSA.Item("INSIDE_NO")) Then
                txtNaisen.Text = CStr(rdTYOUSA.Item("INSIDE_NO"))
            End If
            '所属
            txtSyozoku.Text = CStr(rdTYOUSA.Item("CHARGE_AREA"))
            '役職
            If Not IsDBNull(rdTYOUSA.Item("CHARGE_POST")) Then
                txtYaku.Text = CStr(rdTYOUSA.Item("CHARGE_POST"))
            End If
            '担当者名（氏名）
            If Not IsDBNull(rdTYOUSA.Item("CHARGE_NAME")) Then
                txtTantou.Text = CStr(rdTYOUSA.Item("CHARGE_NAME"))
            End If
            'メールアドレス
            If Not IsDBNull(rdTYOUSA.Item("CHARGE_E_MAIL_ADDRESS")) Then
                txtMail.Text = CStr(rdTYOUSA.Item("CHARGE_E_MAIL_ADDRESS"))
            End If
            '工事種類（請負）
            cboKouziKind.SelectedIndex = pGetHairetuNo(CShort(rdTYOUSA.Item("CONSTRUCTION_KIND_CODE")), gusrKouziKind)
            txtKouziName.Text = CStr(rdTYOUSA.Item("CONSTRUCTION_NAME"))
            'IsDBNullの追加2001.07.25
            If Not IsDBNull(rdTYOUSA.Item("ORDER_MONEY")) Then
                txtHMoney.Text = CStr(rdTYOUSA.Item("ORDER_MONEY"))
            End If
            ' Runs even when ORDER_MONEY is null, so the box always gets the same formatting that
            ' txtHMoney_Leave applies; the return value is not used.
            rintRet = SetCurrencyFormat(txtHMoney)
            strRet = CStr(rdTYOUSA.Item("AREA_CODE"))
            ' Setting SelectedIndex raises cboSekouAddres_SelectedIndexChanged, which reloads
            ' musrSekouKen and the prefecture list for the chosen area, so these three lines must
            ' run in this order: each lookup uses the array the previous step just refreshed.
            cboSekouAddres(0).SelectedIndex = pGetHairetuNo2(strRet, musrSekouArea)
            strRet = CStr(rdTYOUSA.Item("ADDRESS_JISCODE1"))
            cboSekouAddres(1).SelectedIndex = pGetHairetuNo2(strRet, musrSekouKen)
            strRet = CStr(rdTYOUSA.Item("ADDRESS_JISCODE2"))
            ' Selecting a city here also makes the event handler fetch and show mesh and
            ' coordinates from musrSekouZahyo; the stored values read just below then overwrite
            ' them.
            cboSekouAddres(2).SelectedIndex = pGetHairetuNo2(strRet, musrSekouSiKu)
            '2003.02.12
            txtSekouBasyo.Text = CStr(rdTYOUSA.Item("CONSTRUCTION_ADDRESS"))
            '2003.02.12
            If Not IsDBNull(rdTYOUSA.Item("SI_SECOND_MESH")) Then
                ' A null mesh leaves whatever the city selection or an earlier row put into
                ' txtMesh.
                txtMesh.Text = CStr(rdTYOUSA.Item("SI_SECOND_MESH"))
            End If
            '2003.02.14
            If Not IsDBNull(rdTYOUSA.Item("CONSTRUCTION_LATITUDE")) Then
                EdBoxIdo.Text = mstrdefIdo
                EdBoxIdo.Text = CStr(rdTYOUSA.Item("CONSTRUCTION_LATITUDE"))
            Else
                ' A missing latitude shows the form's default text mstrdefIdo instead of leaving
                ' the earlier value.
                EdBoxIdo.Text = mstrdefIdo
            End If
            '2003.02.14
            If Not IsDBNull(rdTYOUSA.Item("CONSTRUCTION_LONGITUDE")) Then
                EdBoxKeido.Text = mstrdefKeido
                EdBoxKeido.Text = CStr(rdTYOUSA.Item("CONSTRUCTION_LONGITUDE"))
            Else
                EdBoxKeido.Text = mstrdefKeido
            End If
            '仮置場所（請負）
            If Not IsDBNull(rdTYOUSA.Item("TEMPORARY_PUT_CODE")) Then
                ' With a null code, cboOkiba keeps its current selection.
                cboOkiba.SelectedIndex = pGetHairetuNo(CShort(rdTYOUSA.Item("TEMPORARY_PUT_CODE")), gusrKariokiba)
            End If
            '調査年月
            cboTourokuTime.SelectedIndex = pGetHairetuNo(CShort(rdTYOUSA.Item("SURVEY_YEAR")), gusrTyousaTime)

        Loop

        '終了処理
        mGetTourokuData = -1
        rdTYOUSA.Close()
        rdTYOUSA = Nothing
        Exit Function
Errentry:
        mGetTourokuData = 0
        ' The reader may be Nothing if the error happened before or inside DataReader, and may
        ' already be closed, so both cases are checked.
        If Not rdTYOUSA Is Nothing Then
            If Not rdTYOUSA.IsClosed Then rdTYOUSA.Close()
            rdTYOUSA = Nothing
        End If

    End Function

    '************************************************************
    '　関数名：Sub mSetDoryoInfo()
    '　機能　：前画面で設定されているデータをコントロールに設定する
    '　　　　　（引数）
    '　備考　：
    '************************************************************
	Private Sub mSetDoryoInfo()

		' rintLoopCount walks the work entries of the current page (mintDispSNo to mintDispENo)
		' while rintCountNo counts screen rows from 0; the row control arrays are used with
		' indexes 0 and 1 elsewhere, so a page spans two entries.
		Dim rintLoopCount, rintCountNo As Short
		Dim rintRet As Short

        rintCountNo = 0
		For rintLoopCount = mintDispSNo To mintDispENo

			'番号
			'ワーク変数から設定
			cboHanKubun(rintCountNo).SelectedIndex = pGetHairetuNo(musrDoryoInfo(rintLoopCount).intHankubun, gusrHanKubun)
			'期間（自）
			txtKikanS(rintCountNo).Text = pChgLngtoStr(musrDoryoInfo(rintLoopCount).lngKikianYearS)
			' The stored month number is used directly as the list position, so position n of
			' cboKikanS must stand for month n.
			cboKikanS(rintCountNo).SelectedIndex = CShort(musrDoryoInfo(rintLoopCount).lngKikianMonthS)

			'期間（至）
			txtKikanE(rintCountNo).Text = pChgLngtoStr(musrDoryoInfo(rintLoopCount).lngKikianYearE)
			cboKikanE(rintCountNo).SelectedIndex = CShort(musrDoryoInfo(rintLoopCount).lngKikianMonthE)
			'土質区分

			cboDKubun(rintCountNo).SelectedIndex = pGetHairetuNo(musrDoryoInfo(rintLoopCount).intDosituKubun, gusrDosituKubun)

			'土質名
			'文字列データの設定
			txtDosituName(rintCountNo).Text = musrDoryoInfo(rintLoopCount).strDosituName
			'土量　1997.08.06に変更
			'文字列データの設定
			txtDoryou(rintCountNo).Text = pChgLngtoStr(musrDoryoInfo(rintLoopCount).lngDoryo)
			'利用状況
			cboZyokyo(rintCountNo).SelectedIndex = pGetHairetuNo(musrDoryoInfo(rintLoopCount).intZyokyo, musrRiyouZyokyo)
			'占有土量には何もセットしない
			'搬出先
			cboYouto(rintCountNo).SelectedIndex = pGetHairetuNo(musrDoryoInfo(rintLoopCount).intHanYouto, gusrHanYouto)
			'調査土量欄の利用有無/理由
			cboRiyouUmu(rintCountNo).SelectedIndex = pGetHairetuNo(musrDoryoInfo(rintLoopCount).intRiyouUmu, gusrTyoRiyouUmu)
			' Each code is mapped back to a position in the same global array the combo was filled
			' from; pairing the wrong array gives a wrong selection.
			cboRiyuu(rintCountNo).SelectedIndex = pGetHairetuNo(musrDoryoInfo(rintLoopCount).intRiyou, gusrTyoRiyuu)
			'処分有無
			cboSyobunUmu(rintCountNo).SelectedIndex = pGetHairetuNo(musrDoryoInfo(rintLoopCount).intSyobunUmu, gusrSyobunUmu)
			'最終搬出先１',２に設定選択
			If rintCountNo = 0 Then
				' Row 0 and row 1 use different destination lists, musrLastHan and musrLastHan2;
				' rows beyond 1 get no final destination.
				cboSaisyuu(rintCountNo).SelectedIndex = pGetHairetuNo(musrDoryoInfo(rintLoopCount).intSaisyuu, musrLastHan)
			ElseIf rintCountNo = 1 Then 
				cboSaisyuu(rintCountNo).SelectedIndex = pGetHairetuNo(musrDoryoInfo(rintLoopCount).intSaisyuu, musrLastHan2)
			End If
			'その他１
			txtSonota1(rintCountNo).Text = musrDoryoInfo(rintLoopCount).strAdjutment
			'その他２
			txtSonota2(rintCountNo).Text = musrDoryoInfo(rintLoopCount).strCarry_Last

			' Advances to the next screen row in step with the work entry.
			rintCountNo = rintCountNo + 1

		Next 

		' Reformats both soil-volume boxes after the raw numbers from pChgLngtoStr are in place,
		' matching txtDoryou_Leave.
		For rintLoopCount = 0 To 1
			'土量に第一次入力の格納金額を表示する
			'格納金額の設定
			rintRet = SetCurrencyFormat(txtDoryou(rintLoopCount))
		Next 

	End Sub

    '************************************************************
    '　関数名：Sub mSetCombo()
    '　機能　：前のデータをコンボボックスに再設定する
    '　　　　　（引数）
    '　備考　：なし
    '************************************************************
	Private Sub mSetCombo()
        ' X is a working reference: each combo is passed through it to pSetCombo, and for the
        ' single combos it is assigned back to the form field afterwards.
        Dim X As System.Windows.Forms.ComboBox
		Dim rintCountNo, rintLoopCount, rintHairetu, rintHairetuUBOUND, intFlag As Short

		'***** 調査COMBO2ページ目 *****

		'調査時間
		X = cboTourokuTime : pSetCombo(X, gusrTyousaTime) : cboTourokuTime = X
		'工事種類
		X = cboKouziKind : pSetCombo(X, gusrKouziKind) : cboKouziKind = X
		'仮置き場所
		X = cboOkiba : pSetCombo(X, gusrKariokiba) : cboOkiba = X


		' Both screen rows get the same lists; their selections are set later by mSetDoryoInfo.
		For rintLoopCount = 0 To 1
			'搬出先
			X = cboHanKubun(rintLoopCount) : pSetCombo(X, gusrHanKubun)
			X = cboYouto(rintLoopCount) : pSetCombo(X, gusrHanYouto)
			'調査土量の詳細欄
			cboYouto(rintLoopCount).Enabled = False

			X = cboRiyouUmu(rintLoopCount) : pSetCombo(X, gusrTyoRiyouUmu)
			X = cboRiyuu(rintLoopCount) : pSetCombo(X, gusrTyoRiyuu)
		Next 
		'項目順位
		cboRank.Items.Clear()

		' intFlag records the position of the code-5 entry but is not read afterwards.
		intFlag = 0
		' Rank names are added in array order until the entry whose intCode is 5; entries after it
		' are not listed.
		For rintHairetuUBOUND = 0 To UBound(gusrInfoRank)

			' Because the item is added before the test, the code-5 entry is always the last item
			' in the list.
			cboRank.Items.Add(gusrInfoRank(rintHairetuUBOUND).strNaiyou)
			'項目が'その他'は配列の大きさで判別する必要がある
			If gusrInfoRank(rintHairetuUBOUND).intCode = 5 Then
				intFlag = rintHairetuUBOUND
				Exit For
			End If
		Next 
		'comboboxのindexの設定  1999.03.03実測工事多量発生土になる
        cboRank.SelectedIndex = rintHairetuUBOUND
        '2003.08.05
        cboRank.Enabled = False
	End Sub

    '************************************************************
    '　関数名：Sub mSetCombo2()
    '　機能　：土量調査欄にてのコンボボックスをセット
    '　　　　　（引数）
    '　備考　：
    '************************************************************
	Private Sub mSetCombo2()

		' Each row's soil class, usage state and disposal combos get their lists; the size passed
		' is UBound + 1, the element count.
		Dim rintCountNo As Short

		'50行2列
		For rintCountNo = 0 To 1
			'土質区分
			mSetComboBox_Table2((cboDKubun(rintCountNo)), UBound(gusrDosituKubun) + 1, gusrDosituKubun)
			'利用状況
			mSetComboBox_Table2((cboZyokyo(rintCountNo)), UBound(musrRiyouZyokyo) + 1, musrRiyouZyokyo)
			'処分有無
			mSetComboBox_Table2((cboSyobunUmu(rintCountNo)), UBound(gusrSyobunUmu) + 1, gusrSyobunUmu)
		Next 

	End Sub

    '************************************************************
    '　関数名：Sub cboSekouAddres_SelectedIndexChanged()
    '　機能　：施工対象市区町村入力欄のクリック後処理
    '　　　　　（引数）
    '　備考　：
    '************************************************************
    Private Sub cboSekouAddres_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSekouAddres.SelectedIndexChanged
        ' Index 0 is the area combo, 1 the prefecture combo, 2 the city combo; each level clears
        ' and reloads the levels below it.
        Dim Index As Short = cboSekouAddres.GetIndex(eventSender)

        Dim rintRet, rintFlg As Short
        Dim rintWork As Short
        Dim X As System.Windows.Forms.ComboBox

        Select Case Index
            Case 0  '市区町村（市区町村入力欄の地区
                '2003.05.07
                '選択されたインデックス
                rintWork = cboSekouAddres(Index).SelectedIndex
                ' Comparing with the remembered position skips all work when the same entry is
                ' chosen again, including when mGetTourokuData sets a position that is already
                ' current.
                If musrSekouBasyo.intTikuArea <> rintWork Then
                    '2001.08.29
                    If rintWork <> 0 Then
                        ' A new area invalidates both lower levels, so their lists and remembered
                        ' positions are reset before the prefecture list is rebuilt.
                        cboSekouAddres(1).Items.Clear()
                        Call mClear_Combo(cboSekouAddres(2))

                        '初期設定　99/04/12 追加
                        musrSekouBasyo.intSiArea = -1
                        musrSekouBasyo.intKenArea = -1

                        '地区が選択された場合...
                        rintRet = pGetCmbSekou2(musrSekouArea(rintWork).strCode, musrSekouKen)
                        ' The flag value 1 is passed to pSetCombSekouArea with the new
                        ' musrSekouKen list.
                        rintFlg = 1
                        Call pSetCombSekouArea(rintFlg, cboSekouAddres(1), musrSekouKen)

                        ' The position is stored only after the lower lists are rebuilt.
                        musrSekouBasyo.intTikuArea = rintWork
                    Else
                        '地区が選択された場合...
                        cboSekouAddres(1).Items.Clear()
                        Call mClear_Combo(cboSekouAddres(2))

                        ' Position 0 is treated as no area chosen, so all three remembered
                        ' positions return to -1.
                        musrSekouBasyo.intTikuArea = -1
                        musrSekouBasyo.intKenArea = -1
                        musrSekouBasyo.intSiArea = -1
                    End If
                End If

            Case 1 '施工対象市区町村の県区
                '2003.05.07
                '選択されたインデックス
                rintWork = cboSekouAddres(Index).SelectedIndex
                ' Same pattern one level down: a new prefecture reloads musrSekouSiKu and the city
                ' list, position 0 clears them.
                If musrSekouBasyo.intKenArea <> rintWork Then
                    If rintWork <> 0 Then
                        Call mClear_Combo(cboSekouAddres(2))
                        '初期設定　99/04/12 追加
                        musrSekouBasyo.intSiArea = -1

                        rintRet = pGetCmbSekou3(musrSekouKen(rintWork).strCode, musrSekouSiKu)
                        ' The city list is filled with all elements of the refreshed musrSekouSiKu
                        ' (UBound + 1 of them).
                        Call mSetComboBox_Table(cboSekouAddres(2), UBound(musrSekouSiKu) + 1, musrSekouSiKu)


                        musrSekouBasyo.intKenArea = rintWork
                    Else
                        musrSekouBasyo.intKenArea = -1
                        Call mClear_Combo(cboSekouAddres(2))
                        musrSekouBasyo.intSiArea = -1
                    End If
                End If

            ' Choosing a city fetches the mesh and coordinates for the prefecture and city codes.
            Case 2  '施工対象市区町村の市区入力欄
                '2003.05.07
                '選択されたインデックス
                rintWork = cboSekouAddres(Index).SelectedIndex
                ' rintWork is -1 when the city list has no selection (for example after being
                ' cleared) and 0 for the first entry; neither counts as a city, so both blank the
                ' display.
                If musrSekouBasyo.intSiArea <> rintWork Then
                    '施工メッシュ欄、座標欄
                    If rintWork > 0 Then
                        'インデックスの代入
                        musrSekouBasyo.intSiArea = rintWork
                        'メッシュ座標取得
                        rintRet = pGetMeshId(musrSekouKen(musrSekouBasyo.intKenArea).strCode, musrSekouSiKu(musrSekouBasyo.intSiArea).strCode, musrSekouZahyo)
                        'メッシュ％緯度、経度の表示
                        Call mSetSekouMesh(1)
                        ' Blanks first, then shows the values pGetMeshId placed in musrSekouZahyo.
                        Call mSetSekouMesh(0)
                    Else
                        Call mSetSekouMesh(1)
                        musrSekouBasyo.intSiArea = -1
                    End If
                End If

        End Select


    End Sub

    ''' <summary>
    ''' Flag 0 shows the looked-up mesh and coordinates, 1 shows an empty mesh and the default
    ''' coordinate texts; any other value changes nothing.
    ''' </summary>
    Private Sub mSetSekouMesh(ByRef rintFlg As Short)

        Select Case rintFlg
            Case 0  '該当座標から取得表示
                txtMesh.Text = musrSekouZahyo.strMesh
                EdBoxIdo.Text = musrSekouZahyo.strIdo
                EdBoxKeido.Text = musrSekouZahyo.strKeido
            Case 1  '空白表示
                txtMesh.Text = "" '2003.02.14
                EdBoxIdo.Text = mstrdefIdo  '2003.02.13
                EdBoxKeido.Text = mstrdefKeido '2003.02.13
        End Select

    End Sub

    Private Sub txtDoryou_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDoryou.KeyPress
        ' The helpers below rewrite KeyAscii; at the end it is written back to the event and 0
        ' marks the key as handled so it is not typed.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtDoryou.GetIndex(eventSender)
        Dim intInputLen, intOutputLen As Short

        '2003.04.10
        intInputLen = txtDoryou(Index).MaxLength
        ' A quarter of MaxLength, rounded down, is kept free of digits, which is the room
        ' separators need: with MaxLength 11, Fix(2.75) = 2 leaves 9 digits, and 9 digits with two
        ' commas fill 11 characters.
        intOutputLen = intInputLen - Fix(intInputLen / 4)
        ' Passes the digit limit rather than MaxLength, so typing stops before the separators'
        ' share is used.
        Numeric_Check(KeyAscii, txtDoryou(Index), intOutputLen, 0, 1)
        pSetReturn(KeyAscii, txtDoryou(Index), Me, txtDoryou(Index))

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtDoryou_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDoryou.Leave
        Dim Index As Short = txtDoryou.GetIndex(eventSender)

        ' When the box is left, the typed number gets the same formatting as when it is loaded.
        SetCurrencyFormat(txtDoryou(Index))

    End Sub

    Private Sub txtDosituName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDosituName.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtDosituName.GetIndex(eventSender)

        '2002.11.25
        pSetReturn(KeyAscii, txtDosituName(Index), Me, txtDosituName(Index))
        ' pSetReturn may change KeyAscii, so it is written back before the Handled test.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtFax_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFax.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtFax.GetIndex(eventSender)

        '2003.04.09
        Numeric_Check(KeyAscii, txtFax(Index), (txtFax(Index).MaxLength), 0, 1)
        pSetReturn(KeyAscii, txtFax(Index), Me, txtFax(Index))

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtHMoney_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHMoney.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim intInputLen, intOutputLen As Short

        '2003.04.10
        intInputLen = txtHMoney.MaxLength
        ' Same digit limit as txtDoryou: a quarter of MaxLength is left for separators.
        intOutputLen = intInputLen - Fix(intInputLen / 4)
        Numeric_Check(KeyAscii, txtHMoney, intOutputLen, 0, 1)
        pSetReturn(KeyAscii, txtHMoney, Me, txtHMoney)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtHMoney_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHMoney.Leave
        ' Reapplies the formatting when the amount box loses focus.
        Call SetCurrencyFormat(txtHMoney)
    End Sub

    Private Sub txtKikanS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKikanS.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtKikanS.GetIndex(eventSender)

        ' Both start and end year boxes accept only input that Numeric_Check lets through, up to
        ' their MaxLength.
        Numeric_Check(KeyAscii, txtKikanS(Index), txtKikanS(Index).MaxLength, 0, 1)
        pSetReturn(KeyAscii, txtKikanS(Index), Me, txtKikanS(Index))

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtKikanE_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKikanE.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtKikanE.GetIndex(eventSender)

        Numeric_Check(KeyAscii, txtKikanE(Index), txtKikanE(Index).MaxLength, 0, 1)
        pSetReturn(KeyAscii, txtKikanE(Index), Me, txtKikanE(Index))

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtKouziName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKouziName.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Both the half-width space (32) and the full-width space are rejected with a beep, so the
        ' construction name cannot contain spaces typed from the keyboard.
        If KeyAscii = 32 Or KeyAscii = Asc("　") Then
            Call Beep()
            KeyAscii = 0
        Else
            ' Other keys go through pSetReturn like the other boxes.
            pSetReturn(KeyAscii, txtKouziName, Me, txtKouziName)
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtMail_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMail.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' The mail box has no character check; only pSetReturn processing applies.
        pSetReturn(KeyAscii, txtMail, Me, txtMail)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtMesh_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMesh.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' The mesh box takes only input that Numeric_Check lets through, up to its MaxLength.
        Numeric_Check(KeyAscii, txtMesh, (txtMesh.MaxLength), 0, 1)
        pSetReturn(KeyAscii, txtMesh, Me, txtMesh)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtNaisen_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNaisen.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' The extension number uses the same numeric check as the mesh box.
        Numeric_Check(KeyAscii, txtNaisen, (txtNaisen.MaxLength), 0, 1)
        pSetReturn(KeyAscii, txtNaisen, Me, txtNaisen)


        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSekouBasyo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSekouBasyo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Free text for the address; only pSetReturn processing applies.
        pSetReturn(KeyAscii, txtSekouBasyo, Me, txtSekouBasyo)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSonota1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSonota1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtSonota1.GetIndex(eventSender)

        ' Free text; only pSetReturn processing applies.
        pSetReturn(KeyAscii, txtSonota1(Index), Me, txtSonota1(Index))
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSonota2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSonota2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtSonota2.GetIndex(eventSender)

        ' Only Enter is processed; any other key keeps its KeyAscii and is typed normally.
        Select Case KeyAscii
            Case System.Windows.Forms.Keys.Return
                '2003.04.10 Target <> 0 And Indexで処理している部分
                If Index = 1 Then

                    ' Enter in the last box of row 1 turns the page; when the shown range already
                    ' ends at entry 15 there is no next page and the key only beeps.
                    If mintDispENo = 15 Then
                        Call Beep()
                    Else
                        '次ページへ
                        Call cmdNext_Click(cmdNext, New System.EventArgs())
                        '2003.05.07
                        cboHanKubun(1).Focus()

                    End If
                Else
                    ' In row 0, Enter goes through pSetReturn instead of turning the page.
                    pSetReturn(KeyAscii, txtSonota2(Index), Me, txtSonota2(Index))
                    pSetReturn(KeyAscii, txtSonota2(Index), Me, txtSonota2(Index))
                    pSetReturn(KeyAscii, txtSonota2(Index), Me, txtSonota2(Index))
                End If

        End Select

        ' Writes back the key code; 0 marks the key as handled.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
End Class
