' Lets the user choose how imported data is applied and records the choice in gintTorikomi: 0 adds
' on top of registered data, and 1 deletes all registered data first. Both choices then open the
' file selection screen and close this one, while the return button goes back to the import menu.
Option Strict Off
Option Explicit On
Friend Class frmTorikomiKind
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdLast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLast.Click
		''２００５改造
		Dim intRet As Integer
		Dim strMsg As String
		Dim intNo As Short
		Dim strTitle As String
		Dim vntParam As Object
		
		vntParam = Nothing
		strMsg = "同一工事がある場合は、全て上書きされます。" & vbCrLf & "続ける場合はＯＫ、もどる場合はキャンセルをクリックしてください。"
		intNo = vbOKCancel
		strTitle = "公共工事土量調査入力システム"
		intRet = pPutErrMsg(strMsg, intNo, strTitle, vntParam)
		' Only an OK answer continues. Cancel leaves this screen open with gintTorikomi unchanged.
		If intRet <> vbOK Then
			Exit Sub
		End If

		'取込み(上乗せ)
		gintTorikomi = 0
		'ファイル選択画面へ
		frmSelectFile.Show()
		Me.Close()
	End Sub

	Private Sub cmdDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDel.Click
		'全登録済みデータ削除後取込み
		gintTorikomi = 1
		'ファイル選択画面へ
		frmSelectFile.Show()
		Me.Close()
	End Sub
	
	Private Sub btnReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnReturn.Click
		'取り込み画面へ戻る
		frmTorikomi.Show()
		Me.Close()
	End Sub
	
	Private Sub frmTorikomiKind_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim intRtn As Integer
		'ｼｽﾃﾑﾒﾆｭｰ抹消
		intRtn = Remove_SysMenu(Me.Handle.ToInt32, &HF060)
	End Sub
End Class
