' Backs the construction and soil-volume entry screens. It fills combo boxes and labels from code
' tables, checks entered soil records, and reads, inserts, updates and deletes rows of
' DC_CONSTRUCTION and DC_MUD through gclsDB. Soil records travel as typDoryoInfo arrays in which
' -1 marks an unentered field: pIniDoryo sets that state, pChkInpDataDState decides whether a row
' counts as entered, and the checking, counting and insert routines skip the rows it rejects.
' Every SQL statement is built as text, and most of them pick rows by the same key of four orderer
' codes, entry date, survey rank and construction ID. The insert, update and two delete routines
' take a transaction from the caller and neither commit nor roll back it, while pDelKouzi opens
' and ends its own. Each routine that calls gclsDB.ExecuteNonQuery treats -1 as success, reports
' success as -1 and failure as 0.
Option Strict Off
Option Explicit On

Imports MudResearch.basConst
Imports System.Data.OleDb
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Module basTouroku

    ''' <summary>
    ''' Bounds of the survey window used by pChkInpDDataKikan2: a survey year Y runs from month 4 of
    ''' Y (key Y*100+4) through month 3 of Y+1 (key (Y+1)*100+3).
    ''' </summary>
    Private Const C_START_MONTH As Short = 4
    Private Const C_END_MONTH As Short = 3
    Private Const C_DOCOU_STARTYEAR As Short = 2000
	
	'------------------------------------------------------------------------------------
	' 機能      : コンボボックスへのデータセット(単独)
	' 返り値    : なし
	' 機能説明  : コンボボックスへのデータセット(単独)を行う。
	' 備考      : 
	'------------------------------------------------------------------------------------
    Public Sub pSetCombo(ByRef rcmbDsp As System.Windows.Forms.ComboBox, ByRef rusrList() As typCodeData)
        Dim sCnt As Short
		
        ' Clearing first makes a repeated call replace the list rather than append to it. The loop
        ' adds each strNaiyou in array order, so combo index i corresponds to rusrList(i).
        rcmbDsp.Items.Clear()
		
		'件数分ループする
        For sCnt = 0 To UBound(rusrList)
            rcmbDsp.Items.Add(rusrList(sCnt).strNaiyou)
        Next sCnt
		
    End Sub
	
	'------------------------------------------------------------------------------------
	' 機能      : コンボボックスへのデータセット
	' 返り値    : なし
	' 機能説明  : ロングコンボボックスイニシャライズ後コンボボックスへのデータセットを行う。
	' 備考      : 
	'------------------------------------------------------------------------------------
	Public Sub pSetCombo2(ByRef rcmbDsp As System.Windows.Forms.ComboBox, ByRef rcboDmy As ComboBox, ByRef rpicDmy As PictureBox, ByRef rlblDmy As Label, ByRef rusrList() As typCodeData)
		
		Dim sCnt As Short
		
		' StartComboMsg prepares the combo with the dummy combo, picture and label before any item
		' is added. AddComboItem then adds each entry with its strNaiyou text and strSetumei
		' description, in array order.
		StartComboMsg(rcmbDsp, rcboDmy, rpicDmy, rlblDmy)
		
		'件数分ループする
		For sCnt = 0 To UBound(rusrList)
			AddComboItem(rcmbDsp, rusrList(sCnt).strNaiyou, rusrList(sCnt).strSetumei)
		Next 
		
	End Sub
	
	'------------------------------------------------------------------------------------
	' 機能      : 工事場所コンボボックスのセット
	' 返り値    : なし
	' 機能説明  : 工事場所のドロップダウンコンボボックスに選択値をセットする。
	' 備考      :
	'------------------------------------------------------------------------------------
	Public Sub pSetCombSekouArea(ByRef rintNo As Short, ByRef rcboSekouAddres As ComboBox, ByRef rusrArea() As typStrCodeData)
		
		Dim sCnt As Short
		Dim sUBnd As Short
		
		' rintNo selects how the list is loaded: 0, 2 and 4 only refill it, 1 refills it and may
		' preselect an entry, and any other value leaves the combo untouched.
		Select Case rintNo
			'全国、国土交通省直轄(工事場所)
			Case 0, 2, 4
				
				rcboSekouAddres.Items.Clear()
				
				'件数分ループする
				sUBnd = UBound(rusrArea)
				
				For sCnt = 0 To sUBnd
					
					rcboSekouAddres.Items.Add(rusrArea(sCnt).strNaiyou)
					
				Next 
				
				'都道府県
			Case 1
				
				rcboSekouAddres.Items.Clear()
				
				'件数分ループする
				sUBnd = UBound(rusrArea)
				
				For sCnt = 0 To sUBnd
					
					rcboSekouAddres.Items.Add(rusrArea(sCnt).strNaiyou)
					
				Next 
				
				' An upper bound of exactly 1 means two entries, and the second one is selected
				' automatically; with entries 0 and 1, SelectedIndex becomes 1. Longer or shorter
				' lists are left unselected.
				If sUBnd = 1 Then
					rcboSekouAddres.SelectedIndex = sUBnd
				End If
				
		End Select
		
	End Sub
	
	'------------------------------------------------------------------------------------
	' 機能      : 土量管理情報(調査月)の読み込み
	' 返り値    : 0(失敗:正常に読み込みできない) -1(成功:正常に読み込みできる)
	' 機能説明  : 土量管理情報(調査月)の読み込みを行う。
	' 備考      :
	'------------------------------------------------------------------------------------
	Public Function pGetDoryoData(ByRef rusrDoryoInfo() As typDoryoInfo, ByRef musrKouziInfo As typKouziInfo) As Short
		
		Dim Rs As OleDbDataReader
		Dim sRecCnt As Short
		Dim sStrCnt As Short
		Dim strwork As String
		Dim strSqlStr As String
		
		' Any error jumps to the handler and leaves the return value at 0. This includes an index
		' past the upper bound of rusrDoryoInfo when there are more rows than slots.
		On Error GoTo pGetDoryoData_Err
		
		pGetDoryoData = 0
		
		strSqlStr = ""
		' Key text goes through mSqlStr so embedded quotes are doubled, while SURVEY_RANK and
		' CONSTRUCTION_ID are numeric and go in unquoted. Rows come back in MUD_ID order, which is
		' the numbering pDoryoinsert writes.
		strSqlStr = strSqlStr & "SELECT * FROM DC_MUD WHERE"
        strSqlStr = strSqlStr & " C_DAIB =  '" & mSqlStr(musrKouziInfo.strHatyuDai) & "' And"
        strSqlStr = strSqlStr & " C_CHUB =  '" & mSqlStr(musrKouziInfo.strHatyuTyu) & "' AND"
        strSqlStr = strSqlStr & " C_SYOB =  '" & mSqlStr(musrKouziInfo.strHatyuSyo) & "' AND"
        strSqlStr = strSqlStr & " C_SAIB =  '" & mSqlStr(musrKouziInfo.strHatyuSai) & "' AND"
        strSqlStr = strSqlStr & " ENTRY_DATE =  '" & mSqlStr(musrKouziInfo.strEntryData) & " ' AND"
        strSqlStr = strSqlStr & " SURVEY_RANK = " & musrKouziInfo.intTyousaRank & " AND"
        strSqlStr = strSqlStr & " CONSTRUCTION_ID= " & musrKouziInfo.lngID
		
		strSqlStr = strSqlStr & " ORDER BY MUD_ID"
		
		'土量調査月レコードセット
		sRecCnt = 1
		
		gclsDB.DataReader(strSqlStr, Rs)
		
		Do While Rs.Read
			
			' The reader is read by ordinal, so items 8 to 21 follow the table's column order.
			' They map one to one onto the values pDoryoinsert writes after MUD_ID, from the kubun
			' up to the carry-over text.
			rusrDoryoInfo(sRecCnt).intHankubun = Rs.Item(8)
			
			'調査期間(開始年月)取得
			sStrCnt = Len(CStr(Rs.Item(9)))
			strwork = Right(Rs.Item(9), 2)
			If strwork <> "" Then
				rusrDoryoInfo(sRecCnt).lngKikianMonthS = CInt(strwork)
			End If
			
			strwork = Left(Rs.Item(9), sStrCnt - 2)
			rusrDoryoInfo(sRecCnt).lngKikianYearS = CInt(strwork)
			
			'調査期間(終了年月)取得
			sStrCnt = Len(CStr(Rs.Item(10)))
			strwork = Right(Rs.Item(10), 2)
			If strwork <> "" Then
				rusrDoryoInfo(sRecCnt).lngKikianMonthE = CInt(strwork)
			End If
			
			strwork = Left(Rs.Item(10), sStrCnt - 2)
			rusrDoryoInfo(sRecCnt).lngKikianYearE = CInt(strwork)
			
			rusrDoryoInfo(sRecCnt).intDosituKubun = Rs.Item(11)
			
			' Only items 12 and 16 to 21 are tested for DBNull; a Null in any other item fails the
			' conversion and goes to the handler. A field skipped here keeps whatever the array
			' already held, such as the -1 set by pIniDoryo.
			If Not IsDBNull(Rs.Item(12)) Then
				rusrDoryoInfo(sRecCnt).strDosituName = Rs.Item(12)
			End If
			
			rusrDoryoInfo(sRecCnt).lngDoryo = Rs.Item(13)
			rusrDoryoInfo(sRecCnt).intZyokyo = Rs.Item(14)
			
			rusrDoryoInfo(sRecCnt).intHanYouto = Rs.Item(15)
			
			If Not IsDBNull(Rs.Item(16)) Then
				rusrDoryoInfo(sRecCnt).intSyobunUmu = Rs.Item(16)
			End If
			
			If Not IsDBNull(Rs.Item(17)) Then
				rusrDoryoInfo(sRecCnt).intRiyouUmu = Rs.Item(17)
			End If
			
			If Not IsDBNull(Rs.Item(18)) Then
				rusrDoryoInfo(sRecCnt).intRiyou = Rs.Item(18)
			End If
			
			If Not IsDBNull(Rs.Item(19)) Then
				rusrDoryoInfo(sRecCnt).intSaisyuu = Rs.Item(19)
			End If
			
			If Not IsDBNull(Rs.Item(20)) Then
				rusrDoryoInfo(sRecCnt).strAdjutment = Rs.Item(20)
			End If
			
			'繰越
			If Not IsDBNull(Rs.Item(21)) Then
				rusrDoryoInfo(sRecCnt).strCarry_Last = Rs.Item(21)
			End If
			
			'レコードカウンタインクリメント
			sRecCnt = sRecCnt + 1
			
		Loop 
		
		'---------------------------------------------
		'DATAREADERを閉じる
		'---------------------------------------------
		Rs.Close()
		Rs = Nothing
		
		pGetDoryoData = -1
		Exit Function
		
pGetDoryoData_Err: 
		
		' The handler closes the reader only if it was created and is still open. The function
		' result stays 0.
		If Not Rs Is Nothing AndAlso Not Rs.IsClosed Then
			Rs.Close()
		End If
		Rs = Nothing
		Exit Function
		
	End Function
	
	'------------------------------------------------------------------------------------
	' 機能      : 土量管理情報(調査月)　データ格納変数をnullにする
	' 返り値    : なし
	' 機能説明  : 土量管理情報(調査月)　データ格納変数をnullにする
	' 備考      :
	'------------------------------------------------------------------------------------
	Public Sub pIniDoryo(ByRef rusrDoryoInfo() As typDoryoInfo)
		
		Dim sCnt As Short
		Dim sUBnd As Short
		
    
		'配列の上限
		sUBnd = UBound(rusrDoryoInfo)
		
		'初期化を行う
		For sCnt = 0 To sUBnd
			
			With rusrDoryoInfo(sCnt)
				.intDosituKubun = -1
				.intHankubun = -1
				.intHanYouto = -1
				.intZyokyo = -1
				.lngDoryo = -1
				.lngKikianMonthE = -1
				.lngKikianMonthS = -1
				.lngKikianYearE = -1
				.lngKikianYearS = -1
				.strDosituName = ""
				.intRiyou = -1
				.intRiyouUmu = -1
				.intSaisyuu = -1
				.intSyobunUmu = -1
			End With
			
		Next 
		
    
	End Sub
	
	
	'------------------------------------------------------------------------------------
    ' 機能      : 発注者情報　ラベルセット
    ' 返り値    : なし
    ' 機能説明  : 発注者情報　ラベルセット
    ' 備考      :
    '------------------------------------------------------------------------------------
    Public Sub pSetSelKeyData(ByRef rlblHatyu As System.Windows.Forms.Label, ByRef rusrKouziInfo As typKouziInfo, ByRef intCnt As Short)

        Dim strwork As String

        ' intCnt picks the orderer level to show, and each deeper level also passes the codes of
        ' every higher level. Values outside 0 to 3 leave the label text as it was.
        Select Case intCnt
            '発注大
            Case 0
                strwork = pGetSelHatyuDai(rusrKouziInfo.strHatyuDai)
                rlblHatyu.Text = strwork

                '発注中
            Case 1
                strwork = pGetSelHatyuTyu(rusrKouziInfo.strHatyuDai, rusrKouziInfo.strHatyuTyu)
                rlblHatyu.Text = strwork
                '発注小
            Case 2
                strwork = pGetSelHatyuSyo(rusrKouziInfo.strHatyuDai, rusrKouziInfo.strHatyuTyu, rusrKouziInfo.strHatyuSyo)
                rlblHatyu.Text = strwork
                '発注細
            Case 3
                strwork = pGetSelHatyuSai(rusrKouziInfo.strHatyuDai, rusrKouziInfo.strHatyuTyu, rusrKouziInfo.strHatyuSyo, rusrKouziInfo.strHatyuSai)
                rlblHatyu.Text = strwork
        End Select

    End Sub
	
	'------------------------------------------------------------------------------------
	' 機能      : レコードセットから選択されているコードのある位置を返す
	' 返り値    : インデックス番号(Integer型)
	' 機能説明  : レコードセットから選択されているコードのある位置を返す
	' 備考      :
	'------------------------------------------------------------------------------------
	Public Function pGetHairetuNo(ByRef rintSelCode As Short, ByRef rusrbuff() As typCodeData) As Short
		Dim sCnt As Short
		Dim sUBnd As Short
		
		' -1 is the no-selection value and returns -1 at once. Otherwise a linear search returns
		' the first index whose intCode matches, so with duplicate codes the earliest one wins. No
		' match also gives -1.
		If rintSelCode = -1 Then
			pGetHairetuNo = -1
		Else
			sUBnd = UBound(rusrbuff)
			For sCnt = 0 To sUBnd Step 1
				If rusrbuff(sCnt).intCode = rintSelCode Then
					pGetHairetuNo = sCnt
					Exit Function
				End If
			Next 
			pGetHairetuNo = -1
			
			pGetHairetuNo = pGetHairetuNo
		End If

	End Function
	
	'------------------------------------------------------------------------------------
	' 機能      : lngで保持されたデータを文字列に変換する
	' 返り値    : 変換後文字列
	' 機能説明  : lngで保持されたデータを文字列に変換する
	' 備考      :
	'------------------------------------------------------------------------------------
	Public Function pChgLngtoStr(ByRef rlngbuff As Integer) As String
		Dim strbuff As String
		
		strbuff = ""
		
		'データなしでなければ
		If rlngbuff <> -1 And rlngbuff <> -2 Then
			strbuff = rlngbuff
		Else
			strbuff = ""
		End If
		
		pChgLngtoStr = strbuff

	End Function
	
	'------------------------------------------------------------------------------------
	' 機能      : レコードセットから選択されているコードのある位置を返す(文字列比較版)
	' 返り値    : インデックス番号(Integer型)
	' 機能説明  : レコードセットから選択されているコードのある位置を返す
	' 備考      :
	'------------------------------------------------------------------------------------
	Public Function pGetHairetuNo2(ByRef rstrSelCode As String, ByRef rusrbuff() As typStrCodeData) As Short
		Dim sCnt As Short
		Dim sUBnd As Short
		
		' Same search as pGetHairetuNo, but keyed on strCode. An empty selection returns -1
		' without scanning the array.
		If rstrSelCode = "" Then
			pGetHairetuNo2 = -1
		Else
			sUBnd = UBound(rusrbuff)
			For sCnt = 0 To sUBnd Step 1
				If rusrbuff(sCnt).strCode = rstrSelCode Then
					pGetHairetuNo2 = sCnt
					Exit Function
				End If
			Next 
			pGetHairetuNo2 = -1
		End If

	End Function
	
	'------------------------------------------------------------------------------------
	' 機能      : 搬出が選択されている場合、用途のコンボボックスを制御する
	' 返り値    : 
	' 機能説明  : 
	' 備考      :
	'------------------------------------------------------------------------------------
	Public Sub pChgYouto(ByRef rcboHan As ComboBox, ByRef rcboYouto As ComboBox)
		
		' The combo index is used directly as an index into gusrHanKubun, so the combo must have
		' been filled from that array in the same order. Index 0, or no selection (-1), resets the
		' use combo to its first item and disables it.
		If rcboHan.SelectedIndex > 0 Then
			' Kubun code 1 forces the use back to item 0 and locks it. Code 2 unlocks it and keeps
			' the current choice. Any other code leaves the use combo unchanged.
			If gusrHanKubun(rcboHan.SelectedIndex).intCode = 1 Then
				
				rcboYouto.SelectedIndex = 0
				rcboYouto.Enabled = False
				
			ElseIf gusrHanKubun(rcboHan.SelectedIndex).intCode = 2 Then 
				
				rcboYouto.Enabled = True
				
			End If
		Else
			rcboYouto.SelectedIndex = 0
			rcboYouto.Enabled = False
		End If
		
	End Sub
	
	'------------------------------------------------------------------------------------
	' 機能      : 更新("DC_CONSTRUCTION"を削除する処理に書き換え)
	' 返り値    : 
	' 機能説明  :
	' 備考      :
	'------------------------------------------------------------------------------------
	Public Function pDelKouzi(ByRef rintRank As Short, ByRef rusrKouziInfo As basConst.typKouziInfo) As Short

        Dim strWork As String
        Dim sCnt As Short
        Dim sCnt2 As Short
        Dim strSQL As String
        Dim strUPData As String
        Dim tr As OleDbTransaction = Nothing


		' The construction row is flagged rather than removed: DELETE_FLAG becomes 1 and
		' UPDATE_DATE takes the value from pGetRegTime, placed without quotes. This routine opens
		' and ends its own transaction.
		On Error GoTo pDelKouzi_Err
		
		'更新日付
		strUPData = pGetRegTime()
		
		tr = gclsDB.BeginTansaction()
		
		strSQL = ""
		strSQL = strSQL & "UPDATE DC_CONSTRUCTION SET DELETE_FLAG = " & 1 & " ,"
		strSQL = strSQL & " UPDATE_DATE = " & strUPData & " WHERE"
		
		strSQL = strSQL & " C_DAIB =  '" & mSqlStr(rusrKouziInfo.strHatyuDai) & "' AND"
		strSQL = strSQL & " C_CHUB =  '" & mSqlStr(rusrKouziInfo.strHatyuTyu) & "' AND"
		strSQL = strSQL & " C_SYOB =  '" & mSqlStr(rusrKouziInfo.strHatyuSyo) & "' AND"
		strSQL = strSQL & " C_SAIB =  '" & mSqlStr(rusrKouziInfo.strHatyuSai) & "' AND"
		strSQL = strSQL & " ENTRY_DATE =  '" & mSqlStr(rusrKouziInfo.strEntryData) & " ' AND"
		strSQL = strSQL & " CONSTRUCTION_ID= " & rusrKouziInfo.lngID
		
        strWork = ""

        ' Only rank 2 adds a SURVEY_RANK condition. For any other rank, every row sharing the
        ' other six key values is flagged, whatever its rank.
        Select Case rintRank
            '二次調査の場合
            Case 2
                strWork = " AND  SURVEY_RANK = " & 2
                strSQL = strSQL & strWork
        End Select
		
		'-------------------------------------------------------------
		'更新処理実行
		'-------------------------------------------------------------
		sCnt = gclsDB.ExecuteNonQuery(strSQL, tr)
		
		' A return of -1 from ExecuteNonQuery is the only case that commits and returns -1.
		If sCnt = -1 Then
            tr.Commit()
            pDelKouzi = -1
			Exit Function
		End If

' Reached both on error and when ExecuteNonQuery returns anything other than -1. The transaction
' is rolled back and the result keeps its default of 0.
pDelKouzi_Err: 
        tr.Rollback()
        tr = Nothing

	End Function
	
	'------------------------------------------------------------------------------------
	' 機能      : 用途が入力状態かチェック
	' 返り値    : 0 or -1
	' 機能説明  : 
	' 備考      :
	'------------------------------------------------------------------------------------
	Public Function pChkInpDataDState(ByRef rusrDoryoInfo As basConst.typDoryoInfo, ByRef rintTyusaFlg As Short) As Short
		
		' Starts as entered (-1) and drops to 0 only when every tested field still holds its empty
		' value. The chain stops at the first field that shows input: a kubun found in
		' gusrHanKubun, a year other than -1, a month above 0, a quantity other than -1, or a code
		' of 0 or more.
		pChkInpDataDState = -1

        '搬出・搬入
        If pGetHairetuNo(rusrDoryoInfo.intHankubun, gusrHanKubun) >= 0 Then

            '変更確認
        ElseIf rusrDoryoInfo.lngKikianYearS <> -1 Then
            '期間(開始年月(年))
        ElseIf rusrDoryoInfo.lngKikianMonthS > 0 Then
            '期間(開始年月(月))
        ElseIf rusrDoryoInfo.lngKikianYearE <> -1 Then
            '期間(終了年月(年))
        ElseIf rusrDoryoInfo.lngKikianMonthE > 0 Then
            '期間(終了年月(月))
        ElseIf rusrDoryoInfo.intDosituKubun >= 0 Then
            '堆積土区分
        ElseIf rusrDoryoInfo.lngDoryo <> -1 Then
            '(土量)
        ElseIf rusrDoryoInfo.intZyokyo >= 0 Then
            '除去土
        ElseIf rusrDoryoInfo.intSyobunUmu >= 0 Then
            '処分有無
        Else
            ' The use, use-flag and final-disposal fields count only when rintTyusaFlg is 2. With
            ' intRiyou = 3 and every other field -1, the result is -1 for flag 2 but 0 for flag 1.
            If rintTyusaFlg = 2 Then
                If rusrDoryoInfo.intRiyou >= 0 Then
                    '利用
                ElseIf rusrDoryoInfo.intRiyouUmu >= 0 Then
                    '利用有無
                ElseIf rusrDoryoInfo.intSaisyuu >= 0 Then
                    '最終処分
                Else
                    pChkInpDataDState = 0
                End If
            Else
                pChkInpDataDState = 0
            End If
        End If

    End Function

    '------------------------------------------------------------------------------------
    ' 機能      : 用途の調査期間内入力チェック
    ' 返り値    : -1=OK、0:開始＞終了、1:年が範囲外
    ' 機能説明  : 
    ' 備考      :
    '------------------------------------------------------------------------------------
    Public Function pChkInpDDataKikan1(ByRef usrDoryoInfo As basConst.typDoryoInfo) As Short
		
		Dim strSDate As Integer
		Dim strEDate As Integer
		
		'搬出・搬入期間を数字として扱う
		strSDate = (usrDoryoInfo.lngKikianYearS * 100) + usrDoryoInfo.lngKikianMonthS
		strEDate = (usrDoryoInfo.lngKikianYearE * 100) + usrDoryoInfo.lngKikianMonthE
		
		'開始＞終了ならエラー
		If strSDate > strEDate Then
			pChkInpDDataKikan1 = False
		ElseIf usrDoryoInfo.lngKikianYearS < 2000 Then 
			pChkInpDDataKikan1 = 1
		ElseIf usrDoryoInfo.lngKikianYearE < 2000 Then 
			pChkInpDDataKikan1 = 1
		Else
			pChkInpDDataKikan1 = -1
		End If
	End Function
	
	'------------------------------------------------------------------------------------
	' 機能      : 用途の調査期間内入力チェック(調査対象期間内チェック)
	' 返り値    : -1:続行、 0:中断
	' 機能説明  : 
	' 備考      : 開始月は必ず4月、終了月は必ず3月、調査年度はこの2つの合計年数
	'------------------------------------------------------------------------------------
	Public Function pChkInpDDataKikan2(ByRef rusrDoryoInfo() As typDoryoInfo, ByRef intTyousaCode As Short, ByRef rintLoop As Short) As Short
		Dim sCnt As Short
        Dim sRet As Short
        Dim lngTmpKikanSKey As Integer
        Dim lngTmpKikanEKey As Integer
        Dim lngDoryoKikanSKey As Integer
        Dim lngDoryoKikanEKey As Integer
		Dim strMsg As String
		Dim usrMsgOpt As Object
		
    
		On Error GoTo pChkInpDDataKikan2_Err
		
		' intTyousaCode is the survey year Y, and the allowed window runs from Y*100+4 to
		' (Y+1)*100+3. A record from month 5 of Y to month 2 of Y+1 fits. One starting in month 3
		' of Y gives Y*100+3, which is below the start key.
		lngDoryoKikanSKey = (intTyousaCode * 100) + C_START_MONTH '201104(4月)
		lngDoryoKikanEKey = ((intTyousaCode + 1) * 100) + C_END_MONTH '201003(3月)
		
		For sCnt = 0 To UBound(rusrDoryoInfo)
			'入力があるレコードのとき
			If pChkInpDataDState(rusrDoryoInfo(sCnt), 1) = -1 Then
				'開始年月取得
				lngTmpKikanSKey = (rusrDoryoInfo(sCnt).lngKikianYearS * 100) + (rusrDoryoInfo(sCnt).lngKikianMonthS)
				lngTmpKikanEKey = (rusrDoryoInfo(sCnt).lngKikianYearE * 100) + (rusrDoryoInfo(sCnt).lngKikianMonthE)
				
				'調査期間外の場合
				If (lngDoryoKikanSKey > lngTmpKikanSKey) Or (lngDoryoKikanEKey < lngTmpKikanEKey) Then
					'開始月は必ず4月、終了月は必ず3月、調査年度はこの2つの合計年数
					strMsg = "「調査年度」又は「土工期間」に間違いがないか確認してください。"
					
					'エラーメッセージ表示_共通処理
					sRet = pPutErrMsg(strMsg, 1, "公共工事土量調査入力システム", usrMsgOpt)
					' Answer 1 stops the check and returns -1. Answer 2 stores the offending
					' record's index in rintLoop and returns 0. Any other answer moves on to the
					' next record.
					If sRet = 1 Then
						'終了
						pChkInpDDataKikan2 = -1
						Exit Function
					ElseIf sRet = 2 Then 
						'レコードカウンタをセットして終了
						rintLoop = sCnt
						pChkInpDDataKikan2 = 0
						Exit Function
					End If
				End If
			End If
		Next 
		
		pChkInpDDataKikan2 = -1
		Exit Function
		
' An error leaves the result at its default of 0, the same value as the interrupt answer.
pChkInpDDataKikan2_Err: 
		
		Exit Function
		
	End Function
	
	'------------------------------------------------------------------------------------
	' 機能      : 入力されている搬出入の件数を戻す
	' 返り値    : 件数
	' 機能説明  : 
	' 備考      :
	'------------------------------------------------------------------------------------
	Public Function pChkInpDataKind(ByRef rusrDoryoInfo() As typDoryoInfo)
		
		Dim sCntHanOut As Short
		Dim sCntHanIn As Short
		Dim sValue As Short
		Dim sCnt As Short
		
		Dim strData As String
		
		Dim usrMsgOpt As Object
		
		On Error GoTo pChkInpDataKind_Err
		
		' Entered records are counted by the code of their kubun in gusrHanKubun: code 1 adds to
		' the outgoing count and code 2 to the incoming count. The Trim(CStr(...)) text is
		' compared with a number, which Option Strict Off evaluates numerically.
		sCntHanIn = 0
		sCntHanOut = 0
		For sCnt = 0 To UBound(rusrDoryoInfo)
			
			'入力があるレコードのとき
			If pChkInpDataDState(rusrDoryoInfo(sCnt), 1) = -1 Then
				
				'搬出
				sValue = pGetHairetuNo(rusrDoryoInfo(sCnt).intHankubun, gusrHanKubun)
                If Trim(CStr(gusrHanKubun(sValue).intCode)) = 1 Then
                    sCntHanOut = sCntHanOut + 1
                ElseIf Trim(CStr(gusrHanKubun(sValue).intCode)) = 2 Then
                    sCntHanIn = sCntHanIn + 1
                End If
			End If
		Next 
		
        ' The two totals go into a confirmation message; 2 outgoing and 1 incoming records show
        ' counts 2 and 1. Whatever pPutErrMsg returns is passed back unchanged, and an error
        ' returns 0 without showing the message.
        strData = "" & "搬出" & CStr(sCntHanOut) & "件、" & "搬入" & CStr(sCntHanIn) & "件" & "で登録します。よろしいですか？"

        sValue = pPutErrMsg(strData, 1, "公共工事土量調査入力システム", usrMsgOpt)

        pChkInpDataKind = sValue

		Exit Function
		
pChkInpDataKind_Err: 
		pChkInpDataKind = 0
		
		Exit Function
		
	End Function
	
	'-----------------------------------------------------------------------------------
    ' 機能      : 土量調査データレコードの登録を行う。
    ' 返り値    : -1(正常終了) 0(異常終了)
	' 機能説明  : 土量調査データレコードの登録を行う。
	' 備考      :
	'------------------------------------------------------------------------------------
	Public Function pDoryoinsert(ByRef rusrKouziInfo As basConst.typKouziInfo, ByRef rusrDoryoInfo() As basConst.typDoryoInfo, ByVal tr As OleDbTransaction) As Short
		
		Dim sCreateCnt As Short
        Dim strSQL As String
        Dim strSQL2 As String
        Dim strSDate As String
        Dim strEDate As String
		Dim sCnt As Short
		Dim lngRecCnt As Integer
		Dim sRet As Short
		Dim sCreateflg As Short
        Dim strRiyouUmu As String
        Dim strRiyou As String
        Dim strSaisyuu As String
        Dim strSyobunUmu As String
        Dim strYouto As String

		
		On Error GoTo pDoryoinsert_Err

        ' The caller supplies tr and owns its commit and rollback; this routine only adds
        ' statements to it. A failure part-way leaves the rows already inserted by this call
        ' inside that transaction.
        sCreateCnt = 0

		'土量調査月分ループする
		strSQL = ""
		' The column list and the seven key values are built once. Each entered record appends its
		' own values to a copy of this prefix, so strSQL itself never grows inside the loop.
		strSQL = "INSERT INTO"
		strSQL = strSQL & " DC_MUD("
        strSQL = strSQL & " C_DAIB, C_CHUB,"
        strSQL = strSQL & " C_SYOB, C_SAIB,"
        strSQL = strSQL & " ENTRY_DATE,SURVEY_RANK, CONSTRUCTION_ID,"
        strSQL = strSQL & " MUD_ID, CARRY_CODE,"
        strSQL = strSQL & " MUD_CONSTRUCTION_START, MUD_CONSTRUCTION_END,"
        strSQL = strSQL & " MUD_KIND_CODE, MUD_KIND_NAME,"
        strSQL = strSQL & " MUD_QUANTITY, ADJUSTMENT_CONDITION, CARRY_USE_CODE,"
        strSQL = strSQL & " APPOINT_DISPOSE_CODE,"
        strSQL = strSQL & " CONSTRUCTION_ADJUSTMENT, UNREAL_REASON_CODE, CARRY_LAST,"
        strSQL = strSQL & " ADJUSTMENT_CONTENTS, CARRY_LAST_CONTENTS"
		strSQL = strSQL & ") VALUES ( "
		strSQL = strSQL & " '" & mSqlStr(rusrKouziInfo.strHatyuDai) & "',"
		strSQL = strSQL & " '" & mSqlStr(rusrKouziInfo.strHatyuTyu) & "',"
		strSQL = strSQL & " '" & mSqlStr(rusrKouziInfo.strHatyuSyo) & "',"
        strSQL = strSQL & " '" & mSqlStr(rusrKouziInfo.strHatyuSai) & "',"

		strSQL = strSQL & " '" & mSqlStr(rusrKouziInfo.strEntryData) & "',"
		strSQL = strSQL & rusrKouziInfo.intTyousaRank & ","
		strSQL = strSQL & rusrKouziInfo.lngID & ","
		
		For sCnt = 0 To UBound(rusrDoryoInfo)
			'入力期ではないとき次行
			
			sRet = pChkInpDataDState(rusrDoryoInfo(sCnt), rusrKouziInfo.intTyousaRank)
			If sRet = -1 Then
				
				Dim loopCnt2 As Integer
                loopCnt2 = sCnt

				strSQL2 = ""
				strSDate = ""
				strEDate = ""

                ' An unset use (-1) is written as 0, not as Null.
                If rusrDoryoInfo(loopCnt2).intHanYouto <> -1 Then
                    strYouto = rusrDoryoInfo(loopCnt2).intHanYouto
                Else
                    strYouto = 0
                End If
				
				'土量調査レコード番号カウンタ
				sCreateCnt = sCreateCnt + 1

                ' The month is padded to two digits and appended to the year, so year Y with month
                ' 4 gives Y followed by 04. This is the layout pGetDoryoData splits back apart,
                ' and the value is written unquoted.
                strSDate = rusrDoryoInfo(loopCnt2).lngKikianYearS & VB6.Format(rusrDoryoInfo(loopCnt2).lngKikianMonthS, "0#")
                strEDate = rusrDoryoInfo(loopCnt2).lngKikianYearE & VB6.Format(rusrDoryoInfo(loopCnt2).lngKikianMonthE, "0#")
				
				'利用有り
				If rusrDoryoInfo(loopCnt2).intRiyouUmu = -1 Then
					strRiyouUmu = "Null"
				Else
                    strRiyouUmu = rusrDoryoInfo(loopCnt2).intRiyouUmu
				End If
				
				If rusrDoryoInfo(loopCnt2).intRiyou = -1 Then
					strRiyou = "Null"
				Else
                    strRiyou = rusrDoryoInfo(loopCnt2).intRiyou
				End If
				
				If rusrDoryoInfo(loopCnt2).intSaisyuu = -1 Then
					strSaisyuu = "Null"
				Else
                    strSaisyuu = rusrDoryoInfo(loopCnt2).intSaisyuu
				End If
				
				If rusrDoryoInfo(loopCnt2).intSyobunUmu = -1 Then
					strSyobunUmu = "Null"
				Else
                    strSyobunUmu = rusrDoryoInfo(loopCnt2).intSyobunUmu
				End If

                '土量調査レコード番号
                strSQL2 = strSQL2 & sCreateCnt & ","

                '搬入搬出区分
                strSQL2 = strSQL2 & rusrDoryoInfo(loopCnt2).intHankubun & ","

                '開始
                strSQL2 = strSQL2 & strSDate & ","

                '終了
                strSQL2 = strSQL2 & strEDate & ","

                '土砂区分
                strSQL2 = strSQL2 & rusrDoryoInfo(loopCnt2).intDosituKubun & ","

                '土砂名称
                strSQL2 = strSQL2 & "'" & mSqlStr(rusrDoryoInfo(loopCnt2).strDosituName) & "',"

                '土量
                strSQL2 = strSQL2 & rusrDoryoInfo(loopCnt2).lngDoryo & ","

                '除去土 '除去土は搬出のとき有り
                strSQL2 = strSQL2 & rusrDoryoInfo(loopCnt2).intZyokyo & ", "

                '用途
                strSQL2 = strSQL2 & strYouto & ","

                '処分     '処分は搬出のとき有り
                strSQL2 = strSQL2 & strSyobunUmu & ","

                '利用有無
                strSQL2 = strSQL2 & strRiyouUmu & ","

                '利用
                strSQL2 = strSQL2 & strRiyou & ", "

                '最終処分
                strSQL2 = strSQL2 & strSaisyuu & ","

                '工事調整
                strSQL2 = strSQL2 & "'" & mSqlStr(rusrDoryoInfo(loopCnt2).strAdjutment) & "', "

                '繰越し
                strSQL2 = strSQL2 & "'" & mSqlStr(rusrDoryoInfo(loopCnt2).strCarry_Last) & "')"

                ' The shared prefix plus this record's values form one complete INSERT per record.
                strSQL2 = strSQL & strSQL2


                '更新処理実行
                lngRecCnt = gclsDB.ExecuteNonQuery(strSQL2, tr)
				
				' Any result other than -1 ends the routine with the default 0, and the later
				' records are not written.
				If lngRecCnt <> -1 Then
					Exit Function
				End If
				
			End If
			
		Next 
		
		'工事情報明細ループ終了
		pDoryoinsert = -1
		Exit Function
		
' An error also ends the routine with the default 0.
pDoryoinsert_Err: 
		'エラー終了
    End Function

    '------------------------------------------------------------------------------------
    ' 機能      : 工事情報の登録を行う。
    ' 返り値    : -1(正常終了) 0(異常終了)
    ' 機能説明  : 工事情報の登録を行う。
    ' 備考      :
    '------------------------------------------------------------------------------------
    Public Function pKouziinsert(ByRef rusrKouziInfo As basConst.typKouziInfo, ByVal tr As OleDbTransaction) As Short


        Dim strListTouroku As String
        Dim strCreateData As String
        Dim sErrflg As Short
        Dim sCnt As Short
        Dim strTel As String
        Dim strFax As String
        Dim sCntLen As Short
        Dim lngKariBasyo As String
        Dim usrSekouZahyo As typSekouZahyo
        Dim strSQL As String

        ' Errors, and any ExecuteNonQuery result other than -1, both end with the default 0. The
        ' caller's transaction is left as it is.
        On Error GoTo pKouziinsert_Err


        'データなし(0)
        sErrflg = 0

        '----------------------------------------------------------------------------------------------
        '更新SQL文作成
        '----------------------------------------------------------------------------------------------

        '仮置場
        If rusrKouziInfo.intKariBasyo <> -1 Then
            lngKariBasyo = rusrKouziInfo.intKariBasyo
        Else
            lngKariBasyo = "Null"
        End If

        '施工座標
        If Trim(rusrKouziInfo.usrSekouZahyo.strMesh) = "" Then
            usrSekouZahyo.strMesh = ""
        Else
            usrSekouZahyo.strMesh = rusrKouziInfo.usrSekouZahyo.strMesh
        End If

        If Trim(rusrKouziInfo.usrSekouZahyo.strKeido) = "" Then
            usrSekouZahyo.strKeido = "Null"
        Else
            usrSekouZahyo.strKeido = rusrKouziInfo.usrSekouZahyo.strKeido
        End If

        If Trim(rusrKouziInfo.usrSekouZahyo.strIdo) = "" Then
            usrSekouZahyo.strIdo = "Null"
        Else
            usrSekouZahyo.strIdo = rusrKouziInfo.usrSekouZahyo.strIdo
        End If

        'TEL
        sCntLen = Len(Trim(Replace(rusrKouziInfo.strTel, "-", "")))
        If (sCntLen < 1) Then
            strTel = ""
        Else
            strTel = rusrKouziInfo.strTel
        End If
        'FAX
        sCntLen = Len(Trim(Replace(rusrKouziInfo.strFax, "-", "")))
        If (sCntLen < 1) Then
            strFax = ""
        Else
            strFax = rusrKouziInfo.strFax
        End If


        strListTouroku = ""
        strListTouroku = "INSERT INTO"
        strListTouroku = strListTouroku & " DC_CONSTRUCTION("
        strListTouroku = strListTouroku & " C_DAIB, C_CHUB, "
        strListTouroku = strListTouroku & " C_SYOB, C_SAIB, "
        strListTouroku = strListTouroku & " ENTRY_DATE, SURVEY_RANK, CONSTRUCTION_ID, "
        strListTouroku = strListTouroku & " TEL_NO, FAX_NO, "
        strListTouroku = strListTouroku & " INSIDE_NO, CHARGE_AREA, "
        strListTouroku = strListTouroku & " CHARGE_POST, CHARGE_NAME, "
        strListTouroku = strListTouroku & " CHARGE_E_MAIL_ADDRESS, INFORMATION_RANK, CONSTRUCTION_KIND_CODE, "
        strListTouroku = strListTouroku & " CONSTRUCTION_NAME, AREA_CODE, "
        strListTouroku = strListTouroku & " ADDRESS_JISCODE1, ADDRESS_JISCODE2, "
        strListTouroku = strListTouroku & " CONSTRUCTION_ADDRESS, SI_SECOND_MESH, "
        strListTouroku = strListTouroku & " CONSTRUCTION_LATITUDE, CONSTRUCTION_LONGITUDE, "
        strListTouroku = strListTouroku & " TEMPORARY_PUT_CODE , SURVEY_YEAR , DELETE_FLAG, UPDATE_DATE  "

        ' ORDER_MONEY is added only for rank 2, and its value is added further down under the same
        ' test. Both places must change together, or the column and value counts no longer match.
        If rusrKouziInfo.intTyousaRank = 2 Then
            strListTouroku = strListTouroku & ", ORDER_MONEY "
        End If

        strListTouroku = strListTouroku & ") VALUES ( "

        strSQL = strListTouroku

        strSQL = strSQL & " '" & mSqlStr(rusrKouziInfo.strHatyuDai) & "',"
        strSQL = strSQL & " '" & mSqlStr(rusrKouziInfo.strHatyuTyu) & "',"
        strSQL = strSQL & " '" & mSqlStr(rusrKouziInfo.strHatyuSyo) & "',"
        strSQL = strSQL & " '" & mSqlStr(rusrKouziInfo.strHatyuSai) & "',"
        strSQL = strSQL & "'" & mSqlStr(rusrKouziInfo.strEntryData) & "',"
        strSQL = strSQL & rusrKouziInfo.intTyousaRank & ","
        strSQL = strSQL & rusrKouziInfo.lngID & ","
        strSQL = strSQL & "'" & mSqlStr(strTel) & "','" & mSqlStr(strFax) & "',"
        strSQL = strSQL & "'" & mSqlStr(rusrKouziInfo.strNaisen) & "','" & mSqlStr(rusrKouziInfo.strSyozoku) & "',"
        strSQL = strSQL & "'" & mSqlStr(rusrKouziInfo.strYakuName) & "','" & mSqlStr(rusrKouziInfo.strTantou) & "',"
        strSQL = strSQL & "'" & mSqlStr(rusrKouziInfo.strEMail) & "'," & rusrKouziInfo.intInfoRank & "," & rusrKouziInfo.intKouziKind & ","
        strSQL = strSQL & "'" & mSqlStr(rusrKouziInfo.strKouziName) & "','" & mSqlStr(rusrKouziInfo.strSekouArea) & "',"
        strSQL = strSQL & "'" & mSqlStr(rusrKouziInfo.strSekouKen) & "','" & mSqlStr(rusrKouziInfo.strSekouSiku) & "',"
        strSQL = strSQL & "'" & mSqlStr(rusrKouziInfo.strSekouBasyo) & "','" & mSqlStr(usrSekouZahyo.strMesh) & "',"
        If usrSekouZahyo.strIdo = "Null" Then
            strSQL = strSQL & usrSekouZahyo.strIdo & ","
        Else
            strSQL = strSQL & "'" & mSqlStr(usrSekouZahyo.strIdo) & "',"
        End If
        If usrSekouZahyo.strKeido = "Null" Then
            strSQL = strSQL & usrSekouZahyo.strKeido & ","
        Else
            strSQL = strSQL & "'" & mSqlStr(usrSekouZahyo.strKeido) & "',"
        End If
        ' sErrflg 0 fills DELETE_FLAG, so a new row starts as not deleted. UPDATE_DATE comes from
        ' the record's strUpData.
        strSQL = strSQL & lngKariBasyo & "," & rusrKouziInfo.intTyousaYear & "," & sErrflg & ","
        strSQL = strSQL & "'" & mSqlStr(rusrKouziInfo.strUpData) & "'"

        If rusrKouziInfo.intTyousaRank = 2 Then
            ' The order amount is written as quoted text.
            strSQL = strSQL & ",'" & rusrKouziInfo.curHMoney & "'"
        End If

        strSQL = strSQL & ")"


        '------------------------------------------------------------------------------------------------------------------------
        '更新処理実行
        '------------------------------------------------------------------------------------------------------------------------
        sCnt = gclsDB.ExecuteNonQuery(strSQL, tr)

        If sCnt = -1 Then
            pKouziinsert = -1
            Exit Function
        End If

        Exit Function

pKouziinsert_Err:
        'エラー終了
        Exit Function

    End Function

    '------------------------------------------------------------------------------------
    ' 機能      : 工事情報の更新を行う。
    ' 返り値    : -1(正常終了) 0(異常終了)
    ' 機能説明  : 工事情報の更新を行う。
    ' 備考      :
    '------------------------------------------------------------------------------------
    Public Function pKouziupdate(ByRef rusrKouziInfo As basConst.typKouziInfo, ByVal tr As OleDbTransaction) As Short


        Dim sErrflg As Short
        Dim sCnt As Short
        Dim strTel As String
        Dim strFax As String
        Dim sCntLen As Short
        Dim lngKariBasyo As String
        Dim usrSekouZahyo As typSekouZahyo
        Dim strSQL As String

        'データなし(0)
        sErrflg = 0

        '---------------------------------------------------------------------------------------
        '更新SQL文作成
        '---------------------------------------------------------------------------------------

        '仮置場
        If rusrKouziInfo.intKariBasyo <> -1 Then
            lngKariBasyo = rusrKouziInfo.intKariBasyo
        Else
            lngKariBasyo = "Null"
        End If
        '施工座標
        If Trim(rusrKouziInfo.usrSekouZahyo.strMesh) = "" Then
            usrSekouZahyo.strMesh = ""
        Else
            usrSekouZahyo.strMesh = rusrKouziInfo.usrSekouZahyo.strMesh
        End If

        If Trim(rusrKouziInfo.usrSekouZahyo.strKeido) = "" Then
            usrSekouZahyo.strKeido = "Null"
        Else
            usrSekouZahyo.strKeido = rusrKouziInfo.usrSekouZahyo.strKeido
        End If

        If Trim(rusrKouziInfo.usrSekouZahyo.strIdo) = "" Then
            usrSekouZahyo.strIdo = "Null"
        Else
            usrSekouZahyo.strIdo = rusrKouziInfo.usrSekouZahyo.strIdo
        End If

        'TEL
        sCntLen = Len(Trim(Replace(rusrKouziInfo.strTel, "-", "")))
        If (sCntLen < 1) Then
            strTel = ""
        Else
            strTel = rusrKouziInfo.strTel
        End If
        'FAX
        sCntLen = Len(Trim(Replace(rusrKouziInfo.strFax, "-", "")))
        If (sCntLen < 1) Then
            strFax = ""
        Else
            strFax = rusrKouziInfo.strFax
        End If

        strSQL = ""
        ' ENTRY_DATE is both set and used in the WHERE clause with the same value, so the key does
        ' not change. The field values are prepared the same way as in pKouziinsert.
        strSQL = "UPDATE "
        strSQL = strSQL & " DC_CONSTRUCTION SET"
        strSQL = strSQL & " ENTRY_DATE =  '" & mSqlStr(rusrKouziInfo.strEntryData) & "',"
        strSQL = strSQL & " TEL_NO =  '" & mSqlStr(strTel) & "',"
        strSQL = strSQL & " FAX_NO =  '" & mSqlStr(strFax) & "',"
        strSQL = strSQL & " INSIDE_NO =  '" & mSqlStr(rusrKouziInfo.strNaisen) & "',"
        strSQL = strSQL & " CHARGE_AREA =  '" & mSqlStr(rusrKouziInfo.strSyozoku) & "',"
        strSQL = strSQL & " CHARGE_POST =  '" & mSqlStr(rusrKouziInfo.strYakuName) & "',"
        strSQL = strSQL & " CHARGE_NAME = '" & mSqlStr(rusrKouziInfo.strTantou) & "',"
        strSQL = strSQL & " CHARGE_E_MAIL_ADDRESS =  '" & mSqlStr(rusrKouziInfo.strEMail) & "',"
        strSQL = strSQL & " INFORMATION_RANK =  " & rusrKouziInfo.intInfoRank & ","
        strSQL = strSQL & " CONSTRUCTION_KIND_CODE =  " & rusrKouziInfo.intKouziKind & ","
        strSQL = strSQL & " CONSTRUCTION_NAME =  '" & mSqlStr(rusrKouziInfo.strKouziName) & "',"


        If rusrKouziInfo.intTyousaRank = 2 Then
            strSQL = strSQL & " ORDER_MONEY =  '" & rusrKouziInfo.curHMoney & "',"
        End If

        strSQL = strSQL & " AREA_CODE =  '" & mSqlStr(rusrKouziInfo.strSekouArea) & "',"
        strSQL = strSQL & " ADDRESS_JISCODE1 =  '" & mSqlStr(rusrKouziInfo.strSekouKen) & "',"
        strSQL = strSQL & " ADDRESS_JISCODE2 =  '" & mSqlStr(rusrKouziInfo.strSekouSiku) & "',"
        strSQL = strSQL & " CONSTRUCTION_ADDRESS =  '" & mSqlStr(rusrKouziInfo.strSekouBasyo) & "',"
        strSQL = strSQL & " SI_SECOND_MESH ='" & mSqlStr(usrSekouZahyo.strMesh) & "',"
        '施工座標緯度
        If usrSekouZahyo.strIdo = "Null" Then
            strSQL = strSQL & " CONSTRUCTION_LATITUDE =" & usrSekouZahyo.strIdo & ","
        Else
            strSQL = strSQL & " CONSTRUCTION_LATITUDE ='" & mSqlStr(usrSekouZahyo.strIdo) & "',"
        End If

        '施工座標経度
        If usrSekouZahyo.strKeido = "Null" Then
            strSQL = strSQL & " CONSTRUCTION_LONGITUDE =" & usrSekouZahyo.strKeido & ","
        Else
            strSQL = strSQL & " CONSTRUCTION_LONGITUDE ='" & mSqlStr(usrSekouZahyo.strKeido) & "',"
        End If

        '仮置場
        If lngKariBasyo = "Null" Then
            strSQL = strSQL & " TEMPORARY_PUT_CODE  =  " & lngKariBasyo & ","
        Else
            strSQL = strSQL & " TEMPORARY_PUT_CODE  =  '" & lngKariBasyo & "',"
        End If

        strSQL = strSQL & " SURVEY_YEAR = " & rusrKouziInfo.intTyousaYear & ","
        strSQL = strSQL & " UPDATE_DATE = '" & mSqlStr(rusrKouziInfo.strUpData) & "'"

        ' The full key, including SURVEY_RANK, picks the row, so only the row of this rank is
        ' updated.
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " C_DAIB =  '" & mSqlStr(rusrKouziInfo.strHatyuDai) & "' AND"
        strSQL = strSQL & " C_CHUB =  '" & mSqlStr(rusrKouziInfo.strHatyuTyu) & "' AND"
        strSQL = strSQL & " C_SYOB =  '" & mSqlStr(rusrKouziInfo.strHatyuSyo) & "' AND"
        strSQL = strSQL & " C_SAIB =  '" & mSqlStr(rusrKouziInfo.strHatyuSai) & "' AND"
        strSQL = strSQL & " ENTRY_DATE =  '" & mSqlStr(rusrKouziInfo.strEntryData) & " ' AND"
        strSQL = strSQL & " SURVEY_RANK = " & rusrKouziInfo.intTyousaRank & " AND"
        strSQL = strSQL & " CONSTRUCTION_ID= " & rusrKouziInfo.lngID

        '更新処理実行
        sCnt = gclsDB.ExecuteNonQuery(strSQL, tr)

        If sCnt = -1 Then
            pKouziupdate = -1
            Exit Function
        End If


        pKouziupdate = 0

    End Function

    '------------------------------------------------------------------------------------
    ' 機能      : 土量調査データレコードの削除
    ' 返り値    : -1(正常終了:レコードなしを含む) 0(異常終了)
    ' 機能説明  : 
    ' 備考      :
    '------------------------------------------------------------------------------------
    Public Function pDoryodelete(ByRef rusrKouziInfo As basConst.typKouziInfo, ByVal tr As OleDbTransaction) As Short

        Dim sDelRecCnt As Short
        Dim sCnt As Short
        Dim strSQL As String
        Dim strSQLwork As String
        Dim strWhere As String
        Dim Rs As OleDbDataReader

        On Error GoTo pDoryodelete_Err

        ' The WHERE clause is built once and shared by the count and the delete, so both address
        ' the same rows.
        strWhere = ""
        strWhere = strWhere & " WHERE "
        strWhere = strWhere & " C_DAIB =  '" & mSqlStr(rusrKouziInfo.strHatyuDai) & "' AND "
        strWhere = strWhere & " C_CHUB =  '" & mSqlStr(rusrKouziInfo.strHatyuTyu) & "' AND"
        strWhere = strWhere & " C_SYOB =  '" & mSqlStr(rusrKouziInfo.strHatyuSyo) & "' AND"
        strWhere = strWhere & " C_SAIB =  '" & mSqlStr(rusrKouziInfo.strHatyuSai) & "' AND"
        strWhere = strWhere & " ENTRY_DATE =  '" & mSqlStr(rusrKouziInfo.strEntryData) & " ' AND"
        strWhere = strWhere & " SURVEY_RANK = " & rusrKouziInfo.intTyousaRank & " AND"
        strWhere = strWhere & " CONSTRUCTION_ID= " & rusrKouziInfo.lngID

        strSQLwork = ""
        strSQLwork = strSQLwork & "SELECT COUNT(*) FROM DC_MUD"

        strSQLwork = strSQLwork & strWhere

        ' The count query runs through DataReader, and the reader is closed before the delete
        ' runs.
        gclsDB.DataReader(strSQLwork, Rs)

        If Rs.Read Then
            sDelRecCnt = Rs.Item(0)
        End If

        '  DATAREADERを閉じる
        Rs.Close()
        Rs = Nothing

        ' When no row matches, the routine returns -1 without issuing a DELETE.
        If sDelRecCnt = 0 Then
            pDoryodelete = -1
            Exit Function
        End If

        strSQLwork = ""
        strSQLwork = strSQLwork & "DELETE FROM DC_MUD"

        strSQLwork = strSQLwork & strWhere

        sCnt = gclsDB.ExecuteNonQuery(strSQLwork, tr)

        ' -1 from ExecuteNonQuery is success. Any other result, or an error, returns the default
        ' 0.
        If sCnt = -1 Then
            pDoryodelete = -1
            Exit Function
        End If

        Exit Function

pDoryodelete_Err:
        Exit Function

    End Function

    '------------------------------------------------------------------------------------
    ' 機能      : 工事情報の削除
    ' 返り値    : -1(正常終了:レコードなしを含む) 0(異常終了)
    ' 機能説明  : 工事情報の削除
    ' 備考      :
    '------------------------------------------------------------------------------------
    Public Function pKouzidelete(ByRef rusrKouziInfo As basConst.typKouziInfo, ByVal tr As OleDbTransaction) As Short


        Dim sDelRecCnt As Short
        Dim sCnt As Short
        Dim strSQL As String
        Dim strSQLwork As String
        Dim strWhere As String
        Dim Rs As OleDbDataReader

        On Error GoTo pKouzidelete_Err


        'WHERE文
        strWhere = ""
        strWhere = strWhere & " WHERE "
        strWhere = strWhere & " C_DAIB =  '" & mSqlStr(rusrKouziInfo.strHatyuDai) & "' AND "
        strWhere = strWhere & " C_CHUB =  '" & mSqlStr(rusrKouziInfo.strHatyuTyu) & "' AND"
        strWhere = strWhere & " C_SYOB =  '" & mSqlStr(rusrKouziInfo.strHatyuSyo) & "' AND"
        strWhere = strWhere & " C_SAIB =  '" & mSqlStr(rusrKouziInfo.strHatyuSai) & "' AND"
        strWhere = strWhere & " ENTRY_DATE =  '" & mSqlStr(rusrKouziInfo.strEntryData) & " ' AND"
        strWhere = strWhere & " SURVEY_RANK = " & rusrKouziInfo.intTyousaRank & " AND"
        strWhere = strWhere & " CONSTRUCTION_ID= " & rusrKouziInfo.lngID

        'レコードカウント
        strSQLwork = ""
        strSQLwork = strSQLwork & "SELECT COUNT(*) FROM DC_CONSTRUCTION"

        strSQLwork = strSQLwork & strWhere

        gclsDB.DataReader(strSQLwork, Rs)

        If Rs.Read Then
            sDelRecCnt = Rs.Item(0)
        End If

        '  DATAREADERを閉じる
        Rs.Close()
        Rs = Nothing

        ' Zero matching rows returns -1 without a DELETE.
        If sDelRecCnt = 0 Then
            pKouzidelete = -1
            Exit Function
        End If

        strSQLwork = ""
        strSQLwork = strSQLwork & "DELETE FROM DC_CONSTRUCTION"

        strSQLwork = strSQLwork & strWhere

        sCnt = gclsDB.ExecuteNonQuery(strSQLwork, tr)

        ' -1 is success; any other result, or an error, returns 0.
        If sCnt = -1 Then
            pKouzidelete = -1
            Exit Function
        End If

        Exit Function

pKouzidelete_Err:

        Exit Function

    End Function

    '------------------------------------------------------------------------------------
    ' 機能      : コンボボックスへのデータセット
    ' 返り値    : なし
    ' 機能説明  : ロングコンボボックスイニシャライズ後コンボボックスへのデータセットを行う。
    ' 備考      : 発注中、発注小の場合はスペースを追加する事が必要
    '------------------------------------------------------------------------------------
    Public Sub pSetCombo3(ByRef rcmbDsp As System.Windows.Forms.ComboBox, ByRef rcboDmy As ComboBox, ByRef rpicDmy As PictureBox, ByRef rlblDmy As Label, ByRef rusrList() As typStrCodeData)

        Dim sCnt As Short

        StartComboMsg(rcmbDsp, rcboDmy, rpicDmy, rlblDmy)

        '件数分ループする
        For sCnt = 0 To UBound(rusrList)

            ' mAddSpace takes the array element by reference, so the caller's strSetumei stays
            ' padded or cut after this call, before AddComboItem receives it.
            Call mAddSpace(rusrList(sCnt).strSetumei)

            AddComboItem(rcmbDsp, rusrList(sCnt).strNaiyou, rusrList(sCnt).strSetumei)
        Next sCnt

    End Sub

    '------------------------------------------------------------------------------------
    ' 機能      : スペース追加
    ' 返り値    : なし
    ' 機能説明  : 発注中、発注小の場合、漏れなくスペースを入れる
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mAddSpace(ByRef rsList As String)

        Const M_MEISYOU_LENGTH As Short = 60
        Dim strList As String
        Dim sLen As Short
        Dim sAddLen As Short

        sLen = 0
        sAddLen = 0

        '発注中、発注小の場合はスペースを入れる
        strList = rsList
        ' The length is measured with VBStrings.LenB against the fixed width of 60.
        sLen = VBStrings.LenB(strList)

        '既定長未満のとき
        If sLen < M_MEISYOU_LENGTH Then

            sAddLen = M_MEISYOU_LENGTH - sLen

            strList = strList + Space(sAddLen)

            '既定長をあふれているとき
        ElseIf sLen > M_MEISYOU_LENGTH Then

            strList = VBStrings.MidB(strList, 1, M_MEISYOU_LENGTH)

        End If

        ' Two full-width spaces are appended in every case, after the padding or cutting.
        strList = strList + "　　"

        rsList = strList

    End Sub

    '------------------------------------------------------------------------------------
    ' 機能      : SQL文字列リテラル用の変換
    ' 返り値    : 変換後文字列
    ' 機能説明  : シングルクォートを二重にする
    ' 備考      :
    '------------------------------------------------------------------------------------
    Private Function mSqlStr(ByVal rstrValue As String) As String
        ' Doubling each single quote lets the value be placed between quotes in the SQL text.
        ' Numbers are concatenated directly without this step.
        mSqlStr = Replace(rstrValue, "'", "''")
    End Function

End Module
