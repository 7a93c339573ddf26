' Shows the import history in a grid, clears all of it on request, and returns to the import
' screen frmTorikomi. On load, mGetDBData runs an SQL string built by basLongCombo and copies each
' row into the grid, turning the two 14-character timestamps into readable text. RecalcLayout
' shares the fields r to w: a call with True stores the form's starting size and the gaps beside
' the grid and titles, and a call with False resizes those controls to keep the gaps. A call with
' True must come first, or the gaps and the minimum size are all zero.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility


Friend Class frmRirekiList
	Inherits System.Windows.Forms.Form
    '----------------------------------------------------------------------------------------------------
    '   変数定数領域
    '----------------------------------------------------------------------------------------------------
    Private r As Integer   'ﾘｻｲｽﾞ時の高さ保持変数 basResize用
    ''' <summary>
    ''' r above and s here hold gaps in twips, not the height and width their comments name. r is
    ''' between the grid's right edge and the form's right edge, and s is below the grid's bottom
    ''' edge.
    ''' </summary>
    Private s As Integer   'ﾘｻｲｽﾞ時の幅保持変数   basResize用
    ''' <summary>
    ''' t and u are the right-hand gaps of lblTitle and lblTitleback, measured the same way as r.
    ''' </summary>
    Private t As Integer   'ﾘｻｲｽﾞ時の高さ保持変数 basResize用
    Private u As Integer   'ﾘｻｲｽﾞ時の幅保持変数   basResize用
    Private v As Integer   'フォーム初期の幅
    Private w As Integer   'フォーム初期の高さ

    '-------------------------------------------------------------------------------
    '   [処 理 名]  クリアボタン押下処理
    '-------------------------------------------------------------------------------
    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        Dim CommentText As String
        Dim Myfnc As Object
        Dim Myresult As Integer
        Dim Myerrflg As Short
        Dim SQLstring As String
        Dim trnMyTrans As OleDb.OleDbTransaction

        SQLstring = ""
        Myfnc = Nothing

        '取り込み履歴テーブルを初期化します
        CommentText = "全ての取り込み履歴をクリアします。よろしいですか？"
        Myresult = basCheckInput.pPutErrMsg(CommentText, 1, "公共工事土量調査入力システム", Myfnc)

        ' Only a result of 1 from the confirmation dialog goes on to delete. Any other answer
        ' leaves the history untouched.
        If Myresult <> 1 Then
            Exit Sub
        End If

        '履歴削除用SQL文の作成
        basLongCombo.pDeleteRireki(SQLstring)

        trnMyTrans = basConst.gclsDB.BeginTansaction

        ' The delete runs inside the transaction. A return of -1 means success and commits, and
        ' any other value rolls back.
        Myerrflg = basConst.gclsDB.ExecuteNonQuery(SQLstring, trnMyTrans)

        If Myerrflg = -1 Then
            trnMyTrans.Commit()
        Else
            trnMyTrans.Rollback()
        End If

        '取り込み画面を再表示

        frmTorikomi.Show()
        ' The import screen is shown and this form closes whether the delete was committed or
        ' rolled back, and the user is not told which.
        Me.Close()
    End Sub

    '-------------------------------------------------------------------------------
    '   [処 理 名]  cmdReturn_Click()
    '   [機能概要]  「戻る」ボタンを押したときのイベント プロシージャ
    '-------------------------------------------------------------------------------
    Private Sub cmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    '-------------------------------------------------------------------------------
    '   [処 理 名]  frmRirekiList_Load()
    '   [機能概要]  画面が表示される前にデータを読み込む
    '-------------------------------------------------------------------------------
    Private Sub frmRirekiList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim retReadData As Integer

        gridView.Refresh()

        'データ領域表示
        retReadData = mGetDBData()
        ' mGetDBData returns -1 on success. Any other value means the read failed, and part of the
        ' grid may already be filled.
        If retReadData <> -1 Then
            MsgBox("取り込み履歴の読み込みに失敗しました。", MsgBoxStyle.Exclamation, "公共工事土量調査入力システム")
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '   [プロシージャ名]    mGetDBData
    '   [機能概要]          DBのデータを読み込んで、グリッドに表示する
    '-------------------------------------------------------------------------------
    Private Function mGetDBData() As Short

        Dim strFileName As String
        Dim strFileDate As String
        Dim strEntryDate As String
        Dim strEntryCount As String
        Dim strSQLstring As String
        Dim drPrintData As DataTable

        Dim i As Integer
        Dim j As Integer

        On Error GoTo LABEL_ERROR

        strSQLstring = ""
        'インポート履歴情報取得用SQL文の作成
        basLongCombo.pGetImportSQLString(strSQLstring)

        i = 0

        ' The grid's row count is set from this table before the loop, so the loop fills existing
        ' rows by index.
        drPrintData = basConst.gclsDB.GetDataTable(strSQLstring)

        'グリッドに行数を設定する。
        gridView.RowCount = drPrintData.Rows.Count

        j = 0
        ' i indexes the data rows and j is always i + 1, so j - 1 addresses the grid row that
        ' matches data row i.
        Do While i < drPrintData.Rows.Count
            j = j + 1
            '　取り込み日時を降順に取得する。
            strEntryDate = drPrintData.Rows(i)("ENTRY_DATE")
            ' A value laid out as YYYYMMDDhhmmss becomes YYYY/MM/DD, a full-width space, then
            ' hh:mm:ss. On a shorter value, Mid returns short or empty pieces and raises no error,
            ' so the result is just incomplete.
            strEntryDate = CStr(Mid(strEntryDate, 1, 4)) & "/" & CStr(Mid(strEntryDate, 5, 2)) & "/" _
                & CStr(Mid(strEntryDate, 7, 2)) & "　" & CStr(Mid(strEntryDate, 9, 2)) & ":" _
                & CStr(Mid(strEntryDate, 11, 2)) & ":" & CStr(Mid(strEntryDate, 13, 2))
            gridView(0, j - 1).Value = strEntryDate

            '取り込みファイル名を取得する。
            strFileName = drPrintData.Rows(i)("FILE_NAME")
            gridView(1, j - 1).Value = strFileName

            '　インポートファイル作成日時
            strFileDate = drPrintData.Rows(i)("FILE_DATE")
            strFileDate = CStr(Mid(strFileDate, 1, 4)) & "/" & CStr(Mid(strFileDate, 5, 2)) & "/" _
                & CStr(Mid(strFileDate, 7, 2)) & "　" & CStr(Mid(strFileDate, 9, 2)) & ":" _
                & CStr(Mid(strFileDate, 11, 2)) & ":" & CStr(Mid(strFileDate, 13, 2))
            gridView(2, j - 1).Value = strFileDate

            'データ件数
            strEntryCount = drPrintData.Rows(i)("ENTRY_COUNT")
            gridView(3, j - 1).Value = strEntryCount

            i = i + 1
        Loop

        ' Columns are sized to fit their content only after every row is filled.
        gridView.AutoResizeColumns()
        mGetDBData = -1
        Exit Function

' Any error, such as a DBNull in a column assigned to a String, returns 0 and leaves rows filled
' so far in the grid. The Load handler shows a message for this result.
LABEL_ERROR:
        mGetDBData = 0
        Exit Function
    End Function

	'-------------------------------------------------------------------------------
	'   1 関 数 名:RecalcLayout()
	'   2 処理概要:リサイズ/フォーム関連処理
	'   3 パラメータ概要:bln接頭辞:Boolean型
	'                        blnResize
	'   5 返 り 値:なし
	'-------------------------------------------------------------------------------
	Private Sub RecalcLayout(ByRef blnResize As Boolean)
		Dim cDgb As DataGridView
		Dim cTITLE As System.Windows.Forms.Label
		Dim cTITLEback As System.Windows.Forms.Label
		
		' True captures the layout as designed, and False treats the call as a resize. Both paths
		' then apply the stored gaps below.
		If blnResize Then 
			
			'フォームの初期サイズを保持しておく
			v = VB6.PixelsToTwipsX(Me.Width)
			w = VB6.PixelsToTwipsY(Me.Height)

			'フォームの初期サイズとコントロールの幅の差分を保持しておく
			'Grid
			cDgb = gridView
			' For example, with a form 9000 twips wide and a grid at left 120 and 8640 wide, r =
			' 9000 - (120 + 8640) = 240.
			r = VB6.PixelsToTwipsX(Me.Width) - (VB6.PixelsToTwipsX(cDgb.Left) + VB6.PixelsToTwipsX(cDgb.Width))
			s = VB6.PixelsToTwipsY(Me.Height) - (VB6.PixelsToTwipsY(cDgb.Top) + VB6.PixelsToTwipsY(cDgb.Height))
			cDgb = Nothing

			
			'タイトル
			cTITLE = lblTitle
			t = VB6.PixelsToTwipsX(Me.Width) - (VB6.PixelsToTwipsX(cTITLE.Left) + VB6.PixelsToTwipsX(cTITLE.Width))
			cTITLE = Nothing
			
			'タイトルbg
			cTITLEback = lblTitleback
			u = VB6.PixelsToTwipsX(Me.Width) - (VB6.PixelsToTwipsX(cTITLEback.Left) + VB6.PixelsToTwipsX(cTITLEback.Width))
			cTITLEback = Nothing
			
		Else 
			
			'フォームサイズが初期サイズより小さくならないようにする
			If VB6.PixelsToTwipsX(Me.Width) < v Then
				' The form cannot be shrunk below its stored starting size. The controls below are
				' then sized from the clamped size.
				Me.Width = VB6.TwipsToPixelsX(v)
			End If
			
			If VB6.PixelsToTwipsY(Me.Height) < w Then
				Me.Height = VB6.TwipsToPixelsY(w)
			End If
		End If
		
		
		'Grid
        With gridView
            ' Continuing the example, a form widened to 10000 twips gives the grid a width of
            ' 10000 - 120 - 240 = 9640, so the 240-twip right gap is kept.
            .Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(.Left) - r)
            .Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - VB6.PixelsToTwipsY(.Top) - s)
        End With

		
		'タイトル
        With lblTitle
            ' The title labels follow only the form's width. Their height and position never
            ' change.
            .Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(.Left) - t)
        End With
		
		'タイトルbg
        With lblTitleback
            .Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(.Left) - u)
        End With
	End Sub
	
	Private Sub frmRirekiList_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Cancel is read and written back unchanged, so this handler never stops the form from
		' closing.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
		' The import screen is reshown only when the close reason is UserClosing. Closes for other
		' reasons, such as Windows shutting down, do not reshow it.
		If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
			frmTorikomi.Show()
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
End Class
