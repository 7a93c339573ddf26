' The form partial filters keystrokes in its text boxes and swallows key input on its combo boxes.
' It asks basLongCombo to handle focus loss on three combo arrays. It fills combos from code
' arrays through a three-column DataTable (CODE, NAME1, NAME2). The fill methods measure the
' longest byte lengths of the two text columns and pass them to an ExtendComboBox kept per
' control. The DrawItem handlers then delegate painting to that stored object, so a combo must be
' filled before it is drawn.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.OleDb

Partial Friend Class frmZissekiTouroku
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
#End Region

	Private Sub txtSyozoku_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSyozoku.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		basCheckInput.pSetReturn(KeyAscii, txtSyozoku, Me, txtSyozoku)
		eventArgs.KeyChar = Chr(KeyAscii)
		' pSetReturn may rewrite KeyAscii; when it comes back as zero, the keystroke is marked
		' handled so the character never reaches the box.
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtTantou_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTantou.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		basCheckInput.pSetReturn(KeyAscii, txtTantou, Me, txtTantou)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtTel_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTel.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Index As Short = txtTel.GetIndex(eventSender)
		' Numeric_Check sees the key first, with the box's MaxLength as its length limit, and
		' pSetReturn then works on whatever KeyAscii that call left.
		Numeric_Check(KeyAscii, txtTel(Index), txtTel(Index).MaxLength, 0, 1)
		basCheckInput.pSetReturn(KeyAscii, txtTel(Index), Me, txtTel(Index))
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub cboDKubun_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDKubun.Leave
		Dim Index As Short = cboDKubun.GetIndex(eventSender)
		' GetKeyState for virtual key 9 (Tab) is negative only while Tab is held down, so
		' LostFocusCombo runs when focus leaves by tabbing and not when the user clicks elsewhere.
		If Win32.GetKeyState(9) < 0 Then
			basLongCombo.LostFocusCombo()
		End If
	End Sub

	Private Sub cboZyokyo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboZyokyo.Leave
		Dim Index As Short = cboZyokyo.GetIndex(eventSender)
		If Win32.GetKeyState(9) < 0 Then
			basLongCombo.LostFocusCombo()
		End If
	End Sub

	Private Sub cboSyobunUmu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSyobunUmu.Leave
		Dim Index As Short = cboSyobunUmu.GetIndex(eventSender)
		If Win32.GetKeyState(9) < 0 Then
			basLongCombo.LostFocusCombo()
		End If
	End Sub

	Private Sub txtYaku_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtYaku.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		basCheckInput.pSetReturn(KeyAscii, txtYaku, Me, txtYaku)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub cboDmy4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Forwards to ClickComboDmy.
		ClickComboDmy()
	End Sub
	Private Sub mClear_Combo(ByRef combobox1 As ComboBox)
		'コンボボックスを初期化
		combobox1.DataSource = Nothing
		combobox1.Items.Clear()
	End Sub
	''' <summary>
	''' Rows come from dest(0) through dest(mIndex - 1), so an mIndex of zero binds an empty table.
	''' The widths passed on are the largest LenB of each text column, e.g. strNaiyou byte lengths 4
	''' and 10 give intLen(1) = 10, while the CODE column gets width 0.
	''' </summary>
	Public Sub mSetComboBox_Table(ByRef comboBox1 As ComboBox, ByVal mIndex As Integer, ByRef dest() As typStrCodeData)
		'mIndex:表示項目数
		Dim strText(2) As String
		Dim intLen(2) As Integer
		Dim j As Integer
		Dim wTable As DataTable

		intLen(0) = 0
		intLen(1) = 0
		wTable = New DataTable("data1")
		wTable.Columns.Add("CODE", Type.GetType("System.String"))
		wTable.Columns.Add("NAME1", Type.GetType("System.String"))
		wTable.Columns.Add("NAME2", Type.GetType("System.String"))

		For j = 0 To mIndex - 1
			strText(0) = dest(j).strCode
			strText(1) = dest(j).strNaiyou
			strText(2) = dest(j).strSetumei
			wTable.Rows.Add(strText)
			If intLen(1) < LenB(dest(j).strNaiyou) Then
				intLen(1) = LenB(dest(j).strNaiyou)
			End If
			If intLen(2) < LenB(dest(j).strSetumei) Then
				intLen(2) = LenB(dest(j).strSetumei)
			End If
		Next j
		comboBox1.DataSource = wTable
		' Only the control with exactly this name gets an extender; other combos are bound without
		' custom drawing.
		If comboBox1.Name = "_cboSekouAddres_2" Then
			cboSekouAddres_2_Extend = New ExtendComboBox(comboBox1, New Integer() {0, intLen(1), intLen(2)}, "NAME1", wTable)
		End If
	End Sub
	Public Sub mSetComboBox_Table2(ByRef comboBox1 As ComboBox, ByVal mIndex As Integer, ByRef dest() As typCodeData)
		'mIndex:表示項目数
		Dim strText(2) As String
		Dim intLen(2) As Integer
		Dim i As Integer, j As Integer
		Dim str1 As String
		Dim wTable As DataTable

		intLen(0) = 0
		intLen(1) = 0
		wTable = New DataTable("data1")
		wTable.Columns.Add("CODE", Type.GetType("System.String"))
		wTable.Columns.Add("NAME1", Type.GetType("System.String"))
		wTable.Columns.Add("NAME2", Type.GetType("System.String"))

		For j = 0 To mIndex - 1
			' The numeric code is turned into text for the string CODE column, which Option Strict
			' Off allows.
			strText(0) = dest(j).intCode
			strText(1) = dest(j).strNaiyou
			strText(2) = dest(j).strSetumei
			wTable.Rows.Add(strText)
			If intLen(1) < LenB(dest(j).strNaiyou) Then
				intLen(1) = LenB(dest(j).strNaiyou)
			End If
			If intLen(2) < LenB(dest(j).strSetumei) Then
				intLen(2) = LenB(dest(j).strSetumei)
			End If
		Next j
		i = 0
		comboBox1.DataSource = wTable
		str1 = comboBox1.Name
		' The array slot is taken from the last character of the control name alone, e.g.
		' "_cboZyokyo_3" gives 3, so the name must end in a digit for CInt to succeed.
		i = CInt(Strings.Right(str1, 1))
		' A combo whose name matches none of the three families is bound but gets no extender.
		If str1.Contains("cboZyokyo") Then
			cboZyokyo_Extend(i) = New ExtendComboBox(comboBox1, New Integer() {0, intLen(1), intLen(2)}, "NAME1", wTable)
		ElseIf str1.Contains("cboDKubun") Then
			cboDKubun_Extend(i) = New ExtendComboBox(comboBox1, New Integer() {0, intLen(1), intLen(2)}, "NAME1", wTable)
		ElseIf str1.Contains("cboSyobunUmu") Then
			cboSyobunUmu_Extend(i) = New ExtendComboBox(comboBox1, New Integer() {0, intLen(1), intLen(2)}, "NAME1", wTable)
		End If

	End Sub

	Private Sub cboDKubun_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboDKubun.DrawItem
		Dim idx As Int16 = cboDKubun.GetIndex(sender)
		' The extender for this index must already have been created by mSetComboBox_Table2,
		' because all painting for these items is done by that object.
		cboDKubun_Extend(idx).DrawItem(sender, e)
	End Sub
	Private Sub cboZyokyo_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboZyokyo.DrawItem
		Dim idx As Int16 = cboZyokyo.GetIndex(sender)
		cboZyokyo_Extend(idx).DrawItem(sender, e)
	End Sub
	Private Sub cboSyobunUmu_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboSyobunUmu.DrawItem
		Dim idx As Int16 = cboSyobunUmu.GetIndex(sender)
		cboSyobunUmu_Extend(idx).DrawItem(sender, e)
	End Sub
	Private Sub cboSekouAddres_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboSekouAddres.DrawItem
		Dim idx As Int16 = cboSekouAddres.GetIndex(sender)
		' Only index 2 has an extender, so draw requests for the other address combos are ignored
		' here.
		Select Case idx
			Case 2
				cboSekouAddres_2_Extend.DrawItem(sender, e)
		End Select
	End Sub
	Private Sub _cboSekouAddres_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _cboSekouAddres_2.KeyPress
		' Marking every KeyPress handled stops typed characters from changing this combo, so the
		' user must choose with the mouse.
		e.Handled = True
	End Sub

	Private Sub cboDKubun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDKubun.KeyDown
		' Swallowing KeyDown blocks keyboard navigation such as the arrow keys from changing the
		' selection.
		e.Handled = True
	End Sub

	Private Sub _cboSekouAddres_2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _cboSekouAddres_2.KeyDown
		e.Handled = True
	End Sub

	Private Sub cboZyokyo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboZyokyo.KeyDown
		' This applies the same keyboard block as the other extended combos, keeping selection
		' mouse-only.
		e.Handled = True
	End Sub

	Private Sub cboSyobunUmu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSyobunUmu.KeyDown
		e.Handled = True
	End Sub
End Class
