' Partial form class that filters typing in the entry fields, reacts when some combo boxes lose
' focus, and copies a registered record into the form. Each KeyPress handler turns the pressed
' character into a Short code and hands it to shared helpers. It then writes the code back, and a
' code of 0 drops the key. mGetCopyData runs a search dialog and then a list dialog, reading the
' shared flags gblnKensakuOK and gblnKouziListOK after each closes. It then copies fields from
' gusrSelKouzi into musrKouziInfo and reloads the form through mSetDefKikan and mGetTourokuData.
' The DrawItem handlers pass painting to matching _Extend objects.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Partial Friend Class frmYoteiTouroku
	Inherits System.Windows.Forms.Form

	'==============================================================================
	'機能      :文字入力欄のキー入力時処理(txtTantou)
	'
	'返り値    :なし
	'
	'機能説明  :txtTantouに入力された値を判定し、数値判定は行なわずに処理を終了する
	'
	'備考      :
	'==============================================================================
	Private Sub txtTantou_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTantou.KeyPress
		' Asc gives the character code as a Short, held in a variable so the helper below can
		' change or clear it before it goes back to the event.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)


		' pSetReturn gets the code, this text box, the form and the same text box again, and the
		' code it leaves behind is what reaches the control.
		Call pSetReturn(KeyAscii, txtTantou, Me, txtTantou)
		eventArgs.KeyChar = Chr(KeyAscii)
		' A code of 0 means the key is discarded, and setting Handled stops the text box from
		' inserting a null character.
		If KeyAscii = 0 Then eventArgs.Handled = True


	End Sub

	'==============================================================================
	'機能      :文字入力欄のキー入力時処理(txtYaku)
	'
	'返り値    :なし
	'
	'機能説明  :txtYakuに入力された値を判定し、数値判定は行なわずに処理を終了する
	'
	'備考      :
	'==============================================================================
	Private Sub txtYaku_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtYaku.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)


		Call pSetReturn(KeyAscii, txtYaku, Me, txtYaku)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True


	End Sub

	'==============================================================================
	'機能      :文字入力欄のキー入力時処理(txtSyozoku)
	'
	'返り値    :なし
	'
	'機能説明  :txtSyozokuに入力された値を判定し、数値判定は行なわずに処理を終了する
	'
	'備考      :
	'==============================================================================
	Private Sub txtSyozoku_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSyozoku.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)


		Call pSetReturn(KeyAscii, txtSyozoku, Me, txtSyozoku)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True


	End Sub

	'==============================================================================
	'機能      :文字入力欄のキー入力時処理(cboRank)
	'
	'返り値    :なし
	'
	'機能説明  :cboRankに入力された値を判定し、数値判定は行なわずに処理を終了する
	'
	'備考      :
	'==============================================================================
	Private Sub cboRank_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboRank.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)


		' The combo box passes Nothing as the last argument, where the text box handlers pass
		' their own control.
		Call pSetReturn(KeyAscii, cboRank, Me, Nothing)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True


	End Sub

	'==============================================================================
	'機能      :文字入力欄のキー入力時処理(txtTel)
	'
	'返り値    :なし
	'
	'機能説明  :txtTelに入力された値を判定し、0～9の数字が入力されたか判定しない場合は処理を終了する
	'
	'備考      :
	'==============================================================================
	Private Sub txtTel_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTel.KeyPress
		' txtTel is a control array, so GetIndex finds which element raised the event and both
		' helpers below work on that same element.
		Dim Index As Short = txtTel.GetIndex(eventSender)
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)


		' Numeric_Check runs before pSetReturn and is given the element's MaxLength, so pSetReturn
		' sees the code as Numeric_Check left it.
		Call Numeric_Check(KeyAscii, txtTel(Index), txtTel(Index).MaxLength, 0, 1)

		Call pSetReturn(KeyAscii, txtTel(Index), Me, txtTel(Index))
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True


	End Sub

	'UPGRADE_WARNING: イベント cboDKubun.LostFocus はランタイムに実行できない別のイベントに変更されました。 詳しくは、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"' をクリックしてください。
	Private Sub cboDKubun_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDKubun.Leave
		Dim Index As Short = cboDKubun.GetIndex(eventSender)


		'タグキーが押されている場合はLostFocusComboを呼び出す
		If GetKeyState(System.Windows.Forms.Keys.Tab) < 0 Then
			Call LostFocusCombo()
		End If

	End Sub

	'UPGRADE_WARNING: イベント cboZyokyo.LostFocus はランタイムに実行できない別のイベントに変更されました。 詳しくは、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"' をクリックしてください。
	Private Sub cboZyokyo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboZyokyo.Leave
		Dim Index As Short = cboZyokyo.GetIndex(eventSender)


		'タグキーが押されている場合はLostFocusComboを呼び出す
		If GetKeyState(System.Windows.Forms.Keys.Tab) < 0 Then
			Call LostFocusCombo()
		End If

	End Sub

	'UPGRADE_WARNING: イベント cboSyobunUmu.LostFocus はランタイムに実行できない別のイベントに変更されました。 詳しくは、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"' をクリックしてください。
	Private Sub cboSyobunUmu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSyobunUmu.Leave
		Dim Index As Short = cboSyobunUmu.GetIndex(eventSender)


		'タグキーが押されている場合はLostFocusComboを呼び出す
		If GetKeyState(System.Windows.Forms.Keys.Tab) < 0 Then
			Call LostFocusCombo()
		End If

	End Sub

	'==============================================================================
	'機能      :データコピーボタンクリック処理
	'
	'返り値    :なし
	'
	'機能説明  :検索フォームを使用してコピー元となるデータを選択する
	'           :フォーム上の情報を消去して、選択されたデータの情報を表示する
	'
	'備考      :必要なデータのみをコピーする
	'==============================================================================
	Private Function mGetCopyData() As Short

		' The helpers called below return -1 on success, and any other value sends control to
		' ErrorHandler.
		Dim rtn As Short
		Dim ErrNm As String
		Dim frmKensaku As frmKensaku
		Dim frmKouziList As frmKouziList

		'検索画面が正常終了か、一覧画面が正常終了かの確認
		'UPGRADE_WARNING: オブジェクト gblnCopuyFlg をプロパティ以外の変数に格納できません。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keywordid="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
		gblnKensakuOK = False
		'UPGRADE_WARNING: オブジェクト gblnKouziListOK をプロパティ以外の変数に格納できません。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keywordid="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
		gblnKouziListOK = False

		' The list dialog opens only after the search succeeds. The loop ends when both flags are
		' True (a record was chosen) or both are False (search cancelled). Search OK with the list
		' cancelled gives True and False, so the search dialog opens again.
		Do
			frmKensaku = New frmKensaku
			frmKensaku.lblTitle.Text = "登録済データの検索"
			frmKensaku.ShowDialog()
			' The form is disposed right after ShowDialog, because a modal form is not disposed
			' when it closes, and only the global flags are read afterwards.
			frmKensaku.Dispose()

			' The flag is read only after the dialog has closed and been disposed, so it carries
			' the dialog's outcome.
			If gblnKensakuOK = True Then
				frmKouziList = New frmKouziList
				frmKouziList.lblTitle.Text = "登録済データの一覧"
				frmKouziList.ShowDialog()
				frmKouziList.Dispose()
			Else
				'UPGRADE_WARNING: オブジェクト gblnKouziListOK をプロパティ以外の変数に格納できません。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keywordid="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
				gblnKouziListOK = False
			End If

		Loop Until (gblnKensakuOK = True And gblnKouziListOK = True) Or (gblnKensakuOK = False And gblnKouziListOK = False)

		' Only this branch changes musrKouziInfo; a cancelled search falls through to Exit
		' Function and leaves the form as it was.
		If gblnKensakuOK = True And gblnKouziListOK = True Then

			'最新の発注年度・発注月を取得
			musrKouziInfo.strHatyuDai = gusrSelKouzi.strHatyuDai
			musrKouziInfo.strHatyuTyu = gusrSelKouzi.strHatyuTyu
			musrKouziInfo.strHatyuSyo = gusrSelKouzi.strHatyuSyo
			musrKouziInfo.strHatyuSai = gusrSelKouzi.strHatyuSai

			'ランクは必ず１にする
			musrKouziInfo.intTyousaRank = 1

			'調査データテーブル orFieldDataより必要なレコードを取得
			musrKouziInfo.strEntryData = gusrSelKouzi.strEntryData

			'DB（orKikan）よりデフォルト期間を取得
			rtn = mSetDefKikan(musrKouziInfo.strHatyuDai, musrKouziInfo.strHatyuTyu, musrKouziInfo.strHatyuSyo, musrKouziInfo.strHatyuSai)
			' On failure the jump skips mGetTourokuData and every flag reset below, so the copy
			' flags keep their current values.
			If rtn <> -1 Then
				GoTo ErrorHandler
			End If

			'DB（orFieldData）より工事情報を取得
			rtn = mGetTourokuData()
			If rtn <> -1 Then
				GoTo ErrorHandler
			End If

			'データコピーボタンの２重押し防止フラグ
			mblnCopyFlg = False

			'フォームモジュール内のグローバル変数の初期化
			'UPGRADE_WARNING: オブジェクト gblnCopuyFlg をプロパティ以外の変数に格納できません。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keywordid="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
			gblnCopuyFlg = False

			'フォームモジュール内のグローバル変数の初期化
			'UPGRADE_WARNING: オブジェクト gblnKensakuOK をプロパティ以外の変数に格納できません。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keywordid="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
			gblnKensakuOK = False

			'UPGRADE_WARNING: オブジェクト gblnKouziListOK をプロパティ以外の変数に格納できません。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keywordid="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
			gblnKouziListOK = False

		End If


		' Exit Function keeps the normal path, successful or cancelled, from falling into the
		' error message below.
		Exit Function

ErrorHandler:
		' Both failing calls share one message, so the text does not say which lookup failed.
		ErrNm = "DBよりデータ取得時にエラーが発生しました。"
		'UPGRADE_WARNING: '戻り値' に新しい既定のプロパティが割り当てられました。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keywordid="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
		rtn = pPutErrMsg(ErrNm, 0, "公共工事土量調査入力システム", Nothing)

	End Function


	''' <summary>
	''' cboDmy3 and cboDmy4 share the same work through ClickComboDmy, so a change to it affects
	''' both.
	''' </summary>
	Private Sub cboDmy3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ClickComboDmy()
	End Sub

	Private Sub cboDmy4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ClickComboDmy()
	End Sub

	Private Sub cboSekouAddres_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboSekouAddres.DrawItem

		' Only element 2 of the cboSekouAddres array is passed to its _Extend drawer, so the other
		' elements get no painting from this handler.
		If Me.cboSekouAddres.GetIndex(CType(sender, ComboBox)) = 2 Then
			cboSekouAddres_2_Extend.DrawItem(sender, e)
		End If

	End Sub

	Private Sub cboHatyuSai_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboHatyuSai.DrawItem

		' Every item paint of cboHatyuSai goes to its _Extend object, with no index check because
		' it is a single control.
		cboHatyuSai_Extend.DrawItem(sender, e)

	End Sub

	Private Sub cboDKubun_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboDKubun.DrawItem

		Dim index As Short = cboDKubun.GetIndex(CType(sender, ComboBox))
		' Each element of the array has its own _Extend object at the same index, so the element's
		' index picks the drawer.
		cboDKubun_Extend(index).DrawItem(sender, e)

	End Sub
	Private Sub cboZyokyo_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboZyokyo.DrawItem

		Dim index As Short = cboZyokyo.GetIndex(CType(sender, ComboBox))
		cboZyokyo_Extend(index).DrawItem(sender, e)

	End Sub
	Private Sub cboSyobunUmu_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboSyobunUmu.DrawItem

		Dim index As Short = cboSyobunUmu.GetIndex(CType(sender, ComboBox))
		cboSyobunUmu_Extend(index).DrawItem(sender, e)

	End Sub
	Private Sub cboSekouAddres_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSekouAddres.KeyDown

		' Every key-down is marked as handled, so the combo box does not act on the key itself.
		e.Handled = True

	End Sub
	Private Sub cboDKubun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDKubun.KeyDown

		e.Handled = True

	End Sub
	Private Sub cboZyokyo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboZyokyo.KeyDown

		e.Handled = True

	End Sub
	Private Sub cboHatyuSai_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboHatyuSai.KeyDown

		e.Handled = True

	End Sub

	Private Sub cboSyobunUmu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSyobunUmu.KeyDown

		e.Handled = True

	End Sub
End Class
