' Validates the construction-information fields held in musrKouziInfo and gathers every failing
' field into one combined message, rather than stopping at the first bad field. mChkInpKData runs
' a fixed sequence of checks on phone, fax, extension, names, e-mail, kind, amount, address and
' coordinates. Each failure goes through mMakeErrMsg, which appends its text to mstrErrMsg and
' keeps the tab and control of only the first failure. The result is -1 when every check passes
' and 0 otherwise. Character checks are done by pChkHankaku, pChkNum and pChkZenkaku, and a check
' counts as passed only when it returns -1.
Option Strict Off
Option Explicit On
Partial Friend Class frmZissekiTouroku
	Inherits System.Windows.Forms.Form
	
	
	'情報引継ぎ変数
	
	
	'INPUT_JOGAI
	
	
	''' <summary>
	''' 工事情報入力値チェック処理
	''' </summary>
	''' <remarks></remarks>
	Private Function mChkInpKData() As Short
		
		' Any runtime error jumps to Err, which returns 0, so the input is treated as invalid.
		On Error GoTo Err
		
		'INPUT_JOGAI エラーMSGクリア
		mstrErrMsg = ""
		' Clearing mstrErrMsg above makes the next mMakeErrMsg call count as the first error and
		' record its tab and control. Resetting these two stops values from an earlier run from
		' lingering when nothing fails.
		mintErrTab = 0
		mErrCtl = Nothing
		
		' Indexes the txtTel/txtFax control arrays. It advances once per hyphen consumed, so an
		' error is reported against the box that holds the faulty segment.
		Dim i As Short
		
		' Starts as success. Every failed check overwrites it with 0 and nothing sets it back to
		' -1, so a single failure decides the result.
		mChkInpKData = -1
		
		'チェック値定義
		Dim intBuf As Short '数値チェック
		Dim intLen As Short '数値チェック（長さ）
		
		Dim strBuf As String '文字チェック（比較値）
		Dim strBufLen As String '比較値の長さ
		Dim strBuf2 As String '文字チェック（比較値）
		Dim strBufCnt As Short '文字比較回数
		
		'******************************
		'工事情報
		'******************************
		
		'*****電話番号（工事情報）*****
		'入力チェック（空白チェック）
		
		'電話番号
		intLen = Len(Trim(Replace(musrKouziInfo.strTel, "-", "")))
		' Length is counted after removing hyphens and trimming, so "03-1234-5678" counts as 10
		' digits and passes, while 11 digits fail.
		If intLen < 1 Then
			'入力値なし
			Call mMakeErrMsg(0, txtTel(0), "電話番号を入力してください。")
			mChkInpKData = 0
		ElseIf intLen > 10 Then 
			'文字長不正
			Call mMakeErrMsg(0, txtTel(0), "電話番号を正しく入力してください。")
			mChkInpKData = 0
		Else
			'文字チェック（比較値"-"）
			strBufLen = Trim(musrKouziInfo.strTel)
			' Consumes the number one hyphen at a time. Each part left of a hyphen must be
			' non-empty half-width digits, and the final part is checked once no hyphen remains in
			' it. Trace for "03-1234-5678": pass 1 checks "03", leaves "1234-5678" and sets i=1.
			' Pass 2 checks "1234", leaves "5678", sets i=2, and checks "5678" because it holds no
			' hyphen. A value without any hyphen never enters the loop, so its characters are not
			' checked here.
			While InStr(strBufLen, "-") > 0
				'半角チェック・数値チェック（文字列の左側をチェック）
				intLen = Len(strBufLen)
				intBuf = InStr(strBufLen, "-")
				strBuf = Trim(Microsoft.VisualBasic.Left(strBufLen, intBuf - 1))
				If Len(strBuf) <> 0 Then
					If pChkHankaku(strBuf) <> -1 Then
						Call mMakeErrMsg(0, txtTel(i), "電話番号は半角数字で入力してください。")
						mChkInpKData = 0
						Exit While
					End If
					If pChkNum(strBuf) <> -1 Then
						Call mMakeErrMsg(0, txtTel(i), "電話番号は半角数字で入力してください。")
						mChkInpKData = 0
						Exit While
					End If
					' Mid starts just after the hyphen and takes intLen - intBuf characters, which
					' is everything after it.
					strBufLen = Mid(strBufLen, intBuf + 1, intLen - intBuf)
					i = i + 1
					If Len(strBufLen) <> 0 Then
						'半角チェック・数値チェック（文字列の残りをチェック）
						If InStr(strBufLen, "-") = 0 Then
							'半角チェック
							If pChkHankaku(strBufLen) <> -1 Then
								Call mMakeErrMsg(0, txtTel(i), "電話番号は半角数字で入力してください。")
								mChkInpKData = 0
								Exit While
							End If
							'数値チェック
							If pChkNum(strBufLen) <> -1 Then
								Call mMakeErrMsg(0, txtTel(i), "電話番号は半角数字で入力してください。")
								mChkInpKData = 0
								Exit While
							End If
						End If
					Else
						' Reached by a trailing hyphen such as "03-", which leaves an empty
						' remainder.
						Call mMakeErrMsg(0, txtTel(i), "電話番号を正しく入力してください。")
						mChkInpKData = 0
						Exit While
					End If
				Else
					' Reached when nothing precedes a hyphen, as with "-1234" or "03--1234".
					Call mMakeErrMsg(0, txtTel(i), "電話番号を正しく入力してください。")
					mChkInpKData = 0
					Exit While
				End If
			End While
		End If
		
		'*****FAX番号（工事情報）*****
		
		i = 0
		
		'入力チェック（空白チェック）
		
		'FAX番号
		intLen = Len(Trim(Replace(musrKouziInfo.strFax, "-", "")))
		' Fax is optional, so an empty value raises no error. Otherwise the same length and
		' segment rules as the phone apply, reported against txtFax.
		If intLen < 1 Then
			'入力値なし
		ElseIf intLen > 10 Then 
			'文字長不正
			Call mMakeErrMsg(0, txtFax(0), "FAX番号を正しく入力してください。")
			mChkInpKData = 0
		Else
			'文字チェック（比較値"-"）
			strBufLen = Trim(musrKouziInfo.strFax)
			While InStr(strBufLen, "-") > 0
				'半角チェック・数値チェック（文字列の左側をチェック）
				intLen = Len(strBufLen)
				intBuf = InStr(strBufLen, "-")
				strBuf = Trim(Microsoft.VisualBasic.Left(strBufLen, intBuf - 1))
				If Len(strBuf) <> 0 Then
					If pChkHankaku(strBuf) <> -1 Then
						Call mMakeErrMsg(0, txtFax(i), "FAX番号は半角数字で入力してください。")
						mChkInpKData = 0
						Exit While
					End If
					If pChkNum(strBuf) <> -1 Then
						Call mMakeErrMsg(0, txtFax(i), "FAX番号は半角数字で入力してください。")
						mChkInpKData = 0
						Exit While
					End If
					strBufLen = Mid(strBufLen, intBuf + 1, intLen - intBuf)
					i = i + 1
					If Len(strBufLen) <> 0 Then
						'半角チェック・数値チェック（文字列の残りをチェック）
						If InStr(strBufLen, "-") = 0 Then
							'半角チェック
							If pChkHankaku(strBufLen) <> -1 Then
								Call mMakeErrMsg(0, txtFax(i), "FAX番号は半角数字で入力してください。")
								mChkInpKData = 0
								Exit While
							End If
							'数値チェック
							If pChkNum(strBufLen) <> -1 Then
								Call mMakeErrMsg(0, txtFax(i), "FAX番号は半角数字で入力してください。")
								mChkInpKData = 0
								Exit While
							End If
						End If
					Else
						Call mMakeErrMsg(0, txtFax(i), "FAX番号を正しく入力してください。")
						mChkInpKData = 0
						Exit While
					End If
				Else
					Call mMakeErrMsg(0, txtFax(i), "FAX番号を正しく入力してください。")
					mChkInpKData = 0
					Exit While
				End If
			End While
		End If
		
		'内線番号
		If Len(Trim(musrKouziInfo.strNaisen)) > 0 Then
			' Extension is optional. The numeric check runs only if the half-width check passes,
			' so this field adds at most one message.
			strBuf = Trim(musrKouziInfo.strNaisen)
			If pChkHankaku(strBuf) <> -1 Then
				Call mMakeErrMsg(0, txtNaisen, "内線番号は半角数字で入力してください。")
				mChkInpKData = 0
			Else
				strBuf = Trim(musrKouziInfo.strNaisen)
				If pChkNum(strBuf) <> -1 Then
					Call mMakeErrMsg(0, txtNaisen, "内線番号は半角数字で入力してください。")
					mChkInpKData = 0
				End If
			End If
		End If
		
		' Department name is required and must be full-width. Job title and person in charge below
		' are optional but must also be full-width when given.
		If Len(Trim(musrKouziInfo.strSyozoku)) < 1 Then
			'入力値なし
			Call mMakeErrMsg(0, txtSyozoku, "部課係名を入力してください。")
			mChkInpKData = 0
		Else
			strBuf = Trim(musrKouziInfo.strSyozoku)
			If pChkZenkaku(strBuf) <> -1 Then
				Call mMakeErrMsg(0, txtSyozoku, "部課係名は全角文字で入力してください。")
				mChkInpKData = 0
			End If
		End If
		
		If Len(Trim(musrKouziInfo.strYakuName)) > 0 Then
			strBuf = Trim(musrKouziInfo.strYakuName)
			If pChkZenkaku(strBuf) <> -1 Then
				Call mMakeErrMsg(0, txtYaku, "役職名は全角文字で入力してください。")
				mChkInpKData = 0
			End If
		End If
		
		If Len(Trim(musrKouziInfo.strTantou)) > 0 Then
			strBuf = Trim(musrKouziInfo.strTantou)
			If pChkZenkaku(strBuf) <> -1 Then
				Call mMakeErrMsg(0, txtTantou, "担当者名は全角文字で入力してください。")
				mChkInpKData = 0
			End If
		End If
		
		' The half-width test and the three forbidden-character tests are independent, so one
		' address can add up to four messages.
		If Len(Trim(musrKouziInfo.strEMail)) > 0 Then
			strBuf = Trim(musrKouziInfo.strEMail)
			If pChkHankaku(strBuf) <> -1 Then
				Call mMakeErrMsg(0, txtMail, "E-Mailアドレスは半角英数字で入力してください。")
				mChkInpKData = 0
			End If
			
			'禁則文字チェック
			'「"」記号を禁止する
			If InStr(musrKouziInfo.strEMail, """") <> 0 Then
				Call mMakeErrMsg(0, txtMail, "E-Mailアドレスに「""」記号の入力はできません。")
				mChkInpKData = 0
			End If
			
			'半角スペースを禁止する
			If InStr(musrKouziInfo.strEMail, " ") <> 0 Then
				Call mMakeErrMsg(0, txtMail, "E-Mailアドレスに半角スペースの入力はできません。")
				mChkInpKData = 0
			End If
			
			'「,」記号を禁止する
			If InStr(musrKouziInfo.strEMail, ",") <> 0 Then
				Call mMakeErrMsg(0, txtMail, "E-Mailアドレスに「,」記号の入力はできません。")
				mChkInpKData = 0
			End If
		End If
		
		'工事種類
		If musrKouziInfo.intKouziKind < 0 Then
			' A negative kind means nothing has been chosen in the combo box.
			Call mMakeErrMsg(0, cboKouziKind, "工事種類を選択してください。")
			mChkInpKData = 0
		End If
		
		'工事名称
		If Len(Trim(musrKouziInfo.strKouziName)) < 1 Then
			'入力値なし
			Call mMakeErrMsg(0, txtKouziName, "工事名称を入力してください。")
			mChkInpKData = 0
		Else
			strBuf = Trim(musrKouziInfo.strKouziName)
			If pChkZenkaku(strBuf) <> -1 Then
				Call mMakeErrMsg(0, txtKouziName, "工事名称は全角文字で入力してください。")
				mChkInpKData = 0
			End If
		End If
		
		'請負金額
		If musrKouziInfo.curHMoney = -1 Then
			'入力値なし
			Call mMakeErrMsg(0, txtHMoney, "請負金額を入力してください。")
			mChkInpKData = 0
		Else
			' -1 marks an amount that was never entered. Any other stored amount is turned back
			' into text with CStr so that the same half-width and numeric checks can run on it.
			strBuf = Trim(CStr(musrKouziInfo.curHMoney))
			If pChkHankaku(strBuf) <> -1 Then
				Call mMakeErrMsg(0, txtHMoney, "請負金額は半角数字で入力してください。")
				mChkInpKData = 0
			Else
				strBuf = Trim(CStr(musrKouziInfo.curHMoney))
				If pChkNum(strBuf) <> -1 Then
					Call mMakeErrMsg(0, txtHMoney, "請負金額は半角数字で入力してください。")
					mChkInpKData = 0
				End If
			End If
		End If
		
		'施工場所住所(地区エリア)
		If Len(Trim(musrKouziInfo.strSekouArea)) < 1 Then
			'入力値なし
			Call mMakeErrMsg(0, cboSekouAddres(0), "施工場所住所(地区エリア)を選択してください。")
			mChkInpKData = 0
		End If
		
		'施工場所住所(都道府県)
		If Len(Trim(musrKouziInfo.strSekouKen)) < 1 Then
			'入力値なし
			Call mMakeErrMsg(0, cboSekouAddres(1), "施工場所住所(都道府県)を選択してください。")
			mChkInpKData = 0
		End If
		
		'施工場所住所(市区町村)
		If Len(Trim(musrKouziInfo.strSekouSiku)) < 1 Then
			'入力値なし
			Call mMakeErrMsg(0, cboSekouAddres(2), "施工場所住所(市区町村)を選択してください。")
			mChkInpKData = 0
		End If
		
		'施工場所住所(場所)
		If Len(Trim(musrKouziInfo.strSekouBasyo)) < 1 Then
			'入力値なし
			Call mMakeErrMsg(0, txtSekouBasyo, "施工場所を入力してください。")
			mChkInpKData = 0
		Else
			strBuf = Trim(musrKouziInfo.strSekouBasyo)
			If pChkZenkaku(strBuf) <> -1 Then
				Call mMakeErrMsg(0, txtSekouBasyo, "施工場所は全角文字で入力してください。")
				mChkInpKData = 0
			End If
		End If
		
		'施工場所座標情報
		If Len(Trim(musrKouziInfo.usrSekouZahyo.strMesh)) > 0 Then
			'半角チェック・数値チェック
			strBuf = Trim(musrKouziInfo.usrSekouZahyo.strMesh)
			' Mesh number is optional. When given it must be half-width, numeric and exactly 6
			' characters after trimming. Because of the ElseIf, the length is tested only after
			' the numeric check passes.
			If pChkHankaku(strBuf) <> -1 Then
				Call mMakeErrMsg(0, txtMesh, "施工場所座標 「メッシュ番号」 は半角数字で入力してください。")
				mChkInpKData = 0
			Else
				strBuf = Trim(musrKouziInfo.usrSekouZahyo.strMesh)
				If pChkNum(strBuf) <> -1 Then
					Call mMakeErrMsg(0, txtMesh, "施工場所座標 「メッシュ番号」 は半角数字で入力してください。")
					mChkInpKData = 0
				ElseIf Len(Trim(musrKouziInfo.usrSekouZahyo.strMesh)) <> 6 Then 
					Call mMakeErrMsg(0, txtMesh, "施工場所座標 「メッシュ番号」 は半角数字6桁で入力してください。")
					mChkInpKData = 0
				End If
			End If
		End If
		
		' Latitude follows the mesh rules and must be 6 characters.
		If Len(Trim(musrKouziInfo.usrSekouZahyo.strIdo)) > 0 Then
			'半角チェック・数値チェック
			strBuf = Trim(musrKouziInfo.usrSekouZahyo.strIdo)
			If pChkHankaku(strBuf) <> -1 Then
				Call mMakeErrMsg(0, EdBoxIdo, "施工場所座標 「緯度」 は半角数字で入力してください。")
				mChkInpKData = 0
			Else
				strBuf = Trim(musrKouziInfo.usrSekouZahyo.strIdo)
				If pChkNum(strBuf) <> -1 Then
					Call mMakeErrMsg(0, EdBoxIdo, "施工場所座標 「緯度」 は半角数字で入力してください。")
					mChkInpKData = 0
				ElseIf Len(Trim(musrKouziInfo.usrSekouZahyo.strIdo)) <> 6 Then 
					Call mMakeErrMsg(0, EdBoxIdo, "施工場所座標 「緯度」 は半角数字6桁で入力してください。")
					mChkInpKData = 0
				End If
			End If
		End If
		
		' Longitude follows the same rules but must be 7 characters.
		If Len(Trim(musrKouziInfo.usrSekouZahyo.strKeido)) > 0 Then
			'半角チェック・数値チェック
			strBuf = Trim(musrKouziInfo.usrSekouZahyo.strKeido)
			If pChkHankaku(strBuf) <> -1 Then
				Call mMakeErrMsg(0, EdBoxKeido, "施工場所座標 「経度」 は半角数字で入力してください。")
				mChkInpKData = 0
			Else
				strBuf = Trim(musrKouziInfo.usrSekouZahyo.strKeido)
				If pChkNum(strBuf) <> -1 Then
					Call mMakeErrMsg(0, EdBoxKeido, "施工場所座標 「経度」 は半角数字で入力してください。")
					mChkInpKData = 0
				ElseIf Len(Trim(musrKouziInfo.usrSekouZahyo.strKeido)) <> 7 Then 
					Call mMakeErrMsg(0, EdBoxKeido, "施工場所座標 「経度」 は半角数字7桁で入力してください。")
					mChkInpKData = 0
				End If
			End If
		End If
		
		' Keeps the success path from falling into the Err handler, which would force the result
		' to 0.
		Exit Function
Err: 
		'Err処理
		mChkInpKData = 0
		
	End Function
	
	
	'----------------------------------------------------------------------
	'  機能      :エラー処理用関数
	'  返り値    :TRUE  - 実行
	'            :FALSE - 中断
	'  機能説明  :エラーダイアログ表示用データの指定
	'  備考      :
	'----------------------------------------------------------------------
	Private Function mMakeErrMsg( ByRef rintSelTab As Short,  ByRef rErrCtl As System.Windows.Forms.Control,  ByRef rstrMsg As String) As Boolean
		
		' Returns True only for the first error since the message was cleared. mChkInpKData
		' ignores this value.
		mMakeErrMsg = False
		
		' Only the first error sets the tab and control, so later errors never move the focus
		' target. Example: missing phone and then missing department leaves mErrCtl on txtTel(0),
		' while both texts go into mstrErrMsg.
		If Len(mstrErrMsg) < 1 Then
			mintErrTab = rintSelTab
			mErrCtl = rErrCtl
			' The newline is prepended even before the first message, so the finished text always
			' starts with a line break.
			mMakeErrMsg = True
		End If
		
		'エラーメッセージの組み立て
		mstrErrMsg = mstrErrMsg & vbNewLine & rstrMsg
		
	End Function
End Class
