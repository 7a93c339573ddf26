' Checks the earth-volume rows in musrDoryoInfo, copies the project fields from the form's
' controls into musrKouziInfo, writes both to the database in one transaction, and filters key
' presses for the input boxes. Every validation error goes through mMakeErrMsg, which adds each
' message to mstrErrMsg but records only the first control and tab in mErrCtl and mintErrTab.
' mChkchgDispS and mSetDispS share the three-row window mintDispSNo..mintDispENo, which maps a
' data row to index 0 to 2 of the row control arrays. Functions here return -1 for success and 0
' for failure. mSetDBInpData stores whatever musrKouziInfo and musrDoryoInfo hold when it is
' called, so mGetInpKouziDataAll must run before it.
Option Strict Off
Option Explicit On
Partial Friend Class frmYoteiTouroku
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Returns -1 when every checked row passes and 0 otherwise. Within one row every check runs,
	''' so all of that row's messages build up in mstrErrMsg. The loop stops after the first row
	''' that has any error, and later rows are not examined. Each error first maps the row to its
	''' on-screen index with mChkchgDispS, so the message names the control that will be visible.
	''' </summary>
	Private Function mChkInpDData() As Short
		
		Dim strZenkaku As String
		Dim blnRtn As Boolean
		Dim intLoopCnt As Short
		Dim intRtn As Short
		Dim intRetVal As Short
		Dim strMsg As String
		Dim intDataNo As Short
		Dim ctlFocus As System.Windows.Forms.Control

        '契約変更より、工事の土量が無くても登録可能とする
        mChkInpDData = 0
		' intRetVal stays -1 until a check fails and is the result if the loop finishes, so an
		' empty musrDoryoInfo (UBound 0) yields -1.
		intRetVal = -1

		' Rows start at 1; element 0 is never checked.
		For intLoopCnt = 1 To UBound(musrDoryoInfo)
			
			'すべてのグリッドにデータがない場合
			intRtn = pChkInpDataDState(musrDoryoInfo(intLoopCnt), 1)
			' Only rows for which pChkInpDataDState returns -1 in mode 1 are validated; any other
			' result skips the row entirely.
			If intRtn = -1 Then
				'搬出入区分のチェック
				If pGetHairetuNo(musrDoryoInfo(intLoopCnt).intHankubun, gusrHanKubun) < 0 Then
					
					'エラーメッセージ
					intDataNo = mChkchgDispS(intLoopCnt)
					strMsg = "搬出入区分を選択してください。"
					' mMakeErrMsg returns True only for the first message of the pass, so only
					' that message moves the scroll window to this row.
					blnRtn = mMakeErrMsg(1, cboHanKubun(intDataNo), strMsg)
					If blnRtn = True Then
						Call mSetDispS(intLoopCnt)
					End If
					intRetVal = 0
				End If
				
				'開始年のチェック
				If musrDoryoInfo(intLoopCnt).lngKikianYearS = -1 Then
					'エラーメッセージ
					intDataNo = mChkchgDispS(intLoopCnt)
					' For the year fields, -1 is reported as missing and -2 as not half-width
					' digits; any other value is treated as a number and checked further below.
					strMsg = "土工期間「開始年」 を入力してください。"
					blnRtn = mMakeErrMsg(1, txtKikanS(intDataNo), strMsg)
					If blnRtn = True Then
						Call mSetDispS(intLoopCnt)
					End If
					intRetVal = 0
					
                ElseIf musrDoryoInfo(intLoopCnt).lngKikianYearS = -2 Then
                    'エラーメッセージ
                    intDataNo = mChkchgDispS(intLoopCnt)
                    strMsg = "土工期間「開始年」 は半角数字で入力してください。"
                    blnRtn = mMakeErrMsg(1, txtKikanS(intDataNo), strMsg)
                    If blnRtn = True Then
                        Call mSetDispS(intLoopCnt)
                    End If
                    intRetVal = 0
				Else
					
					'半角のチェック
					strZenkaku = CStr(musrDoryoInfo(intLoopCnt).lngKikianYearS)
					' The Long is turned into text before the character checks, e.g. 2005 becomes
					' "2005", so pChkHankaku and pChkNum see its decimal digits.
					intRtn = pChkHankaku(strZenkaku)
					If intRtn <> -1 Then
						
						'エラーメッセージ
						intDataNo = mChkchgDispS(intLoopCnt)
						strMsg = "土工期間「開始年」 は半角数字で入力してください。"
						blnRtn = mMakeErrMsg(1, txtKikanS(intDataNo), strMsg)
						If blnRtn = True Then
							Call mSetDispS(intLoopCnt)
						End If
						intRetVal = 0
						
					Else
						'数値のチェック
						strZenkaku = CStr(musrDoryoInfo(intLoopCnt).lngKikianYearS)
						' pChkNum runs only after the half-width check has passed, so this branch
						' adds at most one start-year message.
						intRtn = pChkNum(strZenkaku)
	                    If intRtn <> -1 Then
	                        'エラーメッセージ
	                        intDataNo = mChkchgDispS(intLoopCnt)
	                        strMsg = "土工期間「開始年」 は半角数字で入力してください。"
	                        blnRtn = mMakeErrMsg(1, txtKikanS(intDataNo), strMsg)
	                        If blnRtn = True Then
	                            Call mSetDispS(intLoopCnt)
	                        End If
	                        intRetVal = 0
	                    End If
					End If
				End If
				
				'開始月のチェック
				If musrDoryoInfo(intLoopCnt).lngKikianMonthS < 1 Then
					'エラーメッセージ
					intDataNo = mChkchgDispS(intLoopCnt)
					' A month below 1 counts as not selected, so both 0 and negative values are
					' reported as missing.
					strMsg = "土工期間「開始月」 を入力してください。"
					blnRtn = mMakeErrMsg(1, cboKikanS(intDataNo), strMsg)
					If blnRtn = True Then
						Call mSetDispS(intLoopCnt)
					End If
					intRetVal = 0
				End If
				
				'終了年のチェック
				If musrDoryoInfo(intLoopCnt).lngKikianYearE = -1 Then
					'エラーメッセージ
					intDataNo = mChkchgDispS(intLoopCnt)
					strMsg = "土工期間「終了年」 を入力してください。"
					blnRtn = mMakeErrMsg(1, txtKikanE(intDataNo), strMsg)
					If blnRtn = True Then
						Call mSetDispS(intLoopCnt)
					End If
					intRetVal = 0
					
                ElseIf musrDoryoInfo(intLoopCnt).lngKikianYearE = -2 Then
                    'エラーメッセージ
                    intDataNo = mChkchgDispS(intLoopCnt)
                    strMsg = "土工期間「終了年」 は半角数字で入力してください。"
                    blnRtn = mMakeErrMsg(1, txtKikanE(intDataNo), strMsg)
                    If blnRtn = True Then
                        Call mSetDispS(intLoopCnt)
                    End If
                    intRetVal = 0
                Else
					'半角のチェック
					strZenkaku = CStr(musrDoryoInfo(intLoopCnt).lngKikianYearE)
					' Here the numeric check below is not nested in an Else, so both checks run
					' and one end year can add two messages.
					intRtn = pChkHankaku(strZenkaku)
					If intRtn <> -1 Then
                        'エラーメッセージ
                        intDataNo = mChkchgDispS(intLoopCnt)
                        strMsg = "土工期間「終了年」 は半角数字で入力してください。"
                        blnRtn = mMakeErrMsg(1, txtKikanE(intDataNo), strMsg)
                        If blnRtn = True Then
                            Call mSetDispS(intLoopCnt)
                        End If
                        intRetVal = 0
                    End If
                    '数値のチェック
                    strZenkaku = CStr(musrDoryoInfo(intLoopCnt).lngKikianYearE)
                    intRtn = pChkNum(strZenkaku)
                    If intRtn <> -1 Then
                        'エラーメッセージ
                        intDataNo = mChkchgDispS(intLoopCnt)
                        strMsg = "土工期間「終了年」 は半角数字で入力してください。"
                        blnRtn = mMakeErrMsg(1, txtKikanE(intDataNo), strMsg)
                        If blnRtn = True Then
                            Call mSetDispS(intLoopCnt)
                        End If
                        intRetVal = 0
                    End If
				End If
				
				'終了月のチェック
				If musrDoryoInfo(intLoopCnt).lngKikianMonthE < 1 Then
					'エラーメッセージ
					intDataNo = mChkchgDispS(intLoopCnt)
					strMsg = "土工期間「終了月」 を入力してください。"
					blnRtn = mMakeErrMsg(1, cboKikanE(intDataNo), strMsg)
					If blnRtn = True Then
						Call mSetDispS(intLoopCnt)
					End If
					intRetVal = 0
				End If
				
				'土工期間の開始と終了のチェック
				'-1とか-2とかだとマズイので、ここに入れる
				
				If musrDoryoInfo(intLoopCnt).lngKikianYearS <> -1 And musrDoryoInfo(intLoopCnt).lngKikianYearS <> -2 And musrDoryoInfo(intLoopCnt).lngKikianYearE <> -1 And musrDoryoInfo(intLoopCnt).lngKikianYearE <> -2 And musrDoryoInfo(intLoopCnt).lngKikianMonthS > 0 And musrDoryoInfo(intLoopCnt).lngKikianMonthE > 0 Then
					' Runs only when both years hold real values and both months are selected.
					' pChkInpDDataKikan1 returning 0 is reported as a start/end conflict and 1 as
					' a period before 2000; any other result passes.
					intRtn = pChkInpDDataKikan1(musrDoryoInfo(intLoopCnt))
					If intRtn = 0 Then
						'エラーメッセージ
						intDataNo = mChkchgDispS(intLoopCnt)
						strMsg = "土工期間の開始と終了が矛盾しています。"
						' Both period errors send focus to the start-year box, not the end-year
						' box.
						blnRtn = mMakeErrMsg(1, txtKikanS(intDataNo), strMsg)
						If blnRtn = True Then
							Call mSetDispS(intLoopCnt)
						End If
						intRetVal = 0
					ElseIf intRtn = 1 Then 
						
						'エラーメッセージ
						intDataNo = mChkchgDispS(intLoopCnt)
						strMsg = "土工期間は西暦2000年度以上を入力してください。"
						blnRtn = mMakeErrMsg(1, txtKikanS(intDataNo), strMsg)
						If blnRtn = True Then
							Call mSetDispS(intLoopCnt)
						End If
						intRetVal = 0
					End If
				End If
				
				'土質区分のチェック
				If musrDoryoInfo(intLoopCnt).intDosituKubun < 0 Then
					'エラーメッセージ
					intDataNo = mChkchgDispS(intLoopCnt)
					strMsg = "土質区分を選択してください。"
					' A negative index means no soil category was chosen; 0 is accepted.
					blnRtn = mMakeErrMsg(1, cboDKubun(intDataNo), strMsg)
					If blnRtn = True Then
						Call mSetDispS(intLoopCnt)
					End If
					intRetVal = 0
				End If
				
				'土量のチェック
				If musrDoryoInfo(intLoopCnt).lngDoryo = -1 Then
					'エラーメッセージ
					intDataNo = mChkchgDispS(intLoopCnt)
					' The volume uses the same markers as the years: -1 means missing and -2 means
					' not half-width digits.
					strMsg = "土量を入力してください。"
					blnRtn = mMakeErrMsg(1, txtDoryou(intDataNo), strMsg)
					If blnRtn = True Then
						Call mSetDispS(intLoopCnt)
					End If
					intRetVal = 0
					
                ElseIf musrDoryoInfo(intLoopCnt).lngDoryo = -2 Then
                    'エラーメッセージ
                    intDataNo = mChkchgDispS(intLoopCnt)
                    strMsg = "土量は半角数字で入力してください。"
                    blnRtn = mMakeErrMsg(1, txtDoryou(intDataNo), strMsg)
                    If blnRtn = True Then
                        Call mSetDispS(intLoopCnt)
                    End If
                    intRetVal = 0
                Else
					
					'土量の全角、数字のチェック
					strZenkaku = CStr(musrDoryoInfo(intLoopCnt).lngDoryo)
					intRtn = pChkHankaku(strZenkaku)
					If intRtn <> -1 Then
                        'エラーメッセージ
                        intDataNo = mChkchgDispS(intLoopCnt)
                        strMsg = "土量は半角数字で入力してください。"
                        blnRtn = mMakeErrMsg(1, txtDoryou(intDataNo), strMsg)
                        If blnRtn = True Then
                            Call mSetDispS(intLoopCnt)
                        End If
                        intRetVal = 0
                    Else
                        '数値のチェック
                        strZenkaku = CStr(musrDoryoInfo(intLoopCnt).lngDoryo)
                        intRtn = pChkNum(strZenkaku)
                        If intRtn <> -1 Then
                            'エラーメッセージ
                            intDataNo = mChkchgDispS(intLoopCnt)
                            strMsg = "土量は半角数字で入力してください。"
                            blnRtn = mMakeErrMsg(1, txtDoryou(intDataNo), strMsg)
                            If blnRtn = True Then
                                Call mSetDispS(intLoopCnt)
                            End If
                            intRetVal = 0
                        End If
                    End If
				End If
				
				'決定状況のチェック
				If musrDoryoInfo(intLoopCnt).intZyokyo < 0 Then
					'エラーメッセージ
					intDataNo = mChkchgDispS(intLoopCnt)
					strMsg = "工事間利用の決定状況を選択してください。"
					' A negative value means no decision status was chosen.
					blnRtn = mMakeErrMsg(1, cboZyokyo(intDataNo), strMsg)
					If blnRtn = True Then
						Call mSetDispS(intLoopCnt)
					End If
					intRetVal = 0
				End If
				
				'搬入の用途のチェック(警告)
				intRtn = pGetHairetuNo(musrDoryoInfo(intLoopCnt).intHankubun, gusrHanKubun)
				If intRtn <> -1 Then
					' A usage must be chosen only when the selected category's code is 2; for
					' other codes intHanYouto is not checked.
					If gusrHanKubun(intRtn).intCode = 2 Then
						If musrDoryoInfo(intLoopCnt).intHanYouto < 0 Then
							'エラーメッセージ
							intDataNo = mChkchgDispS(intLoopCnt)
							strMsg = "搬入(利用)用途を選択してください。"
							blnRtn = mMakeErrMsg(1, cboYouto(intDataNo), strMsg)
							If blnRtn = True Then
								Call mSetDispS(intLoopCnt)
							End If
							intRetVal = 0
						End If
					End If
				End If
				
				'土質情報のチェック
				If musrDoryoInfo(intLoopCnt).strDosituName <> "" Then
					'半角ならエラー
					intRtn = pChkZenkaku(musrDoryoInfo(intLoopCnt).strDosituName)
					If intRtn <> -1 Then
                        'エラーメッセージ
                        intDataNo = mChkchgDispS(intLoopCnt)
                        strMsg = "土質情報は全角文字で入力してください。"
                        blnRtn = mMakeErrMsg(1, txtDosituName(intDataNo), strMsg)
                        If blnRtn = True Then
                            Call mSetDispS(intLoopCnt)
                        End If
                        intRetVal = 0
					End If
				End If
				
				'エラーが発生している場合はterminate
				If intRetVal <> -1 Then
					' Leaves on the first row that has any error, with later rows unchecked; the
					' label then sets the result to 0.
					GoTo EventExitSub
				End If
			End If
		Next 
		
		' Reached only when no validated row failed, so the result here is -1.
		mChkInpDData = intRetVal
		Exit Function
		
EventExitSub: 
		mChkInpDData = 0
		Exit Function
		
	End Function
	
	'エラーメッセージの作成
	Private Function mMakeErrMsg(ByRef rintSelTab As Short, ByRef rErrCtl As System.Windows.Forms.Control, ByRef rstrMsg As String) As Boolean
		
		Dim blnRtn As Boolean
		
		blnRtn = False
		' Only the first message of a pass, found while mstrErrMsg is still empty, sets the tab
		' and control to focus; later messages only add text. mstrErrMsg must therefore be empty
		' when a new pass starts, or the focus target will not change.
		If Len(mstrErrMsg) < 1 Then
			mintErrTab = rintSelTab
			mErrCtl = rErrCtl
			blnRtn = True
		End If
		
		' Every message, including the first, is preceded by a line break, e.g. two errors A and B
		' give vbNewLine & A & vbNewLine & B.
		mstrErrMsg = mstrErrMsg & vbNewLine & rstrMsg
		
		' True tells the caller this was the first message, which mChkInpDData uses so that it
		' scrolls only once.
		mMakeErrMsg = blnRtn
		
	End Function
	
	'グリッド－＞画面へ表示する場合に該当の行が表示可能かを返す関数
	Private Function mChkchgDispS(ByRef rintDataNo As Short) As Short
		
		Dim i As Short
		
		' Converts a data row to index 0, 1 or 2 inside the three-row window. A row inside the
		' window gets its offset, e.g. window 5..7 and row 6 gives 1. A row outside the window
		' gets the index it will have after mSetDispS moves the window. Rows 14 and 15 land in
		' window 13..15 at 1 and 2. Any other row becomes the top of the window at 0, e.g. row 9
		' gives window 9..11 and index 0.
		If mintDispSNo = rintDataNo Then
			'スクロールの必要は無い
			mChkchgDispS = 0
		ElseIf mintDispENo = rintDataNo 
			'上にスクロールする必要がある
			mChkchgDispS = 2
		ElseIf mintDispSNo < rintDataNo And rintDataNo < mintDispENo 
			mChkchgDispS = 1
		ElseIf rintDataNo = 15 
			'下にスクロールする必要がある
			mChkchgDispS = 2
		ElseIf rintDataNo = 14 
			'下にスクロールする必要がある
			mChkchgDispS = 1
		Else
			mChkchgDispS = 0
		End If
		
	End Function
	
	'画面への表示を設定
	Private Sub mSetDispS(ByRef rintStart As Short)
		
		' The window moves only when the row lies outside it; a row that is already visible leaves
		' the scroll position unchanged.
		If rintStart < mintDispSNo Or rintStart > mintDispENo Then
			'スクロールバーの位置を変更する場合
			If rintStart = 15 Then
				' The window never starts past 13, so its last row is at most 15; rows 14 and 15
				' both produce the window 13..15.
				mintDispSNo = 13
			ElseIf rintStart = 14 
				mintDispSNo = 13
			Else
				mintDispSNo = rintStart
			End If
			
			' The window always covers three rows, which matches the indices 0 to 2 that
			' mChkchgDispS returns.
			mintDispENo = mintDispSNo + 2
			
		End If
		
	End Sub
	
	'現在の期間予定ﾃﾞｰﾀを取得
	Private Function mGetInpKouziDataAll() As Short
		
		' When gintYoteiSel is 0, the ordering-office codes are gathered first. If that step
		' fails, the function returns 0 without reading the other fields.
		If gintYoteiSel = 0 Then
			mGetInpKouziDataAll = mGetInpKouziDataH
			If mGetInpKouziDataAll <> -1 Then
				mGetInpKouziDataAll = 0
				Exit Function
			End If
		End If
		
		mGetInpKouziDataAll = mGetInpKouziData
		
		' A helper result other than -1 becomes 0; -1 falls through to the final -1, so success
		' requires every step that ran to succeed.
		If mGetInpKouziDataAll <> -1 Then
			mGetInpKouziDataAll = 0
			Exit Function
		End If
		
		mGetInpKouziDataAll = -1
		Exit Function
		
	End Function
	
	'工事ﾚﾍﾞﾙ期間情報を取得
	Private Function mGetInpKouziDataH() As Short
		
		' Any runtime error, such as an index beyond a code array, jumps to the label and returns
		' 0.
		On Error GoTo EventExitSub
		
		'発注本局
		If musrSelKikan.intDaiclass > 0 Then
			' A selected index of 0 or below stores an empty code; otherwise the code comes from
			' the matching entry, e.g. intDaiclass 3 copies musrKikanDai(3).strCode.
			musrKouziInfo.strHatyuDai = musrKikanDai(musrSelKikan.intDaiclass).strCode
		Else
			musrKouziInfo.strHatyuDai = ""
		End If
		'発注部・課
		If musrSelKikan.intTyuclass > 0 Then
			musrKouziInfo.strHatyuTyu = musrKikanTyu(musrSelKikan.intTyuclass).strCode
		Else
			musrKouziInfo.strHatyuTyu = ""
		End If
		
		'発注支所
		If musrSelKikan.intSyouclass > 0 Then
			musrKouziInfo.strHatyuSyo = musrKikanSyo(musrSelKikan.intSyouclass).strCode
		Else
			musrKouziInfo.strHatyuSyo = ""
		End If
		'発注事務所・出張所
		If musrSelKikan.intSaiclass > 0 Then
			musrKouziInfo.strHatyuSai = musrKikanSai(musrSelKikan.intSaiclass).strCode
		Else
			musrKouziInfo.strHatyuSai = ""
		End If
		
		mGetInpKouziDataH = -1
		Exit Function
		
EventExitSub: 
		mGetInpKouziDataH = 0
		Exit Function
		
	End Function
	
	'工事期間情報を取得
	Private Function mGetInpKouziData() As Short
		
		Dim intRtn As Short
		Dim strSekouArea As String
		Dim strZenkaku As String
		Dim strTel As String
		Dim strFax As String
		
        Dim intL As Short

        strTel = ""
		strFax = ""
		
		' Any runtime error while reading the controls returns 0 and leaves musrKouziInfo partly
		' updated.
		On Error GoTo EventExitSub
		
		'調査年度
		If cboTourokuTime.SelectedIndex > 0 Then
            ' Combo index 0 is treated as no selection and stores -1; higher indices read the code
            ' at the same position of the parallel array.
            musrKouziInfo.intTyousaYear = gusrTyousaTime(cboTourokuTime.SelectedIndex).intCode
		Else
			musrKouziInfo.intTyousaYear = -1
		End If
		'電話番号
		For intL = 0 To txtTel.UBound
			' Each part box is trimmed and followed by "-". For example, "011", "123", "4567"
			' gives "011-123-4567-" before the trailing hyphen is removed. Empty boxes keep their
			' hyphens, so three empty parts give "--".
			strTel = strTel & Trim(txtTel(intL).Text) & "-"
		Next 
		'末尾に"-"が一個残っているので取り除く
		If Microsoft.VisualBasic.Right(strTel, 1) = "-" Then
			strTel = Trim(Microsoft.VisualBasic.Left(strTel, Len(strTel) - 1))
		End If
		musrKouziInfo.strTel = strTel
		
		'FAX番号
		For intL = 0 To txtFax.UBound
			strFax = strFax & Trim(txtFax(intL).Text) & "-"
		Next 
		'末尾に"-"が一個残っているので取り除く
		If Microsoft.VisualBasic.Right(strFax, 1) = "-" Then
			strFax = Trim(Microsoft.VisualBasic.Left(strFax, Len(strFax) - 1))
		End If
		musrKouziInfo.strFax = strFax
		
		'内線番号
		musrKouziInfo.strNaisen = Trim(txtNaisen.Text)
		
		'所属
		musrKouziInfo.strSyozoku = txtSyozoku.Text
		
		'役名
		musrKouziInfo.strYakuName = txtYaku.Text
		
		'担当者
		musrKouziInfo.strTantou = txtTantou.Text
		
		'E-mail
		musrKouziInfo.strEMail = txtMail.Text
		
		'確度ランク
		If cboRank.SelectedIndex > 0 Then
            musrKouziInfo.intInfoRank = gusrInfoRank(cboRank.SelectedIndex).intCode
		Else
			musrKouziInfo.intInfoRank = -1
		End If
		
		'工事別種別
		If cboKouziKind.SelectedIndex > 0 Then
            musrKouziInfo.intKouziKind = gusrKouziKind(cboKouziKind.SelectedIndex).intCode
		Else
			musrKouziInfo.intKouziKind = -1
		End If
		
		'工事名
		musrKouziInfo.strKouziName = txtKouziName.Text
		
		'施行場所
		'地区（地方開発建設部等）
        If UBound(musrSekouArea) > 0 Then
            ' The code is looked up only when the list has entries beyond index 0 and a positive
            ' index is selected; an empty list or no selection stores empty text.
            If musrSekouBasyo.intTikuArea > 0 Then
                musrKouziInfo.strSekouArea = musrSekouArea(musrSekouBasyo.intTikuArea).strCode
            Else
                musrKouziInfo.strSekouArea = ""
            End If
        Else
            musrKouziInfo.strSekouArea = ""
        End If

		'県
        If UBound(musrSekouKen) > 0 Then
            If musrSekouBasyo.intKenArea > 0 Then
                musrKouziInfo.strSekouKen = musrSekouKen(musrSekouBasyo.intKenArea).strCode
            Else
                musrKouziInfo.strSekouKen = ""
            End If
        Else
            musrKouziInfo.strSekouKen = ""
        End If
		'市町村
        If UBound(musrSekouSiKu) > 0 Then
            If musrSekouBasyo.intSiArea > 0 Then
                musrKouziInfo.strSekouSiku = musrSekouSiKu(musrSekouBasyo.intSiArea).strCode
            Else
                musrKouziInfo.strSekouSiku = ""
            End If
        Else
            musrKouziInfo.strSekouSiku = ""
        End If
		'場所の直接入力
		musrKouziInfo.strSekouBasyo = txtSekouBasyo.Text
		
		'仮置き場
		If cboOkiba.SelectedIndex > 0 Then
            musrKouziInfo.intKariBasyo = gusrKariokiba(cboOkiba.SelectedIndex).intCode
		Else
			musrKouziInfo.intKariBasyo = -1
		End If
		
		Dim strTmp As String
		
		'メッシュコード
		musrSekouZahyo.strMesh = txtMesh.Text
		
		'施工座標_緯度
		strTmp = EdBoxIdo.Text
		
		'°′″の記号を取り除く
		strTmp = Replace(EdBoxIdo.Text, "°", "", 1, -1)
		strTmp = Replace(strTmp, "′", "", 1, -1)
		strTmp = Replace(strTmp, "″", "", 1, -1)
		
		musrSekouZahyo.strIdo = strTmp
		
		'施工座標_経度
		strTmp = EdBoxKeido.Text
		
		'°′″の記号を取り除く
		strTmp = Replace(EdBoxKeido.Text, "°", "", 1, -1)
		strTmp = Replace(strTmp, "′", "", 1, -1)
		strTmp = Replace(strTmp, "″", "", 1, -1)
		
		musrSekouZahyo.strKeido = strTmp
		
		' The coordinates reach musrKouziInfo only through this assignment, so musrSekouZahyo must
		' be filled above it.
		musrKouziInfo.usrSekouZahyo = musrSekouZahyo
		
		mGetInpKouziData = -1
		Exit Function
		
EventExitSub: 
		mGetInpKouziData = 0
		Exit Function
		
	End Function
	
	'作成された構造体をＤＢに格納
	Private Function mSetDBInpData() As Short
		
		' Writes the project record and then the rows in one transaction. Returns -1 after a
		' commit, or 0 after a rollback if either insert returns anything but -1, so either both
		' are written or neither is.
		Dim tarnS As System.Data.OleDb.OleDbTransaction
		Dim intRtn As Short
		
		'登録時刻をメンバーに格納
		If pGetRegTime <> "" Then
			' The entry and update times are both taken from pGetRegTime; an empty result leaves
			' both empty.
			musrKouziInfo.strEntryData = pGetRegTime
			musrKouziInfo.strUpData = pGetRegTime
		Else
			musrKouziInfo.strEntryData = ""
			musrKouziInfo.strUpData = ""
		End If
		'トランザクション開始
		tarnS = gclsDB.BeginTansaction
		
		'工事レベル期間情報のinsert処理
		intRtn = pKouziinsert(musrKouziInfo, tarnS)
		If intRtn <> -1 Then
			'ロールバック
			tarnS.Rollback()
			tarnS = Nothing
			mSetDBInpData = 0
			Exit Function
		End If
		
		'期間レベル期間情報のinsert処理
		intRtn = pDoryoinsert(musrKouziInfo, musrDoryoInfo, tarnS)
		If intRtn <> -1 Then
			'ロールバック
			tarnS.Rollback()
			tarnS = Nothing
			mSetDBInpData = 0
			Exit Function
		End If
		
		'コミット
		tarnS.Commit()
		tarnS = Nothing
		mSetDBInpData = -1
		Exit Function
		
	End Function
	
	Private Sub frmYoteiTouroku_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		' An unassigned local holds the default value of typSelKouzi, so assigning it clears every
		' field of gusrSelKouzi when the form closes.
		Dim usrZeroData As typSelKouzi
		
		'選択工事を初期化
		gusrSelKouzi = usrZeroData
		
	End Sub
	
	'土量のイベント
	Private Sub txtDoryou_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDoryou.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim intIndex As Short
		Dim intMaxLength As Short
		Dim intTmp As Short
		
		' GetIndex finds which box of the control array raised the event, so one handler serves
		' every row.
		intIndex = txtDoryou.GetIndex(eventSender)
		intMaxLength = txtDoryou(intIndex).MaxLength
		' The limit passed to Numeric_Check is MaxLength minus a quarter of it rounded down, e.g.
		' MaxLength 12 gives 12 - 3 = 9.
		intTmp = CShort(intMaxLength - Fix(intMaxLength / 4))
		
		Call Numeric_Check(KeyAscii, txtDoryou(intIndex), intTmp, 0, 1)
		
		Call pSetReturn(KeyAscii, txtDoryou(intIndex), Me, txtDoryou(intIndex))
		
		' Helpers set KeyAscii to 0 to drop a key; writing it back and setting Handled stops the
		' character from being entered.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	'土量のイベント
	Private Sub txtDoryou_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDoryou.Leave
		
		Dim intIndex As Short
		Dim intRtn As Short
		
		intIndex = txtDoryou.GetIndex(eventSender)
		' On leaving the box, its text is reformatted by SetCurrencyFormat; the return value is
		' not used.
		intRtn = SetCurrencyFormat(txtDoryou(intIndex))
		
	End Sub
	
	'土質分類コメントのイベント
	Private Sub txtDosituName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDosituName.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim intIndex As Short
		
		intIndex = txtDosituName.GetIndex(eventSender)
		Call pSetReturn(KeyAscii, txtDosituName(intIndex), Me, txtDosituName(intIndex))
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	'FAX番号の確認
	Private Sub txtFax_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFax.KeyPress
		
        Dim intIndex As Short
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		intIndex = txtFax.GetIndex(eventSender)
		' The FAX part boxes pass their full MaxLength as the limit, while the volume boxes pass a
		' reduced one.
		Call Numeric_Check(KeyAscii, txtFax(intIndex), CShort(txtFax(intIndex).MaxLength), 0, 1)
		
		Call pSetReturn(KeyAscii, txtFax(intIndex), Me, txtFax(intIndex))
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	'土工期間開始、終了列の値チェック
	Private Sub txtKikanS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKikanS.KeyPress
		
		Dim intIndex As Short
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		intIndex = txtKikanS.GetIndex(eventSender)
		Call Numeric_Check(KeyAscii, txtKikanS(intIndex), txtKikanS(intIndex).MaxLength, 0, 1)
		Call pSetReturn(KeyAscii, txtKikanS(intIndex), Me, txtKikanS(intIndex))
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtKikanE_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKikanE.KeyPress
		
        Dim intIndex As Short
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		intIndex = txtKikanE.GetIndex(eventSender)
		Call Numeric_Check(KeyAscii, txtKikanE(intIndex), txtKikanE(intIndex).MaxLength, 0, 1)
		
		Call pSetReturn(KeyAscii, txtKikanE(intIndex), Me, txtKikanE(intIndex))
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	'工事名
	Private Sub txtKouziName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKouziName.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' Both the half-width space (Keys.Space, 32) and the full-width space are refused with a
		' beep, and pSetReturn is skipped.
		If KeyAscii = System.Windows.Forms.Keys.Space Or KeyAscii = Asc("　") Then
			Beep()
			KeyAscii = 0
			GoTo EventExitSub
		End If
		
		Call pSetReturn(KeyAscii, txtKouziName, Me, txtKouziName)
		
EventExitSub: 
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	'E-mail複数対応
	Private Sub txtMail_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMail.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call pSetReturn(KeyAscii, txtMail, Me, txtMail)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	'メッシュコード
	Private Sub txtMesh_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMesh.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Numeric_Check(KeyAscii, txtMesh, CShort(txtMesh.MaxLength), 0, 1)
		
		Call pSetReturn(KeyAscii, txtMesh, Me, txtMesh)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	'内線番号
	Private Sub txtNaisen_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNaisen.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Numeric_Check(KeyAscii, txtNaisen, CShort(txtNaisen.MaxLength), 0, 1)
		
		Call pSetReturn(KeyAscii, txtNaisen, Me, txtNaisen)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	'緯度
	Private Sub EdBoxIdo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles EdBoxIdo.KeyPress
		
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' This box passes Nothing as the last argument of pSetReturn, while the other handlers
        ' pass the box itself.
        Call pSetReturn(KeyAscii, EdBoxIdo, Me, Nothing)

        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	'施工・作業場所
	Private Sub txtSekouBasyo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSekouBasyo.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call pSetReturn(KeyAscii, txtSekouBasyo, Me, txtSekouBasyo)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
End Class
