' Lists construction records that share duplicate-check key values and lets the user delete the
' ones marked in the grid. On load the form records its layout margins, picks the survey type from
' gintTyousaSel and calls mGetDBData. mGetDBData runs a grouping query, reads one detail row per
' key group, sorts the rows and fills gridView, keeping the six key values in hidden columns 14 to
' 19. The confirm button copies the marked rows into gusrSelKouziChk through mSetSelKouziChk,
' mDeleteKouji deletes them in one transaction, and control returns to frmZyuhuku. The helper
' functions here return -1 for success and 0 for failure.
Option Strict Off
Option Explicit On
Friend Class frmZyuhukuList
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Stays False until the Load handler runs, so RecalcLayout ignores Resize events raised while
	''' the form is still being built and before its margins are captured.
	''' </summary>
	Private blnLoad As Boolean = False
	
	Private Sub cmdKakutei_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKakutei.Click
		Dim intCnt As Short
		Dim intRet As Integer
		Dim Msg As String
		'UPGRADE_WARNING: Field Response は、新しい動作を持っています。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="93E0F88E-E3ED-4645-8DC1-D5F669134881"' をクリックしてください。
		Dim Response As Object = Nothing
		
		' Fills gusrSelKouziChk from the marked grid rows and reports their count in intCnt;
		' mDeleteKouji later reads that array, so this call must come first.
		intRet = mSetSelKouziChk(intCnt)
		
		If intCnt > 0 Then 
			Msg = "選択した工事情報を削除します。" & vbNewLine & "よろしいですか？"
			' Mode 1 asks for confirmation; any result other than 1 leaves the grid and the
			' database untouched.
			intRet = pPutErrMsg(Msg, 1, "公共工事土量調査入力システム", Response)
			If intRet <> 1 Then Exit Sub 
			
			intRet = mDeleteKouji()
			
			' mDeleteKouji has already rolled back on failure, so the form stays open with the
			' same rows.
			If intRet <> - 1 Then 
				Msg = "工事情報の削除に失敗しました。"
				intRet = pPutErrMsg(Msg, 0, "公共工事土量調査入力システム", Response)
				Exit Sub 
			End If 
			
			Msg = intCnt & "件の工事情報を削除しました。"
			intRet = pPutErrMsg(Msg, 4, "公共工事土量調査入力システム", Response)
		Else 
			
			Msg = "マークされている工事情報はありません。"
			intRet = pPutErrMsg(Msg, 4, "公共工事土量調査入力システム", Response)
			Exit Sub 
		End If 
		
		' Only a successful deletion reaches here; the list is closed rather than refreshed, so
		' the user returns to frmZyuhuku.
		frmZyuhuku.Show()
		Close()
	End Sub
	
	
	Private Sub cmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
		Close()
	End Sub
	
	''' <summary>
	''' Shows the wait cursor while the grid is filled, then restores it before any error message
	''' appears.
	''' </summary>
	Private Sub frmZyuhukuList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim intRet As Integer
		Dim shtData As Short
		Dim Msg As String
		Dim Response As Object = Nothing
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		blnLoad = True
		
		' Passing True records the current form size as the minimum and stores the margins that
		' later resizes keep.
		RecalcLayout(True)
		gridView.Refresh()
		
		' 2008/5/30 Add Start
		Select Case gintTyousaSel
			' Survey selection 3 maps to 1 and 4 maps to 2; any other value leaves shtData at 0
			' and the title unchanged.
			Case 3
				shtData = 1
				lblTitle.Text = "予定重複データチェック"
			Case 4
				shtData = 2
				lblTitle.Text = "実績重複データチェック"
		End Select
		' 2008/5/30 Add End
		
		intRet = mGetDBData(gintZyuhuku, shtData)
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
		If intRet <> -1 Then
			Msg = "工事情報の取得に失敗しました。"
			intRet = pPutErrMsg(Msg, 0, "公共工事土量調査入力システム", Response)
		End If
	End Sub
	
	''' <summary>
	''' Returns -1 when the grid was filled and 0 when any step raised an error. Rows are staged in
	''' strDupData(column, row), where row 0 and column 1 are never filled. Grid column n-1 shows
	''' staged column n, so grid column 0 is left for the delete mark.
	''' </summary>
	Private Function mGetDBData(ByRef rintZyuhuku As Short, ByRef rintSurvey As Short) As Short
		
		Dim tbl As DataTable
		Dim rsData As System.Data.OleDb.OleDbDataReader
		
		Dim j As Short
		Dim k As Integer
		Dim intCnt As Short
		Dim intCnt2 As Short
		Dim strSQL As String = ""
		Dim strSQL2 As String = ""
		Dim strKen() As String
		Dim col_Renamed, row_Renamed As Short
		Dim strDupData(,) As String
		
		Dim strKeys(6) As String
		Dim strDupKey(6) As String
		Dim strWork As String
		Dim lngWork2 As Integer
		Dim lngWork3 As Integer
		Dim lngWork4 As Integer
		Dim lngWork5 As Integer
		
		rsData = Nothing
		
		' Upper bound of the staged column index; it also sets the grid to 20 columns, numbered 0
		' to 19.
		intCnt = 20
		
		ReDim strDupData(intCnt, 0)
		
		On Error GoTo ErrorHandler
		
		strKeys(1) = "C_DAIB"
		strKeys(2) = "C_CHUB"
		strKeys(3) = "C_SYOB"
		strKeys(4) = "C_SAIB"
		strKeys(5) = "ENTRY_DATE"
		strKeys(6) = "SURVEY_RANK"
		
		'クエリー入力
		ReDim strKen(0)
		strKen(0) = ""
		
		' Chooses which columns the grouping query compares for rintZyuhuku values 0 to 3; any
		' other value leaves strKen as a single empty entry.
		Select Case rintZyuhuku
			Case 0
				ReDim strKen(9)
				strKen(1) = strKeys(1)
				strKen(2) = strKeys(2)
				strKen(3) = strKeys(3)
				strKen(4) = strKeys(4)
				strKen(5) = "CONSTRUCTION_KIND_CODE"
				strKen(6) = "CONSTRUCTION_NAME"
				strKen(7) = "INFORMATION_RANK"
				strKen(8) = "ADDRESS_JISCODE1"
				strKen(9) = "ADDRESS_JISCODE2"
			Case 1
				ReDim strKen(10)
				strKen(1) = strKeys(1)
				strKen(2) = strKeys(2)
				strKen(3) = strKeys(3)
				strKen(4) = strKeys(4)
				strKen(5) = "CONSTRUCTION_KIND_CODE"
				strKen(6) = "CONSTRUCTION_NAME"
				strKen(7) = "INFORMATION_RANK"
				strKen(8) = "ADDRESS_JISCODE1"
				strKen(9) = "ADDRESS_JISCODE2"
				strKen(10) = "CONSTRUCTION_ADDRESS"
			Case 2
				ReDim strKen(8)
				strKen(1) = strKeys(1)
				strKen(2) = strKeys(2)
				strKen(3) = strKeys(3)
				strKen(4) = strKeys(4)
				strKen(5) = "CONSTRUCTION_KIND_CODE"
				strKen(6) = "CHARGE_AREA"
				strKen(7) = "ADDRESS_JISCODE1"
				strKen(8) = "ADDRESS_JISCODE2"
			Case 3
				ReDim strKen(3)
				strKen(1) = "CONSTRUCTION_KIND_CODE"
				strKen(2) = "ADDRESS_JISCODE1"
				strKen(3) = "ADDRESS_JISCODE2"
		End Select
		
		'重複合計件数取得SQL作成
		Call pGetKoujiDuplicationSQLString(strKen, rintSurvey, strSQL)
				
		k = 0
		
		' The query result must expose the six columns named in strKeys, because each row is read
		' by those names.
		tbl = gclsDB.GetDataTable(strSQL)
		
		gridView.ColumnCount = intCnt
		
		'データをグリッドに格納する
		intCnt2 = 0
		
		Do While k < tbl.Rows.Count
			For j = 1 To 6
				' CStr on a DBNull value throws, which sends control to ErrorHandler and makes the
				' function return 0.
				strDupKey(j) = CStr(tbl.Rows(k).Item(strKeys(j)))
			Next 
			
			'詳細工事情報SQL作成
			Call pGetKoujiSQLStringSel3(strDupKey, 0, strSQL2)
			
			'詳細工事情報取得
			gclsDB.DataReader(strSQL2, rsData)
			
			' Only the first detail row per key group is used; a group with no detail row adds
			' nothing and does not advance intCnt2.
			If rsData.Read Then 
				intCnt2 = intCnt2 + 1
				
				' Only the last dimension may grow under Preserve, so rows are the second index.
				ReDim Preserve strDupData(intCnt, intCnt2)
				
				strDupData(2, intCnt2) = CStr(rsData.Item("CONSTRUCTION_ID"))
				strWork = CStr(rsData.Item("N_SYOB")) & "　" & CStr(rsData.Item("N_SAIB"))
				strDupData(3, intCnt2) = strWork
				strDupData(4, intCnt2) = CStr(rsData.Item("CONSTRUCTION_KIND_CONTENTS"))
				strDupData(5, intCnt2) = CStr(rsData.Item("CONSTRUCTION_NAME"))
				strDupData(6, intCnt2) = CStr(rsData.Item("CHARGE_AREA"))
				strDupData(7, intCnt2) = CStr(rsData.Item("CHARGE_POST"))
				strDupData(8, intCnt2) = CStr(rsData.Item("CHARGE_NAME"))
				strDupData(9, intCnt2) = CStr(rsData.Item("INFORMATION_CONTENTS"))
				strWork = CStr(rsData.Item("STATE_NAME")) & CStr(rsData.Item("MUNICIPALITIES_NAME"))
				strDupData(10, intCnt2) = strWork
				strDupData(11, intCnt2) = CStr(rsData.Item("CONSTRUCTION_ADDRESS"))
				strDupData(12, intCnt2) = CStr(rsData.Item("SI_SECOND_MESH"))
				
				' 2008/5/23 Mod 施工場所緯度が NULL の場合を判定する処理を追加
				If IsDBNull(rsData.Item("CONSTRUCTION_LATITUDE")) Then
					strDupData(13, intCnt2) = ""
				Else
					' The value is read as degrees, minutes and seconds packed into one integer:
					' 354512 gives 35, then 45, then 12, shown as 35°45′12″.
					lngWork2 = CLng(rsData.Item("CONSTRUCTION_LATITUDE"))
					
					lngWork3 = Fix(lngWork2 / 10000)
					lngWork4 = Fix((lngWork2 - lngWork3 * 10000) / 100)
					lngWork5 = Fix(lngWork2 - lngWork3 * 10000 - lngWork4 * 100)
					strWork = CStr(lngWork3) & "°" & Microsoft.VisualBasic.Compatibility.VB6.Format(lngWork4, "00") & "′" & Microsoft.VisualBasic.Compatibility.VB6.Format(lngWork5, "00") & "″"
					strDupData(13, intCnt2) = strWork
				End If
				
				' 2008/5/23 Mod 施工場所経度が NULL の場合を判定する処理を追加
				If IsDBNull(rsData.Item("CONSTRUCTION_LONGITUDE")) Then
					strDupData(14, intCnt2) = ""
				Else
					lngWork2 = CLng(rsData.Item("CONSTRUCTION_LONGITUDE"))
					
					lngWork3 = Fix(lngWork2 / 10000)
					lngWork4 = Fix((lngWork2 - lngWork3 * 10000) / 100)
					lngWork5 = Fix(lngWork2 - lngWork3 * 10000 - lngWork4 * 100)
					strWork = CStr(lngWork3) & "°" & Microsoft.VisualBasic.Compatibility.VB6.Format(lngWork4, "00") & "′" & Microsoft.VisualBasic.Compatibility.VB6.Format(lngWork5, "00") & "″"
					strDupData(14, intCnt2) = strWork
				End If
				
				' Staged columns 15 to 20 keep the raw key values. They feed the sort and end up
				' in hidden grid columns 14 to 19.
				For j = 1 To 6
					
					strDupData(14 + j, intCnt2) = strDupKey(j)
				Next 
				
			End If 
			
			Call rsData.Close()
			rsData = Nothing
			k = k + 1
		Loop 
		
		Call tbl.Dispose()
		tbl = Nothing
		
		'データを「工事ID」毎にソート
		Call mDataSort(strDupData)
		
		' mDataSort reorders strDupData in place; an array is a reference type, so its ByVal
		' parameter still reaches these same rows.
		With gridView
			
			.RowCount = intCnt2
			For row_Renamed = 1 To intCnt2
				
				For col_Renamed = 2 To intCnt
					
					.Rows(row_Renamed - 1).Cells(col_Renamed - 1).Value = strDupData(col_Renamed, row_Renamed)
					' Any cell whose text is exactly 削除工事 is drawn in blue.
					If strDupData(col_Renamed, row_Renamed) = "削除工事" Then
						.Rows(row_Renamed - 1).Cells(col_Renamed - 1).Style.ForeColor = System.Drawing.Color.Blue
					End If 
				Next 
			Next 
		End With 
		
		'データ位置自動サイズ
		gridView.AutoResizeColumns()
		
		' ヘッダーを中央配置
		gridView.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		
		'キー項目非表示
		For j = 1 To 6
			
			' Hides grid columns 14 to 19, which hold the key values that mSetSelKouziChk reads
			' back.
			gridView.Columns(13 + j).Visible = False
		Next 
		
		' The error handler below closes the reader and table that may still be open when an error
		' interrupts the loop.
		mGetDBData = -1
		Exit Function
ErrorHandler: 
		If Not rsData Is Nothing Then rsData.Close()
		rsData = Nothing
		If Not tbl Is Nothing Then tbl.Dispose()
		tbl = Nothing
		mGetDBData = 0
	End Function
	
	'UPGRADE_WARNING: Return に値を設定して、関数の戻り値の型を Short にしました。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"' をクリックしてください。
	Private Function mSetSelKouziChk(ByRef rintCnt As Short) As Short
		Dim i As Short
		Dim rintI As Short
		Dim strMsg As Object
		
		strMsg = ""
		i = 0
		rintCnt = 0
		
		' A row counts as marked when the value in grid column 0 converts to True.
		For rintI = 0 To gridView.RowCount - 1
			If CBool(gridView.Item(0, rintI).Value) Then
				i = i + 1
				' gusrSelKouziChk grows one entry at a time starting at index 1. When nothing is
				' marked it is not resized and keeps whatever it held before.
				ReDim Preserve gusrSelKouziChk(i)
				gusrSelKouziChk(i).lngKouziID = CInt(gridView.Item(1, rintI).Value)
				gusrSelKouziChk(i).strHatyuDai = CStr(gridView.Item(14, rintI).Value)
				gusrSelKouziChk(i).strHatyuTyu = CStr(gridView.Item(15, rintI).Value)
				gusrSelKouziChk(i).strHatyuSyo = CStr(gridView.Item(16, rintI).Value)
				gusrSelKouziChk(i).strHatyuSai = CStr(gridView.Item(17, rintI).Value)
				gusrSelKouziChk(i).strEntryData = CStr(gridView.Item(18, rintI).Value)
				gusrSelKouziChk(i).intSurbeyRank = CShort(gridView.Item(19, rintI).Value)
			End If 
		Next rintI
		
		rintCnt = i
		
		' Always reports success; the caller decides from rintCnt whether anything was marked.
		mSetSelKouziChk = - 1
	End Function
	
	''' <summary>
	''' Exchange sort over rows 1 to UBound, ascending by a numeric key built from the four
	''' classification codes followed by the construction ID. All columns of two rows are swapped
	''' whenever the later row's key is smaller.
	''' </summary>
	Private Sub mDataSort(ByVal strData(,) As String)
		
		Dim i1, i2, i3 As Short
		Dim l1, l2 As Long
		
		Dim strWork(UBound(strData, 1)) As String
		Dim strFormat As String
		
		strFormat = "0000000000"
		
		'工事IDでソート
		For i1 = 1 To UBound(strData, 2) - 1
			
			' Codes "1", "2", "3", "4" and ID 57 give 12340000000057, because the ID is padded to
			' ten digits before the whole string is converted.
			l1 = CLng(strData(15, i1) & strData(16, i1) & strData(17, i1) & strData(18, i1) & Format(CInt(strData(2, i1)), strFormat))
			
			For i2 = i1 + 1 To UBound(strData, 2)
				l2 = CLng(strData(15, i2) & strData(16, i2) & strData(17, i2) & strData(18, i2) & Format(CInt(strData(2, i2)), strFormat))
				
				If l1 > l2 Then
					
					'ソート
					For i3 = 1 To UBound(strData, 1)
						strWork(i3) = strData(i3, i1)
					Next 
					
					For i3 = 1 To UBound(strData, 1)
						strData(i3, i1) = strData(i3, i2)
					Next 
					
					For i3 = 1 To UBound(strData, 1)
						strData(i3, i2) = strWork(i3)
					Next 
					
					' Keeps l1 equal to the key now stored at row i1, so later comparisons use the
					' swapped-in value.
					l1 = l2
				End If 
			Next 
		Next 
	End Sub
	
	''' <summary>
	''' Deletes every entry of gusrSelKouziChk through pKouziDeleteZ inside one transaction. It
	''' commits only when each call returns -1; any other result or an error rolls all of them back
	''' and returns 0.
	''' </summary>
	Private Function mDeleteKouji() As Short
		Dim rs As System.Data.OleDb.OleDbTransaction
		Dim Cnt, i, i2 As Short
		
		On Error GoTo ErrorHandler
		
		' Entries run from index 1 to UBound, matching how mSetSelKouziChk filled the array.
		Cnt = UBound(gusrSelKouziChk)
		
		' トランザクション開始
		rs = gclsDB.BeginTansaction
		
		For i = 1 To Cnt
			i2 = pKouziDeleteZ(gusrSelKouziChk(i), rs)
			' A single failed deletion undoes the deletions already made in this transaction.
			If i2 <> - 1 Then GoTo ErrorHandler
		Next 
		
		rs.Commit()
		rs = Nothing
		
		mDeleteKouji = - 1
		Exit Function
		
ErrorHandler: 
		' トランザクション処理を元に戻す。
		rs.Rollback()
		rs = Nothing
		
		mDeleteKouji = 0
		Exit Function
	End Function
	
	''' <summary>
	''' Works in twips. With blnResize True it stores the current form size as the minimum, plus the
	''' gaps between the right and bottom form edges and the grid and title labels. With False it
	''' enforces that minimum and stretches the controls to keep those gaps. The Static values
	''' persist between calls.
	''' </summary>
	Private Sub RecalcLayout(ByRef blnResize As Boolean)
		Static frmZyuhukuList_ScaleWidth As Integer
		Static frmZyuhukuList_ScaleHeight As Integer
		Static frmZyuhukuList_scaleDiffWidth1 As Integer
		Static frmZyuhukuList_scaleDiffHight1 As Integer
		Static frmZyuhukuList_scaleDiffWidth3 As Integer
		Static frmZyuhukuList_scaleDiffWidth5 As Integer
		Dim objGrid As System.Windows.Forms.DataGridView
		Dim objTitle, objTitleback As System.Windows.Forms.Label
		
		' Without this guard a Resize before Load would size controls from margins that are still
		' zero.
		If Not blnLoad Then
			'フォームロード前は処理を行わない。
			Exit Sub
		End If
		
		' A form 9000 twips wide with the grid at Left 120 and Width 8600 stores a gap of 280, so
		' at 12000 the grid becomes 11600 wide.
		If blnResize Then
			
			'フォームの最小サイズを取得
			frmZyuhukuList_ScaleWidth = Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Me.Width)
			frmZyuhukuList_ScaleHeight = Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(Me.Height)
			
			objGrid = gridView
			frmZyuhukuList_scaleDiffWidth1 = Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Me.Width) - (Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(objGrid.Left) + Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(objGrid.Width))
			frmZyuhukuList_scaleDiffHight1 = Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(Me.Height) - (Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(objGrid.Top) + Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(objGrid.Height))
			objGrid = Nothing
			
			objTitle = lblTitle
			frmZyuhukuList_scaleDiffWidth3 = Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Me.Width) - (Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(objTitle.Left) + Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(objTitle.Width))
			objTitle = Nothing
			
			objTitleback = lblTitleback
			frmZyuhukuList_scaleDiffWidth5 = Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Me.Width) - (Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(objTitleback.Left) + Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(objTitleback.Width))
			objTitleback = Nothing
			
		Else
			' Never lets the form shrink below the size captured at load.
			If Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Me.Width) < frmZyuhukuList_ScaleWidth Then
				Me.Width = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(frmZyuhukuList_ScaleWidth)
			End If
			
			If Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(Me.Height) < frmZyuhukuList_ScaleHeight Then
				Me.Height = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(frmZyuhukuList_ScaleHeight)
			End If
		End If
		
		With gridView
			' Grid width and height both follow the form; the two labels only change width.
			.Width = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Me.Width) - Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(.Left) - frmZyuhukuList_scaleDiffWidth1)
			.Height = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(Me.Height) - Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(.Top) - frmZyuhukuList_scaleDiffHight1)
		End With
		
		With lblTitle
			.Width = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Me.Width) - Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(.Left) - frmZyuhukuList_scaleDiffWidth3)
		End With
		
		With lblTitleback
			.Width = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Me.Width) - Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(.Left) - frmZyuhukuList_scaleDiffWidth5)
		End With
		
	End Sub
	
	Private Sub frmZyuhukuList_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		' Other close reasons, such as a system shutdown, close the list without showing
		' frmZyuhuku again.
		If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
			' タスクマネージャからの強制終了の場合は表示されない。
			frmZyuhuku.Show()
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub frmZyuhukuList_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		' Skips layout while minimized, so the small minimized size is not pushed back up to the
		' stored minimum.
		If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
		RecalcLayout(False)
	End Sub
End Class
