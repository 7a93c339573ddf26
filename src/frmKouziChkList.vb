' Lists construction works found with the search form's criteria in a checkbox grid, in one of
' three modes chosen by gintMainSel: restoring deleted works (mode 0 with gintTyousaSel 2),
' exporting soil-volume survey data (1) or printing the registered list (3). On load, one loader
' per mode runs the search query and checks each result row with a second per-key query. It merges
' adjacent rows that share the same five-column key into one grid row, sorts the rows by a numeric
' key and fills the grid, keeping the key columns hidden. On Execute, mSetSelKouziChk copies the
' checked rows into the shared gusrSelKouziChk array; the restore path passes that array to
' mHukugen, and the other modes open their next form. Closing shows the search form again unless
' blnUnLoad was set after another form was opened.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmKouziChkList
	Inherits System.Windows.Forms.Form
	
	'=========================================================
	'   機能：登録工事リストの表示
	'   返り値：
	'
	'   機能説明：
	'   選択されたデータを表示する
	'
	'   備考:
	'
	'   更新日時：
	'   更新内容:
	'=========================================================
	
	Private blnLoad As Boolean = False
	''' <summary>
	''' Set to True just before this form closes itself after opening the export, print or
	''' registration form. FormClosing passes it to mReturn so the search form does not reappear
	''' over that form. blnLoad, set in Load, keeps RecalcLayout from running before the starting
	''' size and margins are captured.
	''' </summary>
	Private blnUnLoad As Boolean = False
	''' <summary>
	''' Gap in twips between the grid's right edge and the form's right edge, captured once at load
	''' and kept constant by RecalcLayout as the form is resized.
	''' </summary>
	Private WMin As Integer
	''' <summary>
	''' Gap in twips between the grid's bottom edge and the form's bottom edge, captured and kept
	''' the same way as WMin.
	''' </summary>
	Private HMin As Integer
	''' <summary>
	''' Right-edge gap of lblTitle, so the title label stretches with the form.
	''' </summary>
	Private WtitleMin As Integer
	''' <summary>
	''' Right-edge gap of lblTitleback, kept the same way as the title label's gap.
	''' </summary>
	Private WtitlebackMin As Integer
	''' <summary>
	''' Form width and height in twips at load, used as a minimum: RecalcLayout(False) grows the
	''' form back to these values if the user shrinks it below them.
	''' </summary>
	Private WDif As Integer
	Private HDif As Integer
	
	
	'====================================================================
	' 処理名　:mReturn(検索フォームを表示する)
	' 機能　　：検索フォームを表示する
	' 返り値　：なし
	' 機能説明：
	' 備考　　：
	' 更新日時：
	'====================================================================
	Private Sub mReturn(ByRef blnUnload As Boolean)
		
		' Raised on every call, whether or not the search form is shown again.
		gblnKensakuKeep = True
		
		' True means another form has already been opened, so the search form stays hidden; only
		' the False case retitles and shows it.
		If Not blnUnload Then
			
			' The search form's title is set to match the mode being returned to; any mode other
			' than 0 with sub-mode 2, 1 or 3 leaves the current title as it is.
			Select Case gintMainSel
				
				Case 0
					Select Case gintTyousaSel
						
						Case 2
							frmKensaku.lblTitle.Text = "削除データの復元"
					End Select
				Case 1
					frmKensaku.lblTitle.Text = "公共工事土量調査データ出力"
				Case 3 '登録工事の印刷
					frmKensaku.lblTitle.Text = "登録工事一覧表印刷"
				Case Else
			End Select
			
			frmKensaku.Show()
		End If
	End Sub
	
	'====================================================================
	' 処理名　:cmdReturn_Click(「もどる」ボタンを押した時の処理)
	' 機能　　：「もどる」ボタンを押した時の処理
	' 返り値　：なし
	' 機能説明：
	' 　「もどる」ボタンを押した時の処理
	' 備考　　：
	' 更新日時：
	'====================================================================
	Private Sub cmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
		
		' Close raises FormClosing with CloseReason.UserClosing, which calls mReturn(blnUnLoad);
		' with blnUnLoad still False, that call retitles and shows the search form.
		Me.Close()
		' This later call passes True, so it only sets gblnKensakuKeep and does not show the
		' search form a second time.
		mReturn(True)
		
	End Sub
	
	'====================================================================
	' 処理名　:cmdAllOff_Click(「すべて解除」ボタンを押した時の処理)
	' 機能　　：「すべて解除」ボタンを押した時の処理
	' 返り値　：なし
	' 機能説明：
	' 　「すべて解除」ボタンを押した時の処理
	' 備考　　：
	' 更新日時：
	'====================================================================
	Private Sub cmdAllOff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAllOff.Click
		
		Dim I As Short
		
		' Clears every checkbox, including the read-only ones that the export loader locks;
		' mSetSelKouziChk ignores read-only rows anyway.
		For I = 0 To gridView.Rows.Count - 1
			gridView.Item(0, I).Value = False
		Next 
	End Sub
	
	'====================================================================
	' 処理名　:cmdAllOn_Click(「すべて選択」ボタンを押した時の処理)
	' 機能　　：「すべて選択」ボタンを押した時の処理
	' 返り値　：なし
	' 機能説明：
	' 　「すべて選択」ボタンを押した時の処理
	' 備考　　：
	' 更新日時：
	'====================================================================
	Private Sub cmdAllOn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAllOn.Click
		
        Dim I As Short

        ' In the restore mode every row is checked. In the other modes read-only checkbox cells,
        ' which mGetDBDataFOut sets for works without soil-volume data, are left as they are so
        ' they cannot be selected.
        If gintMainSel = 0 Then
            For I = 0 To gridView.Rows.Count - 1
                gridView.Item(0, I).Value = True
            Next
        Else
            For I = 0 To gridView.Rows.Count - 1
                If gridView.Item(0, I).ReadOnly <> True Then
                    gridView.Item(0, I).Value = True
                End If
            Next
        End If
	End Sub
	
	'====================================================================
	' 処理名　:cmdKakutei_Click(「実行」ボタンを押した時の処理)
	' 機能　　：「実行」ボタンを押した時の処理
	' 返り値　：なし
	' 機能説明：
	' 　「実行」ボタンを押した時の処理
	' 備考　　：
	' 更新日時：
	'====================================================================
	Private Sub cmdKakutei_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKakutei.Click
		
        Dim intResult As Short
		Dim intFuncRet As Integer
		Dim strMsg As String
		Dim Arg As Object = Nothing
		
		' mSetSelKouziChk returns -1 (True) when at least one row was copied into gusrSelKouziChk
		' and 0 when nothing was checked; each mode below rejects the 0 case with a message and
		' keeps the form open.
		intFuncRet = mSetSelKouziChk 'rusrselkouziに選択された候補を設定する
		
		'利用条件確認
		Select Case gintMainSel
			Case 0 '入力
				Select Case gintTyousaSel
					Case 2 '工事削除復元
						
						If intFuncRet <> -1 Then
							strMsg = "マークされている工事情報はありません。"
							intResult = pPutErrMsg(strMsg, 4, "公共工事土量調査入力システム", Arg)
							Exit Sub
						End If
						
						strMsg = "選択した工事情報を復元します。" & vbCrLf & "よろしいですか？"
						
						' Style 1 asks for confirmation; only a result of 1 continues, and any
						' other answer leaves the form open with the marks unchanged.
						intResult = pPutErrMsg(strMsg, 1, "公共工事土量調査入力システム", Arg)
						If intResult <> 1 Then
							Exit Sub
						End If
						
                        ' mHukugen clears DELETE_FLAG for each selected entry and reports the
                        ' restored count itself; its return value is always -1 and is not checked
                        ' here.
                        intResult = mHukugen(gusrSelKouziChk)
						
						frmTouroku.Show()
						' blnUnLoad is set before Close so the FormClosing handler does not also
						' show the search form over frmTouroku.
						blnUnLoad = True
						Me.Close()
						
                End Select

            Case 1 '土量調査データ出力
                If intFuncRet <> -1 Then
                    strMsg = "マークされている工事情報はありません。"
                    intResult = pPutErrMsg(strMsg, 4, "公共工事土量調査入力システム", Arg)
                    Exit Sub
                End If

                ' The export form is shown first; blnUnLoad then keeps the Close at the end of
                ' this method from reopening the search form.
                frmSelectFile.Show()
                blnUnLoad = True
            Case 3 '登録工事の印刷
                If intFuncRet <> -1 Then
                    strMsg = "マークされている工事情報はありません。"
                    intResult = pPutErrMsg(strMsg, 4, "公共工事土量調査入力システム", Arg)
                    Exit Sub
                End If

                frmItiranPrint.Show()
                blnUnLoad = True
            ' Modes without a branch here leave blnUnLoad False, so the Close below returns the
            ' user to the search form.
            Case Else
		End Select
		
		' For the export and print cases this Close raises FormClosing with blnUnLoad True, so
		' mReturn only sets gblnKensakuKeep.
		Me.Close()
	End Sub
	
	'====================================================================
	' 処理名　:mHukugen(工事の復元処理を行う関数)
	' 機能　　：工事の復元処理を行う関数
	' 返り値　：-1
	' 機能説明：
	' 　工事の復元処理を行う関数
	' 備考　　：
	' 更新日時：
	'====================================================================
    Private Function mHukugen(ByRef rusrSelKouziChk() As typSelKouzi) As Short

        Dim listKey As Short
        Dim intResult As Short
        Dim ret As Short
        Dim strMsg As String
        Dim Arg As Object = Nothing
        Dim strPreKensakuKey As typSelKouzi
        Dim lngDelKensu As Short

        ' The previous-key buffer starts blank with ID 0, so the first entry is compared against
        ' an empty key and counts once.
        strPreKensakuKey.strHatyuDai = ""
        strPreKensakuKey.strHatyuTyu = ""
        strPreKensakuKey.strHatyuSyo = ""
        strPreKensakuKey.strHatyuSai = ""
        strPreKensakuKey.strEntryData = ""
        strPreKensakuKey.intSurbeyRank = 0
        strPreKensakuKey.lngKouziID = 0

        lngDelKensu = 0

        ' gusrSelKouziChk is used from index 1; index 0 is the unused slot left by ReDim in
        ' mSetSelKouziChk. When only that slot exists, the loop runs zero times.
        For listKey = 1 To UBound(rusrSelKouziChk)
            ' Passing 0 clears DELETE_FLAG. mUpDelFlg returns -1 after commit and 0 after
            ' rollback, and True equals -1, so only committed updates add to the count.
            intResult = mUpDelFlg(rusrSelKouziChk(listKey), 0)
            If intResult = True Then
                lngDelKensu = lngDelKensu + 1
            End If

            With rusrSelKouziChk(listKey)
                '検索キーが前のものと同じであれば件数を重複して数えない
                '　検索したキーがあらかじめ平成１５年調査と平成１６年調査の
                '　両方を取得してくるため二重に取得してくるケースがある。
                '　その時の処理として前回のキーと現在のキーを比較するようにする

                If strPreKensakuKey.lngKouziID = rusrSelKouziChk(listKey).lngKouziID And
                    strPreKensakuKey.strEntryData = rusrSelKouziChk(listKey).strEntryData And
                    strPreKensakuKey.strHatyuDai = rusrSelKouziChk(listKey).strHatyuDai And
                    strPreKensakuKey.strHatyuTyu = rusrSelKouziChk(listKey).strHatyuTyu And
                    strPreKensakuKey.strHatyuSai = rusrSelKouziChk(listKey).strHatyuSai And
                    strPreKensakuKey.strHatyuSyo = rusrSelKouziChk(listKey).strHatyuSyo Then

                    ' mSetSelKouziChk turns a grid row with ranks "12" into two consecutive
                    ' entries that differ only in intSurbeyRank, which is not compared here.
                    ' Example: entries (ID 5, rank 1) and (ID 5, rank 2) both commit, giving a
                    ' count of 2; the second matches the first, so the message reports 1.
                    lngDelKensu = lngDelKensu - 1
                End If

                ' The whole entry is remembered so the next iteration compares its key fields
                ' against this one.
                strPreKensakuKey = rusrSelKouziChk(listKey)

            End With

        Next

        ' The count reaches the user only through this message box; the caller receives no count.
        strMsg = lngDelKensu & "件の削除データを復元しました。"
        intResult = pPutErrMsg(strMsg, 4, "公共工事土量調査入力システム", Arg)

		' The result is -1 even when some or all updates were rolled back.
		ret = -1
        mHukugen = ret

    End Function

    ''' <summary>
    ''' Sets DELETE_FLAG to rintOnOff and stamps UPDATE_DATE on the DC_CONSTRUCTION rows that match
    ''' all seven key fields of the entry, inside a transaction of its own. Each entry is therefore
    ''' committed or rolled back separately. Returns -1 after commit and 0 after rollback.
    ''' </summary>
    Private Function mUpDelFlg(ByRef rusrSelKouziChk As typSelKouzi, ByRef rintOnOff As Short) As Short
        Dim ret As Short
        Dim strSQL As String
        Dim strTime As String
		Dim gTrans As System.Data.OleDb.OleDbTransaction = Nothing
		
		On Error GoTo ER2
		strTime = pGetRegTime
		
		' Each call opens its own transaction, so an entry already restored stays restored even if
		' a later entry fails.
		gTrans = gclsDB.BeginTansaction()
		
		'DB更新
		With rusrSelKouziChk
			
			strSQL = ""
            strSQL = strSQL & "UPDATE DC_CONSTRUCTION SET DELETE_FLAG = " & rintOnOff & " ,"
            strSQL = strSQL & " UPDATE_DATE = " & strTime & " WHERE"

            ' String key values have their single quotes doubled so they stay inside the SQL
            ' literals; the rank and ID are inserted as numbers.
            strSQL = strSQL & " C_DAIB =  '" & Replace(.strHatyuDai, "'", "''") & "' And"
            strSQL = strSQL & " C_CHUB =  '" & Replace(.strHatyuTyu, "'", "''") & "' AND"
            strSQL = strSQL & " C_SYOB =  '" & Replace(.strHatyuSyo, "'", "''") & "' AND"
            strSQL = strSQL & " C_SAIB =  '" & Replace(.strHatyuSai, "'", "''") & "' AND"
            strSQL = strSQL & " ENTRY_DATE =  '" & Replace(.strEntryData, "'", "''") & " ' AND"
            strSQL = strSQL & " SURVEY_RANK= " & .intSurbeyRank & " AND"
            strSQL = strSQL & " CONSTRUCTION_ID= " & .lngKouziID

			ret = gclsDB.ExecuteNonQuery(strSQL, gTrans)
			
		End With
		
		' Only a return of -1 from gclsDB.ExecuteNonQuery counts as success; any other value goes
		' to the same rollback path as a runtime error.
		If ret = -1 Then
		Else
			GoTo ER2
		End If
		
		gTrans.Commit()
		gTrans = Nothing
		mUpDelFlg = -1
		Exit Function
		
' Reached through On Error or through the failed-result jump; rolls back and returns 0, so
' mHukugen leaves the entry out of its count.
ER2: 
		gTrans.Rollback()
		gTrans = Nothing
		mUpDelFlg = 0
		Exit Function
	End Function
	
	'====================================================================
	' 処理名　:frmKouziChkList_Load(フォームが読み込まれる時発生)
	' 機能　　：フォームが読み込まれる時発生
	' 返り値　：なし
	' 機能説明：
	' 　「フォームが読み込まれる時発生」
	' 　・データベースから工事情報の取得
	' 　・工事リストの初期化
	' 備考　　：
	' 更新日時：
	'====================================================================
	Private Sub frmKouziChkList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Dim ret As Integer
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' blnLoad must be True before RecalcLayout(True) runs; otherwise that call returns without
		' capturing the starting size and margins that later resizes depend on.
		blnLoad = True
		
		RecalcLayout(True)
		
        gridView.Refresh()
		
		'DBから工事情報をセット
		Erase gusrSelKouziChk
		' Clearing the shared selection array leaves a single unused slot 0, so entries left from
		' an earlier visit cannot reach mHukugen.
		ReDim gusrSelKouziChk(0)
		
		' One loader runs per mode. Each returns -1 or 0 and shows its own error message, so ret
		' is not inspected. Mode 0 with any sub-mode other than 2 leaves the grid empty.
		Select Case gintMainSel
			Case 0 '入力
				
				Select Case gintTyousaSel
					Case 2 '削除データの復元
						
						lblmsg.Text = "復元工事のチェックボックス(レ印)をつけてください。レ印のついている工事だけ復元されます。"
						lblTitle.Text = "削除データの復元"
                        lblListName.Text = "復元工事リスト"
						
						ret = mGetDBDataHukugen(gusrKensakuInfo)
                        ' lblTyuui stays visible only in the export mode, where rows without
                        ' soil-volume data are locked.
                        lblTyuui.Visible = False
                End Select
            Case 1 '土量調査データ出力
                ret = mGetDBDataFOut(gusrKensakuInfo)
            Case 3 '登録工事の印刷

                ret = mGetDBData(gusrKensakuInfo)
                lblTyuui.Visible = False
        End Select

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    '====================================================================
    ' 処理名　:mGetDBDataHukugen(工事情報の取得)
    ' 機能　　：工事情報の取得
    ' 返り値　：-1:正常　0:エラー
    ' 機能説明：
    ' 　「データベースから工事情報の取得（復元処理）」
    ' 備考　　：
    ' 更新日時：
    '====================================================================
    Private Function mGetDBDataHukugen(ByRef rusrKensakuInfo As typKensakuInfo) As Short

        Dim strSQL As String = "" '全データを検索するSQL
        Dim strOption As String = ""
        Dim intFaterRec As Integer
        Dim rsDataSet As System.Data.DataTable
        Dim rstDataSet2 As System.Data.DataTable '同KEY工事が異なる現地に複数件ないか確認するRS

        Dim intChildRec As Integer
        Dim intChildCount As Short '登録されているデータの本数を数えるためのバッファ
        Dim intColumn As Short
        Dim intRow As Short
        Dim strConv As String
        Dim intTyousaRank As Short       '調査ランク
        Dim intFlg As Boolean

        Dim intMaxGrid As Short
        Dim intColCount As Short
        Dim lngGridRow As Short
        Dim intDelFlg As Short
        Dim intDelFalse As Short
        Dim I As Short
        Dim varBarea As String     '調査ランク
        Dim mgrdKouziData(,) As String
        Dim strAry(6) As String
        Dim strSelectAreas(6) As String
        Dim strSELECT_GYOUMUNO(6) As String

        ' mgrdKouziData columns are fixed: 2 ID, 3 and 4 status for the first and second survey
        ' rank, 5 orderer, 6 kind, 7 name, 8 location, 9 to 13 the five key values, 14 the survey
        ' ranks. Grid column = array column - 1. Grid column 0 is the checkbox, so array column 1
        ' and array row 0 are never filled.
        intColCount = 14
        ReDim mgrdKouziData(intColCount, 0)
        ' Array columns after intMaxGrid are hidden once the grid is filled, but mSetSelKouziChk
        ' still reads them.
        intMaxGrid = 8

        'エラー処理
        On Error GoTo ErrHandler

        ' The first five names form the key that groups result rows; SURVEY_RANK is read
        ' separately and appended to the merged row.
        strAry(1) = "C_DAIB"
        strAry(2) = "C_CHUB"
        strAry(3) = "C_SYOB"
        strAry(4) = "C_SAIB"
        strAry(5) = "ENTRY_DATE"
        strAry(6) = "SURVEY_RANK"

        ' pGetKoujiSQLString builds the search query from the criteria in rusrKensakuInfo; each
        ' resulting row is then checked with a second, per-key query.
        pGetKoujiSQLString(rusrKensakuInfo, strSQL)
        rsDataSet = gclsDB.GetDataTable(strSQL)

        gridView.ColumnCount = intColCount

        lngGridRow = 0
        For intFaterRec = 0 To rsDataSet.Rows.Count - 1
            For I = 1 To 5
                strSelectAreas(I) = rsDataSet.Rows(intFaterRec).Item(strAry(I))
            Next I
            varBarea = rsDataSet.Rows(intFaterRec).Item(strAry(6))
            intChildCount = 0
            ' strOption receives a query for rows matching this row's key and the criteria's
            ' delete flag; its row count decides how the status columns are filled.
            Call pGetKoujiSQLStringSel(strSelectAreas, rusrKensakuInfo.intDeleteFlg, strOption) 'チェック
            ' Starting at -1 and adding 1 leaves intChildRec at 0 for one row and at 1 when
            ' exactly two rows come back, so details are read from the last row fetched.
            intChildRec = -1    '20030808new
            rstDataSet2 = gclsDB.GetDataTable(strOption)
            intChildCount = rstDataSet2.Rows.Count
            intChildRec = intChildRec + 1
            ' With exactly two rows, the first row's DELETE_FLAG goes to intDelFlg for the first
            ' rank column and the second row's to intDelFalse for the second. Any other count is
            ' handled as a single row, using row 0.
            If intChildCount = 2 Then
                intDelFlg = CInt(rstDataSet2.Rows(intChildRec).Item("DELETE_FLAG"))
                intChildRec = intChildRec + 1
                intDelFalse = CInt(rstDataSet2.Rows(intChildRec).Item("DELETE_FLAG"))
            End If

            If intChildCount > 0 Then
                intFlg = True
                For I = 1 To 5
                    ' The comparison is against the key of the previous result row, so only
                    ' adjacent rows with the same key are merged into one grid row.
                    If strSelectAreas(I) <> strSELECT_GYOUMUNO(I) Then
                        intFlg = False : Exit For
                    End If
                Next
                If intFlg = False Then
                    lngGridRow = lngGridRow + 1
                    ' ReDim Preserve can grow only the last dimension, which is why grid rows are
                    ' the second index.
                    ReDim Preserve mgrdKouziData(intColCount, lngGridRow)
                    mgrdKouziData(2, lngGridRow) = rstDataSet2.Rows(intChildRec).Item("CONSTRUCTION_ID")
                    intDelFalse = rstDataSet2.Rows(intChildRec).Item("DELETE_FLAG") '20030715

                    If intChildCount = 2 Then '同じ工事が複数ある時
                        ' Two matching rows: each column shows the deleted mark or "○" according
                        ' to its own row's DELETE_FLAG.
                        If intDelFlg = 1 Then
                            mgrdKouziData(3, lngGridRow) = "削除工事"
                        Else
                            mgrdKouziData(3, lngGridRow) = "○"
                        End If

                        If intDelFalse = 1 Then
                            mgrdKouziData(4, lngGridRow) = "削除工事"
                        Else
                            mgrdKouziData(4, lngGridRow) = "○"
                        End If
                    Else    '同じ工事は複数ない時
                        ' With one deleted row, its SURVEY_RANK picks the column. Rank 1 marks the
                        ' first column deleted and puts a dash in the second; rank 2 shows the
                        ' first as present and the second deleted. Any other rank leaves both
                        ' columns empty.
                        If intDelFalse = 1 Then '20030715
                            intTyousaRank = CInt(rstDataSet2.Rows(intChildRec).Item("SURVEY_RANK"))
                            If intTyousaRank = 1 Then
                                mgrdKouziData(3, lngGridRow) = "削除工事"  '20030715
                                mgrdKouziData(4, lngGridRow) = "―"  '20030715
                            ElseIf intTyousaRank = 2 Then
                                mgrdKouziData(3, lngGridRow) = "○"
                                mgrdKouziData(4, lngGridRow) = "削除工事"
                            End If
                        Else
                            mgrdKouziData(3, lngGridRow) = "○"
                            mgrdKouziData(4, lngGridRow) = "―"  '20030715
                        End If
                    End If
                    ' The orderer column joins N_SYOB and N_SAIB with a full-width space.
                    strConv = CStr(rstDataSet2.Rows(intChildRec).Item("N_SYOB")) & "　" & CStr(rstDataSet2.Rows(intChildRec).Item("N_SAIB"))
                    '発注機関
                    mgrdKouziData(5, lngGridRow) = strConv
                    '工事種類
                    mgrdKouziData(6, lngGridRow) = rstDataSet2.Rows(intChildRec).Item("CONSTRUCTION_KIND_CONTENTS")
                    '工事名称
                    mgrdKouziData(7, lngGridRow) = rstDataSet2.Rows(intChildRec).Item("CONSTRUCTION_NAME")
                    '施工場所
                    strConv = CStr(rstDataSet2.Rows(intChildRec).Item("STATE_NAME")) & CStr(rstDataSet2.Rows(intChildRec).Item("MUNICIPALITIES_NAME")) & CStr(rstDataSet2.Rows(intChildRec).Item("CONSTRUCTION_ADDRESS"))
                    mgrdKouziData(8, lngGridRow) = strConv
                    For I = 1 To 5
                        mgrdKouziData(8 + I, lngGridRow) = strSelectAreas(I)
                    Next I
                    mgrdKouziData(14, lngGridRow) = varBarea
                Else
                    ' A repeated key only appends its rank to the previous grid row, so column 14
                    ' becomes "12" when ranks 1 and 2 arrive in that order; mSetSelKouziChk later
                    ' splits such a value into two entries.
                    mgrdKouziData(14, lngGridRow) = mgrdKouziData(14, lngGridRow) & varBarea
                End If
            End If
            For I = 1 To 5 'strSELECT_GYOUMUNO()への格納
                strSELECT_GYOUMUNO(I) = strSelectAreas(I)
            Next I
        Next intFaterRec

        ' The count shown is the number of merged grid rows, not the number of query rows.
        lblTourokuNum.Text = lngGridRow

        ' mDataSort reorders mgrdKouziData in place: arrays are reference types, so its ByVal
        ' parameter still refers to this array.
        mDataSort(mgrdKouziData)

        gridView.RowCount = lngGridRow
        For intRow = 1 To lngGridRow
            For intColumn = 2 To intColCount
                ' Array row n goes to grid row n-1 and array column c to grid column c-1, leaving
                ' grid column 0 for the checkbox.
                gridView(intColumn - 1, intRow - 1).Value = mgrdKouziData(intColumn, intRow)

                ' In the two status columns, deleted marks are drawn blue and other marks are
                ' centered.
                If intColumn = 3 Or intColumn = 4 Then
                    If mgrdKouziData(intColumn, intRow) = "削除工事" Then
                        gridView(intColumn - 1, intRow - 1).Style.ForeColor = System.Drawing.Color.Blue
                    Else
                        gridView(intColumn - 1, intRow - 1).Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next
        Next

        ' Array columns 9 to 14 land in grid columns 8 to 13, which are hidden but keep the key
        ' and ranks that mSetSelKouziChk reads back.
        For I = intMaxGrid + 1 To intColCount
            gridView.Columns.Item(I - 1).Visible = False
        Next

        '列幅オートフィット
        gridView.AutoResizeColumns()

        gridView.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        mGetDBDataHukugen = -1
        Exit Function

' Runtime errors in this method, or in mDataSort, which has no handler of its own, land here; the
' grid may be left partly filled.
ErrHandler:
        Call pPutErrMsg("工事情報の取得に失敗しました。" & vbCrLf & Err.Description, 0, "公共工事土量調査入力システム")
        mGetDBDataHukugen = 0
        Exit Function
    End Function

    ''' <summary>
    ''' Sorts rows 1 to UBound(strData, 2) in ascending order of a number built from columns 9 to 12
    ''' followed by the ID in column 2 padded to ten digits. Example: "1","2","3","4" and ID "57"
    ''' give "1234" &amp; "0000000057", which CLng turns into 12340000000057. Column 13 and the
    ''' ranks take no part in the order.
    ''' </summary>
    Private Sub mDataSort(ByVal strData(,) As String)

        Dim intRow As Short
        Dim intColumn As Short
        Dim intNRow As Short
        Dim strRow(UBound(strData, 1)) As String 'tmp
        Dim strZcode As String
        Dim lngRowcode As Long
        Dim lngNRowcode As Long
        Dim strSaiban() As String

        '****** 発番でソート *********
        '   大分類・中分類・小分類・細分類・工事IDを連結したコードで並べ替える
        strZcode = "0000000000"

        ' Exchange sort: each later row is compared with the row at intRow, and a smaller one is
        ' swapped up, so position intRow ends up holding the smallest remaining code. With zero or
        ' one row the outer loop does not run.
        For intRow = 1 To UBound(strData, 2) - 1
            ' 行のコード生成
            ReDim strSaiban(4)
            strSaiban(0) = strData(9, intRow)   '大発番
            strSaiban(1) = strData(10, intRow)  '中発番
            strSaiban(2) = strData(11, intRow)  '小発番
            strSaiban(3) = strData(12, intRow)  '細発番
            strSaiban(4) = Format(CInt(strData(2, intRow)), strZcode)
            ' CLng raises an error when the joined text is not numeric or exceeds the Long range;
            ' the calling loader's On Error handler catches it.
            lngRowcode = CLng(String.Concat(strSaiban))

            For intNRow = intRow + 1 To UBound(strData, 2)
                ReDim strSaiban(4)
                strSaiban(0) = strData(9, intNRow)
                strSaiban(1) = strData(10, intNRow)
                strSaiban(2) = strData(11, intNRow)
                strSaiban(3) = strData(12, intNRow)
                strSaiban(4) = Format(CInt(strData(2, intNRow)), strZcode)
                lngNRowcode = CLng(String.Concat(strSaiban))
                '****** ソート ******
                If lngRowcode > lngNRowcode Then
                    ' 入れ替えキー1をtmpへ
                    For intColumn = 1 To UBound(strData, 1)
                        ' Columns from 1 upward are swapped so the row moves as a unit; strRow is
                        ' sized to the column bound to serve as the buffer.
                        strRow(intColumn) = strData(intColumn, intRow)
                    Next
                    ' キー2をキー1へ
                    For intColumn = 1 To UBound(strData, 1)
                        strData(intColumn, intRow) = strData(intColumn, intNRow)
                    Next
                    'tmpをキー2へ
                    For intColumn = 1 To UBound(strData, 1)
                        strData(intColumn, intNRow) = strRow(intColumn)
                    Next

                    ' Keeping the smaller code lets later comparisons in this pass test against
                    ' the row now held at intRow.
                    lngRowcode = lngNRowcode
                End If
            Next
        Next

    End Sub

    '====================================================================
    ' 処理名　:mGetDBData(工事情報の取得)
    ' 機能　　：工事情報の取得
    ' 返り値　：-1:正常　0:エラー
    ' 機能説明：
    ' 　「データベースから工事情報の取得」
    ' 備考　　：
    ' 更新日時：
    '====================================================================
    Private Function mGetDBData(ByRef rusrKensakuInfo As typKensakuInfo) As Short

        Dim bflgDoryoku As Boolean
        Dim intFlg As Boolean
        Dim rsDataSet As System.Data.DataTable
        Dim rstDoryokuConb As System.Data.OleDb.OleDbDataReader
        Dim rstDataSet2 As System.Data.DataTable '同KEY工事が異なる現地に複数件ないか確認するRS
        Dim intColumn As Short
        Dim intChildCount As Short '登録されているデータの本数を数えるためのバッファ
        Dim lngGridRow As Short
        Dim intColCount As Short
        Dim intFaterRec As Integer
        Dim I As Short
        Dim intMaxGrid As Short
        Dim intRow As Short
        Dim strConv As String
        Dim mgrdKouziData(,) As String
        Dim varBarea As String     '調査ランク
        Dim strAry(6) As String
        Dim strSelectAreas(6) As String
        Dim strSELECT_GYOUMUNO(6) As String
        Dim strSQL As String = "" '全データを検索するSQL
        Dim strSQL3 As String
        Dim strOption As String = ""
        Dim intChildRec As Integer

        strSQL3 = ""
        rstDoryokuConb = Nothing
        intColCount = 14
        ReDim mgrdKouziData(intColCount, 0)
        intMaxGrid = 8

        On Error GoTo ErrHandler

        strAry(1) = "C_DAIB"
        strAry(2) = "C_CHUB"
        strAry(3) = "C_SYOB"
        strAry(4) = "C_SAIB"
        strAry(5) = "ENTRY_DATE"
        strAry(6) = "SURVEY_RANK"

        pGetKoujiSQLString(rusrKensakuInfo, strSQL)
        rsDataSet = gclsDB.GetDataTable(strSQL)

        gridView.ColumnCount = intColCount

        lngGridRow = 0
        For intFaterRec = 0 To rsDataSet.Rows.Count - 1
            '大発番から順に　変数に抽出
            For I = 1 To 5
                strSelectAreas(I) = rsDataSet.Rows(intFaterRec).Item(strAry(I))
            Next I
            varBarea = rsDataSet.Rows(intFaterRec).Item(strAry(6))
            intChildCount = 0
            Call pGetKoujiSQLStringSel(strSelectAreas, rusrKensakuInfo.intDeleteFlg, strOption) 'チェック
            intChildRec = 0    '20030808new
            rstDataSet2 = gclsDB.GetDataTable(strOption)
            intChildCount = rstDataSet2.Rows.Count
            ' A key is listed only when the soil-volume check finds data. pChkDoryoExistSQLString
            ' receives 1 or 2 according to how many rows the per-key query returned, and one
            ' successful Read is enough.
            bflgDoryoku = False
            If intChildCount = 1 Then
                Call pChkDoryoExistSQLString(strSelectAreas, 1, strSQL3) 'チェック
                Call gclsDB.DataReader(1, strSQL3, rstDoryokuConb)
                If rstDoryokuConb.Read() = True Then
                    bflgDoryoku = True
                End If
                rstDoryokuConb.Close()
                rstDoryokuConb = Nothing
            ElseIf intChildCount = 2 Then
                ' With two rows, details come from the second row (index 1), and with one row from
                ' index 0. Any other count skips the soil-volume check, so bflgDoryoku stays False
                ' and the key is not listed.
                intChildRec = intChildRec + 1
                Call pChkDoryoExistSQLString(strSelectAreas, 2, strSQL3) 'チェック
                Call gclsDB.DataReader(1, strSQL3, rstDoryokuConb)
                If rstDoryokuConb.Read() = True Then
                    bflgDoryoku = True
                End If
                rstDoryokuConb.Close()
                rstDoryokuConb = Nothing
            End If

            ' Keys without a matching row or without soil-volume data produce no grid row, but
            ' their key is still stored below as the previous key.
            If intChildCount > 0 And bflgDoryoku = True Then
                intFlg = True
                For I = 1 To 5
                    If strSelectAreas(I) <> strSELECT_GYOUMUNO(I) Then
                        intFlg = False : Exit For
                    End If
                Next

                If intFlg = False Then
                    lngGridRow = lngGridRow + 1
                    ReDim Preserve mgrdKouziData(intColCount, lngGridRow)
                    mgrdKouziData(2, lngGridRow) = rstDataSet2.Rows(intChildRec).Item("CONSTRUCTION_ID")
                    ' In this mode the first rank is always shown as present; the second column
                    ' shows a dash when only one row matched.
                    mgrdKouziData(3, lngGridRow) = "○"

                    If intChildCount = 2 Then
                        mgrdKouziData(4, lngGridRow) = "○"
                    Else
                        mgrdKouziData(4, lngGridRow) = "―"
                    End If

                    strConv = CStr(rstDataSet2.Rows(intChildRec).Item("N_SYOB")) & "　" & CStr(rstDataSet2.Rows(intChildRec).Item("N_SAIB"))
                    '発注機関
                    mgrdKouziData(5, lngGridRow) = strConv
                    '工事種類
                    mgrdKouziData(6, lngGridRow) = rstDataSet2.Rows(intChildRec).Item("CONSTRUCTION_KIND_CONTENTS")
                    '工事名称
                    mgrdKouziData(7, lngGridRow) = rstDataSet2.Rows(intChildRec).Item("CONSTRUCTION_NAME")
                    '施工場所
                    strConv = CStr(rstDataSet2.Rows(intChildRec).Item("STATE_NAME")) & CStr(rstDataSet2.Rows(intChildRec).Item("MUNICIPALITIES_NAME")) & CStr(rstDataSet2.Rows(intChildRec).Item("CONSTRUCTION_ADDRESS"))
                    mgrdKouziData(8, lngGridRow) = strConv

                    For I = 1 To 5
                        mgrdKouziData(8 + I, lngGridRow) = strSelectAreas(I)
                    Next I
                    mgrdKouziData(8 + I, lngGridRow) = varBarea
                Else
                    ' A repeated key only appends its rank to the last grid row, as in the restore
                    ' loader.
                    mgrdKouziData(14, lngGridRow) = mgrdKouziData(14, lngGridRow) & varBarea
                End If

            End If
            For I = 1 To 5 'strSELECT_GYOUMUNO()への格納
                strSELECT_GYOUMUNO(I) = strSelectAreas(I)
            Next I
        Next intFaterRec

        lblTourokuNum.Text = lngGridRow

        mDataSort(mgrdKouziData)

        gridView.RowCount = lngGridRow

        For intRow = 1 To lngGridRow
            For intColumn = 2 To intColCount
                gridView(intColumn - 1, intRow - 1).Value = mgrdKouziData(intColumn, intRow)
            Next
        Next

        For I = intMaxGrid + 1 To intColCount
            gridView.Columns.Item(I - 1).Visible = False
        Next

        ' Grid columns 2 and 3 hold the two status marks and are centered.
        gridView.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridView.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        '列幅オートフィット
        gridView.AutoResizeColumns()

        gridView.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        mGetDBData = -1
        Exit Function

ErrHandler:
        Call pPutErrMsg("工事情報の取得に失敗しました。" & vbCrLf & Err.Description, 0, "公共工事土量調査入力システム")
        mGetDBData = 0
        Exit Function
    End Function

    '====================================================================
    ' 処理名　:mGetDBDataFOut(工事情報の取得)
    ' 機能　　：工事情報の取得
    ' 返り値　：-1:正常　0:エラー
    ' 機能説明：
    ' 　「データベースから工事情報の取得」
    ' 　土量データが存在しない工事はグレーアウトする
    ' 備考　　：
    ' 更新日時：2004/09/21
    '====================================================================
    Private Function mGetDBDataFOut(ByRef rusrKensakuInfo As typKensakuInfo) As Short

        Dim intDoryoku As Short '土量データの有無（0:あり　1:なし）
        Dim intDelFlg1 As Short '1件目の削除フラグ
        Dim intFlg As Boolean
        Dim rsDataSet As System.Data.DataTable
        Dim rstDoryokuConb As System.Data.OleDb.OleDbDataReader
        Dim rstDataSet3 As System.Data.DataTable
        Dim intColumn As Short
        Dim intChildCount1 As Short '取得件数
        Dim lngGridRow As Short
        Dim intColCount As Short
        Dim intDelFlg As Short
        Dim intFaterRec As Integer
        Dim I As Short
        Dim intMaxGrid As Short
        Dim intRow As Short
        Dim strConv As String
        Dim mgrdKouziData(,) As String
        Dim varBarea As String     '調査ランク
        Dim strAry(6) As String
        Dim strSelectAreas(6) As String
        Dim strSELECT_GYOUMUNO(6) As String
        Dim strSQL As String = "" '全データを検索するSQL
        Dim strSQL3 As String '土量データが存在するかどうかチェックするため
        Dim strOption As String = ""
        Dim intChildCount As Integer

        strSQL3 = ""
        rstDoryokuConb = Nothing
        ' One column more than the other loaders: column 15 holds the soil-volume flag as text,
        ' "0" with data and "1" without, and lands in hidden grid column 14.
        intColCount = 15
        ReDim mgrdKouziData(intColCount, 0)
        intMaxGrid = 8

        On Error GoTo ErrHandler

        strAry(1) = "C_DAIB"
        strAry(2) = "C_CHUB"
        strAry(3) = "C_SYOB"
        strAry(4) = "C_SAIB"
        strAry(5) = "ENTRY_DATE"
        strAry(6) = "SURVEY_RANK"

        pGetKoujiSQLString(rusrKensakuInfo, strSQL)
        rsDataSet = gclsDB.GetDataTable(strSQL)

        ' This row count is replaced by the merged count once all rows are built.
        gridView.RowCount = rsDataSet.Rows.Count
        gridView.ColumnCount = intColCount

        lngGridRow = 0
        For intFaterRec = 0 To rsDataSet.Rows.Count - 1
            '大発番から順に　変数に抽出
            For I = 1 To 5
                strSelectAreas(I) = rsDataSet.Rows(intFaterRec).Item(strAry(I))
            Next I
            varBarea = rsDataSet.Rows(intFaterRec).Item(strAry(6))
            intChildCount1 = 0
            Call pGetKoujiSQLStringSel(strSelectAreas, rusrKensakuInfo.intDeleteFlg, strOption) 'チェック
            ' intChildCount is the row index used to read details: 0 for one row, and 1 after the
            ' increment when two rows come back.
            intChildCount = 0
            rstDataSet3 = gclsDB.GetDataTable(strOption)
            intChildCount1 = rstDataSet3.Rows.Count '取得件数取得
            ' Unlike the print loader, missing soil-volume data does not drop the work; it only
            ' sets intDoryoku to 1 so the row is locked below.
            If intChildCount1 = 1 Then
                Call pChkDoryoExistSQLString(strSelectAreas, 1, strSQL3) 'チェック
                Call gclsDB.DataReader(1, strSQL3, rstDoryokuConb)
                If rstDoryokuConb.Read() = True Then
                    intDoryoku = 0 'DB取得該当件数あり
                Else
                    intDoryoku = 1 'DB取得該当件数なし
                End If
                rstDoryokuConb.Close()
                rstDoryokuConb = Nothing
            ElseIf intChildCount1 = 2 Then
                ' With two rows, the first row's DELETE_FLAG goes to intDelFlg1 for the first
                ' status column; the second row's flag, read below into intDelFlg, sets the second
                ' column.
                intDelFlg1 = CInt(rstDataSet3.Rows(intChildCount).Item("DELETE_FLAG"))
                intChildCount = intChildCount + 1
                Call pChkDoryoExistSQLString(strSelectAreas, 2, strSQL3) 'チェック
                Call gclsDB.DataReader(1, strSQL3, rstDoryokuConb)
                If rstDoryokuConb.Read() = True Then
                    intDoryoku = 0 'DB取得該当件数あり
                Else
                    intDoryoku = 1 'DB取得該当件数なし
                End If
                rstDoryokuConb.Close()
                rstDoryokuConb = Nothing
            End If
            If intChildCount1 > 0 Then
                intFlg = True
                For I = 1 To 5
                    If strSelectAreas(I) <> strSELECT_GYOUMUNO(I) Then
                        intFlg = False : Exit For
                    End If
                Next

                If intFlg = False Then
                    lngGridRow = lngGridRow + 1
                    ReDim Preserve mgrdKouziData(intColCount, lngGridRow)
                    mgrdKouziData(2, lngGridRow) = rstDataSet3.Rows(intChildCount).Item("CONSTRUCTION_ID")
                    intDelFlg = CInt(rstDataSet3.Rows(intChildCount).Item("DELETE_FLAG"))

                    If intChildCount1 = 2 Then '同じ工事が複数ある時
                        If intDelFlg1 = 1 Then
                            mgrdKouziData(3, lngGridRow) = "削除工事"
                        Else
                            mgrdKouziData(3, lngGridRow) = "○"
                        End If

                        If intDelFlg = 1 Then
                            mgrdKouziData(4, lngGridRow) = "削除工事"
                        Else
                            mgrdKouziData(4, lngGridRow) = "○"
                        End If
                    Else    '同じ工事は複数ない時
                        ' With one row, its own delete flag decides the first column and the
                        ' second always shows a dash.
                        If intDelFlg = 1 Then
                            mgrdKouziData(3, lngGridRow) = "削除工事"  '20030715
                        Else
                            mgrdKouziData(3, lngGridRow) = "○"
                        End If
                        mgrdKouziData(4, lngGridRow) = "―"
                    End If

                    strConv = CStr(rstDataSet3.Rows(intChildCount).Item("N_SYOB")) & "　" & CStr(rstDataSet3.Rows(intChildCount).Item("N_SAIB"))
                    '発注機関
                    mgrdKouziData(5, lngGridRow) = strConv
                    '工事種類
                    mgrdKouziData(6, lngGridRow) = rstDataSet3.Rows(intChildCount).Item("CONSTRUCTION_KIND_CONTENTS")
                    '工事名称
                    mgrdKouziData(7, lngGridRow) = rstDataSet3.Rows(intChildCount).Item("CONSTRUCTION_NAME")
                    '施工場所
                    strConv = CStr(rstDataSet3.Rows(intChildCount).Item("STATE_NAME")) & CStr(rstDataSet3.Rows(intChildCount).Item("MUNICIPALITIES_NAME")) & CStr(rstDataSet3.Rows(intChildCount).Item("CONSTRUCTION_ADDRESS"))
                    mgrdKouziData(8, lngGridRow) = strConv

                    For I = 1 To 5
                        mgrdKouziData(8 + I, lngGridRow) = strSelectAreas(I)
                    Next I
                    mgrdKouziData(14, lngGridRow) = varBarea
                    mgrdKouziData(15, lngGridRow) = CStr(intDoryoku)
                Else
                    mgrdKouziData(14, lngGridRow) = mgrdKouziData(14, lngGridRow) & varBarea
                End If
            End If
            For I = 1 To 5 'strSELECT_GYOUMUNO()への格納
                strSELECT_GYOUMUNO(I) = strSelectAreas(I)
            Next I
        Next intFaterRec

        lblTourokuNum.Text = CStr(lngGridRow)

        mDataSort(mgrdKouziData)

        gridView.RowCount = lngGridRow

        For intRow = 1 To lngGridRow
            For intColumn = 2 To intColCount
                gridView(intColumn - 1, intRow - 1).Value = mgrdKouziData(intColumn, intRow)

                ' Any cell holding the deleted mark is drawn blue, whatever its column.
                If mgrdKouziData(intColumn, intRow) = "削除工事" Then
                    gridView(intColumn - 1, intRow - 1).Style.ForeColor = System.Drawing.Color.Blue
                End If
            Next

            '土量データ有無チェック
            If CInt(gridView(14, intRow - 1).Value) = 1 Then
                ' Works without soil-volume data get a read-only checkbox, so neither cmdAllOn nor
                ' mSetSelKouziChk can select them, and their visible columns turn blue.
                gridView(0, intRow - 1).ReadOnly = True
                gridView(0, intRow - 1).Style.SelectionBackColor = System.Drawing.Color.DarkGray
                For intColumn = 1 To intMaxGrid
                    gridView(intColumn - 1, intRow - 1).Style.ForeColor = System.Drawing.Color.Blue
                Next
            Else
                gridView(0, intRow - 1).ReadOnly = False
                ' Works with soil-volume data start checked, so Execute exports them unless the
                ' user clears them.
                gridView(0, intRow - 1).Value = True
            End If
        Next

        For I = intMaxGrid + 1 To intColCount
            gridView.Columns.Item(I - 1).Visible = False
        Next

        gridView.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridView.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        '列幅オートフィット
        gridView.AutoResizeColumns()

        gridView.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        mGetDBDataFOut = -1
        Exit Function

ErrHandler:
        Call pPutErrMsg("工事情報の取得に失敗しました。" & vbCrLf & Err.Description, 0, "公共工事土量調査入力システム")
        mGetDBDataFOut = 0
        Exit Function
    End Function
	
	'====================================================================
	' 処理名　:mSetSelKouziChk(選択された候補を設定)
	' 機能　　：選択された候補を設定
	' 返り値　：-1:選択あり　0:選択なし
	' 機能説明：
	' 　「選択された候補を設定」
	' 備考　　：
	' 更新日時：
	'====================================================================
	Private Function mSetSelKouziChk() As Short
		
        Dim intRet As Short
		Dim strSurveyRank As String
		Dim strRank As String
		Dim lngSucKey As Short
		Dim Arg As Object = Nothing
		
		'まず初期化
		Erase gusrSelKouziChk
		' Slot 0 stays unused; selected entries start at index 1, matching the loop in mHukugen.
		ReDim gusrSelKouziChk(0)
		
		lngSucKey = 0
		
		For intRet = 0 To gridView.RowCount - 1
            ' Read-only cells are skipped even if they are checked, so locked export rows never
            ' enter the selection.
            If gridView(0, intRet).ReadOnly = False And gridView(0, intRet).Value = True Then
                lngSucKey = lngSucKey + 1
                ReDim Preserve gusrSelKouziChk(lngSucKey)
                ' The work ID is read as a Long, so IDs above the Short range are kept.
                gusrSelKouziChk(lngSucKey).lngKouziID = CLng(gridView(1, intRet).Value)
                ' Grid columns 8 to 12 hold the hidden key values that the loaders wrote from
                ' array columns 9 to 13.
                gusrSelKouziChk(lngSucKey).strHatyuDai = gridView(8, intRet).Value
                gusrSelKouziChk(lngSucKey).strHatyuTyu = gridView(9, intRet).Value
                gusrSelKouziChk(lngSucKey).strHatyuSyo = gridView(10, intRet).Value
                gusrSelKouziChk(lngSucKey).strHatyuSai = gridView(11, intRet).Value
                gusrSelKouziChk(lngSucKey).strEntryData = gridView(12, intRet).Value

                ' Grid column 13 holds the merged survey ranks, one digit per rank.
                strSurveyRank = gridView(13, intRet).Value
                If Len(strSurveyRank) = 1 Then

                    gusrSelKouziChk(lngSucKey).intSurbeyRank = CShort(strSurveyRank)
                Else
                    '文字列の長さが2なら1件の工事に２つランクがある（削除データの復元のみ）
                    strRank = Mid(strSurveyRank, 1, 1)
                    ' A two-character value such as "12" becomes two entries: this one with rank
                    ' 1, then a duplicate of it with rank 2. Characters after the second are
                    ' ignored.
                    gusrSelKouziChk(lngSucKey).intSurbeyRank = CShort(strRank)

                    lngSucKey = lngSucKey + 1
                    ReDim Preserve gusrSelKouziChk(lngSucKey)
                    gusrSelKouziChk(lngSucKey) = gusrSelKouziChk(lngSucKey - 1)

                    strRank = Mid(strSurveyRank, 2, 1)
                    gusrSelKouziChk(lngSucKey).intSurbeyRank = CShort(strRank)
                End If
            End If
		Next
		
		' True is -1 in Visual Basic, so callers testing for -1 see a selection; the result is
		' replaced by 0 when no row was taken.
		mSetSelKouziChk = True
		
		If lngSucKey = 0 Then
			mSetSelKouziChk = 0
		End If
	End Function
	
	'====================================================================
	' 処理名　:RecalcLayout(リサイズ処理)
	' 機能　　：リサイズ処理
	' 返り値　：なし
	' 機能説明：
	' 　「リサイズ処理」
	' 備考　　：
	' 更新日時：
	'====================================================================
	Private Sub RecalcLayout(ByRef blnResize As Boolean)
		
		' Resize can fire before Load sets blnLoad; returning early avoids stretching controls
		' with margins that are still zero.
		If Not blnLoad Then
			Exit Sub
		End If
		
		' True captures the starting size and margins once during Load; False is the resize path,
		' which enforces the minimum and then stretches the controls.
		If blnResize Then
			' リサイズ時には幅/高さを取得
            WDif = VB6.PixelsToTwipsX(Me.Width)
			HDif = VB6.PixelsToTwipsY(Me.Height)
			
            With gridView
                ' コントロールとフォーム端の隙間を計算
                WMin = VB6.PixelsToTwipsX(Me.Width) - (VB6.PixelsToTwipsX(.Left) + VB6.PixelsToTwipsX(.Width))
                HMin = VB6.PixelsToTwipsY(Me.Height) - (VB6.PixelsToTwipsY(.Top) + VB6.PixelsToTwipsY(.Height))
            End With
			
			' タイトルとフォーム端の隙間を計算
			With lblTitle
				WtitleMin = VB6.PixelsToTwipsX(Me.Width) - (VB6.PixelsToTwipsX(.Left) + VB6.PixelsToTwipsX(.Width))
			End With
            ' タイトルとフォーム端の隙間を計算
            With lblTitleback
                WtitlebackMin = VB6.PixelsToTwipsX(Me.Width) - (VB6.PixelsToTwipsX(.Left) + VB6.PixelsToTwipsX(.Width))
            End With

        Else
			' 幅/高さの最小を設定 - 最小として戻された値以下にしない
            If VB6.PixelsToTwipsX(Me.Width) < WDif Then
                ' Shrinking below the load-time size snaps the form back to it, so the stretched
                ' controls are never narrower than they were at load.
                Me.Width = VB6.TwipsToPixelsX(WDif)
            End If

            If VB6.PixelsToTwipsY(Me.Height) < HDif Then
                Me.Height = VB6.TwipsToPixelsY(HDif)
            End If
		End If
		
		With gridView
			' 幅/高さを現在の幅/高さで設定(縦方向/横方向のリサイズに対応)
            .Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(.Left) - WMin)
            .Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - VB6.PixelsToTwipsY(.Top) - HMin)
        End With

        ' リサイズに伴うコントロールの追加処理
        With lblTitle
            ' コントロールの位置関係を再計算
            .Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(.Left) - WtitleMin)
        End With

        ' リサイズに伴うコントロールの追加処理
        With lblTitleback
            ' コントロールの位置関係を再計算
            .Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(.Left) - WtitlebackMin)
        End With
    End Sub

	
	'====================================================================
	' 処理名　:frmKouziChkList_Resize(フォームのリサイズ)
	' 機能　　：フォームのリサイズ
	' 返り値　：なし
	' 機能説明：
	' 　「フォームのリサイズ」
	' 備考　　：
	' 更新日時：
	'====================================================================
	Private Sub frmKouziChkList_Resize(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		
		' No layout recalculation happens while the window is minimized.
		If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then
		Else
			RecalcLayout(False)
		End If
		
	End Sub
	
	''' <summary>
	''' Runs mReturn only for UserClosing, which covers the close box and this form's own Me.Close
	''' calls; blnUnLoad decides whether the search form is shown. Other close reasons skip mReturn.
	''' Cancel is copied in and written back unchanged, so closing is never blocked here.
	''' </summary>
	Private Sub frmKouziChkList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		Dim Cancel As Boolean = e.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = e.CloseReason
		Select Case UnloadMode
			
			Case System.Windows.Forms.CloseReason.UserClosing ' 閉じるが押下されたとき
				mReturn(blnUnLoad)
		End Select
		e.Cancel = Cancel
	End Sub
End Class
