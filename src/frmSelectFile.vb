' Lets the user pick a CSV file and, depending on gintMainSel, either export the constructions
' selected in gusrSelKouziChk to it (mode 1) or import it into the database (mode 2). Export runs
' cmdKakutei_Click, mOutFile and mChkFile, then mOutDoryoData. That writes a Version line, a
' header row and one row per Doryo record, and collects rows missing required items in
' gusrOutputErrKouzi for mOutPutErrLog. Import runs mInFile, which checks the path, import history
' and code-data version before mInDoryoData validates each line with mChkCsvColData and writes
' construction and Doryo rows, restoring its copy of the database file when a later step fails.
' Most helpers return -1 for success and 0 for failure.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

''' <summary>
''' One form serves both export and import. gintMainSel, set before the form is shown, chooses the
''' labels on load, the kind of file dialog, the action of the OK button and the form returned to.
''' </summary>
Friend Class frmSelectFile
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Runs the action for the current mode on the name typed or browsed into txtFName. Mode 1
	''' exports, using gusrKensakuInfo.intTyousaRank as the survey filter. Mode 2 imports, with
	''' gintTorikomi as the import mode (0 adds, 1 replaces everything). The helpers show their own
	''' messages, so intRetCode is not inspected, and any other mode does nothing.
	''' </summary>
	Private Sub cmdKakutei_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKakutei.Click
		
        Dim chilControl As System.Windows.Forms.Control
        Dim lyYear As Short
        Dim intRetCode As Integer
		
		Select Case gintMainSel
			
			Case 1
				
				' This value reaches mOutDoryoData as rintSurvey. A value of 1 limits non-deleted
				' construction rows to SURVEY_RANK 1, and any other value exports every rank.
				lyYear = gusrKensakuInfo.intTyousaRank
				
				'出力データ作成
                intRetCode = mOutFile(txtFName.Text, lyYear)
				
			Case 2
				
				'整備データ読み取り
                intRetCode = mInFile(txtFName.Text, gintTorikomi)
				
				'画面項目を再表示
                For Each chilControl In Controls
                    chilControl.Refresh()
                Next 
                Refresh()
				
		End Select
		
		
	End Sub
	
	
	''' <summary>
	''' Drives the export: the path is checked, the user confirms, mOutDoryoData writes the file,
	''' and the outcome is reported. Missing required items lead to an error log and a failure
	''' message; success sets the file attributes and shows folder, name, size and date. The result
	''' is the last message box's return on success, mChkFile's 0 when the path is rejected, and the
	''' default 0 on cancel or any failure, since those paths never assign mOutFile.
	''' </summary>
	Private Function mOutFile(ByRef rstrFName As String, ByRef rintSurvey As Short) As Short
		
		Dim bytRet As Boolean
		
		Dim intRet As Integer
		Dim errMsg As String
		
		Dim strDate As String
        Dim usrFileInfo As typFileInfo
		Dim strSize As String
		
		' Passed as the last argument of every pPutErrMsg call in this function; it is only ever
		' Nothing here.
		Dim vbMsg As Object
		
		vbMsg = Nothing
		
        '拡張子付きファイル名のチェック
		intRet = mChkFile(rstrFName, 0)
		
		' mChkFile with 0 treats the name as a write target: folder and existing file must not be
		' read-only, and an existing file is overwritten only after the user agrees. -1 means
		' every check passed.
		If intRet = -1 Then
			
			errMsg = "公共工事土量調査データの出力を開始します。" & vbNewLine & "よろしいですか？"
			' Type 1 is a confirmation box; only a return of 1 goes on, and any other answer
			' leaves mOutFile at 0.
			intRet = pPutErrMsg(errMsg, 1, "公共工事土量調査入力システム", vbMsg)
			If intRet <> 1 Then
				Exit Function
			End If
			
			' The wait cursor covers only the export itself and is reset before any result message
			' appears, including when the export's own error handler has already shown a message.
			Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			intRet = mOutDoryoData(rstrFName, rintSurvey)
			Cursor.Current = System.Windows.Forms.Cursors.Default
			
			' mOutDoryoData returns -1 only when no written row failed mCheckOutData. A 0 comes
			' either from rows with missing items, in which case the file has been deleted, or
			' from its error handler.
			If intRet <> -1 Then
				
				' mOutDoryoData resets gusrOutputErrKouzi to a single unused slot 0 and appends
				' failures from index 1. A bound above 0 therefore means at least one incomplete
				' record; a bound of 0 here means the error handler ended the export.
				If UBound(gusrOutputErrKouzi) > 0 Then
					
					errMsg = "出力データには、必須入力項目が未入力のデータが存在します。" & vbNewLine & "必須入力項目のデータをすべて入力してから" & "データの出力を行ってください。" & vbNewLine & "エラー情報を出力しますので、確認のうえ修正してください。"
					intRet = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
					
					' The log is written before the final failure message. mOutPutErrLog also
					' returns -1 when the user cancels its save dialog, so the extra message
					' appears only on a write error.
					intRet = mOutPutErrLog
					If intRet <> -1 Then
						errMsg = "公共工事土量調査データのエラー情報出力に失敗しました。"
						intRet = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
					End If
					errMsg = "公共工事土量調査データの出力に失敗しました。"
					intRet = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
					
				Else
					errMsg = "公共工事土量調査データの出力に失敗しました。"
					intRet = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
				End If
				
			Else
				'ファイル属性設定
				bytRet = pSetFileAttributes(rstrFName)
				
				' pSetFileAttributes runs on the file just written; a False result is reported as
				' a failed export, and the written file stays in place.
				If bytRet = False Then
					errMsg = "公共工事土量調査データの出力に失敗しました。"
					intRet = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
				Else
					
					'ファイル情報を構造体に設定する(使用する変数は事前に初期化)
					usrFileInfo.strFolder = ""
					usrFileInfo.strFile = ""
					usrFileInfo.lngSize = 0
					usrFileInfo.strDate = ""
					usrFileInfo.strTime = ""
                    ' pGetFileInfo fills folder, file name, size, date and time for the summary;
                    ' -1 means it succeeded.
                    intRet = pGetFileInfo(rstrFName, usrFileInfo)
					
					' If the information cannot be read the export still counts as done, and each
					' summary item shows 不明 instead of a value.
					If intRet <> -1 Then
						errMsg = "公共工事土量調査データは正常に出力されました｡" & vbNewLine
						errMsg = errMsg & "フォルダ名：不明" & vbNewLine
						errMsg = errMsg & "ファイル名：不明" & vbNewLine
						errMsg = errMsg & "サイズ　　：不明" & vbNewLine
						errMsg = errMsg & "作成日　：不明"
					Else
						errMsg = "公共工事土量調査データは正常に出力されました｡" & vbNewLine
						errMsg = errMsg & "フォルダ名：" & usrFileInfo.strFolder & vbNewLine
						errMsg = errMsg & "ファイル名：" & usrFileInfo.strFile & vbNewLine
                        ' The pattern inserts thousands separators, and the final 0 keeps a zero
                        ' size as "0": 1234567 becomes "1,234,567".
                        strSize = VB6.Format(usrFileInfo.lngSize, "###,###,###,###,###,###,##0")
						errMsg = errMsg & "サイズ　　：" & strSize & vbNewLine
						' strDate is read as eight characters of year, month and day, and strTime
						' as hours and minutes. Characters 1-4, 5-6 and 7-8 are joined by slashes,
						' then a full-width space and time characters 1-2 and 3-4 joined by a
						' colon. Shorter strings only give shorter pieces, because Mid does not
						' fail past the end.
						strDate = Mid(usrFileInfo.strDate, 1, 4) & "/" & Mid(usrFileInfo.strDate, 5, 2) & "/" & Mid(usrFileInfo.strDate, 7, 2)
						strDate = strDate & "　" & Mid(usrFileInfo.strTime, 1, 2) & ":" & Mid(usrFileInfo.strTime, 3, 2)
						errMsg = errMsg & "作成日　：" & strDate
					End If
					
					' Type 4 is the completion box; its return value becomes mOutFile's result.
					intRet = pPutErrMsg(errMsg, 4, "公共工事土量調査入力システム", vbMsg)
					mOutFile = intRet
					
				End If
			End If
		Else
			' mChkFile has already shown why the name was rejected; its result, 0, is passed on.
			mOutFile = intRet
		End If
	End Function
	
    ''' <summary>
    ''' Drives the import; rintFlg 0 adds to the stored data and 1 deletes all stored data first.
    ''' Checks run in this order: path, file information, import history (add mode only), code-data
    ''' version, user confirmation. Then mInDoryoData imports and a summary is shown. Every early
    ''' exit leaves the default 0, and success returns the summary box's result.
    ''' </summary>
    Private Function mInFile(ByRef rstrFName As String, ByRef rintFlg As Short) As Short

        Dim chkHistory As Boolean
        Dim intRet As Integer
        Dim errMsg As String = ""
        Dim usrFileInfo As typFileInfo
        Dim strSize As String
        Dim strDate As String
        Dim Msg As Object

        Msg = Nothing

        '拡張子付きファイル名のチェック
        intRet = mChkFile(rstrFName, 1)
        ' Mode 1 only requires the folder and file to exist; the read-only and overwrite checks of
        ' export mode are skipped.
        If intRet <> -1 Then
            Exit Function
        End If

        With usrFileInfo
            .strFolder = ""
            .strFile = ""
            .lngSize = 0
            .strDate = ""
            .strTime = ""
        End With

        'ファイル情報を構造体に設定する(使用する変数は事前に初期化)
        intRet = pGetFileInfo(rstrFName, usrFileInfo)
        ' The file information is needed twice: pChkImport matches it against earlier imports, and
        ' mInDoryoData stores it in the history row once the import succeeds.
        If intRet <> -1 Then
            errMsg = "'" & rstrFName & "'" & "のファイル情報が特定できません。"
            intRet = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", Msg)
            Exit Function
        End If

        ' Replace mode skips the history check because mInDoryoData deletes the history table
        ' along with the data (pDeleteRireki), so a file imported before may be loaded again.
        ' pChkImport returns -1 when its query ran, and sets chkHistory True if this file is
        ' already recorded.
        If rintFlg <> 1 Then

            '追加チェック時に履歴チェックを行う
            intRet = pChkImport(usrFileInfo, chkHistory)

            '履歴検索～エラーの場合へ
            If intRet <> -1 Then
                errMsg = "履歴テーブル検索時にエラーが発生しました。"
                intRet = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", Msg)
                Exit Function
            End If

            '既に取り込み済みの時
            If chkHistory = True Then
                ' A file already recorded in the history is refused in add mode.
                errMsg = "'" & usrFileInfo.strFile & "'は既に取り込まれています。"
                intRet = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", Msg)
                Exit Function
            End If

        End If

        ' mChkMasterCode compares the file's Version line with the newest version in
        ' DC_MASTER_IMPORT_HISTORY. On any mismatch or read failure it returns 0 with the reason
        ' in errMsg.
        intRet = mChkMasterCode(rstrFName, errMsg)
        If intRet <> -1 Then
            intRet = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", Msg)
            Exit Function
        End If

        ' Only modes 0 and 1 get a prompt text; the replace prompt warns that all registered data
        ' is deleted first.
        Select Case rintFlg

            Case 0
                errMsg = "公共工事土量調査データを取り込みます。" & vbNewLine & "よろしいですか？"
            Case 1
                errMsg = "登録済みデータを全て削除した後、" & "公共工事土量調査データを取り込みます。" & vbNewLine & "よろしいですか？"

        End Select

        ' Nothing has been written to the database yet, so declining here changes nothing.
        intRet = pPutErrMsg(errMsg, 1, "公共工事土量調査入力システム", Msg)
        If intRet <> 1 Then
            Exit Function
        End If

        ' For most failures mInDoryoData has already shown a detailed message and restored the
        ' database copy where one was made; this adds the general failure notice.
        intRet = mInDoryoData(rstrFName, rintFlg, usrFileInfo)
        If intRet <> -1 Then
            errMsg = "公共工事土量調査データの取り込みに失敗しました。"
            intRet = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", Msg)
            Exit Function
        End If

        ' The summary reuses the file information read before the import.
        errMsg = "公共工事土量調査データは取り込まれました。" & vbNewLine
        errMsg = errMsg & "フォルダ名：" & usrFileInfo.strFolder & vbNewLine
        errMsg = errMsg & "ファイル名：" & usrFileInfo.strFile & vbNewLine
        strSize = VB6.Format(usrFileInfo.lngSize, "###,###,###,###,###,###,##0")
        errMsg = errMsg & "サイズ　　：" & strSize & vbNewLine
        strDate = Mid(usrFileInfo.strDate, 1, 4) & "/" & Mid(usrFileInfo.strDate, 5, 2) & "/" & Mid(usrFileInfo.strDate, 7, 2)
        strDate = strDate & "　" & Mid(usrFileInfo.strTime, 1, 2) & ":" & Mid(usrFileInfo.strTime, 3, 2)
        errMsg = errMsg & "作成日　：" & strDate

        intRet = pPutErrMsg(errMsg, 4, "公共工事土量調査入力システム", Msg)
        mInFile = intRet

    End Function

    ''' <summary>
    ''' Browse button: export mode shows a save dialog and import mode an open dialog, both limited
    ''' to .csv files. Only a confirmed choice replaces txtFName, so cancelling keeps the typed
    ''' name. In other modes no dialog appears.
    ''' </summary>
    Private Sub cmdSansyou_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSansyou.Click

        Dim rtn As System.Windows.Forms.DialogResult
        Dim ret As String = ""
        Dim initpath As String = ""
        Dim filter As String = ""

        filter = "CSVファイル(*.csv)|*.csv"

        Select Case gintMainSel

            Case 1

                Dim saveFD As New System.Windows.Forms.SaveFileDialog()

                saveFD.Filter = filter
                saveFD.Title = "保存"
                rtn = saveFD.ShowDialog()

                If rtn = System.Windows.Forms.DialogResult.OK Then
                    ret = saveFD.FileName
                Else
                    ret = ""
                End If

            Case 2

                Dim openFD As New System.Windows.Forms.OpenFileDialog()
                openFD.Filter = filter
                openFD.Title = "開く"
                rtn = openFD.ShowDialog()

                If rtn = System.Windows.Forms.DialogResult.OK Then
                    ret = openFD.FileName
                Else
                    ret = ""
                End If

        End Select
        On Error GoTo 0

        If ret <> "" Then

            txtFName.Text = ret

        End If

    End Sub

    ''' <summary>
    ''' Goes back to the form this one was reached from. In export mode that is the checklist form,
    ''' whose title is reset; in import mode it is the import-kind form. This form then closes in
    ''' every mode.
    ''' </summary>
    Private Sub cmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click

        Select Case gintMainSel

            Case 1

                frmKouziChkList.lblTitle.Text = "公共工事土量調査データ出力"
                frmKouziChkList.Show()

            Case 2

                frmTorikomiKind.Show()

        End Select

        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the title and file label for the mode before the form is shown; modes 0 and 3 keep the
    ''' designer's text.
    ''' </summary>
    Private Sub frmSelectFile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        
		Dim intRet As Integer

		intRet = Remove_SysMenu(Me.Handle.ToInt32, &HF060)
		
		Select Case gintMainSel
			
			Case 0
				'処理なし
				
			Case 1
				lblTitle.Text = "公共工事土量調査データ出力"
				lblInOutFName.Text = "出力ファイル名"
				
			Case 2
				lblTitle.Text = "公共工事土量調査データ取り込み"
				lblInOutFName.Text = "取り込みファイル名"
				
			Case 3
				'処理なし
				
		End Select
		
	End Sub
	
	
	''' <summary>
	''' Writes the export file. The layout from pGetFOutData (41 columns, index 0 unused) gives each
	''' column its field name, header text and type. For every selected construction the matching
	''' construction rows are read and columns 1-27 filled from each accepted row. Then, for each of
	''' that row's Doryo rows, column 7 and columns 28-41 are filled and one CSV line is written.
	''' Rows failing mCheckOutData are still written but recorded. Returns -1 when none failed;
	''' otherwise the file is deleted and 0 returned.
	''' </summary>
	Private Function mOutDoryoData(ByRef rstrFName As String, ByRef rintSurvey As Short) As Integer
		
		On Error GoTo ErrorHandler
		
		Dim chkrec As Boolean
		Dim rtn As Boolean
		
		Dim intRet As Short
		Dim intOutPutFileNo As Short
		
        Dim i As Short
        Dim iKouzi As Short
        Dim iDoryo As Short
		Dim intRecMax As Short
		Dim intRecSelMax As Short
        Dim intUsrOutputErrRow As Short

        Dim strSQL As String = ""
		Dim strSQL2 As String
		Dim strData As String
        Dim strKouziID As String

        Dim strField As String
		' strPreData(1-6) holds the keys of the current selection: four Hatyu parts, entry data
		' and survey rank. strData1(1-5) holds the previous selection's keys. Index 0 of both is
		' unused.
		Dim strPreData(6) As String
		Dim strData1(6) As String
        Dim strDate() As String

        Dim oraRec As System.Data.OleDb.OleDbDataReader
        Dim oraRec2 As System.Data.OleDb.OleDbDataReader
		Dim ArrKouzi(41) As typFOut
        Dim vbMsg As Object

        strSQL2 = ""
        oraRec = Nothing
        oraRec2 = Nothing

        ' strDate(1) and strDate(2) receive the pGetSelHatyuSyo and pGetSelHatyuSai results that
        ' are joined into KIKAN2; slot 0 is unused.
        ReDim strDate(2)

        Dim usrOutputErrKouji As typOutputErrInfo

        With usrOutputErrKouji
            .strKikan = ""
            .strEntryData = ""
            .intSurbeyRank = 0
            .strID = 0
            .strKouziName = ""
            .lngMudID = 0
            .intDeleteFlg = 0
        End With

        Call pGetFOutData(ArrKouzi)

        ' i is the number of selected entries, which start at index 1.
        i = UBound(gusrSelKouziChk)

        ' Slot 0 is never used, so UBound of this array equals the number of failing rows, which
        ' mOutFile relies on.
        ReDim gusrOutputErrKouzi(0)

        ' With nothing selected no file is opened and the record loop below does not run.
        If i > 0 Then

            intOutPutFileNo = FreeFile()

            ' OpenMode.Output empties an existing file, which mChkFile has already asked the user
            ' about; LockWrite keeps other writers out while the file is open.
            FileOpen(intOutPutFileNo, rstrFName, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)

            ' The first line is "Version",<glngMasterVer>; mChkMasterCode reads it back on import
            ' and compares it with the database's code-data version.
            strData = Chr(34) & "Version" & Chr(34) & "," & glngMasterVer
            PrintLine(intOutPutFileNo, strData)

            ' The second line holds the 41 quoted column names; on import mGetCntCSV counts the
            ' fields of this line and requires 41.
            strData = ""

            '項目名をファイルに書き込む------------------------------------------
            For iDoryo = 1 To 41

                If iDoryo > 1 Then
                    strData = strData & ","
                End If

                strData = strData & Chr(34) & ArrKouzi(iDoryo).strName & Chr(34)

            Next iDoryo

            PrintLine(intOutPutFileNo, strData)

        End If

		' Each selected entry is handled in turn. The key comparison below runs the construction
		' query only when the first five keys differ from the previous entry's. The survey rank
		' (index 6) is not compared, so consecutive entries that differ only in rank share one
		' query.
		intRecMax = 0
		
		'レコード選択SQL--------------------------------------------------------
        For iKouzi = 1 To i

            strKouziID = gusrSelKouziChk(iKouzi).lngKouziID

            strPreData(1) = gusrSelKouziChk(iKouzi).strHatyuDai
            strPreData(2) = gusrSelKouziChk(iKouzi).strHatyuTyu
            strPreData(3) = gusrSelKouziChk(iKouzi).strHatyuSyo
            strPreData(4) = gusrSelKouziChk(iKouzi).strHatyuSai
            strPreData(5) = gusrSelKouziChk(iKouzi).strEntryData
            strPreData(6) = gusrSelKouziChk(iKouzi).intSurbeyRank

            intRecSelMax = 0

            rtn = True

            For iDoryo = 1 To 5

                If strData1(iDoryo) <> strPreData(iDoryo) Then
                    rtn = False
                    Exit For
                End If

            Next iDoryo

			For iDoryo = 1 To 5
				strData1(iDoryo) = strPreData(iDoryo)
			Next iDoryo
			
			If rtn = False Then
				'工事情報の遷移レコード選択SQL作成----------------------------------

                Call pGetKoujiSQLStringSelFOut(strPreData, strSQL)

                ' The query built from strPreData yields the construction rows. This reader,
                ' opened with 0, stays open while reader 1 reads the Doryo rows of each accepted
                ' row.
                gclsDB.DataReader(0, strSQL, oraRec)
				While oraRec.Read
					
					' A row is exported when DELETE_FLAG is 1, whatever its rank. Otherwise
					' rintSurvey 1 admits only SURVEY_RANK 1, and any other rintSurvey admits
					' every rank. Example: with rintSurvey 1, a non-deleted rank-2 row is skipped.
					chkrec = False
                    If CInt(oraRec("DELETE_FLAG")) = 1 Then
                        chkrec = True
                    Else
                        If rintSurvey = 1 Then
                            If CInt(oraRec("SURVEY_RANK")) = 1 Then
                                chkrec = True
                            End If
                        Else
                            chkrec = True
                        End If
                    End If

                    If chkrec = True Then

                        '出力機関区分を検索

                        strDate(1) = pGetSelHatyuSyo(strPreData(1), strPreData(2), strPreData(3))
                        ' These two values depend only on the selection's keys but are looked up
                        ' again for each accepted row.
                        strDate(2) = pGetSelHatyuSai(strPreData(1), strPreData(2), strPreData(3), strPreData(4))

                        '項目名順にデータをArrKouziに格納する
                        For iDoryo = 1 To 27

                            ' Columns 1-27 come from the construction row; column 7 is overwritten
                            ' later from each Doryo row, and MUD_ID is left untouched in this
                            ' loop.
                            strField = ArrKouzi(iDoryo).strField

                            Select Case strField

                                Case "MUD_ID"
                                    '出力しないフィールドの場合次のフィールドへ

                                Case "KIKAN1"
                                    ' KIKAN1 is the four key parts run together. Import splits it
                                    ' back at characters 1, 2-3, 4-5 and 6-9 and requires exactly
                                    ' 9 characters, so the parts must be 1, 2, 2 and 4 characters
                                    ' long.
                                    ArrKouzi(iDoryo).strData = strPreData(1) & strPreData(2) & strPreData(3) & strPreData(4)
                                Case "USR"
                                    ' USR is always exported empty: intNull 1 writes nothing
                                    ' between its commas.
                                    ArrKouzi(iDoryo).strData = ""
                                    ArrKouzi(iDoryo).intNull = 1
                                Case "KIKAN2"
                                    ArrKouzi(iDoryo).strData = strDate(1) & "　" & strDate(2)

                                Case "SEKOU"
                                    ' SEKOU is the two JIS code columns joined into one value.
                                    ArrKouzi(iDoryo).strData = CStr(oraRec("ADDRESS_JISCODE1")) & CStr(oraRec("ADDRESS_JISCODE2"))

                                Case "TEL_NO"
                                    ' An empty phone number on a rank-1 row is taken from a rank-2
                                    ' row with the same keys through mGetZissekiTel; if none has
                                    ' one, the column stays empty. Rows of other ranks export an
                                    ' empty phone as empty.
                                    If IsDBNull(oraRec(ArrKouzi(iDoryo).strField)) _
                                    OrElse Len(CStr(oraRec(ArrKouzi(iDoryo).strField))) = 0 _
                                    Then
                                        If CInt(oraRec("SURVEY_RANK")) = 1 Then

                                            intRet = mGetZissekiTel(strPreData, ArrKouzi(iDoryo).strData)

                                            'データ設定
                                            ArrKouzi(iDoryo).intNull = 0

                                            'データがない時
                                            If intRet <> -1 Then
                                                ArrKouzi(iDoryo).intNull = 1
                                            End If
                                        Else
                                            ArrKouzi(iDoryo).strData = ""
                                            ArrKouzi(iDoryo).intNull = 1
                                        End If
                                    Else
                                        ArrKouzi(iDoryo).strData = oraRec(ArrKouzi(iDoryo).strField)
                                        ArrKouzi(iDoryo).intNull = 0
                                    End If

                                Case Else
                                    ' In the general case, intType 0 marks a numeric column kept
                                    ' in lngData and any other type a text column kept in strData.
                                    ' A database null only sets intNull to 1, so the column is
                                    ' written empty.
                                    If IsDBNull(oraRec(ArrKouzi(iDoryo).strField)) Then
                                        ArrKouzi(iDoryo).intNull = 1
                                    Else
                                        If ArrKouzi(iDoryo).intType = 0 Then
                                            If Len(CStr(oraRec(ArrKouzi(iDoryo).strField))) > 0 Then
                                                ArrKouzi(iDoryo).lngData = oraRec(ArrKouzi(iDoryo).strField)
                                            End If
                                        Else
                                            ArrKouzi(iDoryo).strData = oraRec(ArrKouzi(iDoryo).strField)
                                            
                                        End If
                                        ArrKouzi(iDoryo).intNull = 0
                                    End If
                            End Select
                        Next iDoryo
						
						' This row's own rank replaces the selection's rank, so the Doryo query is
						' built for the row actually being exported.
						strPreData(6) = oraRec("SURVEY_RANK")
						
						
						intRecSelMax = 0
						
						'土量SQL文作成-----------------------------------------------------------
                        Call pGetDoryoSQLStringSelFOut(strPreData, strSQL2)

						' Each Doryo row of this construction becomes one CSV line that repeats
						' the construction columns filled above.
						gclsDB.DataReader(1, strSQL2, oraRec2)
						
						While oraRec2.Read
							
                            '土量データをArrKouziに格納する
							iDoryo = 7
                            ' Column 7 and columns 28-41 come from the Doryo row, with the same
                            ' null and type handling as the construction columns.
                            If IsDBNull(oraRec2(ArrKouzi(iDoryo).strField)) Then
                                ArrKouzi(iDoryo).intNull = 1
                            Else

                                If ArrKouzi(iDoryo).intType = 0 Then
                                    If Len(CStr(oraRec2(ArrKouzi(iDoryo).strField))) > 0 Then
                                        ArrKouzi(iDoryo).lngData = oraRec2(ArrKouzi(iDoryo).strField)
                                    End If
                                Else
                                    ArrKouzi(iDoryo).strData = oraRec2(ArrKouzi(iDoryo).strField)
                                End If
                                ArrKouzi(iDoryo).intNull = 0
                            End If
                            For iDoryo = 28 To 41
                                If IsDBNull(oraRec2(ArrKouzi(iDoryo).strField)) Then
                                    ArrKouzi(iDoryo).intNull = 1
                                Else
                                    If ArrKouzi(iDoryo).intType = 0 Then
                                        If Len(CStr(oraRec2(ArrKouzi(iDoryo).strField))) > 0 Then
                                            ArrKouzi(iDoryo).lngData = oraRec2(ArrKouzi(iDoryo).strField)
                                        End If
                                    Else
                                        ArrKouzi(iDoryo).strData = oraRec2(ArrKouzi(iDoryo).strField)
                                    End If
                                    ArrKouzi(iDoryo).intNull = 0
                                End If
                            Next iDoryo

                            '土量出力データ作成---------------------------------------------------
                            strData = ""

                            ' Builds the line: an empty slot (intNull 1) leaves nothing between
                            ' commas, numbers are written bare and text goes in double quotes.
                            ' Example: text A, a null and the number 5 give "A",,5. Commas inside
                            ' quoted text are protected by mModComma on import.
                            For iDoryo = 1 To 41

                                If iDoryo > 1 Then
                                    strData = strData & ","
                                End If

                                If ArrKouzi(iDoryo).intNull = 0 Then
                                    'NULLでない時
                                    If ArrKouzi(iDoryo).intType = 0 Then
                                        '文字以外
                                        strData = strData & ArrKouzi(iDoryo).lngData
                                    Else
                                        strData = strData & Chr(34) & ArrKouzi(iDoryo).strData & Chr(34)
                                    End If
                                End If
                            Next iDoryo

                            'エラーデータチェック
							intRet = mCheckOutData(ArrKouzi, usrOutputErrKouji)
							' A row missing required items is still written. Its identifying
							' values from mCheckOutData, plus DELETE_FLAG and CONSTRUCTION_ID from
							' the outer construction row, go into a new slot one past the current
							' bound.
							If intRet <> -1 Then
								intUsrOutputErrRow = UBound(gusrOutputErrKouzi) + 1
                                ReDim Preserve gusrOutputErrKouzi(intUsrOutputErrRow)
                                gusrOutputErrKouzi(intUsrOutputErrRow) = usrOutputErrKouji
                                gusrOutputErrKouzi(intUsrOutputErrRow).intDeleteFlg = oraRec("DELETE_FLAG")
                                gusrOutputErrKouzi(intUsrOutputErrRow).strID = oraRec("CONSTRUCTION_ID")
							End If

                            PrintLine(intOutPutFileNo, strData)

						End While

						' The Doryo reader is closed before the next construction row opens
						' another.
						oraRec2.Close()
						oraRec2 = Nothing

					End If
				End While

				oraRec.Close()
				oraRec = Nothing
			
			End If
		Next iKouzi
		
		FileClose(intOutPutFileNo)
		
		' Success means no row was recorded as failing. Otherwise the whole file is deleted
		' through pFileDel, so no file with incomplete rows remains, and 0 is returned for
		' mOutFile to offer the error log.
		If UBound(gusrOutputErrKouzi) <= 0 Then
            Return -1
		End If

        'ファイル削除
        chkrec = pFileDel(rstrFName)
        Return 0

        Exit Function

' Any runtime error closes the file and whichever readers are open, shows the error text and
' returns the default 0; the partly written file is kept.
ErrorHandler: 
		
		FileClose(intOutPutFileNo)
		
		If oraRec2 IsNot Nothing Then
			oraRec2.Close()
			oraRec2 = Nothing
		End If
		If oraRec IsNot Nothing Then
			oraRec.Close()
			oraRec = Nothing
		End If
		
		intRet = pPutErrMsg(Err.Description, 0, "公共工事土量調査入力システム", vbMsg)
		Exit Function
		
	End Function
	
	''' <summary>
	''' Checks a typed file name before export (rintReadOnly 0) or import (any other value). The
	''' trimmed name must contain a folder and end in .csv in any letter case, the drive must be
	''' ready and the folder must exist. Export also checks read-only flags and asks before
	''' overwriting, while import requires the file to exist. Each rejection shows its own message
	''' and leaves the default 0; -1 is returned only when every check passes.
	''' </summary>
	Private Function mChkFile(ByRef rstrFName As String, ByRef rintReadOnly As Short) As Integer
		
		Dim lngFAttrSub As Object
		Dim bytNOFlg As Object
		Dim bytRet As Short
		Dim bytFlg As Short
        Dim errMsg As String
        Dim vbMsg As Object = Nothing


        lngFAttrSub = Nothing
		
		' 1 is the read-only bit of Windows file attributes; it is ANDed with the folder and file
		' attributes below.
		bytNOFlg = 1
		
		Dim strBuff As String
		strBuff = rstrFName
        ' The checks and messages use the trimmed copy; the caller's string keeps any spaces.
        strBuff = Trim(strBuff)
		
		If Len(strBuff) = 0 Then
			errMsg = "ファイル名を指定してください｡"
			bytFlg = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
			Exit Function
		End If
		
		' The folder keeps its trailing separator (\ or /) so that folder & file rebuilds the path:
		' C:\data\a.csv gives C:\data\ and a.csv, /data/a.csv gives /data/ and a.csv. A bare name
		' with no separator is rejected below.
		bytRet = InStrRev(Replace(strBuff, "/", "\"), "\")
		Dim strFolder As String
		Dim strFile As String
		
		If bytRet > 0 Then
			strFolder = Strings.Left(strBuff, bytRet)
			strFile = Strings.Right(strBuff, Len(strBuff) - bytRet)
		Else
			strFolder = ""
			strFile = strBuff
		End If
		
		If Len(strFolder) = 0 Then
			errMsg = "ディレクトリを指定してください｡"
			bytFlg = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
			Exit Function
		End If
		
		' The extension is the text after the last dot: "a.b.csv" gives name "a.b" and extension
		' "csv", while "a." and "a" give an empty extension and are refused.
		bytRet = InStrRev(strFile, ".")
		Dim strName As String
		Dim strExt As String
		Dim strTmp2 As String
		
		If bytRet > 0 Then
			strName = Strings.Left(strFile, bytRet - 1)
			strExt = Strings.Right(strFile, Len(strFile) - bytRet)
		Else
			strName = strFile
			strExt = ""
		End If

        '拡張子なしとCSV以外の拡張子が入力された場合エラー
        If Len(strExt) = 0 Then
            errMsg = "csv以外の拡張子は指定できません。"
            bytFlg = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
            Exit Function
        Else
            ' Comparing in lower case accepts CSV, Csv and similar spellings.
            strTmp2 = StrConv(strExt, vbLowerCase)
            If strTmp2 <> "csv" Then
                errMsg = "csv以外の拡張子は指定できません。"
                bytFlg = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
                Exit Function
            End If
        End If


		
		'ドライブレディチェック
		If pDriveReadyCheck(strFolder) = False Then
			' The drive and folder checks run on the folder part, which still carries its trailing
			' separator.
			errMsg = "'" & strBuff & "'のドライブが準備できていません。"
			bytFlg = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
			Exit Function
		End If
		
		'フォルダ存在チェック
		If pFolderExistsCheck(strFolder) = False Then
			errMsg = "パス'" & strFolder & "'が正しくありません。" & vbNewLine & "パス名を確認して下さい。"
			bytFlg = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
			Exit Function
		End If
		
		' In export mode the folder attributes must first be readable and free of the read-only
		' bit.
		If rintReadOnly = 0 Then
			
			'フォルダのアトリビュート取得
			If pGetFolderAttributes(strFolder, lngFAttrSub) Then
				
				'フォルダが読み取り専用か
				If lngFAttrSub And bytNOFlg Then
					' Example: folder attributes 17 (directory 16 plus read-only 1) AND 1 give 1,
					' so the save is refused; attributes 16 give 0 and pass.
					errMsg = "'" & strBuff & "'は保存できません。" & vbNewLine & "フォルダが読み取り専用に設定されています。"
					bytFlg = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
					Exit Function
				End If
				
			Else
				errMsg = "'" & strBuff & "'は保存できません。" & vbNewLine & "フォルダ属性が取得できません。"
				bytFlg = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
				Exit Function
			End If
			
			'ファイル存在チェック
			If pFileExistsCheck((strFolder & strFile)) = True Then
				
				'ファイルのアトリビュート取得
                If pGetFileAttributes((strFolder & strFile), lngFAttrSub) Then

                    'ファイルが読み取り専用か
                    If lngFAttrSub And bytNOFlg Then

                        ' An existing target file must also be readable and not read-only; only
                        ' then is the overwrite question asked.
                        errMsg = "'" & strBuff & "'は保存できません。" & vbNewLine & "同じ名前のファイルが読み取り専用に設定されています。保存場所、または、ファイル名を変更して下さい。"
                        bytFlg = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
                        Exit Function
                    End If

                Else
                    errMsg = "'" & strBuff & "'は保存できません。" & vbNewLine & "フォルダ属性が取得できません。"
                    bytFlg = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
                    Exit Function
                End If
				
				errMsg = "'" & strBuff & "'は既に存在します。" & vbNewLine & "上書きしますか？"
				' Type 1 confirmation: declining the overwrite returns 0 without touching the
				' file.
				bytFlg = pPutErrMsg(errMsg, 1, "公共工事土量調査入力システム", vbMsg)
				If bytFlg <> 1 Then
					Exit Function
				End If
				
			End If
			
		Else
			
			'ファイル存在チェック
            If pFileExistsCheck((strFolder & strFile)) = False Then
                ' Import mode only needs the file to exist; attributes are not checked.
                errMsg = "'" & strBuff & "'は存在しません。"
                bytFlg = pPutErrMsg(errMsg, 0, "公共工事土量調査入力システム", vbMsg)
                Exit Function
            End If

        End If

        mChkFile = -1

    End Function
	
	''' <summary>
	''' Imports the checked file. It requires 41 header fields, counts lines for the progress bar
	''' and copies the closed database file to a .KARI backup; in replace mode it then deletes
	''' construction, Doryo and history rows. Each data line is validated, split and written over
	''' its own connection: the construction row once per distinct key, then the Doryo row. A
	''' history row ends the import and the backup is deleted. Returns -1 on success; every exit
	''' label returns 0, closes the progress form and re-enables this form.
	''' </summary>
	Private Function mInDoryoData(ByRef rstrFName As String, ByRef rintFlg As Short, ByRef rusrFileInfo As typFileInfo) As Integer
		
		On Error GoTo ExitErr
		
		Dim gentext As Short '同一工事区分が登録済みか
		
		Dim ret As Short
		
		Dim intRet As Short
		Dim intInPutFileNo As Short
		
		Dim lngKouziID As Integer
        Dim intColN As Short
        Dim ii As Short
        Dim iDoryo As Short
        Dim lyintCnt As Integer
        Dim intKouziCnt As Integer
        Dim intRec As Short
        Dim intRec1 As Integer
        Dim intCnt As Integer

        Dim strSQL As String = ""
        Dim strData As String
        Dim strStr As String
        Dim strHistoryData As String
        Dim strBackup As String = ""

		Dim i_Sel As Short
        Dim ii_Sel As Short

        Dim oraRec As System.Data.OleDb.OleDbDataReader
        Dim oraRec2 As System.Data.OleDb.OleDbDataReader

        ' strFField(1-7) holds the four KIKAN1 parts and columns 2, 4 and 7 of the current line;
        ' index 0 is unused.
        Dim strFField(7) As String
        ' Records the distinct constructions seen in this file, one column per construction. Rows
        ' 1-6 hold its key and row 7 the CONSTRUCTION_ID found or created for it. Only the last
        ' dimension can grow under ReDim Preserve, which is why constructions run along it; column
        ' 0 is unused.
        Dim strKouziInfoToku(7, 0) As String
        Dim strKouziData(4) As String
        Dim strImportData As String
        Dim Msg As Object = Nothing

        '結果項目
        Dim ArrKouzi(41) As typFOut

        oraRec = Nothing

        oraRec2 = Nothing
        
        strImportData = ""

        '出力レイアウト取得 
        Call pGetFOutData(ArrKouzi)

		'CSV項目数チェック
        intColN = mGetCntCSV(rstrFName)
        ' mGetCntCSV counts the fields of the second line, the header row written by export. A
        ' wrong count leaves through ExitErrFile before anything is opened or backed up, so that
        ' label restores nothing.
        If intColN <> 41 Then

            strImportData = "'" & rstrFName & "'" & "はファイル形式が正しくない為、取り込めません。"
            GoTo ExitErrFile

        End If

        ' The first pass only counts lines to size the progress bar; the file is then closed and
        ' reopened for the real read.
        intCnt = 0
        intInPutFileNo = FreeFile()
        

        '全行数-------------------------------------------------------------
        FileOpen(intInPutFileNo, rstrFName, OpenMode.Input, OpenAccess.Read, OpenShare.Default, 32000)

        If FileSystem.EOF(intInPutFileNo) = False Then

            Do While FileSystem.EOF(intInPutFileNo) = False
                intCnt = intCnt + 1

                strData = LineInput(intInPutFileNo)

            Loop

        End If

        FileClose(intInPutFileNo)
        '----------------------------------------------------------------------
        
        'ヘッダー行を外すため
        intRec1 = intCnt
        '取込レコード数
        frmProgress.progress.Maximum = intRec1 - 2

        ' The bar's maximum is the line count minus the Version and header lines: a file of 12
        ' lines gives 10.
        frmProgress.progress.Minimum = 0

        'プログレスバー表示
        frmProgress.Show()
        ' The form stays disabled for the whole import. The DoEvents calls in the loop keep the
        ' windows painted, and the disabled buttons cannot start a second import meanwhile.
        Me.Enabled = False


        ' The reopened file starts at the top again, and the two header lines are skipped before
        ' the data loop.
        FileOpen(intInPutFileNo, rstrFName, OpenMode.Input, OpenAccess.Read, OpenShare.Default, 32000)

        'ヘッダー２行読む
        If FileSystem.EOF(intInPutFileNo) = False Then
            '1行目読む
            strData = LineInput(intInPutFileNo)
            '2行目読む
            strData = LineInput(intInPutFileNo)

        End If

        ' The closed database is copied first, so that a failed import can put it back.
        gclsDB.DisconnectDatabase()
        If Not pFileCopy(gstrDBName, gstrDBName & ".KARI") Then GoTo ExitErr
        ' strBackup is set only after the copy has succeeded; the exit labels test it so they
        ' restore only a backup that exists.
        strBackup = gstrDBName & ".KARI"
        ' The connection is reopened for the deletes and closed again before the data loop, which
        ' opens its own connection per line.
        gclsDB = New DBClass(gstrDBName)

        '登録済みデータ削除
        '------------------------------------------
        If rintFlg = 1 Then

            '削除SQL文作成　
            Call pDeleteKouji(strSQL)

            '実行
            intRet = gclsDB.ExecuteQuery(strSQL)
            '削除エラー
            If intRet <> -1 Then
                ' ExecuteQuery returns -1 on success; each failed delete leaves through ExitErr,
                ' which puts the backup back.
                GoTo ExitErr
            End If

            '削除SQL文作成
            Call pDeleteDoryo(strSQL)

            '実行
            intRet = gclsDB.ExecuteQuery(strSQL)
            '削除エラー
            If intRet <> -1 Then
                GoTo ExitErr
            End If

            '削除SQL文作成
            Call pDeleteRireki(strSQL)

            '実行
            intRet = gclsDB.ExecuteQuery(strSQL)

            '履歴テーブル削除エラー
            If intRet <> -1 Then
                GoTo ExitErr
            End If
        End If
        '--------------------------------------------------------

        '工事用DB切断
        gclsDB.DisconnectDatabase()
		
		' intRec counts imported data lines and drives the progress bar and the history row;
		' intKouziCnt counts the distinct construction keys in strKouziInfoToku.
		intRec = 0
        intKouziCnt = 0


        ' One iteration per data line; the database connection is opened after parsing and closed
        ' at the end of each iteration.
        Do While FileSystem.EOF(intInPutFileNo) = False

            System.Windows.Forms.Application.DoEvents()
			strData = LineInput(intInPutFileNo)
			'フィールド数チェック
            ret = mChkCsvColData(strData, ArrKouzi)
            ' When mChkCsvColData returns 0 it has already shown its message, so ExitErr3 only
            ' restores the backup and cleans up.
            If ret <> -1 Then
                GoTo ExitErr3
            End If

            'フィールドデータ取得
			ii = 0
            ii_Sel = 1
            ' mModComma turns commas inside quoted values into vbLf, so the plain comma split
            ' below cannot break a quoted value; they become commas again before the value is
            ' stored.
            ret = mModComma(strData)
			If ret <> -1 Then
                GoTo ExitErr3
			End If
			
            '残り文字がなくなるまでLoop
            While ii_Sel > 0
				
                ' Each pass of the splitting loop takes the text before the next comma, trimmed,
                ' as the next column; the last column is whatever remains when no comma is left.
                ' ii numbers the columns from 1, and mChkCsvColData has already limited a line to
                ' 41 values.
                System.Windows.Forms.Application.DoEvents()
                '文字数カウント
                i_Sel = Len(strData)

                'カンマが存在したら位置を返却
                ii_Sel = InStr(strData, ",")

                If ii_Sel <= 0 Then
                    'カンマがない時(最後のフィールド)
                    strStr = Trim(strData)
                Else
                    'カンマがある時
                    'カンマの１つ左までを代入
                    strStr = Trim(Strings.Left(strData, ii_Sel - 1))
                    '残りの文字をstrDataに代入
                    strData = Mid(strData, ii_Sel + 1, i_Sel - ii_Sel)

                End If

				ii = ii + 1
                i_Sel = Len(strStr)

                ' An empty column only sets intNull to 1; nothing is written to its data fields.
                If i_Sel <= 0 Then
                    ArrKouzi(ii).intNull = 1
                Else
                    ArrKouzi(ii).intNull = 0

                    If ArrKouzi(ii).intType = 0 Then
                        ' A numeric column must pass IsNumeric. Otherwise the message names line
                        ' intRec + 2 and column ii, and ExitErr2 restores the backup and shows the
                        ' message.
                        If IsNumeric(strStr) Then
                            ArrKouzi(ii).lngData = strStr
                        Else

                            strImportData = CStr(intRec + 2) & "行目" & CStr(ii) & "列目が正しくありません。"
                            GoTo ExitErr2

                        End If
                    Else
                        ' Restores the commas that mModComma turned into vbLf.
                        strStr = Replace(strStr, vbLf, ",")

                        'ダブルコーテーションがあったら外す
                        If Mid(strStr, 1, 1) = Chr(34) And Mid(strStr, i_Sel, 1) = Chr(34) Then
                            ' Strips one pair of surrounding quotes: for abc in quotes (length 5),
                            ' Left keeps 4 characters and Right the last 3 of those, leaving abc.
                            ArrKouzi(ii).strData = Strings.Right(Strings.Left(strStr, i_Sel - 1), i_Sel - 2)
                        Else
                            ArrKouzi(ii).strData = strStr
                        End If

                    End If

                End If
            End While
            '新しいDBをオープン
            gclsDB = New DBClass(gstrDBName)

            '工事情報用
            strFField(1) = Mid(ArrKouzi(1).strData, 1, 1)
            ' KIKAN1 (column 1) is cut into parts of 1, 2, 2 and 4 characters starting at
            ' positions 1, 2, 4 and 6, the reverse of the concatenation on export; the 9-character
            ' check in mChkCsvColData guarantees the length.
            strFField(2) = Mid(ArrKouzi(1).strData, 2, 2)
            strFField(3) = Mid(ArrKouzi(1).strData, 4, 2)
            strFField(4) = Mid(ArrKouzi(1).strData, 6, 4)
            strFField(5) = ArrKouzi(2).strData
            ' Numeric columns 4 and 7 are converted to text for the key comparison and the SQL
            ' builders.
            strFField(6) = ArrKouzi(4).lngData
            strFField(7) = ArrKouzi(7).lngData

            gentext = 0

            ' Searches the earlier constructions one by one for the same first six key parts;
            ' strFField(7) is not compared. On a match, lyintCnt points at that construction's
            ' column and gentext becomes 1.
            For intCnt = 1 To intKouziCnt
                lyintCnt = intCnt

                For iDoryo = 1 To 6

                    If strKouziInfoToku(iDoryo, intCnt) <> strFField(iDoryo) Then
                        lyintCnt = 0
                        Exit For
                    End If

                Next iDoryo
                '同一の工事区分が見つかった時
                If lyintCnt = intCnt Then
                    gentext = 1
                    Exit For
                End If

            Next intCnt

            '登録されていない工事区分
            If gentext = 0 Then

                ' A new key is stored in a new column. In add mode the stored Doryo rows for this
                ' key are then deleted once through pDeleteDoryoSel; later lines with the same key
                ' find it in strKouziInfoToku and skip this delete.
                intKouziCnt = intKouziCnt + 1
                lyintCnt = intKouziCnt
                ReDim Preserve strKouziInfoToku(7, intKouziCnt)

                For iDoryo = 1 To 6
                    strKouziInfoToku(iDoryo, intKouziCnt) = strFField(iDoryo)
                Next iDoryo

                If rintFlg <> 1 Then
                    '削除SQL文作成　
                    Call pDeleteDoryoSel(strFField, strSQL)

                    '実行
                    intRet = gclsDB.ExecuteQuery(strSQL)

                    '削除エラー
                    If intRet <> -1 Then
                        GoTo ExitErr
                    End If

                End If

            End If

            System.Windows.Forms.Application.DoEvents()
            ' Only the first line of each construction key touches the construction table. An
            ' existing row is updated when UPDATE_DATE, AREA_CODE, SURVEY_YEAR or DELETE_FLAG
            ' differs from columns 3, 5, 6 and 8; a missing row is inserted under a new ID from
            ' pSearchKouziIDFOut.
            If gentext = 0 Then
				'工事情報SQL文作成-------------------------------------------------------
                Call pGetKoujiSQLStringExist(strFField, strSQL)
                gclsDB.DataReader(strSQL, oraRec)
                ' The reader is closed on both branches before ExecuteQuery runs.
                If oraRec.Read Then

                    lngKouziID = CLng(oraRec("CONSTRUCTION_ID"))

                    strKouziData(1) = oraRec("UPDATE_DATE")

                    strKouziData(2) = oraRec("AREA_CODE")
                    strKouziData(3) = oraRec("SURVEY_YEAR")
                    strKouziData(4) = oraRec("DELETE_FLAG")

                    oraRec.Close()
                    oraRec = Nothing

                    If ArrKouzi(3).strData <> strKouziData(1) Or CStr(ArrKouzi(5).lngData) <> strKouziData(2) Or CStr(ArrKouzi(6).lngData) <> strKouziData(3) Or CStr(ArrKouzi(8).lngData) <> strKouziData(4) Then
                        Call pUpdateKoujiSQLString(strFField, ArrKouzi, strSQL)
                        '更新実行
                        intRet = gclsDB.ExecuteQuery(strSQL)
                        '更新エラー
                        If intRet <> -1 Then
                            GoTo ExitErr
                        End If

                    End If


                Else
                    oraRec.Close()
                    oraRec = Nothing

                    'シーケンスから工事用キー取得
                    lngKouziID = pSearchKouziIDFOut(strFField(1), strFField(2), strFField(3), strFField(4), strFField(5))
                    Call pInsertKoujiSQLString(lngKouziID, ArrKouzi, strSQL)

                    '実行
                    intRet = gclsDB.ExecuteQuery(strSQL)
                    If intRet <> -1 Then
                        GoTo ExitErr
                    End If

                End If

                ' The ID is kept in row 7 of the key's column, and the next statement reads it
                ' back for every line of this construction, including later lines that skip this
                ' block.
                strKouziInfoToku(7, lyintCnt) = CStr(lngKouziID)
            End If

            '工事用キー取得
            lngKouziID = CInt(strKouziInfoToku(7, lyintCnt))
			
			System.Windows.Forms.Application.DoEvents()
			'整備データSQL文作成-----------------------------------------------------------
            Call pGetDoryoSQLStringExist(strFField, strSQL)
			' For the Doryo row of this line, pGetDoryoSQLStringExist's query decides whether one
			' already exists: if so it is updated, otherwise a new one is inserted.
			gclsDB.DataReader(strSQL, oraRec)
			
			If oraRec.Read Then
				oraRec.Close()
                oraRec = Nothing
                Call pUpdateDoryoSQLString(lngKouziID, strFField, ArrKouzi, strSQL)
				'実行
				intRet = gclsDB.ExecuteQuery(strSQL)
				If intRet <> -1 Then
                    GoTo ExitErr
                End If
            Else
                oraRec.Close()
                oraRec = Nothing
				
                Call pInsertDoryoSQLString(lngKouziID, ArrKouzi, strSQL)
				'実行
				intRet = gclsDB.ExecuteQuery(strSQL)
				If intRet <> -1 Then
                    GoTo ExitErr
                End If
            End If

            ' A line is counted only after both of its writes succeeded; the same count goes into
            ' the history row.
            intRec = intRec + 1

            '工事情報用DB切断
            gclsDB.DisconnectDatabase()

            '進捗度表示
            frmProgress.progress.Value = intRec

        Loop

        '新しいDBをオープン
        gclsDB = New DBClass(gstrDBName)

        ' The loop ended normally: the database was reopened for the history insert, and the
        ' progress form is closed.
        frmProgress.Close()
        Me.Enabled = True

        FileClose(intInPutFileNo)

		'履歴付加
        If intRec > 0 Then
            ' The history row stores the file information, the number of imported lines and
            ' pGetRegTime's value; mInFile's pChkImport later uses it to refuse the same file in
            ' add mode. A file with no data lines goes to ExitErr2, which restores the backup.
            strHistoryData = pGetRegTime()
            Call pInsertImportSQLString(rusrFileInfo, intRec, strHistoryData, strSQL)
            intRet = gclsDB.ExecuteQuery(strSQL)
			'クエリエラー
            If intRet <> -1 Then
                GoTo ExitErr
            End If
        Else
			'ファイルの中にヘッダと空行しかなかったとき
            strImportData = "ヘッダ行しかありませんでした。"
            GoTo ExitErr2

        End If

        ' The backup is deleted only after the history row has been written.
        pFileDel(strBackup)
        ' -1 is success. Each exit label below returns 0, and puts back the copy once it is made.
        Return -1

' Runtime errors and failed queries end here, with Err.Description as the message. The open reader
' and the connection are closed before the backup is copied back over the database file and
' deleted.
ExitErr:

        strImportData = Err.Description

        'ファイル閉じる
        FileClose(intInPutFileNo)

        If oraRec IsNot Nothing Then
            oraRec.Close()
        End If
        oraRec = Nothing
        '工事用DB切断
        gclsDB.DisconnectDatabase()
        ' The backup goes back only if it was made; a fresh connection is opened in every case.
        If strBackup <> "" Then pFileCopy(strBackup, gstrDBName) : pFileDel(strBackup)
        gclsDB = New DBClass(gstrDBName)

        frmProgress.Close()
        Me.Enabled = True

        mInDoryoData = 0

        If Len(strImportData) > 0 Then
            ret = pPutErrMsg(strImportData, 0, "公共工事土量調査入力システム", Msg)
        End If

        Exit Function

' Validation failures with a prepared message in strImportData end here; the backup, if made, is
' put back before the message appears.
ExitErr2:

        'ファイル閉じる
        FileClose(intInPutFileNo)

        oraRec = Nothing

        '工事用DB切断
        If strBackup <> "" Then gclsDB.DisconnectDatabase() : pFileCopy(strBackup, gstrDBName) : pFileDel(strBackup)
        gclsDB = New DBClass(gstrDBName)

        frmProgress.Close()

        Me.Enabled = True

        If Len(strImportData) > 0 Then
            ret = pPutErrMsg(strImportData, 0, "公共工事土量調査入力システム", Msg)
        End If

        mInDoryoData = 0


        Exit Function

' Reached only from the column-count check, before any backup exists or this function has opened
' the file.
ExitErrFile:

        'ファイル閉じる
        FileClose(intInPutFileNo)

        oraRec = Nothing

        '工事用DB切断
        gclsDB = New DBClass(gstrDBName)

        frmProgress.Close()

        Me.Enabled = True

        If Len(strImportData) > 0 Then
            ret = pPutErrMsg(strImportData, 0, "公共工事土量調査入力システム", Msg)
        End If

        mInDoryoData = 0

        Exit Function

' Reached after mChkCsvColData rejected a line. That function already showed the message, so none
' is shown here.
ExitErr3:

        'ファイル閉じる
        FileClose(intInPutFileNo)

        oraRec = Nothing

        '工事用DB切断
        If strBackup <> "" Then gclsDB.DisconnectDatabase() : pFileCopy(strBackup, gstrDBName) : pFileDel(strBackup)
        gclsDB = New DBClass(gstrDBName)

        frmProgress.Close()

        Me.Enabled = True

        mInDoryoData = 0

        Exit Function

    End Function

    ''' <summary>
    ''' Returns the number of fields in the file's second line (the header row): it counts commas
    ''' outside double-quoted runs and adds 1. It returns 0 when the file or either line cannot be
    ''' read, when a quote is never closed, or when the line has no comma. Example: "a","b,c",d has
    ''' two counted commas and gives 3.
    ''' </summary>
    Private Function mGetCntCSV(ByRef rstrFName As String) As Short

        ' Errors are not raised but read from Err.Number after both reads, so a file with fewer
        ' than two lines, or one that cannot be opened, gives 0.
        On Error Resume Next

        Dim intCnt As Short
        Dim i As Short
        Dim ii As Short
        Dim iLen As Short
        Dim iBuff As String
        Dim intFileNo As Short
        Dim useErrCode As Integer

        'ファイルのオープン
        intFileNo = FreeFile()
        FileOpen(intFileNo, rstrFName, OpenMode.Input, OpenAccess.Read, , 32000)

        iBuff = LineInput((intFileNo))
        iBuff = LineInput((intFileNo))
        useErrCode = Err.Number
        FileClose(intFileNo)
        On Error GoTo 0

        If useErrCode <> 0 Then
            mGetCntCSV = 0
            Exit Function
        End If


        intCnt = 0
        i = 1
        iLen = Len(iBuff)

        Do While (i <= iLen)
            If Mid(iBuff, i, 1) = Chr(34) Then

                For ii = i + 1 To iLen
                    If Mid(iBuff, ii, 1) = Chr(34) Then
                        Exit For
                    End If
                Next

                ' The scan found no closing quote, so the line is treated as malformed.
                If ii > iLen Then
                    mGetCntCSV = 0
                    Exit Function
                Else
                    ' Jumps past the closing quote; the character after it is then tested for a
                    ' comma in the same pass.
                    i = ii + 1
                End If

            End If

            If Mid(iBuff, i, 1) = "," Then
                intCnt = intCnt + 1
            End If

            i = i + 1

        Loop

        If intCnt > 0 Then
            mGetCntCSV = intCnt + 1
        Else
            mGetCntCSV = 0
        End If


    End Function

    ''' <summary>
    ''' Replaces every comma inside a double-quoted run of rstrBuff with vbLf, changing the caller's
    ''' string in place, so a later split on commas keeps quoted values whole. Returns -1, or 0 when
    ''' an error occurs, as with an opening quote that has no partner.
    ''' </summary>
    Public Function mModComma(ByRef rstrBuff As String) As Short

        On Error GoTo ErrorHandler

        Dim iLen As Short
        Dim i As Short
        Dim k1 As Short
        Dim k2 As Short
        Dim iFld As String

        iLen = Len(rstrBuff)

        For i = 1 To iLen - 1

            ' Finds the next opening quote at or after position i.
            k1 = InStr(i, rstrBuff, Chr(34))

            If k1 > 0 Then

                For k2 = k1 + 1 To iLen

                    ' i becomes the closing quote's position and iFld the text between the quotes;
                    ' each comma in iFld is overwritten at its buffer position, offset by k1.
                    ' Example: in "a,b",c the quotes are at 1 and 5, iFld is a,b, and its comma at
                    ' 2 is replaced at buffer position 3. The outer loop then resumes after the
                    ' closing quote, and the Exit For below makes the inner loop run only once.
                    i = InStr(k2, rstrBuff, Chr(34))
                    iFld = Mid(rstrBuff, k1 + 1, i - k1 - 1)
                    k2 = InStr(1, iFld, ",")

                    Do While k2 > 0
                        Mid(rstrBuff, k2 + k1, 1) = vbLf
                        k2 = InStr(k2 + 1, iFld, ",")
                    Loop

                    i = i

                    Exit For

                Next k2

            End If

        Next i

        Return -1

        Exit Function

ErrorHandler:

        Return 0


    End Function

    ''' <summary>
    ''' Validates one data line before it is imported. The line is split as the importer splits it,
    ''' one surrounding quote is stripped from each value, and each value is checked by its column
    ''' name from the layout. CARRY_CODE, SURVEY_RANK, CONSTRUCTION_ADJUSTMENT, CARRY_LAST and
    ''' UNREAL_REASON_CODE are stored while the columns are walked in layout order and then govern
    ''' checks of later columns. MUD_CONSTRUCTION_START may not exceed MUD_CONSTRUCTION_END. Any
    ''' failure shows one general message and returns 0; -1 means the line passed.
    ''' </summary>
    Private Function mChkCsvColData(ByRef rstrColData As String, ByRef rusrData() As typFOut) As Short


        Dim iPoint As Short
        Dim iLen As Short
        Dim i As Short
        Dim ii As Short
        Dim inRc As Short
        Dim intRet As Short
        Dim kLen As Short
        Dim intRtn As Short
        Dim sColData As String
        Dim sData As String
        Dim sData1 As String
		Dim strJigyo As String
        Dim strKoujiLast As String
        Dim strCarryLast As String
		Dim kijun As String
        Dim bunrui As String
        Dim kouji As String
		Dim chousa_rank As String

        ' Indexed 0-41 to mirror rusrData; values are stored from index 1.
        Dim usrChkCsvData(41) As typChkCsvData

        kijun = ""
        strCarryLast = ""

        sColData = rstrColData
        iPoint = 0
        inRc = 1

		
		For i = 0 To UBound(rusrData)
           
            'チェック用構造体データ項目名を入力
            usrChkCsvData(i).strDataName = rusrData(i).strField
            
        Next i

        'カラムのデータをカンマ区切りして取得--------------------------
        intRet = mModComma(sColData)
        ' mModComma works on the local copy sColData, so the caller's line is left as it was.
        If intRet <> -1 Then
            GoTo ExitErr2
        End If

        While (inRc > 0)

            iLen = Len(sColData)

            inRc = InStr(sColData, ",")

            iPoint = iPoint + 1
            ' A 42nd value rejects the line; a line with fewer values leaves the remaining entries
            ' unset.
            If iPoint > 41 Then
                GoTo ExitErr2
            End If

            '「,」がない時→このレコードの最後のカラム
            If inRc <= 0 Then
                sData = Trim(sColData)
            Else
                sData = Strings.Left(sColData, inRc - 1)
                sColData = Mid(sColData, inRc + 1, iLen - inRc)
            End If

            kLen = Len(sData)
            sData1 = Strings.Left(sData, 1)
            ' One leading and one trailing quote are removed independently, and then the protected
            ' commas are restored.
            If sData1 = Chr(34) Then
                sData = Strings.Right(sData, kLen - 1)
            End If

            kLen = Len(sData)
            sData1 = Strings.Right(sData, 1)
            If sData1 = Chr(34) Then
                sData = Strings.Left(sData, kLen - 1)
            End If

            sData = Replace(sData, vbLf, ",")

            usrChkCsvData(iPoint).strGetCsvData = sData

        End While

        '初期設定
        strJigyo = ""
        strKoujiLast = ""
        bunrui = ""
		chousa_rank = ""
		kouji = ""

        '土量データごとにチェック
        For i = 1 To 41

            ii = i

            Select Case usrChkCsvData(ii).strDataName

                ' Column 1 must be present, half-width, numeric and exactly 9 characters long, the
                ' length the importer cuts into 1+2+2+4.
                Case "KIKAN1"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                    inRc = pChkHankaku(usrChkCsvData(ii).strGetCsvData)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If
                    inRc = pChkNum(usrChkCsvData(ii).strGetCsvData)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                    If Len(usrChkCsvData(ii).strGetCsvData) <> 9 Then
                        GoTo ExitErr2
                    End If

                ' These codes are required half-width numbers. CARRY_CODE and SURVEY_RANK are
                ' remembered because later columns are checked according to them.
                Case "ENTRY_DATE", "UPDATE_DATE", "SURVEY_RANK", "AREA_CODE", "MUD_ID", "DELETE_FLAG", "INFORMATION_RANK", "CONSTRUCTION_KIND_CODE", "SEKOU", "CARRY_CODE", "MUD_KIND_CODE", "ADJUSTMENT_CONDITION"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                    inRc = pChkHankaku(usrChkCsvData(ii).strGetCsvData)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                    inRc = pChkNum(usrChkCsvData(ii).strGetCsvData)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                    '残土運搬先処理方法コード,検査ランク取得

                    If usrChkCsvData(ii).strDataName = "CARRY_CODE" Then
                        bunrui = usrChkCsvData(ii).strGetCsvData
                    ElseIf usrChkCsvData(ii).strDataName = "SURVEY_RANK" Then
                        chousa_rank = usrChkCsvData(ii).strGetCsvData
                    End If

                Case "SURVEY_YEAR"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If
                    intRtn = 4
                    inRc = pChkNumfigure(usrChkCsvData(ii).strGetCsvData, intRtn)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                ' TEL_NO is required and must pass mChkTelFax; FAX_NO below uses the same format
                ' check but may be empty.
                Case "TEL_NO"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                    inRc = mChkTelFax(usrChkCsvData(ii).strGetCsvData)

                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                Case "FAX_NO"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                    '入力がある場合
                    If inRc = -1 Then
                        inRc = mChkTelFax(usrChkCsvData(ii).strGetCsvData)

                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If
                    End If

                Case "INSIDE_NO"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                    If inRc = -1 Then
                        intRtn = 10
                        inRc = pChkNumfigure(usrChkCsvData(ii).strGetCsvData, intRtn)
                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If
                    End If

                Case "CHARGE_AREA"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                    intRtn = 20
                    inRc = pChkCharfigure(usrChkCsvData(ii).strGetCsvData, intRtn)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                Case "CHARGE_POST"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                    If inRc = -1 Then

                        intRtn = 15
                        inRc = pChkCharfigure(usrChkCsvData(ii).strGetCsvData, intRtn)

                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If

                    End If

                Case "CHARGE_NAME"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                    If inRc = -1 Then
                        intRtn = 10
                        inRc = pChkCharfigure(usrChkCsvData(ii).strGetCsvData, intRtn)
                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If
                    End If

                Case "CHARGE_E_MAIL_ADDRESS"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                    If inRc = -1 Then

                        inRc = pChkHankaku(usrChkCsvData(ii).strGetCsvData)
                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If

                        intRtn = 40
                        inRc = pChkfigure(usrChkCsvData(ii).strGetCsvData, intRtn)
                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If

                    End If

                Case "CONSTRUCTION_NAME"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                    intRtn = 40
                    inRc = pChkCharfigure(usrChkCsvData(ii).strGetCsvData, intRtn)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                Case "CONSTRUCTION_ADDRESS"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                    intRtn = 30
                    inRc = pChkCharfigure(usrChkCsvData(ii).strGetCsvData, intRtn)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                Case "SI_SECOND_MESH"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                    If inRc = -1 Then
                        intRtn = 6
                        inRc = pChkNumfigure(usrChkCsvData(ii).strGetCsvData, intRtn)

                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If

                    End If

                Case "CONSTRUCTION_LATITUDE"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                    If inRc = -1 Then
                        intRtn = 6
                        inRc = pChkNumfigure(usrChkCsvData(ii).strGetCsvData, intRtn)

                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If

                    End If

                Case "CONSTRUCTION_LONGITUDE"

                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                    If inRc = -1 Then
                        intRtn = 7
                        inRc = pChkNumfigure(usrChkCsvData(ii).strGetCsvData, intRtn)

                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If

                    End If

                Case "TEMPORARY_PUT_CODE"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                    If inRc = -1 Then

                        inRc = pChkHankaku(usrChkCsvData(ii).strGetCsvData)

                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If

                        inRc = pChkNum(usrChkCsvData(ii).strGetCsvData)

                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If

                    End If

                ' Both values are required, and they are kept for the start-not-after-end check
                ' after the loop.
                Case "MUD_CONSTRUCTION_START", "MUD_CONSTRUCTION_END"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If
                    intRtn = 6
                    inRc = pChkNumfigure(usrChkCsvData(ii).strGetCsvData, intRtn)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                    If usrChkCsvData(ii).strDataName = "MUD_CONSTRUCTION_START" Then
                        strJigyo = usrChkCsvData(ii).strGetCsvData
                    Else
                        strKoujiLast = usrChkCsvData(ii).strGetCsvData
                    End If
                    
                Case "MUD_KIND_NAME"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                    If inRc = -1 Then

                        intRtn = 10
                        inRc = pChkCharfigure(usrChkCsvData(ii).strGetCsvData, intRtn)

                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If

                    End If

                Case "MUD_QUANTITY"
                    inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                    intRtn = 7
                    inRc = pChkNumfigure(usrChkCsvData(ii).strGetCsvData, intRtn)
                    If inRc <> -1 Then
                        GoTo ExitErr2
                    End If

                ' Depends on the CARRY_CODE stored earlier: code 2 makes this column a required
                ' half-width number, code 1 requires it to equal 0, and any other code leaves it
                ' unchecked.
                Case "CARRY_USE_CODE"
                    '残土運搬先処理方法コードが２の時
                    If StrComp(bunrui, "2", CompareMethod.Text) = 0 Then

                        inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If

                        inRc = pChkHankaku(usrChkCsvData(ii).strGetCsvData)
                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If
                        inRc = pChkNum(usrChkCsvData(ii).strGetCsvData)
                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If

                    ElseIf StrComp(bunrui, "1", CompareMethod.Text) = 0 Then
                        '残土運搬先処理方法コードが１の時
                        If usrChkCsvData(ii).strGetCsvData <> 0 Then
                            GoTo ExitErr2
                        End If
                    End If
                ' Depends on SURVEY_RANK: rank 2 requires a half-width number, rank 1 allows
                ' either empty or a half-width number, and other ranks are not checked.
                Case "APPOINT_DISPOSE_CODE"
                    '検査ランクが２の時
                    If StrComp(chousa_rank, "2", CompareMethod.Text) = 0 Then

                        inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                        If inRc <> -1 Then
                            GoTo ExitErr2 '工事必須
                        End If

                        inRc = pChkHankaku(usrChkCsvData(ii).strGetCsvData)

                        If inRc <> -1 Then
                            GoTo ExitErr2 '工事半角数値
                        End If

                        inRc = pChkNum(usrChkCsvData(ii).strGetCsvData)

                        If inRc <> -1 Then
                            GoTo ExitErr2 '工事数値
                        End If
                        'ブランクまたは半角数値
                    ElseIf StrComp(chousa_rank, "1", CompareMethod.Text) = 0 Then

                        inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                        If inRc = -1 Then

                            inRc = pChkHankaku(usrChkCsvData(ii).strGetCsvData)
                            If inRc <> -1 Then
                                GoTo ExitErr2
                            End If

                            inRc = pChkNum(usrChkCsvData(ii).strGetCsvData)
                            If inRc <> -1 Then
                                GoTo ExitErr2
                            End If

                        End If

                    End If

                ' Rank 2 requires a half-width number in each of these columns and keeps
                ' CONSTRUCTION_ADJUSTMENT and CARRY_LAST for later checks; rank 1 requires them to
                ' be empty.
                Case "CONSTRUCTION_ADJUSTMENT", "CARRY_LAST", "ORDER_MONEY"
                    '検査ランクが２の時
                    If StrComp(chousa_rank, "2", CompareMethod.Text) = 0 Then

                        inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                        '工事必須
                        If inRc <> -1 Then
                            GoTo ExitErr2 '工事必須
                        End If

                        inRc = pChkHankaku(usrChkCsvData(ii).strGetCsvData)

                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If

                        inRc = pChkNum(usrChkCsvData(ii).strGetCsvData)

                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If

                        If usrChkCsvData(ii).strDataName = "CONSTRUCTION_ADJUSTMENT" Then
                            kouji = usrChkCsvData(ii).strGetCsvData
                        End If

                        If usrChkCsvData(ii).strDataName = "CARRY_LAST" Then
                            strCarryLast = usrChkCsvData(ii).strGetCsvData
                        End If

                        'ブランクのみ
                    ElseIf StrComp(chousa_rank, "1", CompareMethod.Text) = 0 Then
                        inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                        If inRc = -1 Then
                            GoTo ExitErr2
                        End If
                    End If

                    '工事に伴う次回委託予定有（単価０円）理由コード
                Case "UNREAL_REASON_CODE"
                    '検査ランク２　工事２の時
                    If StrComp(chousa_rank, "2", CompareMethod.Text) = 0 And StrComp(kouji, "2", CompareMethod.Text) = 0 Then

                        ' UNREAL_REASON_CODE is required as a half-width number only when
                        ' SURVEY_RANK and CONSTRUCTION_ADJUSTMENT are both 2, and is then kept in
                        ' kijun; in every other case it must be empty.
                        inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                        If inRc <> -1 Then
                            '必須項目
                            GoTo ExitErr2
                        End If

                        inRc = pChkHankaku(usrChkCsvData(ii).strGetCsvData)
                        If inRc <> -1 Then
                            '工事半角数値
                            GoTo ExitErr2
                        End If

                        inRc = pChkNum(usrChkCsvData(ii).strGetCsvData)
                        If inRc <> -1 Then
                            '数値
                            GoTo ExitErr2
                        End If
                        kijun = usrChkCsvData(ii).strGetCsvData
                    Else '検査２か工事２ではない
                        inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)
                        If inRc = -1 Then
                            GoTo ExitErr2
                        End If
                    End If
                    '工事に伴う次回委託予定単価有（単価0円）理由の内容
                Case "ADJUSTMENT_CONTENTS"
                    '検査２　工事２　理由コード"99"で必須
                    If StrComp(chousa_rank, "2", CompareMethod.Text) = 0 And StrComp(kouji, "2", CompareMethod.Text) = 0 And StrComp(kijun, "99", CompareMethod.Text) = 0 Then

                        ' ADJUSTMENT_CONTENTS is required only when rank 2,
                        ' CONSTRUCTION_ADJUSTMENT 2 and reason code 99 all hold, and must be empty
                        ' otherwise. Example: rank 2, adjustment 2 and reason 10 reject any text
                        ' here.
                        inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                        If inRc <> -1 Then
                            GoTo ExitErr2 '工事必須
                        End If

                        intRtn = 50

                        '項目の長さチェック

                        inRc = pChkCharfigure(usrChkCsvData(ii).strGetCsvData, intRtn)
                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If
                    Else

                        inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                        If inRc = -1 Then
                            GoTo ExitErr2
                        End If

                    End If
                   
                ' CARRY_LAST_CONTENTS is required when SURVEY_RANK is 2 and CARRY_LAST is 99, and
                ' must be empty otherwise.
                Case "CARRY_LAST_CONTENTS"
                   
                    '検査２　　工事の内容
                    If StrComp(chousa_rank, "2", CompareMethod.Text) = 0 And StrComp(strCarryLast, "99", CompareMethod.Text) = 0 Then

                        inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                        If inRc <> -1 Then
                            '工事必須
                            GoTo ExitErr2
                        End If

                        intRtn = 50

                        inRc = pChkCharfigure(usrChkCsvData(ii).strGetCsvData, intRtn)

                        If inRc <> -1 Then
                            GoTo ExitErr2
                        End If
                    Else
                        inRc = pChkNoEmpty(usrChkCsvData(ii).strGetCsvData)

                        If inRc = -1 Then
                            GoTo ExitErr2
                        End If

                    End If

                Case Else
                    '処理なし

            End Select

        Next i

        ' Both values passed pChkNumfigure above and are compared as integers: a start of 100 with
        ' an end of 99 rejects the line.
        If CInt(strJigyo) > CInt(strKoujiLast) Then

            GoTo ExitErr2

        End If

        Return -1

        Exit Function

ExitErr2:

        Dim Msg As Object
        Msg = Nothing

        ' One general message (type 3) covers every failed check; it does not name the column.
        Call pPutErrMsg("取り込みデータにエラーがあります。" & vbNewLine & "提出機関へ連絡の上、再度提出を依頼してください。", 3, "公共工事土量調査入力システム", Msg)
        Return 0

    End Function

    ''' <summary>
    ''' Accepts a phone or fax number made of three half-width numeric groups of 1 to 4 characters
    ''' each, separated by exactly two hyphens, with at most 10 characters once the hyphens are
    ''' removed. Returns -1 when accepted and 0 otherwise. rstrBuff is ByRef and is cut down as
    ''' groups are consumed. Example: 12-3456-7890 has 10 digits, groups of 2, 4 and 4 and two
    ''' hyphens, so it passes; 123-4567-8901 has 11 digits and fails at once.
    ''' </summary>
    Private Function mChkTelFax(ByRef rstrBuff As String) As Short


        Dim rtn As Short
        Dim iLen As Integer
        Dim iCount As Integer
        Dim sLeft As String
        Dim iPoint As Integer
        Dim iLong As Integer


        ' There are two length limits: 11 or more characters after trimming fails, and so does
        ' more than 10 without trimming, so surrounding spaces count.
        iLong = Len(Trim(Replace(rstrBuff, "-", "")))

        If iLong >= 11 Then

            mChkTelFax = 0
            Exit Function

        Else
            iPoint = 1      'rstrBuffに文字が残っている、最初の「-」の位置
            iCount = 0      '「-」の数
            'ハイフンを取り除いた長さ
            iLong = Len(Replace(rstrBuff, "-", ""))

            If iLong > 10 Then

                mChkTelFax = 0
                Exit Function

            End If
            
            ' Each pass checks the group before the next hyphen and drops that group and the
            ' hyphen from rstrBuff; when no hyphen remains, the last group is checked in the same
            ' pass.
            Do While (InStr(rstrBuff, "-") > 0) '残りの文字列に「-」が存在するか

                iLen = Len(rstrBuff)        'rstrBuffの大きさ計算
                iPoint = InStr(rstrBuff, "-")  '「-」の位置チェック
                sLeft = Strings.Left(rstrBuff, iPoint - 1) '最初の「-」の１つ前までの文字列

                ' A leading hyphen or two hyphens in a row give an empty group, which fails.
                If Len(sLeft) = 0 Then

                    mChkTelFax = 0
                    Exit Function

                Else

                    If Len(sLeft) > 4 Then

                        mChkTelFax = 0
                        Exit Function

                    End If

                    rtn = pChkHankaku(sLeft)

                    If rtn <> -1 Then

                        mChkTelFax = 0
                        Exit Function

                    End If

                    rtn = pChkNum(sLeft)

                    If rtn <> -1 Then

                        mChkTelFax = 0
                        Exit Function

                    End If

                End If


                rstrBuff = Mid(rstrBuff, iPoint + 1, iLen - iPoint) '最初の「-」の次から最後までをrstrBuffへ
                iCount = iCount + 1 '「-」のカウント１追加

                ' A trailing hyphen leaves nothing after it, which fails.
                If Len(rstrBuff) = 0 Then

                    mChkTelFax = 0
                    Exit Function

                Else
                    If InStr(rstrBuff, "-") Then
                        'ループ

                    Else

                        If Len(rstrBuff) > 4 Then

                            mChkTelFax = 0
                            Exit Function

                        End If

                        rtn = pChkHankaku(rstrBuff)

                        If rtn <> -1 Then

                            mChkTelFax = 0
                            Exit Function

                        End If

                        rtn = pChkNum(rstrBuff)

                        If rtn <> -1 Then

                            mChkTelFax = 0
                            Exit Function

                        End If

                    End If
                End If
                      
            Loop

            '「-」が２でなければ、FALSE
            If iCount <> 2 Then

                ' A number with no hyphen, one hyphen, or three or more hyphens fails here.
                mChkTelFax = 0
                Exit Function

            End If


        End If

        mChkTelFax = -1

    End Function

    ''' <summary>
    ''' Compares the code-data version that export wrote into the file's first line with the newest
    ''' VERSION in DC_MASTER_IMPORT_HISTORY. Returns -1 only when they are equal. Otherwise rsErrMsg
    ''' receives the reason (an old file, an old system, a malformed first line or a runtime error)
    ''' and the default 0 is returned.
    ''' </summary>
    Private Function mChkMasterCode(ByRef rstrFileName As String, ByRef rsErrMsg As String) As Integer

        On Error GoTo ErrorHandler

        Dim oraRec As System.Data.OleDb.OleDbDataReader = Nothing
        Dim intFileNo As Short
        Dim intRec As Short
        Dim strFileData() As String
        Dim strFHeadChk As String
        Dim strDBVer As String
        Dim strFVer As String

        strDBVer = ""
        strFVer = ""

        On Error GoTo ErrorHandler

        Dim ErrMsg As String
        Dim strSQL As String = ""
        Dim tableHistory As String = "DC_MASTER_IMPORT_HISTORY"


        ' Sorting by VERSION descending makes the first row the newest version; only that row is
        ' read.
        strSQL = "SELECT * FROM " & tableHistory

        strSQL = strSQL & " ORDER BY VERSION DESC "

        gclsDB.DataReader(strSQL, oraRec)

        If oraRec.Read Then

            strDBVer = oraRec("VERSION")

        End If

        oraRec.Close()
        oraRec = Nothing

        'コードデータ取込ファイルバージョンを取得
        intFileNo = FreeFile()

        FileOpen(intFileNo, rstrFileName, OpenMode.Input, OpenAccess.Read, OpenShare.Default, 32000)

        ' Only the first line is read: "Version",n as written by mOutDoryoData.
        strFHeadChk = LineInput(intFileNo)

        FileClose(intFileNo)

        If strFHeadChk = "" Then

            ErrMsg = " " & "'" & rstrFileName & "'" & "はファイル形式が正しくない為、取り込めません。"

            GoTo ErrorHandlerEnd

        End If

        strFileData = Split(strFHeadChk, ",")

        ' At least two comma-separated parts are needed: the label and the number.
        If UBound(strFileData) < 1 Then

            ErrMsg = " " & "'" & rstrFileName & "'" & "はファイル形式が正しくない為、取り込めません。"

            GoTo ErrorHandlerEnd

        End If

        strFHeadChk = strFileData(0)

        intRec = Len(strFHeadChk)
        ' Drops the first and last characters, the quotes: "Version" with its quotes has length 9,
        ' Left keeps 8 and Right keeps the last 7.
        strFHeadChk = Strings.Right(Strings.Left(strFHeadChk, intRec - 1), intRec - 2)

        If UCase(strFHeadChk) = UCase("Version") Then

            strFVer = strFileData(1)

        Else
            ' Without the Version label, a line that splits into 42 parts (UBound 41) gets the
            ' old-version message and any other line gets the format message.
            If UBound(strFileData) = 41 Then

                ErrMsg = "指定された「公共工事土量調査データ」のコードデータバージョンが古い可能性があります。" & vbNewLine _
                        & "提出機関へ連絡の上、再度提出を依頼してください。" & vbNewLine _
                        & "「公共工事土量調査データ」の取り込みに失敗しました。"

            Else

                ErrMsg = " " & "'" & rstrFileName & "'" & "はファイル形式が正しくない為、取り込めません。"

            End If

            GoTo ErrorHandlerEnd

        End If

        ' The two versions are compared as Short. Equal versions continue; a newer database
        ' version means the file is older, and a newer file version means the system's codes are
        ' older. Example: database 5 and file 3 give the first message.
        If CShort(strDBVer) = CShort(strFVer) Then
            ErrMsg = ""
            Return -1

        Else
            If CShort(strDBVer) > CShort(strFVer) Then

                ErrMsg = "指定された「公共工事土量調査データ」のコードデータバージョンが古い可能性があります。" & vbNewLine _
                        & "提出機関へ連絡の上、再度提出を依頼してください。" & vbNewLine _
                        & "「公共工事土量調査データ」の取り込みに失敗しました。"

                GoTo ErrorHandlerEnd

            ElseIf CShort(strDBVer) < CShort(strFVer) Then

                ErrMsg = "現在ご利用のシステムのコードデータバージョンが古い可能性があります。" & vbNewLine _
                        & "システムのコードデータバージョンを最新バージョンにしてください。"

                GoTo ErrorHandlerEnd

            End If

        End If

        Exit Function

' Runtime errors come here. The reader and file are closed and, unless a message is already set,
' Err.Description or a general text is used before falling through to ErrorHandlerEnd.
ErrorHandler:

        If oraRec IsNot Nothing Then
            oraRec.Close()
            oraRec = Nothing
        End If

        FileClose(intFileNo)

        If ErrMsg = "" Then

            If Err.Number <> 0 Then
                ErrMsg = Err.Description
            Else
                ErrMsg = "コードデータバージョン確認時にエラーが発生しました。"
            End If

        End If

ErrorHandlerEnd:

        ' Every failure path ends here and hands the message to the caller; the success path
        ' returns before reaching it.
        rsErrMsg = ErrMsg
        Exit Function

    End Function

    ''' <summary>
    ''' Finds a phone number for a rank-1 export row among the rank-2 rows that share its five keys.
    ''' Returns -1 with the first non-empty TEL_NO in rTel, or 0 with rTel empty when none has one.
    ''' </summary>
    Private Function mGetZissekiTel(ByRef rstrKeyData() As String, ByRef rTel As String) As Short

        Dim oraRec As System.Data.OleDb.OleDbDataReader
        Dim intRet As Short
        Dim strGetKeyWhere(6) As String
        Dim strSQL As String

        strSQL = ""
        oraRec = Nothing
        intRet = 0

        rTel = ""

        strGetKeyWhere(1) = rstrKeyData(1)
        strGetKeyWhere(2) = rstrKeyData(2)
        strGetKeyWhere(3) = rstrKeyData(3)
        strGetKeyWhere(4) = rstrKeyData(4)
        strGetKeyWhere(5) = rstrKeyData(5)
        ' Key 6 is the survey rank; forcing "2" queries the rank-2 rows instead of the row's own
        ' rank.
        strGetKeyWhere(6) = "2"

        Call pGetKoujiSQLStringSelFOut(strGetKeyWhere, strSQL)

        gclsDB.DataReader(strSQL, oraRec)

        Do While oraRec.Read

            If IsDBNull(oraRec("TEL_NO")) = False AndAlso Len(CStr(oraRec("TEL_NO"))) <> 0 Then

                rTel = oraRec("TEL_NO")
                intRet = -1

                Exit Do
            End If

        Loop

        oraRec.Close()
        oraRec = Nothing

        mGetZissekiTel = intRet

    End Function

    ''' <summary>
    ''' Checks a filled export row for required items, walking the columns in layout order. An empty
    ''' TEL_NO always fails. ADJUSTMENT_CONTENTS must be present when CONSTRUCTION_ADJUSTMENT is 2,
    ''' UNREAL_REASON_CODE is 99 and SURVEY_RANK is 2, and CARRY_LAST_CONTENTS when CARRY_LAST is 99
    ''' and SURVEY_RANK is 2; these conditions use values read earlier in the same walk. On any
    ''' failure it copies identifying values into usrOutputErrKouji and returns 0; otherwise it
    ''' returns -1 and leaves usrOutputErrKouji untouched.
    ''' </summary>
    Private Function mCheckOutData(ByRef rusrDataRow() As typFOut, ByRef usrOutputErrKouji As typOutputErrInfo) As Integer

        Dim i As Short
        Dim ret As Short
        Dim intKouziKind As Integer
        Dim intSeparateStep As Integer
        Dim intShutyuKind As Integer
        Dim intShutyuStep As Integer
        Dim intUnreal As Integer

        Dim strKikan As String
        Dim strEntryData As String
        Dim strAdjustment As String

        strKikan = ""
        strEntryData = ""
        strAdjustment = ""
        intKouziKind = 0
        intSeparateStep = 0
        intShutyuKind = 0
        intShutyuStep = 0
        intUnreal = 0

        ret = -1

        For i = 1 To 41

            Select Case rusrDataRow(i).strField

                Case "KIKAN1"
                    strKikan = rusrDataRow(i).strData

                Case "ENTRY_DATE"
                    strEntryData = rusrDataRow(i).strData

                Case "SURVEY_RANK"
                    intKouziKind = rusrDataRow(i).lngData
                Case "TEL_NO"
                    ' pChkNoEmpty returns -1 for a non-empty value; any other result marks the row
                    ' as missing a required item.
                    If pChkNoEmpty(rusrDataRow(i).strData) <> -1 Then

                        ret = 0

                    End If
                Case "CONSTRUCTION_NAME"
                    strAdjustment = rusrDataRow(i).strData

                Case "MUD_ID"
                    intShutyuKind = rusrDataRow(i).lngData
                Case "CONSTRUCTION_ADJUSTMENT"
                    intSeparateStep = rusrDataRow(i).lngData
                Case "UNREAL_REASON_CODE"
                    intUnreal = rusrDataRow(i).lngData
                Case "ADJUSTMENT_CONTENTS"

                    ' With Option Strict Off, the string "99" is converted and compared
                    ' numerically with the stored code.
                    If intSeparateStep = 2 And intUnreal = "99" And intKouziKind = 2 Then

                        If pChkNoEmpty(rusrDataRow(i).strData) <> -1 Then

                            ret = 0

                        End If

                    End If

                Case "CARRY_LAST"
                    intShutyuStep = rusrDataRow(i).lngData
                Case "CARRY_LAST_CONTENTS"
                    If intShutyuStep = "99" And intKouziKind = 2 Then

                        If pChkNoEmpty(rusrDataRow(i).strData) <> -1 Then

                            ret = 0

                        End If

                    End If

            End Select

        Next i

        If ret <> -1 Then

            ' Only a failing row fills these fields; mOutDoryoData adds DELETE_FLAG and
            ' CONSTRUCTION_ID itself.
            usrOutputErrKouji.intSurbeyRank = intKouziKind
            usrOutputErrKouji.strKikan = strKikan
            usrOutputErrKouji.lngMudID = intShutyuKind
            usrOutputErrKouji.strKouziName = strAdjustment
            usrOutputErrKouji.strEntryData = strEntryData

        End If

        mCheckOutData = ret
        
    End Function

    ''' <summary>
    ''' Lets the user save the list of incomplete records gathered in gusrOutputErrKouzi, offering
    ''' Error.log as the name. After a heading and a column row, each entry becomes one line of rank
    ''' label, CONSTRUCTION_ID and construction name. An entry is skipped when its KIKAN1 value,
    ''' entry data and rank equal those of the last line written, so several failing rows of one
    ''' construction appear once. Returns -1 when the file is written or the dialog is cancelled,
    ''' and 0 on a write error.
    ''' </summary>
    Private Function mOutPutErrLog() As Integer

        On Error GoTo ErrorHandler

        Dim intLoop As Integer
        Dim strData As String
        Dim strStr(3) As String
        Dim strFLogname As String
        Dim intOutPutFileNo As Short

        Dim strPath As String = ""
        Dim strTitle As String = ""
        Dim strFilter As String = ""

        strFilter = "Logファイル(*.log)|*.log"
        strTitle = "保存"
        strFLogname = "Error.log"

        Dim saveFD As New System.Windows.Forms.SaveFileDialog()
        saveFD.Filter = strFilter
        saveFD.Title = "保存"
        saveFD.FileName = strFLogname
        Dim rtn As System.Windows.Forms.DialogResult

        rtn = saveFD.ShowDialog()

        If rtn = System.Windows.Forms.DialogResult.OK Then
            strPath = saveFD.FileName
        Else
            strPath = ""
        End If

        If strPath <> "" Then

            intOutPutFileNo = FreeFile()
            FileOpen(intOutPutFileNo, strPath, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)

            PrintLine(intOutPutFileNo, "下記の工事で必須入力項目未入力となっています。")
            PrintLine(intOutPutFileNo, Chr(34) & "予定・実績" & Chr(34) & "," & Chr(34) & "工事番号" & Chr(34) & "," & Chr(34) & "工事名称" & Chr(34))

            ' Index 0 is the unused slot, so entries run from 1 to the bound.
            For intLoop = 1 To UBound(gusrOutputErrKouzi)

                strData = ""
                If Not (strStr(1) = gusrOutputErrKouzi(intLoop).strKikan _
                And strStr(2) = gusrOutputErrKouzi(intLoop).strEntryData _
                And strStr(3) = CStr(gusrOutputErrKouzi(intLoop).intSurbeyRank)) Then

                    ' Rank 1 is labelled 予定 and any other rank 実績.
                    If gusrOutputErrKouzi(intLoop).intSurbeyRank = 1 Then

                        strData = Chr(34) & "予定" & Chr(34)

                    Else

                        strData = Chr(34) & "実績" & Chr(34)

                    End If


                    ' The ID is written without quotes and the name inside quotes.
                    strData = strData & "," & gusrOutputErrKouzi(intLoop).strID _
                        & "," & Chr(34) & gusrOutputErrKouzi(intLoop).strKouziName & Chr(34)

                    PrintLine(intOutPutFileNo, strData)

                    ' Remembered for the duplicate test on the next entry.
                    strStr(1) = gusrOutputErrKouzi(intLoop).strKikan
                    strStr(2) = gusrOutputErrKouzi(intLoop).strEntryData
                    strStr(3) = gusrOutputErrKouzi(intLoop).intSurbeyRank

                End If

            Next intLoop

            FileClose(intOutPutFileNo)

        End If

        mOutPutErrLog = -1

        Exit Function

' On an error the file is closed and 0 is returned, which mOutFile reports as a failed log output.
ErrorHandler:

        FileClose(intOutPutFileNo)

        mOutPutErrLog = 0

    End Function

    ''' <summary>
    ''' Pairs one value of a CSV line with its column name; mChkCsvColData fills an array of these
    ''' and chooses each check by the name.
    ''' </summary>
    Private Structure typChkCsvData
        Dim strGetCsvData As String
        Dim strDataName As String
    End Structure
End Class
