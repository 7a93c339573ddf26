' Validates and reformats user input on Windows Forms screens: string checks for digits,
' single-byte text, double-byte text and length, a per-keystroke filter for numeric text boxes,
' comma formatting of quantities, Enter-key focus movement and a message-box wrapper. Each pChk
' function returns a Short that is -1 (True) on pass and 0 (False) on fail. pChkCharfigure and
' pChkNumfigure chain the single checks by comparing each result with -1. pChkZenkaku takes its
' string ByRef and rewrites it, so callers of it and of pChkCharfigure get the converted text
' back. Numeric_Check rejects a key by setting the ByRef KeyAscii to 0.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Module basCheckInput
	
	' ∧-----------------------------------------------------------------------------------∧
	' | Function      :   入力チェック                                                    |
	' | Module        :   riyo.bas                                                        |
	' |                                                                                   |
	' | Description   :   クライアント共通の入力チェック関数郡                            |
	' |                                                                                   |
	' | Include                                                                           |
	' |                                                                                   |
	' | Common Value                                                                      |
	' ∨-----------------------------------------------------------------------------------∨
	
	'======================================================================================
	' メソッド名 : 半角数字チェック
	'
	'
	' 機能
	'   指定文字列を半角数字で検査する。
	' 引数
	'   rstrBuff : [in]   チェック対象文字列
	' 戻り値
	'   True  - 検査ＯＫ
	'   False - 検査ＮＧ
	'
	'======================================================================================
	Public Function pChkNum(ByRef rstrBuff As String) As Short
		
		Dim intPos As Integer
		Dim iMax As Integer
		Dim i As Integer
		
		' Assigning True to a Short stores -1. The loop checks every character without stopping at
		' the first bad one, and an empty string has no character to fail, so "" passes.
		pChkNum = True
		iMax = Len(rstrBuff)
		
		For i = 1 To iMax
			' Like "[0-9]" tests one character against the range 0 to 9, so "12a" fails on its
			' third character and "-1" or "1.5" fail on the sign or the point.
			If Not Mid(rstrBuff, i, 1) Like "[0-9]" Then
                pChkNum = False
            End If
		Next 
		
	End Function
	
	'======================================================================================
	' メソッド名 : 半角チェック
	'
	'
	' 機能
	'   指定文字列を半角文字列として検査する。
	' 引数
	'   rstrBuff : [in]   チェック対象文字列
	' 戻り値
	'   True  - 検査ＯＫ
	'   False - 検査ＮＧ
	'
	'======================================================================================
    Public Function pChkHankaku(ByRef rstrBuff As String) As Short

        Dim iStrLen As Integer
        Dim iByteLen As Integer

        ' Passes when the character count equals the byte count from LenB, that is, when every
        ' character is measured as one byte. Any character counted as two bytes makes the counts
        ' differ and the check fail. An empty string passes because 0 = 0.
        pChkHankaku = True
        iStrLen = Len(rstrBuff)
        iByteLen = VBStrings.LenB(rstrBuff)

        If iStrLen <> iByteLen Then
            pChkHankaku = False
        End If

    End Function
	
	'======================================================================================
	' メソッド名 : 文字長チェック
	'
	'
	' 機能
	'   指定文字列の長さを検査する。
	' 引数
	'   rintLength  : [in]   チェック長
	'   rstrBuff    : [in]   チェック対象文字列
	' 戻り値
	'   True  - 検査ＯＫ
	'   False - 検査ＮＧ
	'
	'======================================================================================
	Public Function pChkLength(ByRef rintLength As Short, ByRef rstrBuff As String) As Short
		
		Dim iStrLen As Integer
		
		' With rintLength 5, "abc" passes, while "" and "abcdef" (6 characters) both fail.
		pChkLength = True
		iStrLen = Len(rstrBuff)
		
        ' The limit is 1 to rintLength characters.
        If iStrLen = 0 Or iStrLen > rintLength Then
            pChkLength = False
        End If
		
	End Function
	
	'======================================================================================
	' メソッド名 : 全角チェック
	'
	'
	' 機能
	'   指定文字列を全角文字列として検査する。
	' 引数
	'   rstrBuff    : [in]   チェック対象文字列
	' 戻り値
	'   True  - 検査ＯＫ
	'   False - 検査ＮＧ
	'
	' 関係マクロ
	'======================================================================================
    Public Function pChkZenkaku(ByRef rstrBuff As String) As Short

        Dim iStrLen As Integer
        Dim iByteLen As Integer

        ' rstrBuff is ByRef, so the replacements below change the caller's string and not only the
        ' value being checked.
        pChkZenkaku = True
        ' The length is taken before the replacements, but each replacement swaps one character
        ' for one character, so the count is still right for the comparison below.
        iStrLen = Len(rstrBuff)

        '※　20040307_全角チェックにかかるような場合は変換する
        If InStr(rstrBuff, "\") > 0 Then
            ' Backslash, apostrophe and double quote are single-byte and would fail the check, so
            ' they are turned into their full-width forms first and the text can still pass.
            rstrBuff = Replace(rstrBuff, "\", "￥")
        End If
        If InStr(rstrBuff, "'") > 0 Then
            rstrBuff = Replace(rstrBuff, "'", "’")
        End If
        If InStr(rstrBuff, Chr(34)) > 0 Then
            rstrBuff = Replace(rstrBuff, Chr(34), ChrW(&H201D)) '”（Shift_JIS &H8168）。Chr(-32408) は ANSI コードページが Shift_JIS でないと使えない
        End If

        iByteLen = VBStrings.LenB(rstrBuff)
        pChkZenkaku = True
        ' Passes only when LenB is exactly twice the character count, that is, when every
        ' character is measured as two bytes. Three full-width characters plus one single-byte
        ' character give 7 bytes against 8 and fail. An empty string passes.
        If iStrLen <> iByteLen / 2 Then
            pChkZenkaku = False
        End If

    End Function

    ' 　機能:入力文字チェック
    ' 　引数:KeyCode[I/ ] 入力されたキーValue
    ' 　  　Cntl   [I/O] NumericTextBox名   
    '   　　rintKeta1[I/ ] 整数部桁数
    '   　　rintKeta2[I/ ] 小数部桁数
    '    　 rintFlg  [I/ ] + - チェック 0:＋のみ, 1:−のみ,2:＋−,3:-以外の英字
    ' 　戻値:なし
    ' -------------------------------------------------------------
    Public Sub Numeric_Check(ByRef KeyAscii As Short, ByRef Cntl As System.Windows.Forms.TextBox, ByRef rintKeta1 As Short, ByRef rintKeta2 As Short, ByRef rintFlg As Short)

        ' 整数部・小数部
        Dim intLen As Short
        ' 長さ、カーソル位置
        Dim strbuff As String
        ' チェック用文字列
        '
        ' テキスト長
        intLen = CShort(Len(Cntl.Text))

        ' A rejected key beeps and sets KeyAscii to 0 through the ByRef parameter, and keys that
        ' reach no rejecting branch keep their code. Backspace, tab and line feed pass untouched.
        Select Case KeyAscii
            Case 8, 9, 10
            Case 45    ' マイナス
                ' Minus is accepted only when rintFlg is 0; any nonzero flag refuses it, and its
                ' position in the text is not checked.
                If rintFlg Then
                    Call Beep()
                    KeyAscii = 0
                End If
                '■↓2007/12/10 追加
            Case 46    ' ピリオド
                ' A period needs a nonzero decimal digit count, no period in the text yet, and at
                ' least one character already typed, so ".5" and "1.2.3" cannot be typed.
                If rintKeta2 Then
                    If InStr(Cntl.Text, ".") Then
                        ' すでにピリオドが入力されていたら
                        Call Beep()
                        KeyAscii = 0
                    ElseIf Cntl.Text = "" Then
                        ' 先頭にピリオドを入力してきたらエラー
                        Call Beep()
                        KeyAscii = 0
                    End If
                Else
                    Call Beep()
                    KeyAscii = 0
                End If
                '■↑2007/12/10 追加
            Case 48 To 57    ' 数字（０〜９）
                ' The checks depend on how many characters are selected, because a typed digit
                ' replaces the selection.
                Select Case Cntl.SelectionLength
                    Case 1
                        ' 数値置換時
                        If Mid(Cntl.Text, Cntl.SelectionStart + 1, 1) = "." Then
                            Call Beep()
                            KeyAscii = 0
                        End If
                    Case 2
                        ' 数値置換時
                        If Mid(Cntl.Text, Cntl.SelectionStart + 1, 1) = "." Or Mid(Cntl.Text, Cntl.SelectionStart + 2, 1) = "." Then
                            Call Beep()
                            KeyAscii = 0
                        End If
                    ' Selections of three to six characters are let through with no digit-count
                    ' check.
                    Case 3, 4, 5, 6
                    Case Else
                        ' その他
                        If InStr(Cntl.Text, ".") Then
                            ' Refuses a digit once the decimal part already holds rintKeta2
                            ' digits. For "12.34" with rintKeta2 = 2, 5 - 2 = 3 is not less than
                            ' the period's position 3, so the digit is refused. The caret position
                            ' is not looked at, so integer digits are refused too once the
                            ' decimals are full.
                            If Len(Cntl.Text) - rintKeta2 >= InStr(Cntl.Text, ".") Then
                                Call Beep()
                                KeyAscii = 0
                            End If
                        ElseIf Mid(Cntl.Text, 1, 1) = "-" Or Mid(Cntl.Text, 1, 1) = "+" Then
                            ' A leading sign takes one character, so the limit becomes rintKeta1 +
                            ' 1: with rintKeta1 = 3, "-123" (length 4) refuses another digit.
                            If intLen >= rintKeta1 + 1 And InStr(Cntl.Text, ".") = 0 Then
                                Call Beep()
                                KeyAscii = 0
                            End If
                        Else
                            ' Commas are removed before counting so that separators don't use up
                            ' integer digits: "1,23" with rintKeta1 = 3 counts as 3 digits and
                            ' refuses a fourth.
                            strbuff = Replace(Cntl.Text, ",", "")
                            If Len(strbuff) >= rintKeta1 And InStr(Cntl.Text, ".") = 0 Then
                                Call Beep()
                                KeyAscii = 0
                            End If
                        End If
                End Select
            Case 97 To 122    'アルファベット
                ' Only lowercase letters reach here, and they pass just when rintFlg is 2.
                ' Uppercase letters, the plus sign and the comma fall to Case Else and are always
                ' refused.
                If rintFlg <> 2 Then
                    Call Beep()
                    KeyAscii = 0
                End If
            Case 13    ' 改行
            Case Else
                Call Beep()
                KeyAscii = 0
        End Select

    End Sub

    ' 　機能:Returnキー押下時処理
    ' 　引数:KeyCode[I/ ] 入力されたキーValue
    ' 　  　Cntl   [I/O] 現在のコントロール   
    '   　　TextBox[I/ ] テキストボックス
    ' 　戻値:なし
    ' -------------------------------------------------------------
    Public Sub pSetReturn(ByRef KeyAscii As Short, ByRef Cntl As System.Windows.Forms.Control, ByRef rform As System.Windows.Forms.Form, Optional ByVal TextBox As System.Windows.Forms.TextBox = Nothing)

        ' Any key other than Enter (13) leaves focus and selection alone.
        If KeyAscii <> 13 Then Exit Sub

        If TypeOf Cntl Is System.Windows.Forms.TextBox Then
            ' The selection cleared belongs to the separate TextBox argument, not to Cntl, which
            ' is used only for the type test.
            TextBox.SelectionLength = 0
        End If

        ' 次へフォーカス
        rform.SelectNextControl(rform.ActiveControl, True, True, True, True)

    End Sub

    ' -----------------------------------------------------------------------------
    ' COPY & PASTE 作成分
    ' -----------------------------------------------------------------------------

    Public Function SetCurrencyFormat(ByRef w_Ctrl As Object) As Short

        ' Takes a late-bound control (Option Strict Off) that must expose Text, MaxLength and
        ' Focus, and rewrites its Text with thousands separators. Returns 0 on success, 1 when the
        ' value is over the cap, 2 when it is negative, and -1 when it is not numeric.
        Dim wFromText As String
        Dim w_Value As Decimal
        Dim rval As Object

        Dim Errflg As Short

        rval = Nothing
        Errflg = 0
        w_Value = 0

        If Len(w_Ctrl.Text) > 0 Then
            wFromText = w_Ctrl.Text

            If IsNumeric(wFromText) Then
                w_Value = CDec(wFromText)

                ' Each cap is the largest value whose comma-formatted text fits in MaxLength: 5
                ' allows "9,999", 7 "999,999", 11 "999,999,999" and 15 "999,999,999,999". Any
                ' other MaxLength gets no upper cap.
                Select Case w_Ctrl.MaxLength
                    Case 1
                        If w_Value > 9 Then
                            Errflg = 1
                        End If
                    Case 5
                        If w_Value > 9999 Then
                            Errflg = 1
                        End If
                    Case 7
                        If w_Value > 999999 Then
                            Errflg = 1
                        End If
                    Case 11
                        If w_Value > 999999999 Then
                            Errflg = 1
                        End If
                    Case 15
                        If (10 ^ 12) - 1 < w_Value Then
                            Errflg = 1
                        End If
                End Select

                ' 負の数がはいった場合
                If w_Value < 0 Then
                    ' A negative value shows the same message as an over-cap value, but the return
                    ' code tells the two apart.
                    Errflg = 2
                End If

                '本セットのルーチン内では領域内に制限できればよいと思う
                If Errflg Then
                    Call pPutErrMsg("入力制限を超えました。土量は７桁まで入力できます。", 0, "公共工事土量調査入力システム", rval)
                    Call w_Ctrl.Focus()
                    ' Zeroing the value makes the step below blank the control, so an out-of-range
                    ' entry is cleared while focus goes back to it.
                    w_Value = 0
                End If

            Else
                ' w_Value stays 0 here, so non-numeric text is also cleared below.
                Errflg = -1
                Call pPutErrMsg("半角数字を入力してください。", 0, "公共工事土量調査入力システム", rval)
                Call w_Ctrl.Focus()
            End If

        End If

        ' The Decimal is tested as a Boolean. Any nonzero value is formatted, while 0 (typed,
        ' reset after an error or from empty input) leaves the box blank. For example, "1234567"
        ' with MaxLength 11 becomes "1,234,567".
        If w_Value Then
            w_Ctrl.Text = VB6.Format(w_Value, "###,###,###,##0")
        Else
            w_Ctrl.Text = ""
        End If

        SetCurrencyFormat = Errflg

    End Function


    '************************************************************************
    'Description:
    '************************************************************************
    Public Sub focus_next(ByRef Wform As System.Windows.Forms.Form, ByRef Wctrl As System.Windows.Forms.Control, ByRef KeyAscii As Short, Optional ByRef TextBox As System.Windows.Forms.TextBox = Nothing)

        ' On Enter, moves focus in TabIndex order to the next visible, enabled TextBox, ComboBox
        ' or MaskedTextBox among the form's direct Controls, passing over buttons and wrapping
        ' from the highest index to the lowest.
        Dim lp As Short
        Dim frmNxt As Short
        Dim wLMTab As Short
        Dim wHMTab As Short
        Dim StrTbuff As String
        Dim StrKeta2buff As String
        Dim StrKeta1buff As String
        Dim intKeta2 As Short
        Dim intlen As Short
        Dim intKeta1 As Short

        Dim onenote_rashiki As String
        onenote_rashiki = "0123456789-+"

        If KeyAscii <> System.Windows.Forms.Keys.Enter Then
            Exit Sub
        End If

        If TypeOf Wctrl Is System.Windows.Forms.TextBox Then
        End If

        ' wLMTab gathers the highest and wHMTab the lowest TabIndex of visible, enabled input
        ' controls and buttons. wHMTab starts at 1000, so only indices below 1000 can lower it.
        wLMTab = 0 : wHMTab = 1000

        For lp = 0 To Wform.Controls.Count - 1
            If (TypeOf Wform.Controls(lp) Is System.Windows.Forms.TextBox Or TypeOf Wform.Controls(lp) Is System.Windows.Forms.ComboBox Or TypeOf Wform.Controls(lp) Is System.Windows.Forms.MaskedTextBox Or TypeOf Wform.Controls(lp) Is System.Windows.Forms.Button) _
            And (Wform.Controls(lp).Visible = True And Wform.Controls(lp).Enabled = True) Then
                If wLMTab < Wform.Controls(lp).TabIndex Then
                    wLMTab = Wform.Controls(lp).TabIndex
                End If
                If wHMTab > Wform.Controls(lp).TabIndex Then
                    wHMTab = Wform.Controls(lp).TabIndex
                End If
            End If
        Next

        ' From the highest index, focus wraps to the lowest. With qualifying indices 2, 3 and 5
        ' and the current control at 5, the target is 2; from 3 it is 4, and since no control has
        ' 4, the search moves up to 5.
        If wLMTab = Wctrl.TabIndex Then
            frmNxt = wHMTab
        Else
            frmNxt = Wctrl.TabIndex + 1
        End If

        For lp = 0 To Wform.Controls.Count - 1
            ' When several controls share frmNxt, the first one in collection order is used.
            If (TypeOf Wform.Controls(lp) Is System.Windows.Forms.TextBox Or TypeOf Wform.Controls(lp) Is System.Windows.Forms.ComboBox Or TypeOf Wform.Controls(lp) Is System.Windows.Forms.MaskedTextBox Or TypeOf Wform.Controls(lp) Is System.Windows.Forms.Button) _
            And (Wform.Controls(lp).TabIndex = frmNxt) Then
                If (TypeOf Wform.Controls(lp) Is System.Windows.Forms.TextBox Or TypeOf Wform.Controls(lp) Is System.Windows.Forms.ComboBox Or TypeOf Wform.Controls(lp) Is System.Windows.Forms.MaskedTextBox Or TypeOf Wform.Controls(lp) Is System.Windows.Forms.Button) _
                And (Wform.Controls(lp).Visible = True And Wform.Controls(lp).Enabled = True) Then
                    If TypeOf Wform.Controls(lp) Is System.Windows.Forms.Button Then
                        ' Setting lp to -1 restarts the scan at index 0 for the next TabIndex.
                        ' Buttons, hidden controls and disabled controls are skipped this way.
                        lp = -1 : frmNxt = frmNxt + 1
                    Else
                        Call Wform.Controls(lp).Focus()
                        Exit For
                    End If
                Else
                    lp = -1 : frmNxt = frmNxt + 1
                End If
            End If
            ' No input control holds frmNxt (a label, say): the scan goes on with the next TabIndex.
            If lp = Wform.Controls.Count - 1 And frmNxt < wLMTab Then lp = -1 : frmNxt = frmNxt + 1
        Next lp
    End Sub

    ''' <summary>
    ''' rintBKind chooses the box: 0 exclamation, 1 OK/Cancel with a question icon, 2 question, 3
    ''' critical and 4 information. Any other value shows no box and returns 0. The result is the
    ''' numeric MsgBox return value, boxed as Object.
    ''' </summary>
    Function pPutErrMsg(ByRef rstrMsg As String, ByRef rintBKind As Short, ByRef rstrTitle As String, Optional ByRef rval As Object = Nothing) As Object
        Dim ret As Short
        Select Case rintBKind
            Case 0
                ret = MsgBox(rstrMsg, MsgBoxStyle.Exclamation, rstrTitle)
            Case 1
                ret = MsgBox(rstrMsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, rstrTitle)
            Case 2
                ret = MsgBox(rstrMsg, MsgBoxStyle.Question, rstrTitle)
            Case 3
                ret = MsgBox(rstrMsg, MsgBoxStyle.Critical, rstrTitle)
            Case 4
                ret = MsgBox(rstrMsg, MsgBoxStyle.Information, rstrTitle)
        End Select

        pPutErrMsg = ret

    End Function


    Public Function pChkCharfigure(ByRef rstrBuff As String, ByRef rintfigure As Short) As Short

        ' 戻り値
        Dim Ret As Short

        ' Passes (-1) only when the text is all full width and at most rintfigure characters long.
        ' pChkZenkaku runs first and may rewrite the caller's string.
        ret = pChkZenkaku(rstrBuff)
        If ret <> -1 Then
            pChkCharfigure = 0
        Else
            ret = pChkfigure(rstrBuff, rintfigure)
            If ret <> -1 Then
                pChkCharfigure = 0
            Else
                pChkCharfigure = -1
            End If
        End If

    End Function

    Public Function pChkNumfigure(ByRef rstrBuff As String, ByRef rintfigure As Short) As Short

        ' 戻り値
        Dim Ret As Short

        ' Requires single-byte text, then digits only, then at most rintfigure characters,
        ' stopping at the first failure. An empty string passes all three and returns -1, so
        ' emptiness must be checked on its own, for example with pChkNoEmpty.
        ret = pChkHankaku(rstrBuff)
        If ret <> -1 Then
            pChkNumfigure = 0
        Else

            ret = pChkNum(rstrBuff)
            If ret <> -1 Then

                pChkNumfigure = 0
            Else

                ret = pChkfigure(rstrBuff, rintfigure)
                If ret <> -1 Then
                    pChkNumfigure = 0
                Else
                    pChkNumfigure = -1
                End If
            End If
        End If

    End Function

    Public Function pChkNoEmpty(ByRef rstrBuff As String) As Short

        ' Returns -1 for a string of at least one character and 0 otherwise. Len of Nothing is 0,
        ' so a Nothing string also returns 0.
        If IsDBNull(rstrBuff) Then
            pChkNoEmpty = 0
        ElseIf Len(rstrBuff) <= 0 Then
            pChkNoEmpty = 0
        Else
            pChkNoEmpty = -1
        End If

    End Function

    Public Function pChkfigure(ByRef rstrBuff As String, ByRef rintfigure As Short) As Short
        ' Unlike pChkLength, this allows an empty string: with rintfigure 3, "", "ab" and "abc"
        ' return -1, while "abcd" returns 0.
        If Len(rstrBuff) > rintfigure Then
            pChkfigure = 0
        Else
            pChkfigure = -1
        End If
    End Function
End Module
