' Prints lists of the works chosen in gusrSelKouziChk to Excel, as either a works list or a
' soil-quantity list; gusrSelKouziChk is read from index 1 upward and index 0 is never read. Each
' list button calls mOut_PutFile with a kind code, and that runs mSetKoujiData or mSetDoryoData.
' Those routines query gclsDB for each selected work and build a two-dimensional Object array
' indexed (column, row), where every record fills a pair of rows, then hand it to ExcelOut.
' ExcelOut copies the kind's template beside the executable to Temp.xls, repeats the template page
' as often as the row count needs, pastes each page's block, stamps the date, adds page breaks and
' opens print preview. Option Strict Off is what allows these Object arrays to be indexed and
' compared late-bound.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Friend Class frmItiranPrint
	Inherits System.Windows.Forms.Form
	'============================================================================================================
	'== 機能       : 土量調査結果帳票出力Excel
	'== 作成       : 2005/12/06
	'============================================================================================================

	'=== 印刷機能 ===
    Const M_KOUJIPRINT_INFILE As String = "TEMP工事情報一覧リスト.xls" ' 入力テンプレートファイル
    Const M_KOUJIPRINT_OUTFILE As String = "工事情報一覧リスト.xls" ' エクセル出力用マクロファイル（同じディレクトリに存在する）
	Const M_DORYOPRINT_INFILE As String = "TEMP土量情報一覧リスト.xls" ' 入力テンプレートファイル
    Const M_DORYOPRINT_OUTFILE As String = "土量情報一覧リスト.xls" ' エクセル出力用マクロファイル（同じディレクトリに存在する）
	''' <summary>
	''' Report kind codes, passed from the buttons through mOut_PutFile to ExcelOut, where they pick
	''' the template file and the page geometry.
	''' </summary>
	Const M_KOUJI As Short = 1
	Const M_DORYO As Short = 2

	''' <summary>
	''' Runs the soil-quantity list. mOut_PutFile gives -1 when the data routine ran to its end and
	''' 0 after a handled error. Both branches restore the default cursor, so the test only changes
	''' where the sub leaves.
	''' </summary>
	Private Sub cmdDosituList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDosituList.Click
		' 土量情報
		Dim koumoku As Integer

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		koumoku = mOut_PutFile(M_DORYO)
		If koumoku <> -1 Then
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub

	''' <summary>
	''' Same flow as cmdDosituList_Click, but for the works list.
	''' </summary>
	Private Sub cmdItiranList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdItiranList.Click
		'   工事情報
		Dim koumoku As Integer

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor '砂時計

		koumoku = mOut_PutFile(M_KOUJI)
		If koumoku <> -1 Then
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub

	''' <summary>
	''' The list form gets its title before Show, so it opens with that title already set; this form
	''' then closes itself.
	''' </summary>
	Private Sub cmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
		'     「工事選択一覧表」画面に戻る

		Dim objKouziChkList As New MudResearch.frmKouziChkList

		objKouziChkList.lblTitle.Text = "登録工事一覧表印刷"

		objKouziChkList.Show()

		Me.Close()
	End Sub

	Private Sub frmItiranPrint_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' 「×」ボタン無効

		Dim retvalue As Integer

		retvalue = Remove_SysMenu(Me.Handle.ToInt32, &HF060)

	End Sub

	''' <summary>
	''' Dispatches on intSyu to the data routine for that kind. It returns -1 when that routine
	''' returns -1, which both routines do on reaching their end after ExcelOut. It returns 0
	''' otherwise: after an error trapped inside them, for an intSyu that is neither kind, or after
	''' an error here.
	''' </summary>
	Private Function mOut_PutFile(ByRef intSyu As Short) As Integer
		Dim koumoku As Integer
		Dim flg As Boolean
		Dim CheckKbn As Integer
		Dim mstrExcel As String = ""
		Dim Message As String = ""

		Dim objErr As Object = Nothing
		On Error GoTo Err_Renamed

		If intSyu = M_KOUJI Then
			mstrExcel = M_KOUJIPRINT_OUTFILE ' エクセル出力用マクロファイル
		ElseIf intSyu = M_DORYO Then 
			mstrExcel = M_DORYOPRINT_OUTFILE ' エクセル出力用マクロファイル
		End If

		flg = False

		flg = True

		If intSyu = M_KOUJI Then
			'-------------------------------------------------------
			'- 工事情報を出力用ｵﾌﾞｼﾞｪｸﾄにセットする
			'-------------------------------------------------------
			koumoku = mSetKoujiData() ' 工事情報を帳票出力オブジェクトにセットする
		ElseIf intSyu = M_DORYO Then 
			'-------------------------------------------------------
			'- 土量情報を印刷用ｵﾌﾞｼﾞｪｸﾄにセットする
			'-------------------------------------------------------
			koumoku = mSetDoryoData(gusrKensakuInfo) ' 土量情報を帳票出力オブジェクトにセットする
		End If

		' -1 is the data routines' normal completion value, so this is the usual exit.
		If koumoku = -1 Then
			flg = False
			mOut_PutFile = -1
			Exit Function
		End If

' Reached after a trapped error (through Resume) or when the data routine returned something other
' than -1; the function then reports 0.
L0: 
		On Error Resume Next
		' 正常終了
		If flg Then
		End If
		mOut_PutFile = 0
		Exit Function
' Shows the error text with the system title through pPutErrMsg. Resume L0 then clears the error
' and continues at L0, so the caller gets 0 instead of an exception.
Err_Renamed: 
		koumoku = pPutErrMsg(Err.Description, 0, "公共工事土量調査入力システム", objErr)
		Resume L0
	End Function


	''' <summary>
	''' Builds the works list. For each selected work it runs the query built by
	''' pGetKoujiSQLStringSel2, and when exactly one row comes back it writes columns 0 to 8 of a
	''' row pair into sPrintData. Work i always lands on rows 2i-2 and 2i-1, so a work with zero or
	''' several matching rows leaves its pair empty rather than moving later works up. The function
	''' returns -1 after calling ExcelOut whatever ExcelOut reports, and 0 if an error is trapped.
	''' </summary>
	Private Function mSetKoujiData() As Integer
		Dim rds As DataTable

		On Error GoTo Err_Renamed

		Dim gyo As Integer
		Dim retu As Integer 
		Dim da As Double
		Dim rank As String = ""

		Dim line As String
		Dim koumoku As Integer
		Dim end_flg As Integer
		Dim i_No As Short
		Dim j_No As Short
		Dim I As Short
		Dim intPrintKensu As Integer
		Dim maxret As Integer
		Dim strRet As String
		Dim strWork As String
		Dim strSql As String = ""
		Dim log_type As Object
		Dim log_file As Object
		Dim log_path As Object
		Dim strField(6) As String


		Dim sPrintData As Object
		Dim sWorkData(,) As Object
		log_type = Nothing
		log_file = Nothing
		log_path = Nothing
		sPrintData = Nothing

        retu = 44
		gyo = 48
		maxret = 9
        ReDim sWorkData(retu - 1, maxret - 1)


		' OLEオブジェクト実行時処理
		koumoku = 0
		' The loop bound is the array's upper bound and the loop starts at 1, so every entry
		' except index 0 is queried.
		end_flg = CShort(UBound(gusrSelKouziChk))
		intPrintKensu = 0
		retu = end_flg * 2 - 1
        For i_No = 1 To end_flg
            strRet = CStr(gusrSelKouziChk(i_No).lngKouziID)
            strField(1) = gusrSelKouziChk(i_No).strHatyuDai
            strField(2) = gusrSelKouziChk(i_No).strHatyuTyu
            strField(3) = gusrSelKouziChk(i_No).strHatyuSyo
            strField(4) = gusrSelKouziChk(i_No).strHatyuSai
            strField(5) = gusrSelKouziChk(i_No).strEntryData
            ' Slot 0 of strField is left unset; the SQL builder receives the selection keys in
            ' slots 1 to 5 and the survey rank as text in slot 6.
            strField(6) = CStr(gusrSelKouziChk(i_No).intSurbeyRank)
            'BeginCode 2008/01/11 修正開始
            j_No = 0
            pGetKoujiSQLStringSel2(strField, j_No, strSql)
            'EndCode 2008/01/11 修正終了

            rds = gclsDB.GetDataTable(strSql)

            If rds.Rows.Count = 1 Then
                intPrintKensu = i_No
                ' Worked example: work 3 gives intPrintKensu 5. Its first row is index 4, and its
                ' second row (FAX, information contents) is index 5.
                intPrintKensu = (intPrintKensu * 2) - 1

                ' ReDim Preserve may grow only the last dimension, which is why rows are the
                ' second index. The 10 columns (0 to 9) stay fixed while the row count grows to
                ' intPrintKensu+1.
                ReDim Preserve sPrintData(9, intPrintKensu)
                sPrintData(0, intPrintKensu - 1) = strRet

                ' SURVEY_RANK 1 prints 予定 and 2 prints 実績; any other value leaves the cell empty.
                If rds.Rows(0).Item("SURVEY_RANK") = 1 Then
                    sPrintData(1, intPrintKensu - 1) = "予定"
                ElseIf rds.Rows(0).Item("SURVEY_RANK") = 2 Then 
                    sPrintData(1, intPrintKensu - 1) = "実績"
                End If
                ' The two names are joined into one cell with an ideographic space (U+3000).
                strWork = rds.Rows(0).Item("N_SYOB") & ChrW(&H3000S) & rds.Rows(0).Item("N_SAIB")
                sPrintData(2, intPrintKensu - 1) = strWork
                sPrintData(3, intPrintKensu - 1) = rds.Rows(0).Item("CHARGE_AREA")
                sPrintData(4, intPrintKensu - 1) = rds.Rows(0).Item("TEL_NO")
                ' The second row of the pair carries a companion value under the same column, so
                ' some columns show two lines per work: TEL over FAX here, and kind over
                ' information in column 7.
                sPrintData(4, intPrintKensu) = rds.Rows(0).Item("FAX_NO")
                sPrintData(5, intPrintKensu - 1) = rds.Rows(0).Item("CONSTRUCTION_NAME")

                ' A null amount leaves the cell empty. Otherwise the amount is grouped by
                ' thousands, e.g. 12345678 becomes 12,345,678, and 0 stays 0.
                If Not IsDBNull(rds.Rows(0).Item("ORDER_MONEY")) Then
                    strWork = rds.Rows(0).Item("ORDER_MONEY")
                    sPrintData(6, intPrintKensu - 1) = VB6.Format(strWork, "###,###,###,##0")
                End If

                If Not IsDBNull(rds.Rows(0).Item("CONSTRUCTION_KIND_CONTENTS")) Then
                    sPrintData(7, intPrintKensu - 1) = rds.Rows(0).Item("CONSTRUCTION_KIND_CONTENTS")
                End If
                If Not IsDBNull(rds.Rows(0).Item("INFORMATION_CONTENTS")) Then
                    sPrintData(7, intPrintKensu) = rds.Rows(0).Item("INFORMATION_CONTENTS")
                End If

                strWork = rds.Rows(0).Item("STATE_NAME") & rds.Rows(0).Item("MUNICIPALITIES_NAME") & rds.Rows(0).Item("CONSTRUCTION_ADDRESS")
                sPrintData(8, intPrintKensu - 1) = strWork
            End If
        Next


		' koumoku is the index of the last row written (2i-1 for the last matched work), which
		' ExcelOut takes as iMaxRow; with no match it stays 0.
		koumoku = intPrintKensu

		' Excelにデータを書き込む
		If Not ExcelOut(sPrintData, M_KOUJI, koumoku) Then
			MessageBox.Show("出力から例外発生")
		End If

        mSetKoujiData = -1
        Exit Function
' On a trapped error the message is shown and the function falls out with its default 0, so
' mOut_PutFile also returns 0.
Err_Renamed: 
        I = pPutErrMsg(Err.Description, 0, "公共工事土量調査入力システム", log_type)
	End Function

	''' <summary>
	''' Builds the soil-quantity list in two stages per selected work. First, the work's own fields
	''' go into aryKoujiData columns 0 to 14, using the same 2i-2/2i-1 pair as the works list. Then,
	''' if the soil query from pGetDoryoSQLStringSel returns rows, the work's pair is copied into
	''' aryPrintData and each soil row fills columns 15 to 23 of a pair. The first soil row shares
	''' the work's pair, and later soil rows take the following pairs with the work columns left
	''' empty. Works without soil rows add nothing to aryPrintData.
	''' </summary>
	Private Function mSetDoryoData(ByRef rusrKensakuInfo As typKensakuInfo) As Integer
		' 土量情報を帳票出力オブジェクトにセットする
		Dim rds As DataTable
		Dim rdsDoryo As DataTable
		On Error GoTo Err_Renamed
		Dim lngNo As Integer
		Dim gyo As Integer
		Dim retu As Integer
		Dim idryo As Integer
		Dim odryo As Integer
		Dim seikyu As String
		Dim rank As String = ""
		Dim sSeikyuYear As Short = 0

		Dim line As Short
		Dim koumoku As Integer
		Dim end_flg As Integer
		Dim iRecordCount As Integer
		Dim i_No As Integer
		Dim j_No As Short
		Dim intPrintKensu As Integer
		Dim maxret As Integer
		Dim strRet As String
		Dim strRet2 As String
		Dim strWork As String
		Dim strSql As String = ""
		Dim strFile As String
		Dim strExcelFile As String
		Dim rds3 As Object
		Dim log_type As Object
		Dim log_file As Object
		Dim log_path As Object
		Dim I As Short
		Dim rownum As Short
		Dim ss As String
		Dim intRetu As Integer
		Dim intDoryo As Integer
		Dim strField(6) As String

        Dim aryKoujiData As Object = Nothing
        Dim aryPrintData As Object = Nothing

		log_type = Nothing
		log_file = Nothing
		log_path = Nothing

		' 土量排出、計上時にデータを設定する
		idryo = 1 ' インデックス0 は印刷データに使用
        odryo = 1 ' 設定するエクセル行
        seikyu = ""
        i_No = UBound(gusrSelKouziChk)
		maxret = 9
		rdsDoryo = Nothing

        For lngNo = 1 To i_No

            strRet = CStr(gusrSelKouziChk(lngNo).lngKouziID)
            strField(1) = gusrSelKouziChk(lngNo).strHatyuDai
            strField(2) = gusrSelKouziChk(lngNo).strHatyuTyu
            strField(3) = gusrSelKouziChk(lngNo).strHatyuSyo
            strField(4) = gusrSelKouziChk(lngNo).strHatyuSai
            strField(5) = gusrSelKouziChk(lngNo).strEntryData
            ' strField(6) holds the survey rank as text and is compared with 2 further down to
            ' choose the actual-value columns.
            strField(6) = CStr(gusrSelKouziChk(lngNo).intSurbeyRank)

            j_No = 0

            pGetKoujiSQLStringSel4(strField, j_No, strSql)

            rds = gclsDB.GetDataTable(strSql)

            If rds.Rows.Count = 1 Then
                intPrintKensu = lngNo
                intPrintKensu = (intPrintKensu * 2) - 1

                ReDim Preserve aryKoujiData(14, intPrintKensu)
                aryKoujiData(0, intPrintKensu - 1) = strRet

                If rds.Rows(0).Item("SURVEY_RANK") = 1 Then
                    aryKoujiData(1, intPrintKensu - 1) = "予定"
                ElseIf rds.Rows(0).Item("SURVEY_RANK") = 2 Then
                    aryKoujiData(1, intPrintKensu - 1) = "実績"
                End If
                ss = rds.Rows(0).Item("N_SYOB") & ChrW(&H3000S) & rds.Rows(0).Item("N_SAIB")
                aryKoujiData(2, intPrintKensu - 1) = ss
                aryKoujiData(3, intPrintKensu - 1) = rds.Rows(0).Item("CHARGE_AREA")
                aryKoujiData(4, intPrintKensu - 1) = rds.Rows(0).Item("CHARGE_POST")
                aryKoujiData(4, intPrintKensu) = rds.Rows(0).Item("CHARGE_NAME")
                aryKoujiData(5, intPrintKensu - 1) = rds.Rows(0).Item("TEL_NO")
                aryKoujiData(5, intPrintKensu) = rds.Rows(0).Item("FAX_NO")
                aryKoujiData(6, intPrintKensu - 1) = rds.Rows(0).Item("INSIDE_NO")
                aryKoujiData(7, intPrintKensu - 1) = rds.Rows(0).Item("CHARGE_E_MAIL_ADDRESS")

                aryKoujiData(8, intPrintKensu - 1) = rds.Rows(0).Item("CONSTRUCTION_NAME")

                If Not IsDBNull(rds.Rows(0).Item("ORDER_MONEY")) Then
                    ss = rds.Rows(0).Item("ORDER_MONEY")
                    aryKoujiData(9, intPrintKensu - 1) = VB6.Format(ss, "###,###,###,##0")
                End If

                If Not IsDBNull(rds.Rows(0).Item("CONSTRUCTION_KIND_CONTENTS")) Then
                    aryKoujiData(10, intPrintKensu - 1) = rds.Rows(0).Item("CONSTRUCTION_KIND_CONTENTS")
                End If
                If Not IsDBNull(rds.Rows(0).Item("INFORMATION_CONTENTS")) Then
                    aryKoujiData(10, intPrintKensu) = rds.Rows(0).Item("INFORMATION_CONTENTS")
                End If

                ss = rds.Rows(0).Item("STATE_NAME") & rds.Rows(0).Item("MUNICIPALITIES_NAME") & rds.Rows(0).Item("CONSTRUCTION_ADDRESS")
                aryKoujiData(11, intPrintKensu - 1) = ss

                If Not IsDBNull(rds.Rows(0).Item("SI_SECOND_MESH")) Then
                    aryKoujiData(12, intPrintKensu - 1) = rds.Rows(0).Item("SI_SECOND_MESH")
                End If

                If Not IsDBNull(rds.Rows(0).Item("CONSTRUCTION_LATITUDE")) Then
                    ss = rds.Rows(0).Item("CONSTRUCTION_LATITUDE")
                    ' Latitude text is read as DDMMSS, e.g. 351530 becomes 35°15′30″; an empty
                    ' string is stored unchanged.
                    If Len(ss) <> 0 Then
                        strWork = Mid(ss, 1, 2) & "°"
                        strWork = strWork & Mid(ss, 3, 2) & "′"
                        ss = strWork & Mid(ss, 5, 2) & "″"
                    End If
                    aryKoujiData(13, intPrintKensu - 1) = ss
                End If

                ss = ""
                strWork = ""

                If Not IsDBNull(rds.Rows(0).Item("CONSTRUCTION_LONGITUDE")) Then
                    ss = rds.Rows(0).Item("CONSTRUCTION_LONGITUDE")
                    ' Longitude uses three degree digits (DDDMMSS), e.g. 1394512 becomes
                    ' 139°45′12″.
                    If Len(ss) <> 0 Then
                        strWork = Mid(ss, 1, 3) & "°"
                        strWork = strWork & Mid(ss, 4, 2) & "′"
                        ss = strWork & Mid(ss, 6, 2) & "″"
                    End If
                    aryKoujiData(13, intPrintKensu) = ss
                End If


                If Not IsDBNull(rds.Rows(0).Item("TEMPORARY_PUT_CONTENTS")) Then
                    aryKoujiData(14, intPrintKensu - 1) = rds.Rows(0).Item("TEMPORARY_PUT_CONTENTS")
                End If

                '土量データを配列に格納する	
                j_No = 0
                pGetDoryoSQLStringSel(strField, rusrKensakuInfo, strSql)

                rdsDoryo = gclsDB.GetDataTable(strSql)
                iRecordCount = rdsDoryo.Rows.Count
                If iRecordCount > 0 Then

                    line = 0

                    'データセットのフィールドを設定
                    ReDim Preserve aryPrintData(23, idryo)

                    ' データと土量計画の行を設定する
                    seikyu = ""
                    ' Copies the work's two rows (columns 0 to 14) to rows idryo-1 and idryo,
                    ' advancing idryo by one per row. For example, the first work with soil data
                    ' fills rows 0 and 1 and leaves idryo at 3.
                    For retu = intPrintKensu - 1 To intPrintKensu
                        For j_No = 0 To 14

                            aryPrintData(j_No, idryo - 1) = aryKoujiData(j_No, retu)
                            If j_No = maxret Then
                                If aryKoujiData(j_No, retu) <> "" Then
                                    ' seikyu keeps this work's formatted order money. It is written
                                    ' to column 9 of each soil record only for survey rank 2.
                                    seikyu = VB6.Format(aryKoujiData(maxret, retu), "###,###,###,##0")
                                End If
                            End If

                        Next
                        idryo = idryo + 1
                    Next

                    ' 土量データを設定する
                    idryo = idryo - 2
                    ' idryo has just been stepped back by 2, so the first soil row writes into the
                    ' same pair as the work header. Each later soil row adds 2: two soil rows for
                    ' the first work use rows 0-1 and 2-3 and leave idryo at 5.
                    Do While line < rdsDoryo.Rows.Count

                        ' The array is grown to idryo before each pair, so that rows idryo-1 and
                        ' idryo exist.
                        ReDim Preserve aryPrintData(23, idryo)
                        ' 運搬内容
                        aryPrintData(15, idryo - 1) = rdsDoryo.Rows(line).Item("CARRY_CONTENTS")

                        ' 工事期間
                        sSeikyuYear = Fix(rdsDoryo.Rows(line).Item("MUD_CONSTRUCTION_START") / 100)
                        ' Start and end are stored as year*100+month, so 200604 gives 2006年4月.
                        ' Both dates share one cell, split by a line break, and months are not
                        ' zero-padded.
                        ss = CStr(sSeikyuYear) & "年" & CStr(rdsDoryo.Rows(line).Item("MUD_CONSTRUCTION_START") Mod 100) & "月" & vbCrLf
                        sSeikyuYear = Fix(rdsDoryo.Rows(line).Item("MUD_CONSTRUCTION_END") / 100)
                        aryPrintData(16, idryo - 1) = ss & CStr(sSeikyuYear) & "年" & CStr(rdsDoryo.Rows(line).Item("MUD_CONSTRUCTION_END") Mod 100) & "月"

                        ' 土質名称
                        aryPrintData(17, idryo - 1) = rdsDoryo.Rows(line).Item("HD_MUD_KIND_CODE.MUD_KIND_NAME")
                        ' The second row of the pair takes the other kind name, giving two lines
                        ' in column 17.
                        aryPrintData(17, idryo) = rdsDoryo.Rows(line).Item("DC_MUD.MUD_KIND_NAME")

                        ' 調整条件
                        If strField(6) = CStr(2) Then
                            aryPrintData(18, idryo - 1) = rdsDoryo.Rows(line).Item("HD_ADJUSTMENT_CONDITION.ADJUSTMENT_CONTENTS") ' 実績値の場合
                        Else
                            aryPrintData(18, idryo - 1) = rdsDoryo.Rows(line).Item("ADJUSTMENT_CONTENTS") ' 予定値の場合
                        End If
                        If Not IsDBNull(rdsDoryo.Rows(line).Item("CARRY_USE_CONTENTS")) Then
                            aryPrintData(18, idryo) = rdsDoryo.Rows(line).Item("CARRY_USE_CONTENTS")
                        End If

                        If Not IsDBNull(rdsDoryo.Rows(line).Item("APPOINT_DISPOSE_NAME")) Then
                            aryPrintData(19, idryo - 1) = rdsDoryo.Rows(line).Item("APPOINT_DISPOSE_NAME")
                        End If

                        ' 土量
                        intDoryo = rdsDoryo.Rows(line).Item("MUD_QUANTITY")
                        aryPrintData(20, idryo - 1) = VB6.Format(intDoryo, "###,###,###,##0")

                        ' Columns 21 to 23 and the money in column 9 are filled only for actual
                        ' values (rank 2); planned lists leave them empty.
                        If strField(6) = CStr(2) Then
                            ' 残土量
                            If Not IsDBNull(rdsDoryo.Rows(line).Item("HD_CONSTRUCTION_ADJUSTMENT.ADJUSTMENT_CONTENTS")) Then
                                ss = rdsDoryo.Rows(line).Item("HD_CONSTRUCTION_ADJUSTMENT.ADJUSTMENT_CONTENTS")
                                ' The text is cut before the first half-width ( and then before
                                ' the first full-width （, e.g. ABC(xyz) becomes ABC. Text without
                                ' either bracket is kept whole.
                                intRetu = InStr(1, ss, "(")
                                If intRetu Then
                                    ss = Mid(ss, 1, intRetu - 1)
                                End If
                                intRetu = InStr(1, ss, "（")
                                If intRetu Then
                                    ss = Mid(ss, 1, intRetu - 1)
                                End If
                                aryPrintData(21, idryo - 1) = ss
                            End If

                            If Not IsDBNull(rdsDoryo.Rows(line).Item("CARRY_LAST_CONTENTS")) Then
                                aryPrintData(21, idryo) = rdsDoryo.Rows(line).Item("CARRY_LAST_CONTENTS")
                            End If

                            ' 抽出不能の理由
                            If Not IsDBNull(rdsDoryo.Rows(line).Item("UNREAL_REASON_CONTENTS")) Then
                                aryPrintData(22, idryo - 1) = rdsDoryo.Rows(line).Item("UNREAL_REASON_CONTENTS")
                            End If

                            If Not IsDBNull(rdsDoryo.Rows(line).Item("SONOTA1")) Then
                                aryPrintData(23, idryo - 1) = rdsDoryo.Rows(line).Item("SONOTA1")
                            End If

                            If Not IsDBNull(rdsDoryo.Rows(line).Item("SONOTA2")) Then
                                aryPrintData(23, idryo) = rdsDoryo.Rows(line).Item("SONOTA2")
                            End If

                            ' 土量計
                            If seikyu <> "" Then
                                aryPrintData(9, idryo - 1) = seikyu
                            End If

                        End If

                        line = line + 1
                        ' 土量データは複数行のためIndexを２増やす
                        idryo = idryo + 2
                    Loop

                End If

            End If
        Next


		' idryo ends at the last written row index plus 2, so odryo-2 is the last row index; e.g.
		' idryo 5 gives iMaxRow 3.
		odryo = idryo

		' Excelにデータを書き込む
		If Not ExcelOut(aryPrintData, M_DORYO, odryo - 2) Then
			MessageBox.Show("出力から例外発生")
		End If

		' Returns -1 whatever ExcelOut reported; only a trapped error makes the result 0.
		mSetDoryoData = -1
		Exit Function
Err_Renamed: 
		I = pPutErrMsg(Err.Description, 0, "公共工事土量調査入力システム", log_type)
	End Function
	''' <summary>
	''' Pastes data, indexed (column, row), into a copy of the template chosen by xlKubun, repeating
	''' the template page as needed. iMaxRow is the index of the last data row. Returns True once the
	''' preview is reached, and False for an unknown kind or an error.
	''' </summary>
	Private Function ExcelOut(ByRef data As Object, ByVal xlKubun As Short, ByVal iMaxRow As Integer) As Boolean
		' Excel「印刷帳票」に大量データを貼付
		Dim flg As Integer
		Dim col As Integer
		Dim row As Integer
		Dim maxgyo As Integer
		Dim maxretu As Integer
		Dim retu As Integer
		Dim ss As String
		Dim StartColString As String
		Dim EndColString As String
        Dim blnBreak As Boolean

        Dim PrintdataExcel As New Excel.Application

		Dim WorkBook As Excel.Workbook
		Dim WorkBooks As Excel.Workbooks  ' Excelブック集合体への参照
		Dim Worksheet As Excel.Worksheet ' ワークシート
		Dim WorkSheets As Excel.Sheets ' ワークシート 集合体
		Dim PageBreak As Excel.HPageBreak 
		Dim PageBreaks As Excel.HPageBreaks 
		Dim objRng As Excel.Range 
		Dim objRng2 As Excel.Range 
		Dim objRng1 As Excel.Range 

		Dim tmpArray() As Object
		Dim sBookL As String
		Dim sBookR As String
		Dim sBookP As String
		Dim iMaxKu As Integer ' 印刷帳票の包括行数
		Dim iMaxLen As Integer
		Dim iLoop As Integer
		Dim iLoop_j As Integer
		Dim iLoop_i As Integer
		Dim iRet As Integer
		Dim iStartRow As Integer
		Dim sCyou As Integer

		Dim mstrInExcelFile As String
		Dim mstrOutExcelFile As String

		Dim Flg_ok As Boolean
		Dim maxret As Integer
		Dim direct As String

		Dim logtmpfile(4) As String
		Dim kdataNumetai As Object
		Dim sMidasi As Integer

		Dim sTmpArray(0, 0) As Object
		Dim sKariBuffer As String
		Dim sBuffer As String

		objRng = Nothing
		objRng1 = Nothing
		kdataNumetai = Nothing
		sMidasi = 0

		iMaxLen = 0
		ExcelOut = False

		' 初期設定
		flg = -1
		direct = ""


		' 出力Excelファイル名を作成する
		On Error GoTo Err_Renamed
		Flg_ok = False
		' The application stays hidden while the sheet is built and is shown only just before
		' print preview.
		PrintdataExcel.Visible = False

		' direct adds a backslash only when the application directory does not already end in one,
		' so the path never gets a doubled separator.
		If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
			direct = vbNullString
		Else
			direct = "\"
		End If

		' Each kind fixes the page geometry. maxgyo sheet rows make one template page, and retu of
		' them hold data from row 5 down: 4 + 44 = 48 for works, and 4 + 60 = 64 for soil. maxret
		' is the column count, 9 for works and 24 for soil.
		If xlKubun = M_KOUJI Then
			mstrInExcelFile = My.Application.Info.DirectoryPath & direct & M_KOUJIPRINT_INFILE
			mstrOutExcelFile = My.Application.Info.DirectoryPath & direct & M_KOUJIPRINT_OUTFILE
			maxgyo = 48
			retu = 44
			maxret = 9
		ElseIf xlKubun = M_DORYO Then 
			mstrInExcelFile = My.Application.Info.DirectoryPath & direct & M_DORYOPRINT_INFILE
			mstrOutExcelFile = My.Application.Info.DirectoryPath & direct & M_DORYOPRINT_OUTFILE
			maxret = 24
			maxgyo = 64
			retu = 60
		Else
			' An unknown kind returns False before any file is touched.
			Return Flg_ok
		End If

		'-------------------------------------------------------
		'- 一時ファイル名を作成
		'-------------------------------------------------------
		sBuffer = Mid(mstrInExcelFile, 1, InStrRev(mstrInExcelFile, "\")) & "Temp.xls"

		'-------------------------------------------------------
		'- 一時ファイルの存在チェック、存在する場合削除
		'-------------------------------------------------------
		If pFileExistsCheck(sBuffer) Then
			' A Temp.xls left in the template folder is removed first. If pFileDel reports
			' failure, the function jumps to the error exit and returns False.
			If pFileDel(sBuffer) = False Then GoTo Err_Renamed

		End If

		'-------------------------------------------------------
		'- テンプレートファイルを一時ファイルにコピーする
		'-------------------------------------------------------
		pFileCopy(mstrInExcelFile, sBuffer)

		'-------------------------------------------------------
		'- コピーファイルのパスを格納する
		'-------------------------------------------------------
		WorkBook = PrintdataExcel.Workbooks.Open(sBuffer)
		WorkSheets = WorkBook.Worksheets
		' Only the first worksheet of the copied workbook is filled.
		Worksheet = WorkSheets.Item(1)
		
        '1. 必要な計算
        iMaxKu = CInt(iMaxRow \ retu) '包括行数の計算
        ' iMaxKu is the page count, rounding iMaxRow/retu up. For example, iMaxRow 100 with retu
        ' 44 gives 100\44 = 2 with remainder 12, so 3 pages.
        If iMaxRow Mod retu > 0 Then iMaxKu = iMaxKu + 1
        ' Pages after the first are made by copying template rows 1 to maxgyo to row
        ' iLoop*maxgyo+1; a three-page works list copies to rows 49 and 97. Each Range proxy is
        ' released right after use.
        For iLoop = 1 To iMaxKu - 1
            '全ての行をコピーする。
            objRng = Worksheet.Rows("1:" & CStr(maxgyo))
            objRng1 = Worksheet.Rows((iLoop * maxgyo) + 1)
            objRng.Copy(objRng1)
            MRComObject(objRng)
            MRComObject(objRng1)
        Next iLoop
		objRng = Worksheet.Range("A1") 
		objRng.Select()
		MRComObject(objRng)

		Dim sHizuke As String
		Dim sClearFlag As Boolean

		sClearFlag = False
		' Today's date as yyyy/MM/dd, written to row 2 of the last column on each page.
		sHizuke = Format(Now, "yyyy/MM/dd")
		' 包括行数毎に貼付
		For iLoop = 1 To iMaxKu

			' A fresh buffer is made for each page, indexed (row, column) because Range.Value
			' takes rows first while data is indexed (column, row). Cells left unfilled stay
			' Nothing and paste as empty.
			ReDim sTmpArray(retu - 1, maxret - 1)

			' テンプレートの最終行は合計行として使用
			If iMaxKu > 1 Then
				' 合計行は改ページのため何も出力しない
				' 他の行はデータをクリアする
				For iLoop_i = 0 To retu - 1
					If sClearFlag = True Then Exit For
					For iLoop_j = 0 To maxret - 1
						' sCyou is the data row for this sheet row; page 2 of the works list reads
						' rows 44 to 87.
						sCyou = (iLoop - 1) * retu + iLoop_i
						' Past the last data row the flag stops filling. The Exit For above then
						' also leaves the row loop, and once this page is pasted no further page
						' is processed.
						If sCyou > iMaxRow Then
							sClearFlag = True
							Exit For
						End If

                        sTmpArray(iLoop_i, iLoop_j) = data(iLoop_j, sCyou)

					Next iLoop_j

				Next iLoop_i


                ' The block runs from row 5 of the page to its last row; for works page 2 that is
                ' R1ToA1(53, 1, 96, 9), which gives A53:I96.
                objRng = Worksheet.Range(R1ToA1((iLoop - 1) * maxgyo + 5, 1, maxgyo * iLoop, maxret)) ' 貼付先の設定.

                objRng.Value = sTmpArray ' 貼付け

                ' The date cell is row 2 of the page in column maxret, e.g. I50 on works page 2.
                objRng = Worksheet.Range(R1ToA1((iLoop - 1) * maxgyo + 2, maxret, (iLoop - 1) * maxgyo + 2, maxret))
                objRng.Value = sHizuke


				If sClearFlag Then Exit For
				' A horizontal page break above the first row of the next page makes each template
				' block print on its own sheet; none is added after the last page.
				If iLoop <> iMaxKu Then
					objRng = Worksheet.Rows(CStr(iLoop * maxgyo + 1) & ":" & CStr(iLoop * maxgyo + 1)) ' 改ページ場所を決定する
					PageBreaks = Worksheet.HPageBreaks
					PageBreak = PageBreaks.Add(objRng) ' 改ページを追加する（改ページの位置はインデックスの位置に追加されます）
					MRComObject(PageBreaks)
					MRComObject(PageBreak)
				End If

			Else

				' Single page: rows 0 to iMaxRow are copied, then pasted from row 5 to iMaxRow+5,
				' one sheet row per data row.
				For iLoop_i = 0 To iMaxRow
					For iLoop_j = 0 To maxret - 1

                        sTmpArray(iLoop_i, iLoop_j) = data(iLoop_j, iLoop_i)

					Next iLoop_j

				Next iLoop_i

                objRng = Worksheet.Range(R1ToA1(5, 1, iMaxRow + 5, maxret))
                objRng.Value = sTmpArray

                objRng = Worksheet.Range(R1ToA1(2, maxret, 2, maxret))
                objRng.Value = sHizuke
				Exit For

			End If

		Next iLoop

		' Releases the last Range proxy still held in objRng.
		MRComObject(objRng)

		PrintdataExcel.Visible = True

		Worksheet.PrintPreview()
		' Flg_ok turns True only after the PrintPreview call completes without an error.
		Flg_ok = True

		ExcelOut = Flg_ok

		Exit Function
Err_Renamed:
        ' Any error ends the output here, and False tells the caller.
        Exit Function

	End Function

    ''' <summary>
    ''' Releases a COM proxy held by the caller. With force it uses FinalReleaseComObject, which
    ''' drops every reference count on the proxy; otherwise ReleaseComObject drops one. Nothing
    ''' returns at once, and a non-COM object is only cleared. Because the parameter is ByRef,
    ''' Finally sets the caller's variable to Nothing even if the release throws.
    ''' </summary>
    Public Shared Sub MRComObject(Of T As Class)(ByRef objCom As T, Optional ByVal force As Boolean = False)
        If objCom Is Nothing Then Return

        Try
            If System.Runtime.InteropServices.Marshal.IsComObject(objCom) Then
                If force Then
                    System.Runtime.InteropServices.Marshal.FinalReleaseComObject(objCom)
                Else
                    Dim num As Integer = System.Runtime.InteropServices.Marshal.ReleaseComObject(objCom)
                End If
            End If
        Finally
            objCom = Nothing
        End Try
    End Sub


	' 行列番号からA1形式へ変換
    Private Function R1ToA1(ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer) As String
		Dim D1 As String
		Dim D2 As String
		Dim Dd As Integer

		' Dd is the leading-letter number. (c-1)\26 is already integer division, so Floor does not
		' change it. A prefix letter is added only past column 26, and the remainder then picks
		' the last letter: 1 gives A, 24 gives X, 27 gives AA, 52 gives AZ, 702 gives ZZ. This
		' covers columns 1 to 702.
		Dd = CInt(Math.Floor(CDec((c1 - 1) \ 26)))
		D1 = CStr(IIf(c1 > 26, Chr(64 + Dd), ""))
		Dd = c1 - (26 * Dd)
		D1 = D1 & Chr(64 + Dd) & CStr(r1)

		Dd = CInt(Math.Floor(CDec((c2 - 1) \ 26)))
		D2 = CStr(IIf(c2 > 26, Chr(64 + Dd), ""))
		Dd = c2 - (26 * Dd)
		D2 = D2 & Chr(64 + Dd) & CStr(r2)
		' Both corners are joined as a range, e.g. (5, 1, 48, 9) gives A5:I48; a single cell comes
		' out as I2:I2.
		R1ToA1 = D1 & ":" & D2

	End Function


End Class
