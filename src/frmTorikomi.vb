' Menu screen for data import. One button opens the import-kind screen. Another opens the import
' history list, but only after a database query finds at least one history row. A third returns to
' the main form. Each button shows the next form before closing this one, and loading removes a
' system menu entry.
Option Strict Off
Option Explicit On
Friend Class frmTorikomi
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdTorikomi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTorikomi.Click
		'データ取り込み種類画面へ移行
		frmTorikomiKind.Show()
		Me.Close()
	End Sub
	
	Private Sub cmdRireki_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRireki.Click
		Dim lblnRireki As Boolean
		Dim vntParam As Object
		Dim intRtn As Integer
		Dim strMsg As String
		Dim intNo As Short
		Dim strTitle As String
		
		vntParam = Nothing
		'２００５改造
		''取り込み履歴があるかどうかを取得する
		intRtn = mHitDBData(lblnRireki)
		
		''２００５改造　取り込み履歴が0件ならば表示しない
		If intRtn <> -1 Then
			strMsg = "履歴テーブル検索に失敗しました。"
			intNo = 0
			strTitle = "公共工事土量調査入力システム"
			intRtn = pPutErrMsg(strMsg, intNo, strTitle, vntParam)
			Exit Sub
		End If
		If lblnRireki = False Then
			'0件
			strMsg = "履歴は0件でした。"
			intNo = 0
			strTitle = "公共工事土量調査入力システム"
			intRtn = pPutErrMsg(strMsg, intNo, strTitle, vntParam)
			Exit Sub
		End If
		'履歴リストへ
		frmRirekiList.Show()
		Me.Close()
	End Sub
	
	Private Sub cmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
		'最初の画面へ戻る
		gFrmMain.Show()
		Me.Close()
	End Sub
	
	Private Sub frmTorikomi_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim intRtn As Integer
		'ｼｽﾃﾑﾒﾆｭｰ抹消
		intRtn = Remove_SysMenu(Me.Handle.ToInt32, &HF060)
	End Sub
	
	''' <summary>
	''' Reports through rblnHit whether the import SQL from pGetImportSQLString yields any row,
	''' returning -1 on success and 0 on failure.
	''' </summary>
	Private Function mHitDBData(ByRef rblnHit As Boolean) As Short
		'==================================================
		'機能：Accessファイルの取込み履歴があるかどうかを返す
		'高速化
		'==================================================
		Dim strSQL As String
		Dim rs As System.Data.OleDb.OleDbDataReader
		
		strSQL = ""
		rs = Nothing
		
		On Error GoTo Err_
		
		Call pGetImportSQLString(strSQL)
		
		gclsDB.DataReader(strSQL, rs)
		
		' One Read is enough, since only the existence of a row matters, not its contents.
		If rs.Read Then
			rblnHit = True
		Else
			rblnHit = False
		End If
		
		rs.Close()
		rs = Nothing
		
		mHitDBData = -1
		Exit Function
' Any error while building the SQL, running it or reading jumps here. rblnHit keeps whatever the
' caller passed in.
Err_: 
		rs = Nothing
		mHitDBData = 0
	End Function
End Class
