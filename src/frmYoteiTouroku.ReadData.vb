' Moves survey-schedule construction data between the database, the module-level records and this
' form's controls. mGetTourokuData reads the DC_CONSTRUCTION row picked by the keys in
' musrKouziInfo into the contact, address and coordinate controls. mGetInpDoryoData and
' mSetDoryoInfo copy soil-volume records between musrDoryoInfo and the frame controls, in opposite
' directions. Both work over the record window mintDispSNo..mintDispENo, which mChgFrameDisp also
' uses to caption the frames. mSetDefKikan fills the four order-period combos from the top level
' down, and mSetSekouMesh swaps the mesh and coordinates between stored and default values. The
' functions return -1 (True) on success and 0 (False) on failure.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmYoteiTouroku
	Inherits System.Windows.Forms.Form
	'----------------------------------------------------------------------
	' プロジェクト名 : 公共工事土量調査入力システム(Windows)
	' クラス  ID    : frmYoteiTouroku
	' クラス  名    : 調査予定工事情報登録/更新 ( ﾒｲﾝ:ﾌｫｰﾑ ）
	' 機能説明      : 調査予定工事情報登録/更新画面
	'----------------------------------------------------------------------

	'===============================
	'== private変数
	'===============================

	'===============================
	'== private関数
	'===============================
	
	'----------------------------------------------------------------------
	' 機能      : 登録されている調査予定工事情報の表示
	'
	' 返り値    : 正常終了   TRUE
	'             異常終了   FALSE
	'
	' 機能説明  : 以下を行う。
	'           :  ・DC_CONSTRUCTIONのデータをform上に表示する
	'
	' 引数      : なし
	'----------------------------------------------------------------------
	Private Function mGetTourokuData() As Short
		
		'ローカル変数宣言
		Dim rrs As System.Data.OleDb.OleDbDataReader
		' intStr is the element index into the txtTel and txtFax control arrays, restarted at 0
		' for each number split.
		Dim intStr As Short
		Dim intPoint As Short
		Dim intLength As Short
		
		Dim strFacsimile As String
		Dim strSQL As String
		Dim strTemp As String
		
		' Any runtime error jumps to the handler, which turns it into a 0 result. This includes a
		' null in a column read without a check and a control index beyond an array.
		On Error GoTo mGetTourokuData_Err
		
		strFacsimile = ""
		strSQL = ""
		
		' The query is built by concatenation, with single quotes in each key doubled so the text
		' literals stay closed. SURVEY_RANK is numeric and goes in unquoted.
		strSQL = strSQL & "SELECT * FROM DC_CONSTRUCTION WHERE"
		strSQL = strSQL & " C_DAIB =  '" & Replace(musrKouziInfo.strHatyuDai, "'", "''") & "' AND"
		strSQL = strSQL & " C_CHUB =  '" & Replace(musrKouziInfo.strHatyuTyu, "'", "''") & "' AND"
		strSQL = strSQL & " C_SYOB =  '" & Replace(musrKouziInfo.strHatyuSyo, "'", "''") & "' AND"
		strSQL = strSQL & " C_SAIB =  '" & Replace(musrKouziInfo.strHatyuSai, "'", "''") & "' AND"
		strSQL = strSQL & " ENTRY_DATE =  '" & Replace(musrKouziInfo.strEntryData, "'", "''") & " ' AND"
		strSQL = strSQL & " SURVEY_RANK = " & CStr(musrKouziInfo.intTyousaRank)
		
		'Sql文を実行
		Call gclsDB.DataReader(strSQL, rrs)
		'マッチング処理
		Do While rrs.Read = True
			'初期化
			strFacsimile = ""
			intStr = 0
			
			'TELであるかチェックする
			If IsDBNull(rrs.Item("TEL_NO")) = False Then
				strFacsimile = rrs.Item("TEL_NO")
			End If
			' Splits the number at hyphens into consecutive txtTel elements. For "03-1234-5678",
			' pass one puts "03" in txtTel(0) and leaves "1234-5678". Pass two puts "1234" in
			' txtTel(1), leaves "5678", and since no hyphen remains, puts it in txtTel(2). A value
			' with no hyphen leaves txtTel untouched.
			Do While InStr(strFacsimile, "-") > 0
				intLength = Len(strFacsimile)
				intPoint = InStr(strFacsimile, "-")
				txtTel(intStr).Text = Trim(VB.Left(strFacsimile, intPoint - 1))
				' A length of intLength - intPoint takes everything after the hyphen. For
				' "1234-5678", that is 9 - 5 = 4 characters, "5678".
				strFacsimile = Mid(strFacsimile, intPoint + 1, intLength - intPoint)
				intStr = intStr + 1
				If InStr(strFacsimile, "-") = 0 Then
					txtTel(intStr).Text = strFacsimile
				End If
			Loop 
			
			'FACであるかチェックする
			intStr = 0
			strFacsimile = ""
			If IsDBNull(rrs.Item("FAX_NO")) = False Then
				strFacsimile = rrs.Item("FAX_NO")
			End If
			Do While InStr(strFacsimile, "-") > 0
				intLength = Len(strFacsimile)
				intPoint = InStr(strFacsimile, "-")
				' Unlike the telephone parts, fax parts are stored without Trim.
				txtFax(intStr).Text = VB.Left(strFacsimile, intPoint - 1)
				strFacsimile = Mid(strFacsimile, intPoint + 1, intLength - intPoint)
				intStr = intStr + 1
				If InStr(strFacsimile, "-") = 0 Then
					txtFax(intStr).Text = strFacsimile
				End If
			Loop 
			
			'内線を画面に表示
			If IsDBNull(rrs.Item("INSIDE_NO")) = False Then
				txtNaisen.Text = rrs.Item("INSIDE_NO")
			End If
			
			'所属を画面に表示
			txtSyozoku.Text = rrs.Item("CHARGE_AREA")
			
			'役職を画面に表示
			If IsDBNull(rrs.Item("CHARGE_POST")) = False Then
				txtYaku.Text = rrs.Item("CHARGE_POST")
			End If
			
			'担当者を画面に表示
			If IsDBNull(rrs.Item("CHARGE_NAME")) = False Then
				txtTantou.Text = rrs.Item("CHARGE_NAME")
			End If
			
			'E-mailアドレスを画面に表示
			If IsDBNull(rrs.Item("CHARGE_E_MAIL_ADDRESS")) = False Then
				txtMail.Text = rrs.Item("CHARGE_E_MAIL_ADDRESS")
			End If
			
			'情報ランクを画面に表示
			If IsDBNull(rrs.Item("INFORMATION_RANK")) = False Then
				strTemp = rrs.Item("INFORMATION_RANK")
				' The stored code is converted to Short and passed with the gusrInfoRank table to
				' pGetHairetuNo. The result becomes the combo position, and the same pattern is
				' used for kind, temporary-yard and survey-time codes.
				cboRank.SelectedIndex = pGetHairetuNo(CShort(strTemp), gusrInfoRank)
			End If
			
			'工事種別を画面に表示
			If IsDBNull(rrs.Item("CONSTRUCTION_KIND_CODE")) = False Then
				strTemp = rrs.Item("CONSTRUCTION_KIND_CODE")
				cboKouziKind.SelectedIndex = pGetHairetuNo(CShort(strTemp), gusrKouziKind)
			End If
			
			'工事名を画面に表示
			txtKouziName.Text = rrs.Item("CONSTRUCTION_NAME")
			
			'工事住所(州)を画面に表示
			If IsDBNull(rrs.Item("AREA_CODE")) = False Then
				strTemp = rrs.Item("AREA_CODE")
				' Address codes stay strings and are matched with pGetHairetuNo2. The three
				' cboSekouAddres elements hold the area, prefecture and city levels against
				' musrSekouArea, musrSekouKen and musrSekouSiKu.
				cboSekouAddres(0).SelectedIndex = pGetHairetuNo2(strTemp, musrSekouArea)
			End If
			
			'工事住所県を画面に表示
			If IsDBNull(rrs.Item("ADDRESS_JISCODE1")) = False Then
				strTemp = rrs.Item("ADDRESS_JISCODE1")
				cboSekouAddres(1).SelectedIndex = pGetHairetuNo2(strTemp, musrSekouKen)
			End If
			
			'工事住所市区を画面に表示
			If IsDBNull(rrs.Item("ADDRESS_JISCODE2")) = False Then
				strTemp = rrs.Item("ADDRESS_JISCODE2")
				cboSekouAddres(2).SelectedIndex = pGetHairetuNo2(strTemp, musrSekouSiKu)
			End If
			
			'工事場所を画面に表示
			txtSekouBasyo.Text = rrs.Item("CONSTRUCTION_ADDRESS")
			
			'メッシュを画面に表示
			If IsDBNull(rrs.Item("SI_SECOND_MESH")) = False Then
				txtMesh.Text = rrs.Item("SI_SECOND_MESH")
			End If
			
			'緯度を画面に表示
			If IsDBNull(rrs.Item("CONSTRUCTION_LATITUDE")) = False Then
				' The column value replaces the default, and a null latitude leaves mstrdefIdo in
				' the box.
				EdBoxIdo.Text = mstrdefIdo
				EdBoxIdo.Text = rrs.Item("CONSTRUCTION_LATITUDE")
			Else
				EdBoxIdo.Text = mstrdefIdo
			End If
			
			'経度を画面に表示
			If IsDBNull(rrs.Item("CONSTRUCTION_LONGITUDE")) = False Then
				' Longitude follows the same rule, with mstrdefKeido as the fallback for null.
				EdBoxKeido.Text = mstrdefKeido
				EdBoxKeido.Text = rrs.Item("CONSTRUCTION_LONGITUDE")
			Else
				EdBoxKeido.Text = mstrdefKeido
			End If
			
			'仮置場の有無を画面に表示
			If IsDBNull(rrs.Item("TEMPORARY_PUT_CODE")) = False Then
				strTemp = rrs.Item("TEMPORARY_PUT_CODE")
				cboOkiba.SelectedIndex = pGetHairetuNo(CShort(strTemp), gusrKariokiba)
			End If
			
			'登録予定年月を画面に表示
			If IsDBNull(rrs.Item("SURVEY_YEAR")) = False Then
				strTemp = rrs.Item("SURVEY_YEAR")
				cboTourokuTime.SelectedIndex = pGetHairetuNo(CShort(strTemp), gusrTyousaTime)
			End If
			
		Loop 
		' The reader is closed only after every row has been read.
		Call rrs.Close()
		rrs = Nothing
		
		mGetTourokuData = -1
		Exit Function
		
mGetTourokuData_Err: 
		
		' Callers read gstrExeErrMSG for the message. The reader is closed here only if it was
		' created before the error.
		gstrExeErrMSG = gkMsgDbErrExe
		
		If Not rrs Is Nothing Then rrs.Close()
		mGetTourokuData = 0
	End Function 
	
	
	'----------------------------------------------------------------------
	' 機能      : 土量情報取得処理
	'           : (画面の入力内容を土量情報に取得する)
	'
	' 返り値    : 正常終了   TRUE
	'             異常終了   FALSE
	'
	' 機能説明  : 以下を行う。
	'           :  ・form上の土量情報を取得する
	'
	' 引数      : なし
	'----------------------------------------------------------------------
	Private Function mGetInpDoryoData() As Short
		
		'ローカル変数宣言
		Dim intCnt As Short
		Dim strTmpData As Short
		Dim intStr As Short
		
		Dim strTmpZero As String
		
		On Error GoTo mGetInpDoryoData_Err
		
		' intCnt is the 0-based control position while intStr is the record index. With
		' mintDispSNo = 4 and mintDispENo = 6, controls 0, 1 and 2 feed records 4, 5 and 6.
		intCnt = 0
		'for文使用すること
		For intStr = mintDispSNo To mintDispENo
			'反区分
			If cboHanKubun(intCnt).SelectedIndex > 0 Then
				strTmpData = CShort(cboHanKubun(intCnt).SelectedIndex())
				musrDoryoInfo(intStr).intHankubun = gusrHanKubun(strTmpData).intCode
			Else
				musrDoryoInfo(intStr).intHankubun = -1
			End If
			
			'期間年
			If Trim(txtKikanS(intCnt).Text) <> "" Then
				strTmpZero = Trim(txtKikanS(intCnt).Text)
				If IsNumeric(strTmpZero) = True Then
					musrDoryoInfo(intStr).lngKikianYearS = CInt(strTmpZero)
				Else
					musrDoryoInfo(intStr).lngKikianYearS = -2
				End If
			Else
				musrDoryoInfo(intStr).lngKikianYearS = -1
			End If
			' Months are stored as raw combo positions, not codes, and mSetDoryoInfo writes them
			' straight back as SelectedIndex.
			musrDoryoInfo(intStr).lngKikianMonthS = (cboKikanS(intCnt).SelectedIndex)
			If Trim(txtKikanE(intCnt).Text) <> "" Then
				strTmpZero = Trim(txtKikanE(intCnt).Text)
				If IsNumeric(strTmpZero) = True Then
					musrDoryoInfo(intStr).lngKikianYearE = CInt(strTmpZero)
				Else
					musrDoryoInfo(intStr).lngKikianYearE = -2
				End If
			Else
				musrDoryoInfo(intStr).lngKikianYearE = -1
			End If
			musrDoryoInfo(intStr).lngKikianMonthE = (cboKikanE(intCnt).SelectedIndex)
			'土質区分
			If cboDKubun(intCnt).SelectedIndex > 0 Then
				strTmpData = CShort(cboDKubun(intCnt).SelectedIndex())
				musrDoryoInfo(intStr).intDosituKubun = gusrDosituKubun(strTmpData).intCode
			Else
				musrDoryoInfo(intStr).intDosituKubun = -1
			End If
			'土質名
			musrDoryoInfo(intStr).strDosituName = Trim(txtDosituName(intCnt).Text)
			If txtDoryou(intCnt).Text <> "" Then
				' Thousands separators are removed before the numeric check, so "1,250" is stored
				' as 1250. This text is not trimmed first.
				strTmpZero = Replace(txtDoryou(intCnt).Text, ",", "")
				If IsNumeric(strTmpZero) = True Then
					musrDoryoInfo(intStr).lngDoryo = CInt(strTmpZero)
				Else
					musrDoryoInfo(intStr).lngDoryo = -2
				End If
			Else
				musrDoryoInfo(intStr).lngDoryo = -1
			End If

			'性状
			If cboZyokyo(intCnt).SelectedIndex > 0 Then
				strTmpData = CShort(cboZyokyo(intCnt).SelectedIndex())
				musrDoryoInfo(intStr).intZyokyo = gusrRiyouZyokyo(strTmpData).intCode
			Else
				musrDoryoInfo(intStr).intZyokyo = -1
			End If

			'搬出要冬
			If cboYouto(intCnt).SelectedIndex > 0 Then
				strTmpData = CShort(cboYouto(intCnt).SelectedIndex())
				musrDoryoInfo(intStr).intHanYouto = gusrHanYouto(strTmpData).intCode
			Else
				musrDoryoInfo(intStr).intHanYouto = -1
			End If
			''処分有無
			If cboSyobunUmu(intCnt).SelectedIndex > 0 Then
				strTmpData = CShort(cboSyobunUmu(intCnt).SelectedIndex())
				musrDoryoInfo(intStr).intSyobunUmu = gusrSyobunUmu(strTmpData).intCode
			Else
				musrDoryoInfo(intStr).intSyobunUmu = -1
			End If
			intCnt = intCnt + 1
		Next 

		mGetInpDoryoData = -1
		Exit Function
		
mGetInpDoryoData_Err: 
		
		' Input conversion errors set the same message as the database read.
		gstrExeErrMSG = gkMsgDbErrExe
		
		mGetInpDoryoData = 0
	End Function 
	
	
	'******************************************************************
	'*処理内容：表示Noに従って土量フレームのキャプションを設定する
	'          引数　なし
	'
	'*備考　　：なし
	'******************************************************************
	Private Sub mChgFrameDisp()
		
		'ローカル変数宣言
		Dim intCnt As Short
		Dim intStr As Short
		
		intCnt = 0
		'for文使用
		For intStr = mintDispSNo To mintDispENo
			' Captions carry the record number, not the control position. With mintDispSNo = 4,
			' fraDoryou(0) shows "土量情報4".
			fraDoryou(intCnt).Text = ""
			fraDoryou(intCnt).Text = "土量情報" & CStr(intStr)
			intCnt = intCnt + 1
		Next 
	End Sub
	
	'-------------------------------------------------------------------------------
	'土量情報を土量フレーム内の各項目に表示する。
	'-------------------------------------------------------------------------------
	Private Sub mSetDoryoInfo()
		
		'ローカル変数宣言
		Dim intCnt As Short
		Dim intStr As Short
		
		Dim strTmp As String
		Dim intZero As Short
		
		intCnt = 0
		'for文使用すること
		For intStr = mintDispSNo To mintDispENo
			'項目未設定状態で初期値をセットする。（choIndex = -1 -> 0)
			'反区分
			cboHanKubun(intCnt).SelectedIndex = pGetHairetuNo(musrDoryoInfo(intStr).intHankubun, gusrHanKubun)
			'期間年
			strTmp = pChgLngtoStr(musrDoryoInfo(intStr).lngKikianYearS)
			txtKikanS(intCnt).Text = strTmp
			' Month positions saved by mGetInpDoryoData are restored as they are.
			cboKikanS(intCnt).SelectedIndex = CShort(musrDoryoInfo(intStr).lngKikianMonthS)
			strTmp = pChgLngtoStr(musrDoryoInfo(intStr).lngKikianYearE)
			txtKikanE(intCnt).Text = strTmp
			cboKikanE(intCnt).SelectedIndex = CShort(musrDoryoInfo(intStr).lngKikianMonthE)
			'土質区分
			cboDKubun(intCnt).SelectedIndex = pGetHairetuNo(musrDoryoInfo(intStr).intDosituKubun, gusrDosituKubun)
			'土質名
			txtDosituName(intCnt).Text = musrDoryoInfo(intStr).strDosituName
			'土量（数値のみ、カンマは入らない）
			strTmp = pChgLngtoStr(musrDoryoInfo(intStr).lngDoryo)
			txtDoryou(intCnt).Text = strTmp
			'性状
			cboZyokyo(intCnt).SelectedIndex = pGetHairetuNo(musrDoryoInfo(intStr).intZyokyo, gusrRiyouZyokyo)
			'搬出要冬
			cboYouto(intCnt).SelectedIndex = pGetHairetuNo(musrDoryoInfo(intStr).intHanYouto, gusrHanYouto)
			''処分有無
			cboSyobunUmu(intCnt).SelectedIndex = pGetHairetuNo(musrDoryoInfo(intStr).intSyobunUmu, gusrSyobunUmu)
			intCnt = intCnt + 1
		Next 
		'土量フレーム内の土量をカンマ区切りで表示
		For intStr = 0 To 2
			' Comma formatting runs on txtDoryou(0) to txtDoryou(2) only after every value is
			' written, since stored volumes carry no commas.
			intZero = SetCurrencyFormat(txtDoryou(intStr))
		Next intStr
	End Sub
	
	'******************************************************************
	'* [機能] 発注期間コンボボックスの既定値（最上位の期間）をセットする。
	'* [戻値] Short : 処理結果(True：正常終了、False : 異常終了)
	'* [値引] ByRef rusrDefKikan1 As String : 既定期間(大）
	'*      : ByRef rusrDefKikan2 As String : 既定期間(中）
	'*      : ByRef rusrDefKikan3 As String : 既定期間(小）
	'*      : ByRef rusrDefKikan4 As String : 既定期間(細）
	'******************************************************************
	Private Function mSetDefKikan(ByRef rusrDefKikan1 As String, ByRef rusrDefKikan2 As String, ByRef rusrDefKikan3 As String, ByRef rusrDefKikan4 As String) As Short
		'ローカル変数宣言
		Dim st As Short

		'combo初期化
		'大（combo)をセット
		Call mSetCombHatyuDai()

		' Each level fills its combo, then looks up the default code's position. A -1 result means
		' not found, and the function returns 0.
		st = pGetHairetuNo2(rusrDefKikan1, musrKikanDai)
		If (st <> -1) Then
			cboHatyuDai.SelectedIndex = st
		Else
			GoTo mSetDefKikan_Err
		End If

		'中（combo)をセット
		st = pGetCmbHatyuTyu(rusrDefKikan1, musrKikanTyu)
		If (st = -1) Then
			'初期化
			Call mSetCombHatyuTyu()
			st = pGetHairetuNo2(rusrDefKikan2, musrKikanTyu)
			If (st <> -1) Then
				cboHatyuTyu.SelectedIndex = st
			Else
				GoTo mSetDefKikan_Err
			End If
		Else
			GoTo mSetDefKikan_Err
		End If

		'小（combo)をセット
		st = pGetCmbHatyuSyo(rusrDefKikan1, rusrDefKikan2, musrKikanSyo)
		If (st = -1) Then
			Call mSetCombHatyuSyo()
			st = pGetHairetuNo2(rusrDefKikan3, musrKikanSyo)
			If (st <> -1) Then
				cboHatyuSyo.SelectedIndex = st
			Else
				GoTo mSetDefKikan_Err
			End If
		Else
			GoTo mSetDefKikan_Err
		End If

		'細（combo)をセット
		st = pGetCmbHatyuSai(rusrDefKikan1, rusrDefKikan2, rusrDefKikan3, musrKikanSai)
		If (st = -1) Then
			' The fine level is filled directly with UBound + 1 entries, so every element of
			' musrKikanSai becomes a combo item.
			Call mSetComboBox_Table(cboHatyuSai, UBound(musrKikanSai) + 1, musrKikanSai)
			st = pGetHairetuNo2(rusrDefKikan4, musrKikanSai)
			If (st <> -1) Then
				cboHatyuSai.SelectedIndex = st
			Else
				GoTo mSetDefKikan_Err
			End If
		Else
			GoTo mSetDefKikan_Err
		End If

		mSetDefKikan = -1
		Exit Function

' Reached only by GoTo, not On Error, and no message is set. Combos filled before the failing
' level keep their contents.
mSetDefKikan_Err:

		mSetDefKikan = 0
	End Function

	Private Sub mSetSekouMesh(ByRef rintFlg As Short)

		' 0 restores the mesh and coordinates kept in musrSekouZahyo, and 1 clears the mesh and
		' shows the default coordinates. Any other value leaves the controls unchanged.
		Select Case rintFlg
			'既定のアドレスをコントロールにセットする場合
			Case 0
				txtMesh.Text = musrSekouZahyo.strMesh
				EdBoxIdo.Text = musrSekouZahyo.strIdo
				EdBoxKeido.Text = musrSekouZahyo.strKeido
			Case 1
				txtMesh.Text = ""
				EdBoxIdo.Text = mstrdefIdo
				EdBoxKeido.Text = mstrdefKeido

		End Select

	End Sub

End Class
