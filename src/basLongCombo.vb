Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.OleDb
Module basLongCombo
	' ディスクドライブの種類
	Public Const DRIVE_CDROM As Short = 5
	Public Const DRIVE_FIXED As Short = 3
	Public Const DRIVE_RAMDISK As Short = 6
	Public Const DRIVE_REMOTE As Short = 4
	Public Const DRIVE_REMOVABLE As Short = 2
	' GetDriveType 関数の戻り値
	Public Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
	' ComboBoxコントロールへのメッセージ
	Public Const CB_SHOWDROPDOWN As Short = &H14F
	''' <summary>
	''' These message and virtual-key codes are compared with the raw uMsg and wParam values that
	''' WindowProc1 receives; CB_SHOWDROPDOWN and CB_GETDROPPEDSTATE are sent to the overlay combo
	''' to open, close or query its list.
	''' </summary>
	Public Const WM_LBUTTONDOWN As Short = &H201
	Public Const WM_KEYDOWN As Short = &H100s
	Public Const VK_DOWN As Short = &H28s
	Public Const WM_KEYUP As Short = &H101
	Public Const VK_UP As Short = &H26s
	Public Const VK_RETURN As Short = &HDs
	Public Const CB_GETDROPPEDSTATE As Short = &H157
	''' <summary>
	''' lParam is declared ByRef String, so callers pass CStr(0) to fill it; for CB_SHOWDROPDOWN and
	''' CB_GETDROPPEDSTATE Windows does not read lParam, and only wParam and the return value carry
	''' meaning.
	''' </summary>
	Declare Function SendMessage Lib "user32"  Alias "SendMessageA"(ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As String) As Integer
	''' <summary>
	''' Passes a message on to the procedure address stored in oad1, so a subclassed combo keeps its
	''' native behaviour for every message WindowProc1 does not consume.
	''' </summary>
	Declare Function CallWindowProc Lib "user32" Alias "CallWindowProcA" (ByVal PWF As Integer, ByVal hWnd As Integer, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
	' ComboShx用関数
	Public Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewlong As Integer) As Integer
	''' <summary>
	''' Index -4 selects the window-procedure slot, so SetWindowLong returns the previous procedure
	''' address and installs the new one in a single call.
	''' </summary>
	Public Const GWL_WNDPROC As Short = (-4s)
	''' <summary>
	''' Matches the native window-procedure signature with every argument as a 32-bit Integer, which
	''' is how WindowProc1 compares hWnd with Handle.ToInt32.
	''' </summary>
	Private Delegate Function WndProcDelegate(ByVal hWnd As Integer, ByVal uMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
	''' <summary>
	''' The same SetWindowLongA entry point as SetWindowLong, but declared to take the delegate so
	''' the marshaller hands Windows a native function pointer for WindowProc1; the plain Integer
	''' form is used to put the saved address back.
	''' </summary>
	Private Declare Function SetWindowLongProc Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewlong As WndProcDelegate) As Integer
	''' <summary>
	''' The delegate is held in a module-level field so it stays reachable while windows call
	''' through the pointer made from it; one delegate serves every registered combo because
	''' WindowProc1 tells them apart by hWnd.
	''' </summary>
	Private mWndProc As WndProcDelegate = AddressOf WindowProc1

	' ---------------------------------------------------------------------------
	'   ComboShx用ApiTecの関数
	' ---------------------------------------------------------------------------
	'Structure定義
	Public Structure ComboData
        ''' <summary>
        ''' cboDsp is the visible, subclassed combo and holds the plain item text; cboDmy is the
        ''' overlay combo that is filled with the padded name, bar and sample lines when it opens.
        ''' </summary>
        Dim cboDsp As ComboBox
        Dim cboDmy As ComboBox
        ''' <summary>
        ''' picDmy is placed at the same position and width as the overlay combo by DownCombo and
        ''' shown together with it.
        ''' </summary>
        Dim picDmy As PictureBox
        ''' <summary>
        ''' lblDmy is given the longest overlay line as its text, and its resulting Width becomes
        ''' the width of picDmy and cboDmy.
        ''' </summary>
        Dim lblDmy As Label
        ''' <summary>
        ''' strCboList is 1-based with slot 0 unused; after each AddComboItem every entry is padded
        ''' with spaces to lngStrMax1 bytes as counted by LenB.
        ''' </summary>
        Dim strCboList() As String
        ''' <summary>
        ''' strCboList2 holds, at the same index as strCboList, the padded name followed by the bar
        ''' and that item's sample string; DownCombo copies it into the overlay combo.
        ''' </summary>
        Dim strCboList2() As String
        ''' <summary>
        ''' Byte length of the longest item added so far; AddComboItem also uses its previous value
        ''' to cut the sample back out of existing overlay lines.
        ''' </summary>
        Dim lngStrMax1 As Short
        ''' <summary>
        ''' The longest strCboList2 line in bytes, used only to size the label and with it the
        ''' overlay.
        ''' </summary>
        Dim strMax1 As String
        ''' <summary>
        ''' Set to -1 by ExitComboMsg to mark entries to drop; the compaction loop in that function
        ''' reads and writes it.
        ''' </summary>
        Dim intDel As Short
        ''' <summary>
        ''' The window procedure address that was in place before subclassing; WindowProc1 forwards
        ''' to it and ExitComboMsg writes it back.
        ''' </summary>
        Dim oad1 As Integer
    End Structure
    'Comboboxデータ用
	Public Structure typFOut
		''' <summary>
		''' Heading text for the column, set by pGetFOutData.
		''' </summary>
		Dim strName As String
		''' <summary>
		''' Either a real column name or one of the tokens KIKAN1, USR, KIKAN2 and SEKOU, which the
		''' import builders expand into several columns or skip.
		''' </summary>
		Dim strField As String
		''' <summary>
		''' Text value, written quoted when intType is 1, and the source cut by position for the
		''' KIKAN1 and SEKOU slots.
		''' </summary>
		Dim strData As String
		''' <summary>
		''' Numeric value, written unquoted when intType is 0.
		''' </summary>
		Dim lngData As Integer
		''' <summary>
		''' When 1 the builders write Null for the slot, whatever intType says.
		''' </summary>
		Dim intNull As Short
		''' <summary>
		''' 0 means numeric (lngData), 1 means text (strData); pGetFOutData sets it per slot.
		''' </summary>
		Dim intType As Short
	End Structure
    'Forderout用定数
	Public Const GC_STARTKOUJIFOUT As Short = 1
	Public Const GC_ENDKOUJIFOUT As Short = 27
	Public Const GC_STARTDORYOFOUT As Short = 28
    Public Const GC_ENDDORYOFOUT As Short = 41
    'Comboboxデータ
    Private mcboDsps() As ComboData
    ''' <summary>
    ''' Number of registered combos; equals the upper bound of mcboDsps after each StartComboMsg and
    ''' ExitComboMsg, and 0 means none.
    ''' </summary>
    Private mcboCount As Short

    ''' <summary>
    ''' Index into mcboDsps of the combo that the last click or handled key hit, or 0 when none
    ''' matched; DownCombo, KeyCombo, ClickComboDmy and LostFocusCombo work on this entry.
    ''' </summary>
    Private mlngCboIndex As Short
    ''' <summary>
    ''' Kept apart from mlngCboIndex so the forwarding branch, which also runs for messages sent to
    ''' the combo while DownCombo or KeyCombo are working, does not change the entry those methods
    ''' act on.
    ''' </summary>
    Private mlngCboIndex2 As Short
    ''' <summary>
    ''' Margin in twips that DownCombo leaves between the overlay and the right edge of the primary
    ''' screen when it has to move the overlay left.
    ''' </summary>
    Public Const cSPACE As Short = 75

    'SQL文字列リテラル用に単一引用符を二重化する
    Private Function pSqlQuote(ByVal rstrValue As String) As String
        ' Doubling the quote keeps the value inside one SQL text literal, e.g. a'b becomes a''b so
        ' the statement reads 'a''b'.
        pSqlQuote = Replace(rstrValue, "'", "''")
    End Function

    '数値キーをSQL数値リテラルに変換する
    Private Function pSqlNumber(ByVal rstrValue As String) As String
        ' Round-trips through CLng so only a whole number reaches the SQL: " 2 " gives 2 and "2.6"
        ' rounds to 3, while non-numeric text raises a conversion error, which none of the
        ' builders here catch, so it reaches the caller instead of producing SQL text.
        pSqlNumber = CStr(CLng(rstrValue))
    End Function

    'ComboShx用クライアント関数
    Public Function WindowProc1(ByVal hWnd As Integer, ByVal uMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        Dim lngLoop As Short


        ' Each branch finds the registered entry whose cboDsp handle equals hWnd by scanning slots
        ' 1 to mcboCount; a left click on a registered combo opens the overlay through DownCombo
        ' and returns 0 without calling the original procedure, so the native list of cboDsp does
        ' not open.
        If uMsg = WM_LBUTTONDOWN Then

            '対象のComboBoxを特定する
            mlngCboIndex = 0
            For lngLoop = 1 To mcboCount
                If mcboDsps(lngLoop).cboDsp.Handle.ToInt32 = hWnd Then
                    mlngCboIndex = lngLoop
                    Exit For
                End If
            Next

            If mlngCboIndex > 0 Then

                '対象のComboBoxの場合
                DownCombo()
                WindowProc1 = 0

            End If

        ElseIf uMsg = WM_KEYDOWN And (wParam = VK_DOWN Or wParam = VK_UP Or wParam = VK_RETURN) Then

            ' Only arrow-down, arrow-up and Enter key-downs reach this branch; any other key-down
            ' fails the ElseIf test and is forwarded like ordinary messages.
            If wParam = VK_DOWN Or wParam = VK_UP Or wParam = VK_RETURN Then

                '対象のComboBoxを特定する
                mlngCboIndex = 0
                For lngLoop = 1 To mcboCount
                    If mcboDsps(lngLoop).cboDsp.Handle.ToInt32 = hWnd Then
                        mlngCboIndex = lngLoop
                        Exit For
                    End If
                Next

                If mlngCboIndex > 0 Then

                    '対象のComboBoxの場合
                    KeyCombo(uMsg, wParam, lParam)
                    ' Returning 0 without forwarding keeps these keys from the native combo, so
                    ' its own selection logic does not run; KeyCombo moves the selection and keeps
                    ' the overlay in step instead.
                    WindowProc1 = 0

                End If

            End If

        Else
            ' Windowsに受け渡し/対象のComboBoxを特定する
            mlngCboIndex2 = 0
            ' Every other message, and the keys not handled above, is looked up again and passed
            ' to the procedure saved for that combo; its return value goes back to Windows so
            ' painting, typing and focus handling go on as before.
            For lngLoop = 1 To mcboCount
                If mcboDsps(lngLoop).cboDsp.Handle.ToInt32 = hWnd Then
                    mlngCboIndex2 = lngLoop
                    Exit For
                End If
            Next

            If mlngCboIndex2 > 0 Then

                ' The result of the original procedure is returned unchanged, which matters for
                ' messages whose return value Windows or the control depends on.
                WindowProc1 = CallWindowProc(mcboDsps(mlngCboIndex2).oad1, hWnd, uMsg, wParam, lParam)

            End If

        End If

    End Function

    'ComboShx用ComboBox追加と初期設定処理
    Public Function StartComboMsg(ByRef pcboDsp As ComboBox, ByRef pcboDmy As ComboBox, ByRef ppicDmy As PictureBox, ByRef plblDmy As Label) As Object
        Dim lngIndex As Short
        Dim lngLoop As Short

        'パラメータチェック
        '未登録であれば登録する
        lngIndex = 0
        ' Registration is keyed by the display combo object; calling again with a combo already in
        ' the table changes nothing and still returns -1.
        For lngLoop = 1 To mcboCount


            If mcboDsps(lngLoop).cboDsp Is pcboDsp Then

                lngIndex = lngLoop
                Exit For
            End If
        Next lngLoop

        '追加する場合は、フォントでSeeSharpを追加すること
        If lngIndex = 0 Then

            ' The table is 1-based: growing to mcboCount keeps slot 0 unused, so the first combo
            ' lands in slot 1 and every loop running 1 To mcboCount covers all entries.
            mcboCount = mcboCount + 1

            ReDim Preserve mcboDsps(mcboCount)

            '表示用Comboboxと同じ文字を設定する
            pcboDsp.Items.Clear()

            mcboDsps(mcboCount).cboDsp = pcboDsp
            mcboDsps(mcboCount).cboDmy = pcboDmy
            mcboDsps(mcboCount).picDmy = ppicDmy
            mcboDsps(mcboCount).lblDmy = plblDmy
            ' Installs WindowProc1 and keeps the previous procedure in oad1; reading Handle makes
            ' sure the combo has a native window to subclass.
            mcboDsps(mcboCount).oad1 = SetWindowLongProc(pcboDsp.Handle.ToInt32, GWL_WNDPROC, mWndProc)

            ' Both list arrays start with only slot 0, so an upper bound of 0 tells AddComboItem
            ' that no item has been added yet.
            ReDim Preserve mcboDsps(mcboCount).strCboList(0)
            ReDim Preserve mcboDsps(mcboCount).strCboList2(0)

            lngIndex = mcboCount

            '起動時は非表示
            pcboDmy.Visible = False
            ppicDmy.Visible = False
            plblDmy.Visible = False
        End If

        ' Returns -1 both for a new registration and for a combo already registered.
        StartComboMsg = -1
        Exit Function

    End Function

    'ComboShx用Comboboxの開放処理
    Public Function ExitComboMsg(ByRef pcboDmy As ComboBox, ByRef ppicDmy As PictureBox, ByRef plblDmy As Label) As Object
        Dim lngLoop As Short
        Dim lngLoop2 As Short
        Dim intKeep As Short

        '登録済み以外は無視する
        If mcboCount > 0 Then

            ' Entries are matched by their three overlay controls rather than by the display
            ' combo; every match gets its original window procedure back and is flagged with
            ' intDel = -1, and intKeep counts the entries that stay.
            intKeep = 0
            '該当データを除いて詰める
            For lngLoop = 1 To mcboCount

                If mcboDsps(lngLoop).cboDmy Is pcboDmy And mcboDsps(lngLoop).picDmy Is ppicDmy And mcboDsps(lngLoop).lblDmy Is plblDmy Then

                    SetWindowLong(mcboDsps(lngLoop).cboDsp.Handle.ToInt32, GWL_WNDPROC, mcboDsps(lngLoop).oad1)
                    mcboDsps(lngLoop).intDel = -1
                Else

                    intKeep = intKeep + 1
                End If
            Next

            ' Compaction fills each flagged slot with the next unflagged entry after it and flags
            ' that source, so survivors move forward in order. Example with four entries and slots
            ' 1 and 2 removed: slot 1 takes entry 3, slot 2 takes entry 4, and slots 3 and 4 are
            ' left flagged for the truncation below.
            For lngLoop = 1 To mcboCount

                If mcboDsps(lngLoop).intDel = -1 Then

                    For lngLoop2 = lngLoop + 1 To mcboCount


                        If mcboDsps(lngLoop2).intDel <> -1 Then

                            ' A copied survivor brings its own intDel of 0 with it, so the slot it
                            ' fills counts as kept in later passes.
                            mcboDsps(lngLoop) = mcboDsps(lngLoop2)
                            mcboDsps(lngLoop2).intDel = -1
                            Exit For
                        End If
                    Next lngLoop2
                End If
            Next lngLoop
            ' Count and array bound both shrink to the survivor count; when nothing matched, the
            ' table keeps its size.
            mcboCount = intKeep

            ReDim Preserve mcboDsps(intKeep)

            ' Both cached indexes are cleared because entries may have moved to other slots; the
            ' next message sets them again.
            mlngCboIndex = 0
            mlngCboIndex2 = 0

        End If

        ' Returns -1 whether or not any entry matched.
        ExitComboMsg = -1
        Exit Function

    End Function

    'ComboShx用Combobox追加処理
    Public Function AddComboItem(ByRef pcboDsp As ComboBox, ByRef pstrDsp As String, ByRef pstrSmpl As String) As Object
        Dim lngIndex As Short
        Dim lngLoop As Short
        Dim lngEnd As Short
        Dim lngLenB As Short
        Dim lngLenB1 As Short
        Dim lngLenB2 As Short
        Dim strDsp As String
        Dim strDmp1 As String
        Dim strSpBar As String
        Dim lngLenB_SPBar As Short
        Dim strDmp2 As String
        Dim lngLenB2_Max As Short
        Dim strMax As String

        'パラメータチェック
        lngIndex = 0
        ' Finds the registered entry for the display combo; an unregistered combo makes the
        ' function return 0 and adds nothing.
        For lngLoop = 1 To mcboCount

            If mcboDsps(lngLoop).cboDsp Is pcboDsp Then
                lngIndex = lngLoop
                Exit For
            End If
        Next lngLoop

        '登録がなければエラー
        If lngIndex = 0 Then
            AddComboItem = 0
            Exit Function
        End If

        '配列の終わりを調べる
        lngEnd = UBound(mcboDsps(lngIndex).strCboList)

        '要素がなければコントロール幅を取得
        If lngEnd = 0 Then
            ' An empty list restarts the width bookkeeping, so the first item sets the maximum by
            ' itself.
            mcboDsps(lngIndex).lngStrMax1 = 0
            mcboDsps(lngIndex).lblDmy.Text = ""
        End If

        '1番目最大バイト数を取得し、後ろ埋め
        lngLenB2_Max = VBStrings.LenB(pstrDsp)

        '表示用Combobox

        '1番目が最大バイト数より大きいか取得
        If mcboDsps(lngIndex).lngStrMax1 < lngLenB2_Max Then

            '今までの要素の後ろ埋め
            For lngLoop = 1 To lngEnd

                ' When the new item is longer than every earlier one, each earlier entry is padded
                ' with single-byte spaces up to the new byte length; e.g. earlier entries of 4
                ' bytes and a new 6-byte item get 2 spaces each, so all entries keep one byte
                ' length.
                strDsp = mcboDsps(lngIndex).strCboList(lngLoop)

                '全角は２バイトとカウント
                lngLenB = VBStrings.LenB(strDsp)

                '後ろ埋め
                strDsp = strDsp & New String(" ", lngLenB2_Max - lngLenB)

                mcboDsps(lngIndex).strCboList(lngLoop) = strDsp
            Next

            '増やす
            lngEnd = lngEnd + 1
            ' The new item is stored as is, since its byte length already equals the new maximum.
            ReDim Preserve mcboDsps(lngIndex).strCboList(lngEnd)

            '保存（後ろ埋めなし）
            mcboDsps(lngIndex).strCboList(lngEnd) = pstrDsp
        Else
            ' Otherwise the new item is padded up to the current maximum; a 3-byte item against a
            ' maximum of 6 gets 3 spaces.
            strDsp = pstrDsp

            '全角は２バイトとカウント
            lngLenB = VBStrings.LenB(strDsp)

            '後ろ埋め
            strDsp = strDsp & New String(" ", mcboDsps(lngIndex).lngStrMax1 - lngLenB)

            lngEnd = lngEnd + 1
            ReDim Preserve mcboDsps(lngIndex).strCboList(lngEnd)
            mcboDsps(lngIndex).strCboList(lngEnd) = strDsp

            '１番目保存用
            lngLenB2_Max = mcboDsps(lngIndex).lngStrMax1

        End If

        ' The visible combo receives the unpadded text, so cboDsp item i corresponds to slot i + 1
        ' of both arrays, and the overlay built from slot 1 onward has the same indexes as cboDsp.
        mcboDsps(lngIndex).cboDsp.Items.Add(pstrDsp)

        '隠しコントロール用（サンプル文字列）
        strSpBar = "│"

        ' The bar's byte length is measured rather than assumed, so the cut position below follows
        ' whatever LenB reports for it.
        lngLenB_SPBar = VBStrings.LenB(strSpBar)

        lngLenB2 = 0
        strMax = ""
        lngEnd = UBound(mcboDsps(lngIndex).strCboList2)
        For lngLoop = 1 To lngEnd

            ' Each existing overlay line is rebuilt because its name part may just have been
            ' padded: MidB cuts the old line after the old maximum plus the bar, which recovers
            ' the sample. lngStrMax1 still holds the previous maximum here, which is why it is
            ' updated only after this loop. With a 2-byte bar and an old maximum of 4, bytes 7
            ' onward of the old line are its sample.
            strDsp = VBStrings.MidB(mcboDsps(lngIndex).strCboList2(lngLoop), mcboDsps(lngIndex).lngStrMax1 + lngLenB_SPBar + 1)

            mcboDsps(lngIndex).strCboList2(lngLoop) = mcboDsps(lngIndex).strCboList(lngLoop) & strSpBar & strDsp

            lngLenB = VBStrings.LenB(mcboDsps(lngIndex).strCboList2(lngLoop))

            ' Tracks the longest rebuilt line in bytes; strMax ends as the line DownCombo uses to
            ' size the overlay.
            If lngLenB2 < lngLenB Then

                lngLenB2 = lngLenB
                strMax = mcboDsps(lngIndex).strCboList2(lngLoop)
            End If
        Next lngLoop

        '隠しコンボボックスにもサンプルデータを挿入
        lngEnd = lngEnd + 1
        ' The new overlay line reads strCboList at the same index, which the first half of this
        ' function has just filled, so both arrays end with equal upper bounds.
        ReDim Preserve mcboDsps(lngIndex).strCboList2(lngEnd)
        mcboDsps(lngIndex).strCboList2(lngEnd) = mcboDsps(lngIndex).strCboList(lngEnd) & strSpBar & pstrSmpl

        lngLenB = VBStrings.LenB(mcboDsps(lngIndex).strCboList2(lngEnd))

        ' The new line takes part in the longest-line test too, so an item with a long sample can
        ' set the overlay width even when its name is short.
        If lngLenB2 < lngLenB Then
            lngLenB2 = lngLenB
            strMax = mcboDsps(lngIndex).strCboList2(lngEnd)
        End If

        '１番目保存
        mcboDsps(lngIndex).lngStrMax1 = lngLenB2_Max

        '２番目
        mcboDsps(lngIndex).strMax1 = strMax


        ' -1 signals that the item was added to both the visible combo and the lists.
        AddComboItem = -1

        Exit Function

    End Function

    'ComboShx用ドロップダウン処理（マウス）
    Public Function DownCombo() As Integer
        Dim lngLoop As Short
        Dim lngScrTop As Integer
        Dim lngScrLeft As Integer
        Dim pobjParent As Object


        '既存メニューを非表示
        Dim lngIndex As Integer
        ' Acts on the entry WindowProc1 stored just before calling this method.
        lngIndex = mlngCboIndex
        Dim lngLoop1 As Short
        With mcboDsps(lngIndex)
            ' The overlay is refilled on every opening, so it reflects items added since the last
            ' time it was shown.
            .cboDmy.Items.Clear()
            For lngLoop1 = 1 To UBound(.strCboList2)
                .cboDmy.Items.Add(.strCboList2(lngLoop1))
            Next
        End With 'mcboDsps(lngIndex)

        '幅変更
        mcboDsps(lngIndex).lblDmy.Text = mcboDsps(lngIndex).strMax1
        ' The label holds the longest overlay line, and its Width after that text is set becomes
        ' the width of the picture box and overlay combo; the pixel-to-twip-to-pixel round trip
        ' leaves the value in pixels.
        mcboDsps(lngIndex).picDmy.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(mcboDsps(lngIndex).lblDmy.Width))
        mcboDsps(lngIndex).cboDmy.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(mcboDsps(lngIndex).lblDmy.Width))


        '初期値
        'Form のコントロールを調べる再帰的処理

        pobjParent = mcboDsps(lngIndex).cboDsp
        ' Starts from the display combo's own offset in twips and adds each container's offset
        ' while climbing Parent; the climb stops at the overlay combo's parent, so the sum is the
        ' display combo's position in the overlay's coordinates. A combo at Left 10 px inside a
        ' panel at Left 50 px, on the form that holds the overlay, gives 60 px.
        lngScrTop = VB6.PixelsToTwipsY(mcboDsps(lngIndex).cboDsp.Top)
        lngScrLeft = VB6.PixelsToTwipsX(mcboDsps(lngIndex).cboDsp.Left)

        ' The climb also stops on reaching a Form, so a display combo with no container in common
        ' with the overlay is measured up to its form.
        Do While TypeOf pobjParent Is System.Windows.Forms.Form = False

            pobjParent = pobjParent.Parent

            If pobjParent Is mcboDsps(lngIndex).cboDmy.Parent Then
                Exit Do
            End If

            lngScrTop = lngScrTop + VB6.PixelsToTwipsY(pobjParent.Top)
            lngScrLeft = lngScrLeft + VB6.PixelsToTwipsX(pobjParent.Left)
        Loop

        '最上位Formに出ない場合
        Do While TypeOf pobjParent Is System.Windows.Forms.Form = False


            ' Continues to the top-level Form, whose Left is needed for the screen-edge test
            ' below; pobjParent is declared Object, so Parent, Top and Left are resolved late
            ' under Option Strict Off.
            pobjParent = pobjParent.Parent
        Loop

        ' The picture box and overlay combo are placed exactly over the display combo before the
        ' right-edge check may move them.
        mcboDsps(lngIndex).picDmy.Top = VB6.TwipsToPixelsY(lngScrTop)
        mcboDsps(lngIndex).cboDmy.Top = VB6.TwipsToPixelsY(lngScrTop)
        mcboDsps(lngIndex).picDmy.Left = VB6.TwipsToPixelsX(lngScrLeft)
        mcboDsps(lngIndex).cboDmy.Left = VB6.TwipsToPixelsX(lngScrLeft)


        ' When the overlay would pass the right edge of the primary screen, it is moved left so
        ' that it ends cSPACE twips before that edge; the picture box gets the same test on its
        ' own width below.
        If pobjParent.Left + VB6.PixelsToTwipsX(mcboDsps(lngIndex).cboDmy.Width) + lngScrLeft > VB6.PixelsToTwipsX(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) Then

            mcboDsps(lngIndex).cboDmy.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) - pobjParent.Left - VB6.PixelsToTwipsX(mcboDsps(lngIndex).cboDmy.Width) - cSPACE)
        End If

        If pobjParent.Left + VB6.PixelsToTwipsX(mcboDsps(lngIndex).picDmy.Width) + lngScrLeft > VB6.PixelsToTwipsX(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) Then

            mcboDsps(lngIndex).picDmy.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) - pobjParent.Left - VB6.PixelsToTwipsX(mcboDsps(lngIndex).picDmy.Width) - cSPACE)
        End If


        pobjParent = Nothing

        ' The selections line up because the overlay holds the same items in the same order as the
        ' display combo.
        mcboDsps(lngIndex).cboDmy.SelectedIndex = mcboDsps(lngIndex).cboDsp.SelectedIndex

        '非表示メニュー  表示
        mcboDsps(lngIndex).cboDsp.Focus()
        ' Focus stays on the display combo while the overlay is shown, so the arrow and Enter keys
        ' keep arriving at WindowProc1 and are handled by KeyCombo.
        mcboDsps(lngIndex).cboDmy.Visible = True
        mcboDsps(lngIndex).picDmy.Visible = True
        Dim lngret1 As Integer
        ' wParam 1 asks the overlay combo to open its list; the return value is not used.
        lngret1 = SendMessage(mcboDsps(lngIndex).cboDmy.Handle.ToInt32, CB_SHOWDROPDOWN, 1, CStr(0))
    End Function

    'ComboShx用キーイベント処理（キー入力）
    Public Function KeyCombo(ByVal uMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        If uMsg = WM_KEYDOWN Then

            If wParam = VK_DOWN Then

                Dim lngIndex As Integer
                Dim lngRet As Integer
                Dim blnOpen As Boolean

                ' Uses the entry WindowProc1 identified for this key; the same lookup is repeated
                ' in each key branch.
                lngIndex = mlngCboIndex

                ' CB_GETDROPPEDSTATE returns 1 while the overlay list is open; only then can the
                ' user have moved the overlay's highlight, so that selection is copied to the
                ' display combo before stepping.
                lngRet = SendMessage(mcboDsps(lngIndex).cboDmy.Handle.ToInt32, CB_GETDROPPEDSTATE, 0, CStr(0))

                If lngRet = 1 Then

                    '選択テキスト合わせ
                    If mcboDsps(lngIndex).cboDsp.SelectedIndex <> mcboDsps(lngIndex).cboDmy.SelectedIndex Then

                        mcboDsps(lngIndex).cboDsp.SelectedIndex = mcboDsps(lngIndex).cboDmy.SelectedIndex
                    End If
                End If

                '最後でなければ下へ
                If mcboDsps(lngIndex).cboDsp.SelectedIndex + 1 < mcboDsps(lngIndex).cboDsp.Items.Count Then

                    ' Steps down one item unless already on the last; with 3 items, index 2 stays
                    ' at 2, and -1 (nothing selected) becomes 0.
                    mcboDsps(lngIndex).cboDsp.SelectedIndex = mcboDsps(lngIndex).cboDsp.SelectedIndex + 1
                End If

                ' When the overlay is open its highlight is moved to the new position, so both
                ' combos show the same item after each key press.
                If lngRet = 1 Then

                    '選択テキスト合わせ
                    mcboDsps(lngIndex).cboDmy.SelectedIndex = mcboDsps(lngIndex).cboDsp.SelectedIndex
                End If


            ElseIf wParam = VK_UP Then

                Dim lngIndex As Integer
                Dim lngRet As Integer
                Dim blnOpen As Boolean

                lngIndex = mlngCboIndex

                ' Same open-state check as for the down arrow, so the step starts from the
                ' overlay's highlight when the list is open.
                lngRet = SendMessage(mcboDsps(lngIndex).cboDmy.Handle.ToInt32, CB_GETDROPPEDSTATE, 0, CStr(0))


                If lngRet = 1 Then

                    '選択テキスト合わせ
                    If mcboDsps(lngIndex).cboDsp.SelectedIndex <> mcboDsps(lngIndex).cboDmy.SelectedIndex Then

                        mcboDsps(lngIndex).cboDsp.SelectedIndex = mcboDsps(lngIndex).cboDmy.SelectedIndex
                    End If
                End If

                '先頭でなければ上へ
                If mcboDsps(lngIndex).cboDsp.SelectedIndex > 0 Then

                    ' Steps up one item; index 0 and -1 (nothing selected) both fail the test
                    ' above and leave the selection where it is.
                    mcboDsps(lngIndex).cboDsp.SelectedIndex = mcboDsps(lngIndex).cboDsp.SelectedIndex - 1
                End If


                If lngRet = 1 Then

                    '選択テキスト合わせ
                    mcboDsps(lngIndex).cboDmy.SelectedIndex = mcboDsps(lngIndex).cboDsp.SelectedIndex
                End If

            ElseIf wParam = VK_RETURN Then

                Dim lngIndex As Integer
                Dim lngRet As Integer
                Dim blnOpen As Boolean

                lngIndex = mlngCboIndex


                ' Enter only matters while the overlay is open; when it is closed this key does
                ' nothing here.
                lngRet = SendMessage(mcboDsps(lngIndex).cboDmy.Handle.ToInt32, CB_GETDROPPEDSTATE, 0, CStr(0))

                '開いていれば
                If lngRet = 1 Then

                    '選択テキスト合わせ
                    If mcboDsps(lngIndex).cboDsp.SelectedIndex <> mcboDsps(lngIndex).cboDmy.SelectedIndex Then

                        mcboDsps(lngIndex).cboDsp.SelectedIndex = mcboDsps(lngIndex).cboDmy.SelectedIndex
                    End If

                    '選択した項目を確定するため、ドロップダウンを閉じる
                    Dim lngret1 As Integer
                    ' wParam 0 closes the overlay list after its selection has been copied to the
                    ' display combo.
                    lngret1 = SendMessage(mcboDsps(lngIndex).cboDmy.Handle.ToInt32, CB_SHOWDROPDOWN, 0, CStr(0))
                    Exit Function
                End If

            End If

        ElseIf uMsg = WM_KEYUP Then

            'Nothing
        End If

    End Function

    'ComboShx用イベント処理（クリック項目選択時）
    Public Function ClickComboDmy() As Integer
        'クリック項目選択時


        If mlngCboIndex > 0 Then

            ' Copies the overlay's selection to the display combo by index, which works because
            ' both lists hold the same items in the same order, then returns focus to the display
            ' combo; with mlngCboIndex 0 nothing happens.
            mcboDsps(mlngCboIndex).cboDsp.SelectedIndex = mcboDsps(mlngCboIndex).cboDmy.SelectedIndex
            mcboDsps(mlngCboIndex).cboDsp.Focus()
        End If
    End Function

    'ComboShx用LostFocusイベント処理
    Public Function LostFocusCombo() As Integer
        Dim lngIndex As Integer
        Dim lngret1 As Integer

        ' Closes the overlay list of the last identified combo; with no combo identified nothing
        ' is sent.
        If mlngCboIndex > 0 Then

            '閉じる
            lngIndex = mlngCboIndex
            lngret1 = SendMessage(mcboDsps(lngIndex).cboDmy.Handle.ToInt32, CB_SHOWDROPDOWN, 0, CStr(0))
        End If
    End Function

    '台帳作成時間のＤＢアクセス処理
    Public Function pGetCmbTyousaTime(ByRef rmusrTyousaTime() As typCodeData) As Short
        Dim intCount As Short
        Dim intLoop As Short
        Dim strDmp As String

        On Error GoTo ErrorHandler


        pIniCombHensu(rmusrTyousaTime)


        ' Builds one entry per year from the start value to the end value inclusive: a start of 16
        ' and an end of 18 give 3 entries in slots 1 to 3. Start or end text that is not numeric
        ' makes CShort fail, which lands in ErrorHandler and returns 0.
        intCount = (CShort(gstrTyousaTimeE) - CShort(gstrTyousaTimeS)) + 1
        ReDim Preserve rmusrTyousaTime(intCount)

        For intLoop = 1 To intCount


            ' Codes are the Western years of the labels: 平成 year 16 is 2004.
            rmusrTyousaTime(intLoop).intCode = 1987 + CShort(gstrTyousaTimeS) + intLoop
            ' The label for slot n uses the start year plus n - 1, turned into full-width digits
            ' by StrConv Wide, so a start of 16 labels slot 1 as 平成１６年度.
            strDmp = "平成" & StrConv(CStr(CDbl(gstrTyousaTimeS) + intLoop - 1), VbStrConv.Wide) & "年度"
            rmusrTyousaTime(intLoop).strNaiyou = strDmp
        Next

        ' -1 means the array was filled; 0 from ErrorHandler means a conversion or resize failed
        ' partway.
        pGetCmbTyousaTime = -1
        Exit Function

ErrorHandler:

        '失敗した
        pGetCmbTyousaTime = 0
        Exit Function
    End Function

    '構造体のIndexを得る(Code情報)
    Public Function pGetCodeToIndex(ByRef rintCode As Short, ByRef rusrbuff() As typCodeData) As Short
        Dim intLoop As Short

        ' An upper bound of 0 is treated as an empty list and returns -1 without looking at slot
        ' 0; otherwise every slot from 0 up is scanned and the first equal code wins, so duplicate
        ' codes resolve to the lowest index.
        If UBound(rusrbuff) = 0 Then
            pGetCodeToIndex = -1
            Exit Function
        End If

        For intLoop = 0 To UBound(rusrbuff)
            If rusrbuff(intLoop).intCode = rintCode Then
                pGetCodeToIndex = intLoop
                Exit Function
            End If

        Next

        pGetCodeToIndex = -1

    End Function

    '構造体のIndexを得る(発注Code情報)
    Public Function pGetHatyuCodeToIndex(ByRef rstrCode As String, ByRef rusrbuff() As typStrCodeData) As Short
        Dim intLoop As Short

        ' Same rule as pGetCodeToIndex, comparing strCode text exactly; a bound of 0 or no match
        ' returns -1.
        If UBound(rusrbuff) = 0 Then
            pGetHatyuCodeToIndex = -1
            Exit Function
        End If

        For intLoop = 0 To UBound(rusrbuff)
            If rusrbuff(intLoop).strCode = rstrCode Then
                pGetHatyuCodeToIndex = intLoop
                Exit Function
            End If

        Next

        pGetHatyuCodeToIndex = -1

    End Function


    '構造体のIndexを得る(場所Code情報)
    Public Function pGetBasyoCodeToIndex(ByRef rstrCode As String, ByRef rusrbuff() As typStrCodeData) As Short
        Dim intLoop As Short

        ' Same search as pGetHatyuCodeToIndex over a separate list; returns the first matching
        ' index or -1.
        If UBound(rusrbuff) = 0 Then
            pGetBasyoCodeToIndex = -1
            Exit Function
        End If

        For intLoop = 0 To UBound(rusrbuff)
            If rusrbuff(intLoop).strCode = rstrCode Then
                pGetBasyoCodeToIndex = intLoop
                Exit Function
            End If

        Next

        pGetBasyoCodeToIndex = -1

    End Function

    '実存チェック
    Public Function pGetDBIsHit(ByRef rusrKensakuInfo As typKensakuInfo, ByRef rblnHit As Boolean) As Short
        Dim rstr As OleDbDataReader
        Dim rstr2 As OleDbDataReader

        Dim lngret As Integer
        Dim cnt As Short
        Dim cnt2 As Short
        Dim strKek As String
        Dim strKekSel As String
        Dim strKekChk As String

        Dim strKouji(6) As String
        Dim strResult(6) As String
        Dim dt As DataTable

        strKek = ""
        strKekSel = ""
        strKekChk = ""
        rstr = Nothing
        dt = Nothing
        rstr2 = Nothing

        ' Names of the construction columns whose values are read from each row; the loop below
        ' copies only the first five, so strResult(6) is never filled.
        strKouji(1) = "C_DAIB"
        strKouji(2) = "C_CHUB"
        strKouji(3) = "C_SYOB"
        strKouji(4) = "C_SAIB"
        strKouji(5) = "ENTRY_DATE"
        strKouji(6) = "SURVEY_RANK"

        On Error GoTo ErrorHandler


        '工事件数

        'SQL文の作成
        Call pGetKoujiSQLString(rusrKensakuInfo, strKek)

        ' rblnHit starts False and becomes True on the first construction row that qualifies,
        ' which also ends the scan.
        rblnHit = False
        lngret = gclsDB.DataReader(0, strKek, rstr)

        Do While rstr.Read = True

            ' When intDoryoExist is 2, a construction row counts only if a mud query built for its
            ' keys returns a row; with any other value the first construction row returned counts.
            If rusrKensakuInfo.intDoryoExist = 2 Then
                '土量情報有りの場合、土量の件数も存在チェック

                For cnt = 1 To 5

                    ' Copies the four organisation codes and ENTRY_DATE of the current row as text
                    ' to build the follow-up queries.
                    strResult(cnt) = gclsDB.GetByString(rstr.Item(strKouji(cnt)))
                Next

                cnt = 0
                'SQL文の作成
                Call pGetKoujiSQLStringSel(strResult, rusrKensakuInfo.intDeleteFlg, strKekSel)

                dt = gclsDB.GetDataTable(strKekSel)

                ' pGetKoujiSQLStringSel matches only the first five keys, so this count is how
                ' many construction rows share them across survey ranks and delete states under
                ' rintDelete; it decides whether pChkDoryoExistSQLString gets 1 or 2, and any
                ' other count skips the mud check for that row.
                cnt = dt.Rows.Count

                If cnt = 1 Then

                    'SQL文の作成
                    Call pChkDoryoExistSQLString(strResult, 1, strKekChk)

                    lngret = gclsDB.DataReader(1, strKekChk, rstr2)

                    ' A single mud row is enough; the reader is closed before leaving the loop.
                    If rstr2.Read = True Then
                        rblnHit = True
                        rstr2.Close()
                        'DBの切断
                        rstr2 = Nothing

                        Exit Do
                    End If

                    rstr2.Close()
                    'DBの切断
                    rstr2 = Nothing

                ElseIf cnt = 2 Then
                    'SQL文の作成
                    Call pChkDoryoExistSQLString(strResult, 2, strKekChk)

                    lngret = gclsDB.DataReader(1, strKekChk, rstr2)

                    If rstr2.Read = True Then

                        rblnHit = True
                        rstr2.Close()
                        rstr2 = Nothing

                        Exit Do
                    End If

                    rstr2.Close()
                    rstr2 = Nothing

                End If
            Else
                'なんでもよし
                rblnHit = True
                Exit Do
            End If
        Loop


        ' Reaching here with no qualifying row leaves rblnHit False and still returns -1, since
        ' the lookup itself succeeded; an error anywhere jumps to ErrorHandler and returns 0.
        rstr.Close()
        rstr = Nothing

        pGetDBIsHit = -1
        Exit Function

ErrorHandler:

        pGetDBIsHit = 0
        Exit Function
    End Function

    '工事データSQLselect(キー指定あり)
    Public Function pGetKoujiSQLStringSel2(ByRef rstrKeyData() As String, ByRef rintDelete As Short, ByRef rstrSQL As String) As Short
        Dim strHen(6) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String
        Dim intCnt As Short

        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        ' Selects one construction row's display columns together with names taken from the
        ' organisation, address, kind and information-rank tables.
        strSQL = "SELECT "
        strSQL = strSQL & strKouji & ".CONSTRUCTION_ID"
        strSQL = strSQL & ",SOSHIKI_SYOBUNRUI.N_SYOB"
        strSQL = strSQL & ",SOSHIKI_SAIBUNRUI.N_SAIB"
        strSQL = strSQL & "," & strKouji & ".SURVEY_RANK"
        strSQL = strSQL & ",HD_CONSTRUCTION_KIND_CODE.CONSTRUCTION_KIND_CONTENTS"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_NAME"
        strSQL = strSQL & ",HD_ADDRESS_CODE_MASTER.STATE_NAME"
        strSQL = strSQL & ",HD_ADDRESS_CODE_MASTER.MUNICIPALITIES_NAME"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_ADDRESS"
        strSQL = strSQL & "," & strKouji & ".CHARGE_AREA"
        strSQL = strSQL & "," & strKouji & ".TEL_NO"
        strSQL = strSQL & "," & strKouji & ".FAX_NO"
        strSQL = strSQL & ",HD_INFORMATION_RANK.INFORMATION_CONTENTS"
        strSQL = strSQL & "," & strKouji & ".DELETE_FLAG"
        strSQL = strSQL & "," & strKouji & ".ORDER_MONEY"

        strSQL = strSQL & " FROM "
        ' Each INNER JOIN wraps the next in parentheses down to DC_CONSTRUCTION, and the ON
        ' clauses close outward in reverse order; a construction row without a match in any one of
        ' these tables drops out of the result.
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & "(HD_ADDRESS_CODE_MASTER"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & "(HD_CONSTRUCTION_KIND_CODE"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & "(HD_INFORMATION_RANK"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & strKouji
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_INFORMATION_RANK.INFORMATION_RANK = DC_CONSTRUCTION.INFORMATION_RANK)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_CONSTRUCTION_KIND_CODE.CONSTRUCTION_KIND_CODE = DC_CONSTRUCTION.CONSTRUCTION_KIND_CODE)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        ' The address master is matched on both JIS code columns, so both must match for a row to
        ' join.
        strSQL = strSQL & "(HD_ADDRESS_CODE_MASTER.ADDRESS_JISCODE1 = DC_CONSTRUCTION.ADDRESS_JISCODE1) AND "
        strSQL = strSQL & "(HD_ADDRESS_CODE_MASTER.ADDRESS_JISCODE2 = DC_CONSTRUCTION.ADDRESS_JISCODE2)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        ' The fine-level organisation table is matched on all four codes and the small-level table
        ' below on the first three.
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_DAIB = DC_CONSTRUCTION.C_DAIB) AND "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_CHUB = DC_CONSTRUCTION.C_CHUB) AND "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_SYOB = DC_CONSTRUCTION.C_SYOB) AND "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_SAIB = DC_CONSTRUCTION.C_SAIB)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI.C_DAIB = DC_CONSTRUCTION.C_DAIB) AND "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI.C_CHUB = DC_CONSTRUCTION.C_CHUB) AND "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI.C_SYOB = DC_CONSTRUCTION.C_SYOB)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " WHERE "

        ' Keys 1 to 5 are compared as quoted text, and SURVEY_RANK follows as an unquoted number;
        ' keys "1", "23", "45", "6789", an entry date and "2" end the clause with
        ' DC_CONSTRUCTION.SURVEY_RANK=2.
        For intCnt = 1 To 5


            If intCnt = 1 Then

                strSQL = strSQL & strKouji & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            Else

                strSQL = strSQL & " AND " & strKouji & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            End If
        Next intCnt

        'LoopのIntCntが６になっている
        strSQL = strSQL & " AND " & strKouji & "." & strHen(intCnt) & "=" & pSqlNumber(rstrKeyData(intCnt)) & ""

        ' A negative rintDelete leaves rows of every delete state in the result; 0 or more keeps
        ' only rows whose DELETE_FLAG equals it.
        If rintDelete >= 0 Then

            strSQL = strSQL & " AND " & strKouji & ".DELETE_FLAG=" & rintDelete
        End If

        rstrSQL = strSQL

        pGetKoujiSQLStringSel2 = -1
    End Function

    '土量データSQLselect(キー指定あり）
    'EXCEL Outputで使用
    Public Function pGetDoryoSQLStringSel(ByRef rstrKeyData() As String, ByRef rusrKensakuInfo As typKensakuInfo, ByRef rstrSQL As String) As Short
        Dim strHen(6) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String
        Dim intCnt As Short

        Dim strWhere As String

        strWhere = ""

        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        ' Reads the mud rows of one construction with code columns replaced by their lookup names,
        ' for the Excel output.
        strSQL = "SELECT "
        strSQL = strSQL & strDoryo & ".MUD_ID"
        strSQL = strSQL & ",HD_CARRY_CODE.CARRY_CONTENTS"
        strSQL = strSQL & "," & strDoryo & ".MUD_CONSTRUCTION_START"
        strSQL = strSQL & "," & strDoryo & ".MUD_CONSTRUCTION_END"
        strSQL = strSQL & ",HD_MUD_KIND_CODE.MUD_KIND_NAME"
        strSQL = strSQL & "," & strDoryo & ".MUD_KIND_NAME"
        strSQL = strSQL & ",HD_ADJUSTMENT_CONDITION.ADJUSTMENT_CONTENTS"
        strSQL = strSQL & ",HD_CARRY_USE_CODE.CARRY_USE_CONTENTS"
        strSQL = strSQL & ",HD_APPOINT_DISPOSE_CODE.APPOINT_DISPOSE_NAME"
        strSQL = strSQL & "," & strDoryo & ".MUD_QUANTITY"


        ' When key 6 (survey rank) is the text "2", five more columns and three more lookup tables
        ' are added; the same test guards the extra opening parentheses in FROM and their ON
        ' clauses below, so the three blocks must change together to keep the parentheses
        ' balanced.
        If rstrKeyData(6) = CStr(2) Then
            strSQL = strSQL & ",HD_CONSTRUCTION_ADJUSTMENT.ADJUSTMENT_CONTENTS"
            strSQL = strSQL & ",HD_CARRY_LAST_CODE.CARRY_LAST_CONTENTS"
            strSQL = strSQL & ",HD_UNREAL_REASON_CODE.UNREAL_REASON_CONTENTS"
            strSQL = strSQL & "," & strDoryo & ".ADJUSTMENT_CONTENTS AS SONOTA1"
            strSQL = strSQL & "," & strDoryo & ".CARRY_LAST_CONTENTS AS SONOTA2"

        End If

        strSQL = strSQL & " FROM "

        If rstrKeyData(6) = CStr(2) Then
            strSQL = strSQL & "(HD_UNREAL_REASON_CODE"
            strSQL = strSQL & " RIGHT JOIN "
            strSQL = strSQL & "(HD_CARRY_LAST_CODE"
            strSQL = strSQL & " RIGHT JOIN "
            strSQL = strSQL & "(HD_CONSTRUCTION_ADJUSTMENT"
            strSQL = strSQL & " RIGHT JOIN "

        End If

        ' RIGHT JOINs keep every matching DC_MUD row even when a code has no lookup row; the name
        ' columns are then Null instead of the row being dropped.
        strSQL = strSQL & "(HD_APPOINT_DISPOSE_CODE"
        strSQL = strSQL & " RIGHT JOIN "
        strSQL = strSQL & "(HD_CARRY_USE_CODE"
        strSQL = strSQL & " RIGHT JOIN "
        strSQL = strSQL & "(HD_ADJUSTMENT_CONDITION"
        strSQL = strSQL & " RIGHT JOIN "
        strSQL = strSQL & "(HD_MUD_KIND_CODE"
        strSQL = strSQL & " RIGHT JOIN "
        strSQL = strSQL & "(HD_CARRY_CODE"
        strSQL = strSQL & " RIGHT JOIN "
        strSQL = strSQL & strDoryo
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_CARRY_CODE.CARRY_CODE = " & strDoryo & ".CARRY_CODE)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_MUD_KIND_CODE.MUD_KIND_CODE = " & strDoryo & ".MUD_KIND_CODE)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_ADJUSTMENT_CONDITION.ADJUSTMENT_CONDITION = " & strDoryo & ".ADJUSTMENT_CONDITION)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_CARRY_USE_CODE.CARRY_USE_CODE = " & strDoryo & ".CARRY_USE_CODE)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_APPOINT_DISPOSE_CODE.APPOINT_DISPOSE_CODE = " & strDoryo & ".APPOINT_DISPOSE_CODE)"
        strSQL = strSQL & ")"

        If rstrKeyData(6) = CStr(2) Then
            strSQL = strSQL & " ON "
            strSQL = strSQL & "(HD_CONSTRUCTION_ADJUSTMENT.CONSTRUCTION_ADJUSTMENT = " & strDoryo & ".CONSTRUCTION_ADJUSTMENT)"
            strSQL = strSQL & ")"
            strSQL = strSQL & " ON "
            ' The carry-destination lookup is matched on three columns, so its name appears only
            ' when adjustment, carry code and destination code all match.
            strSQL = strSQL & "(HD_CARRY_LAST_CODE.CONSTRUCTION_ADJUSTMENT = " & strDoryo & ".CONSTRUCTION_ADJUSTMENT) AND "
            strSQL = strSQL & "(HD_CARRY_LAST_CODE.CARRY_CODE = " & strDoryo & ".CARRY_CODE) AND "
            strSQL = strSQL & "(HD_CARRY_LAST_CODE.CARRY_LAST_CODE = " & strDoryo & ".CARRY_LAST)"
            strSQL = strSQL & ")"
            strSQL = strSQL & " ON "
            strSQL = strSQL & "(HD_UNREAL_REASON_CODE.UNREAL_REASON_CODE = " & strDoryo & ".UNREAL_REASON_CODE)"
            strSQL = strSQL & ")"
        End If

        strSQL = strSQL & " WHERE "
        'LoopのIntCntが６になっている
        For intCnt = 1 To 5


            ' Here each of the first five conditions carries its own trailing AND, so the sixth
            ' condition is appended without a prefix.
            strSQL = strSQL & strDoryo & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'" & " AND "
        Next intCnt
        strSQL = strSQL & strDoryo & "." & strHen(intCnt) & "=" & pSqlNumber(rstrKeyData(intCnt)) & ""

        ' Extra conditions from the search settings are appended only when pGetDoryoSQLWhere
        ' returns non-empty text.
        Call pGetDoryoSQLWhere(rusrKensakuInfo, strWhere)

        If Len(strWhere) > 0 Then

            strSQL = strSQL & " AND " & strWhere
        End If

        rstrSQL = strSQL

        pGetDoryoSQLStringSel = -1
    End Function

    '工事データSQLselect(キー指定あり）
    Public Function pGetKoujiSQLStringSel(ByRef rstrKeyData() As String, ByRef rintDelete As Short, ByRef rstrSQL As String) As Short
        Dim strHen(6) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String
        Dim intCnt As Short

        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        strSQL = "SELECT "
        strSQL = strSQL & strKouji & ".CONSTRUCTION_ID"
        strSQL = strSQL & ",SOSHIKI_SYOBUNRUI.N_SYOB"
        strSQL = strSQL & ",SOSHIKI_SAIBUNRUI.N_SAIB"
        strSQL = strSQL & ",HD_CONSTRUCTION_KIND_CODE.CONSTRUCTION_KIND_CONTENTS"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_NAME"
        strSQL = strSQL & ",HD_ADDRESS_CODE_MASTER.STATE_NAME"
        strSQL = strSQL & ",HD_ADDRESS_CODE_MASTER.MUNICIPALITIES_NAME"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_ADDRESS"
        strSQL = strSQL & "," & strKouji & ".DELETE_FLAG"

        ' SURVEY_RANK is selected so callers can tell the rows of different ranks apart.
        strSQL = strSQL & "," & strKouji & ".SURVEY_RANK"

        strSQL = strSQL & " FROM "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & "(HD_ADDRESS_CODE_MASTER"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & "(HD_CONSTRUCTION_KIND_CODE"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & strKouji
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_CONSTRUCTION_KIND_CODE.CONSTRUCTION_KIND_CODE = DC_CONSTRUCTION.CONSTRUCTION_KIND_CODE)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_ADDRESS_CODE_MASTER.ADDRESS_JISCODE1 = DC_CONSTRUCTION.ADDRESS_JISCODE1) AND "
        strSQL = strSQL & "(HD_ADDRESS_CODE_MASTER.ADDRESS_JISCODE2 = DC_CONSTRUCTION.ADDRESS_JISCODE2)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_DAIB = DC_CONSTRUCTION.C_DAIB) AND "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_CHUB = DC_CONSTRUCTION.C_CHUB) AND "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_SYOB = DC_CONSTRUCTION.C_SYOB) AND "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_SAIB = DC_CONSTRUCTION.C_SAIB)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI.C_DAIB = DC_CONSTRUCTION.C_DAIB) AND "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI.C_CHUB = DC_CONSTRUCTION.C_CHUB) AND "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI.C_SYOB = DC_CONSTRUCTION.C_SYOB)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " WHERE "
        ' Only the first five keys are matched, so every survey rank of the construction comes
        ' back, ordered by SURVEY_RANK; key slot 6 is never read, and pGetDBIsHit relies on the
        ' row count of this query.
        For intCnt = 1 To 5


            If intCnt = 1 Then

                strSQL = strSQL & strKouji & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            Else

                strSQL = strSQL & " AND " & strKouji & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            End If
        Next intCnt

        If rintDelete >= 0 Then

            strSQL = strSQL & " AND " & strKouji & ".DELETE_FLAG=" & rintDelete
        End If

        strSQL = strSQL + " ORDER BY "
        strSQL = strSQL + strKouji & ".SURVEY_RANK"

        rstrSQL = strSQL

        pGetKoujiSQLStringSel = -1
    End Function

    '工事データSQLselect(キー指定あり）フォルダアウト用
    Public Function pGetKoujiSQLStringSelFOut(ByRef rstrKeyData() As String, ByRef rstrSQL As String) As Short
        Dim strHen(6) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String
        Dim intCnt As Short

        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        ' Reads the raw construction columns, codes rather than lookup names, for every rank and
        ' delete state of the five keys, ordered by rank.
        strSQL = "SELECT "
        strSQL = strSQL & strKouji & ".C_DAIB"
        strSQL = strSQL & "," & strKouji & ".C_CHUB"
        strSQL = strSQL & "," & strKouji & ".C_SYOB"
        strSQL = strSQL & "," & strKouji & ".C_SAIB"
        strSQL = strSQL & "," & strKouji & ".ENTRY_DATE"
        strSQL = strSQL & "," & strKouji & ".UPDATE_DATE"
        strSQL = strSQL & "," & strKouji & ".SURVEY_RANK"
        strSQL = strSQL & "," & strKouji & ".AREA_CODE"
        strSQL = strSQL & "," & strKouji & ".SURVEY_YEAR"
        strSQL = strSQL & "," & strKouji & ".DELETE_FLAG"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_ID"
        strSQL = strSQL & "," & strKouji & ".TEL_NO"
        strSQL = strSQL & "," & strKouji & ".FAX_NO"
        strSQL = strSQL & "," & strKouji & ".INSIDE_NO"
        strSQL = strSQL & "," & strKouji & ".CHARGE_AREA"
        strSQL = strSQL & "," & strKouji & ".CHARGE_POST"
        strSQL = strSQL & "," & strKouji & ".CHARGE_NAME"
        strSQL = strSQL & "," & strKouji & ".CHARGE_E_MAIL_ADDRESS"
        strSQL = strSQL & "," & strKouji & ".INFORMATION_RANK"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_KIND_CODE"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_NAME"
        strSQL = strSQL & "," & strKouji & ".ORDER_MONEY"
        strSQL = strSQL & "," & strKouji & ".ADDRESS_JISCODE1"
        strSQL = strSQL & "," & strKouji & ".ADDRESS_JISCODE2"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_ADDRESS"
        strSQL = strSQL & "," & strKouji & ".SI_SECOND_MESH"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_LATITUDE"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_LONGITUDE"
        strSQL = strSQL & "," & strKouji & ".TEMPORARY_PUT_CODE"
        strSQL = strSQL & " FROM "
        strSQL = strSQL & strKouji
        strSQL = strSQL & " WHERE "

        For intCnt = 1 To 5


            If intCnt = 1 Then

                strSQL = strSQL & strKouji & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            Else

                strSQL = strSQL & " AND " & strKouji & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            End If
        Next intCnt

        strSQL = strSQL + " ORDER BY "
        strSQL = strSQL + strKouji & ".SURVEY_RANK"

        rstrSQL = strSQL

        pGetKoujiSQLStringSelFOut = -1
    End Function

    '土量データSQLselectフォルダアウト用
    Public Function pGetFOutData(ByRef rusrData() As typFOut) As Short
        Dim intStart As Short

        intStart = 1

        ' The caller's array must have index 41 or more. Slot positions matter because the import
        ' builders test strField and index ranges: slot 1 must be KIKAN1, and slots 2, 4 and 7
        ' supply the entry date, rank and mud number that pInsertDoryoSQLString reads directly.
        rusrData(intStart).strName = "機関コード"
        rusrData(intStart + 1).strName = "新規登録日時"
        rusrData(intStart + 2).strName = "更新登録日時"
        rusrData(intStart + 3).strName = "調査ランク"
        rusrData(intStart + 4).strName = "施工場所住所コード" & "（地区エリア）"
        rusrData(intStart + 5).strName = "調査年"
        rusrData(intStart + 6).strName = "土量NO"
        rusrData(intStart + 7).strName = "削除フラッグ"

        ' GC_STARTKOUJIFOUT is 1, the same start as above, so these headings continue at slot 9.
        intStart = GC_STARTKOUJIFOUT

        'ComboBoxなしのNA禁止情報
        rusrData(intStart + 8).strName = "ユーザID"

        'CoboBox有りの情報（工事）
        rusrData(intStart + 9).strName = "機関名称"
        rusrData(intStart + 10).strName = "電話番号"
        rusrData(intStart + 11).strName = "ＦＡＸ番号"
        rusrData(intStart + 12).strName = "内線番号"
        rusrData(intStart + 13).strName = "部課係名"
        rusrData(intStart + 14).strName = "役職名"
        rusrData(intStart + 15).strName = "担当者名"
        rusrData(intStart + 16).strName = "E-Mailアドレス"
        rusrData(intStart + 17).strName = "情報ランク"
        rusrData(intStart + 18).strName = "工事種類"
        rusrData(intStart + 19).strName = "工事名称"
        rusrData(intStart + 20).strName = "請負金額"
        rusrData(intStart + 21).strName = "施工場所住所コード"
        rusrData(intStart + 22).strName = "施工場所"
        rusrData(intStart + 23).strName = "施工場所座標（メッシュ番号）"
        rusrData(intStart + 24).strName = "施工場所座標（緯度）"
        rusrData(intStart + 25).strName = "施工場所座標（経度）"
        rusrData(intStart + 26).strName = "仮置場（ｽﾄｯｸﾔｰﾄﾞ）の有無"

        'ルーチンで使用するフィールド名を設定
        intStart = GC_STARTDORYOFOUT
        rusrData(intStart).strName = "搬出入区分"
        rusrData(intStart + 1).strName = "土工期間（開始）"
        rusrData(intStart + 2).strName = "土工期間（終了）"
        rusrData(intStart + 3).strName = "土質区分"
        rusrData(intStart + 4).strName = "土質情報"
        rusrData(intStart + 5).strName = "土量"
        rusrData(intStart + 6).strName = "工事間利用の決定状況"
        rusrData(intStart + 7).strName = "搬入（利用）用途"
        rusrData(intStart + 8).strName = "指定処分の有無"
        rusrData(intStart + 9).strName = "工事間利用の有無"
        rusrData(intStart + 10).strName = "実現しなかった理由"
        rusrData(intStart + 11).strName = "最終的な搬出先・搬入元"
        rusrData(intStart + 12).strName = "工事間利用できなかった理由"
        rusrData(intStart + 13).strName = "最終的な搬出先・搬入元その他"

        'ルーチンで使用するフィールドを設定
        intStart = GC_STARTKOUJIFOUT

        ' Field names follow the same slot numbering as the headings above; slot 1's token KIKAN1
        ' stands for the four organisation codes in one text value.
        rusrData(intStart).strField = "KIKAN1"
        rusrData(intStart + 1).strField = "ENTRY_DATE"
        rusrData(intStart + 2).strField = "UPDATE_DATE"
        rusrData(intStart + 3).strField = "SURVEY_RANK"
        rusrData(intStart + 4).strField = "AREA_CODE"
        rusrData(intStart + 5).strField = "SURVEY_YEAR"
        rusrData(intStart + 6).strField = "MUD_ID"
        rusrData(intStart + 7).strField = "DELETE_FLAG"
        ' USR, KIKAN2 and MUD_ID are not written as columns by the construction INSERT, and the
        ' UPDATE skips them as well.
        rusrData(intStart + 8).strField = "USR"

        'NULL禁止フィールド
        rusrData(intStart + 9).strField = "KIKAN2"
        rusrData(intStart + 10).strField = "TEL_NO"
        rusrData(intStart + 11).strField = "FAX_NO"
        rusrData(intStart + 12).strField = "INSIDE_NO"
        rusrData(intStart + 13).strField = "CHARGE_AREA"
        rusrData(intStart + 14).strField = "CHARGE_POST"
        rusrData(intStart + 15).strField = "CHARGE_NAME"
        rusrData(intStart + 16).strField = "CHARGE_E_MAIL_ADDRESS"
        rusrData(intStart + 17).strField = "INFORMATION_RANK"
        rusrData(intStart + 18).strField = "CONSTRUCTION_KIND_CODE"
        rusrData(intStart + 19).strField = "CONSTRUCTION_NAME"
        rusrData(intStart + 20).strField = "ORDER_MONEY"
        ' SEKOU stands for the address code that the builders split into ADDRESS_JISCODE1 and
        ' ADDRESS_JISCODE2.
        rusrData(intStart + 21).strField = "SEKOU"
        rusrData(intStart + 22).strField = "CONSTRUCTION_ADDRESS"

        rusrData(intStart + 23).strField = "SI_SECOND_MESH"
        rusrData(intStart + 24).strField = "CONSTRUCTION_LATITUDE"
        rusrData(intStart + 25).strField = "CONSTRUCTION_LONGITUDE"
        rusrData(intStart + 26).strField = "TEMPORARY_PUT_CODE"

        '土量フィールド
        rusrData(GC_STARTDORYOFOUT).strField = "CARRY_CODE"
        rusrData(GC_STARTDORYOFOUT + 1).strField = "MUD_CONSTRUCTION_START"
        rusrData(GC_STARTDORYOFOUT + 2).strField = "MUD_CONSTRUCTION_END"
        rusrData(GC_STARTDORYOFOUT + 3).strField = "MUD_KIND_CODE"
        rusrData(GC_STARTDORYOFOUT + 4).strField = "MUD_KIND_NAME"
        rusrData(GC_STARTDORYOFOUT + 5).strField = "MUD_QUANTITY"
        rusrData(GC_STARTDORYOFOUT + 6).strField = "ADJUSTMENT_CONDITION"
        rusrData(GC_STARTDORYOFOUT + 7).strField = "CARRY_USE_CODE"
        rusrData(GC_STARTDORYOFOUT + 8).strField = "APPOINT_DISPOSE_CODE"
        rusrData(GC_STARTDORYOFOUT + 9).strField = "CONSTRUCTION_ADJUSTMENT"
        rusrData(GC_STARTDORYOFOUT + 10).strField = "UNREAL_REASON_CODE"
        rusrData(GC_STARTDORYOFOUT + 11).strField = "CARRY_LAST"
        rusrData(GC_STARTDORYOFOUT + 12).strField = "ADJUSTMENT_CONTENTS"
        rusrData(GC_STARTDORYOFOUT + 13).strField = "CARRY_LAST_CONTENTS"

        ''フィールドの型（初期化）
        intStart = GC_STARTKOUJIFOUT
        ' intType 0 makes the builders write lngData unquoted and 1 writes strData quoted; e.g.
        ' slot 4 (SURVEY_RANK) is 0 and slot 2 (ENTRY_DATE) is 1.
        rusrData(intStart).intType = 1
        rusrData(intStart + 1).intType = 1
        rusrData(intStart + 2).intType = 1
        rusrData(intStart + 3).intType = 0
        rusrData(intStart + 4).intType = 1
        rusrData(intStart + 5).intType = 0
        rusrData(intStart + 6).intType = 0
        rusrData(intStart + 7).intType = 0
        rusrData(intStart + 8).intType = 1
        rusrData(intStart + 9).intType = 1
        rusrData(intStart + 10).intType = 1
        rusrData(intStart + 11).intType = 1
        rusrData(intStart + 12).intType = 1
        rusrData(intStart + 13).intType = 1
        rusrData(intStart + 14).intType = 1
        rusrData(intStart + 15).intType = 1
        rusrData(intStart + 16).intType = 1
        rusrData(intStart + 17).intType = 0
        rusrData(intStart + 18).intType = 0
        rusrData(intStart + 19).intType = 1
        rusrData(intStart + 20).intType = 1
        rusrData(intStart + 21).intType = 1
        rusrData(intStart + 22).intType = 1
        rusrData(intStart + 23).intType = 1
        rusrData(intStart + 24).intType = 0
        rusrData(intStart + 25).intType = 0
        rusrData(intStart + 26).intType = 0

        intStart = GC_STARTDORYOFOUT
        ' Among the mud slots only MUD_KIND_NAME and the two free-text contents columns are text;
        ' the rest are written as numbers.
        rusrData(intStart).intType = 0
        rusrData(intStart + 1).intType = 0
        rusrData(intStart + 2).intType = 0
        rusrData(intStart + 3).intType = 0
        rusrData(intStart + 4).intType = 1
        rusrData(intStart + 5).intType = 0
        rusrData(intStart + 6).intType = 0
        rusrData(intStart + 7).intType = 0
        rusrData(intStart + 8).intType = 0
        rusrData(intStart + 9).intType = 0
        rusrData(intStart + 10).intType = 0
        rusrData(intStart + 11).intType = 0
        rusrData(intStart + 12).intType = 1
        rusrData(intStart + 13).intType = 1

        pGetFOutData = -1
    End Function

    '土量データSQLselectフォルダアウト用
    Public Function pGetDoryoSQLStringSelFOut(ByRef rstrKeyData() As String, ByRef rstrSQL As String) As Short
        Dim strHen(6) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String
        Dim intCnt As Short

        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        ' Reads raw mud columns for one construction and rank, ordered by MUD_ID, so the export
        ' sees mud rows in their numbering order.
        strSQL = "SELECT "
        strSQL = strSQL & strDoryo & ".MUD_ID"
        strSQL = strSQL & "," & strDoryo & ".CARRY_CODE"
        strSQL = strSQL & "," & strDoryo & ".MUD_CONSTRUCTION_START"
        strSQL = strSQL & "," & strDoryo & ".MUD_CONSTRUCTION_END"
        strSQL = strSQL & "," & strDoryo & ".MUD_KIND_CODE"
        strSQL = strSQL & "," & strDoryo & ".MUD_KIND_NAME"
        strSQL = strSQL & "," & strDoryo & ".MUD_QUANTITY"
        strSQL = strSQL & "," & strDoryo & ".ADJUSTMENT_CONDITION"
        strSQL = strSQL & "," & strDoryo & ".CARRY_USE_CODE"
        strSQL = strSQL & "," & strDoryo & ".APPOINT_DISPOSE_CODE"
        strSQL = strSQL & "," & strDoryo & ".CONSTRUCTION_ADJUSTMENT"
        strSQL = strSQL & "," & strDoryo & ".UNREAL_REASON_CODE"
        strSQL = strSQL & "," & strDoryo & ".CARRY_LAST"
        strSQL = strSQL & "," & strDoryo & ".ADJUSTMENT_CONTENTS"
        strSQL = strSQL & "," & strDoryo & ".CARRY_LAST_CONTENTS"
        strSQL = strSQL & " FROM "
        strSQL = strSQL & strDoryo
        strSQL = strSQL & " WHERE "

        For intCnt = 1 To 5


            If intCnt = 1 Then

                ' The first condition is written without AND and the rest with it, then the
                ' numeric rank is appended; the result needs all six key slots filled.
                strSQL = strSQL & strDoryo & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            Else

                strSQL = strSQL & " AND " & strDoryo & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            End If
        Next intCnt

        'LoopのIntCntが６になっている
        strSQL = strSQL & " AND " & strDoryo & "." & strHen(intCnt) & "=" & pSqlNumber(rstrKeyData(intCnt)) & ""

        strSQL = strSQL + " ORDER BY "
        strSQL = strSQL + strDoryo & ".MUD_ID"

        rstrSQL = strSQL

        pGetDoryoSQLStringSelFOut = -1
    End Function

    '実存するかチェックするSQL_SELECT分（工事）
    Public Function pGetKoujiSQLStringExist(ByRef rstrKeyData() As String, ByRef rstrSQL As String) As Short
        Dim strHen(6) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String
        Dim intCnt As Short


        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        ' Existence check for one construction row by all six keys; the returned id, update date,
        ' area, year and delete flag let the caller tell whether and how it is already stored.
        strSQL = "SELECT "
        strSQL = strSQL & strKouji & ".CONSTRUCTION_ID"
        strSQL = strSQL & "," & strKouji & ".UPDATE_DATE"
        strSQL = strSQL & "," & strKouji & ".AREA_CODE"
        strSQL = strSQL & "," & strKouji & ".SURVEY_YEAR"
        strSQL = strSQL & "," & strKouji & ".DELETE_FLAG"

        strSQL = strSQL & " FROM "
        strSQL = strSQL & strKouji
        strSQL = strSQL & " WHERE "
        For intCnt = 1 To 5


            If intCnt = 1 Then

                strSQL = strSQL & strKouji & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            Else

                strSQL = strSQL & " AND " & strKouji & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            End If
        Next intCnt

        'LoopのIntCntが６になっている
        strSQL = strSQL & " AND " & strKouji & "." & strHen(intCnt) & "=" & pSqlNumber(rstrKeyData(intCnt)) & ""

        rstrSQL = strSQL

        pGetKoujiSQLStringExist = -1
    End Function

    'インポート用SQL_INSERT分（工事）
    Public Function pInsertKoujiSQLString(ByRef rintKID As Integer, ByRef rusrDataRow() As typFOut, ByRef rstrSQLSel As String) As Short
        Dim intLoop As Short
        Dim strHen(6) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String

        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        'SQL文の作成
        strSQL = "INSERT INTO "
        strSQL = strSQL & strKouji
        strSQL = strSQL & " ("
        ' CONSTRUCTION_ID comes first in both lists and takes rintKID, not a slot value.
        strSQL = strSQL & "CONSTRUCTION_ID,"
        ' The column list and the value list walk slots 1 to 27 with the same Select Case, so they
        ' stay in step: KIKAN1 becomes four code columns, SEKOU two address columns, MUD_ID, USR
        ' and KIKAN2 add nothing, and any other slot adds its own column.
        For intLoop = 1 To GC_ENDKOUJIFOUT


            Select Case rusrDataRow(intLoop).strField
                Case "KIKAN1"

                    '機関コードはコード分けする
                    strSQL = strSQL & "C_DAIB,"
                    strSQL = strSQL & "C_CHUB,"
                    strSQL = strSQL & "C_SYOB,"
                    strSQL = strSQL & "C_SAIB,"
                Case "MUD_ID"

                'ディレクトリー作成時に作成するので、ここではカット
                Case "USR"

                'ディレクトリー作成時に作成するので、ここではカット
                Case "KIKAN2"

                'ディレクトリー作成時に作成するので、ここではカット
                Case "SEKOU"

                    '施工場所住所コードをコード分けする
                    strSQL = strSQL & "ADDRESS_JISCODE1,"
                    strSQL = strSQL & "ADDRESS_JISCODE2,"
                Case Else
                    strSQL = strSQL & rusrDataRow(intLoop).strField

                    ' Expanded cases always end with a comma, while other slots add one except for
                    ' slot 27, so the statement ends cleanly only while slot 27 is an ordinary
                    ' column, as TEMPORARY_PUT_CODE is in pGetFOutData.
                    If Not intLoop = GC_ENDKOUJIFOUT Then

                        strSQL = strSQL & ","
                    End If
            End Select
        Next

        strSQL = strSQL & ") VALUES ( "
        strSQL = strSQL & rintKID & ","
        For intLoop = 1 To GC_ENDKOUJIFOUT


            Select Case rusrDataRow(intLoop).strField
                Case "KIKAN1"

                    '機関コードは５バイト固定
                    strSQL = strSQL & "'" & pSqlQuote(Mid(rusrDataRow(intLoop).strData, 1, 1)) & "',"
                    ' The code text is cut by position into characters 1, 2-3, 4-5 and 6-9, so
                    ' "123456789" gives '1','23','45','6789'; shorter text gives empty strings for
                    ' the missing parts.
                    strSQL = strSQL & "'" & pSqlQuote(Mid(rusrDataRow(intLoop).strData, 2, 2)) & "',"
                    strSQL = strSQL & "'" & pSqlQuote(Mid(rusrDataRow(intLoop).strData, 4, 2)) & "',"
                    strSQL = strSQL & "'" & pSqlQuote(Mid(rusrDataRow(intLoop).strData, 6, 4)) & "',"
                Case "MUD_ID"

                'ディレクトリー作成時に作成するので、ここではカット
                Case "USR"

                'ディレクトリー作成時に作成するので、ここではカット
                Case "KIKAN2"

                'ディレクトリー作成時に作成
                Case "SEKOU"

                    '施工場所住所コードコードは２バイト固定
                    strSQL = strSQL & "'" & pSqlQuote(Mid(rusrDataRow(intLoop).strData, 1, 2)) & "',"
                    ' The address code is cut into characters 1-2 and 3-5, so "12345" gives
                    ' '12','345'.
                    strSQL = strSQL & "'" & pSqlQuote(Mid(rusrDataRow(intLoop).strData, 3, 3)) & "',"
                Case Else

                    ' intNull 1 wins over the type; otherwise intType 0 writes lngData as a bare
                    ' number and any other type writes strData quoted.
                    If rusrDataRow(intLoop).intNull = 1 Then

                        strSQL = strSQL & "Null"

                    ElseIf rusrDataRow(intLoop).intType = 0 Then

                        strSQL = strSQL & rusrDataRow(intLoop).lngData

                    Else
                        strSQL = strSQL & "'" & pSqlQuote(rusrDataRow(intLoop).strData) & "'"
                    End If

                    If Not intLoop = GC_ENDKOUJIFOUT Then
                        strSQL = strSQL & ","
                    End If
            End Select
        Next
        strSQL = strSQL & ")"

        rstrSQLSel = strSQL

        pInsertKoujiSQLString = -1

    End Function

    'インポート用SQL_UPDATE分（工事）
    Public Function pUpdateKoujiSQLString(ByRef rstrKeyData() As String, ByRef rusrDataRow() As typFOut, ByRef rstrSQLSel As String) As Short
        Dim intLoop As Short
        Dim strHen(6) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String

        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        'SQL文の作成
        strSQL = "UPDATE "
        strSQL = strSQL & strKouji
        strSQL = strSQL & " SET "
        For intLoop = 1 To GC_ENDKOUJIFOUT


            ' Slots that are keys or fixed identifiers (KIKAN1, ENTRY_DATE, SURVEY_RANK, MUD_ID,
            ' USR, KIKAN2) add nothing to SET, so those columns keep their stored values.
            Select Case rusrDataRow(intLoop).strField
                Case "KIKAN1"

                    '機関コードはコード分け済
                Case "ENTRY_DATE"

                    '登録日時はキー項目につき更新しない
                Case "SURVEY_RANK"

                Case "MUD_ID"

                    '土量ＮＯは更新しない
                Case "USR"

                    'ＵＳＲは更新しない
                Case "KIKAN2"

                    '機関名称は更新しない
                Case "SEKOU"

                    '施工場所住所コードは２バイト固定
                    strSQL = strSQL & "ADDRESS_JISCODE1="
                    strSQL = strSQL & "'" & pSqlQuote(Mid(rusrDataRow(intLoop).strData, 1, 2)) & "'" & ","
                    strSQL = strSQL & "ADDRESS_JISCODE2="
                    ' As in the INSERT, the split address always ends with a comma and relies on a
                    ' later ordinary slot to close the list.
                    strSQL = strSQL & "'" & pSqlQuote(Mid(rusrDataRow(intLoop).strData, 3, 3)) & "'" & ","
                Case Else

                    If rusrDataRow(intLoop).intNull = 1 Then

                        strSQL = strSQL & rusrDataRow(intLoop).strField & "="
                        strSQL = strSQL & "Null"

                    ElseIf rusrDataRow(intLoop).intType = 0 Then

                        strSQL = strSQL & rusrDataRow(intLoop).strField & "="
                        strSQL = strSQL & rusrDataRow(intLoop).lngData

                    Else
                        strSQL = strSQL & rusrDataRow(intLoop).strField & "="
                        strSQL = strSQL & "'" & pSqlQuote(rusrDataRow(intLoop).strData) & "'"
                    End If

                    If Not intLoop = GC_ENDKOUJIFOUT Then

                        strSQL = strSQL & ","
                    End If
            End Select
        Next
        ' The row is located by the six keys passed in rstrKeyData, not by values in rusrDataRow.
        strSQL = strSQL & " WHERE "
        For intLoop = 1 To 5


            If intLoop = 1 Then

                strSQL = strSQL & strKouji & "." & strHen(intLoop) & "='" & pSqlQuote(rstrKeyData(intLoop)) & "'"
            Else

                strSQL = strSQL & " AND " & strKouji & "." & strHen(intLoop) & "='" & pSqlQuote(rstrKeyData(intLoop)) & "'"
            End If
        Next

        'LoopのIntCntが６になっている
        strSQL = strSQL & " AND " & strKouji & "." & strHen(intLoop) & "=" & pSqlNumber(rstrKeyData(intLoop)) & ""

        rstrSQLSel = strSQL

        pUpdateKoujiSQLString = -1
    End Function

    '実存するかチェックするSQL_SELECT分（土量）
    Public Function pGetDoryoSQLStringExist(ByRef rstrKeyData() As String, ByRef rstrSQL As String) As Short
        Dim strHen(7) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String
        Dim intCnt As Short


        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"
        strHen(7) = "MUD_ID"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        '土量キー条件は機関コード以外
        strSQL = "SELECT "
        ' Only CONSTRUCTION_ID is selected; a returned row is enough to show that this mud row
        ' exists.
        strSQL = strSQL & strDoryo & ".CONSTRUCTION_ID"
        strSQL = strSQL & " FROM "
        strSQL = strSQL & strDoryo
        strSQL = strSQL & " WHERE "

        For intCnt = 1 To 5

            If intCnt = 1 Then

                strSQL = strSQL & strDoryo & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            Else

                strSQL = strSQL & " AND " & strDoryo & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            End If
        Next

        ' Keys 6 and 7, SURVEY_RANK and MUD_ID, are written as numbers; rank "2" and mud number
        ' "3" end the clause with DC_MUD.SURVEY_RANK=2 AND DC_MUD.MUD_ID=3.
        For intCnt = 6 To 7

            strSQL = strSQL & " AND " & strDoryo & "." & strHen(intCnt) & "=" & pSqlNumber(rstrKeyData(intCnt)) & ""
        Next

        rstrSQL = strSQL

        pGetDoryoSQLStringExist = -1
    End Function

    'インポート用SQL_INSERT分（土量）
    Public Function pInsertDoryoSQLString(ByRef rintKID As Integer, ByRef rusrDataRow() As typFOut, ByRef rstrSQLSel As String) As Short
        Dim intLoop As Short
        Dim strHen(7) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String

        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"
        strHen(7) = "MUD_ID"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        'SQL文の作成
        strSQL = "INSERT INTO "
        strSQL = strSQL & strDoryo
        strSQL = strSQL & " ("
        ' The eight fixed key columns come first, followed by the column names of slots 28 to 41,
        ' and the values are appended in exactly that order.
        strSQL = strSQL & "CONSTRUCTION_ID,"
        strSQL = strSQL & "C_DAIB,"
        strSQL = strSQL & "C_CHUB,"
        strSQL = strSQL & "C_SYOB,"
        strSQL = strSQL & "C_SAIB,"
        strSQL = strSQL & "ENTRY_DATE,"
        strSQL = strSQL & "SURVEY_RANK,"
        strSQL = strSQL & "MUD_ID,"

        For intLoop = GC_STARTDORYOFOUT To GC_ENDDORYOFOUT


            strSQL = strSQL & rusrDataRow(intLoop).strField

            If Not intLoop = GC_ENDDORYOFOUT Then

                strSQL = strSQL & ","
            End If
        Next

        strSQL = strSQL & ") VALUES ( "
        ' Values start with rintKID, then the four codes cut from slot 1 the same way as for
        ' construction rows.
        strSQL = strSQL & rintKID & ","


        '機関コードは５バイト固定
        strSQL = strSQL & "'" & pSqlQuote(Mid(rusrDataRow(1).strData, 1, 1)) & "',"
        strSQL = strSQL & "'" & pSqlQuote(Mid(rusrDataRow(1).strData, 2, 2)) & "',"
        strSQL = strSQL & "'" & pSqlQuote(Mid(rusrDataRow(1).strData, 4, 2)) & "',"
        strSQL = strSQL & "'" & pSqlQuote(Mid(rusrDataRow(1).strData, 6, 4)) & "',"

        '登録日時はそのまま
        strSQL = strSQL & "'" & pSqlQuote(rusrDataRow(2).strData) & "',"
        ' Slots 4 and 7 give SURVEY_RANK and MUD_ID as bare numbers from lngData; their intType is
        ' not consulted here.
        strSQL = strSQL & rusrDataRow(4).lngData & ","
        strSQL = strSQL & rusrDataRow(7).lngData & ","

        ' Each mud slot is written as Null, a bare number or quoted text by the same rule as the
        ' construction INSERT; slot 41 is the only one without a trailing comma.
        For intLoop = GC_STARTDORYOFOUT To GC_ENDDORYOFOUT

            If rusrDataRow(intLoop).intNull = 1 Then

                strSQL = strSQL & "Null"

            ElseIf rusrDataRow(intLoop).intType = 0 Then

                strSQL = strSQL & rusrDataRow(intLoop).lngData

            Else
                strSQL = strSQL & "'" & pSqlQuote(rusrDataRow(intLoop).strData) & "'"
            End If

            If Not intLoop = GC_ENDDORYOFOUT Then

                strSQL = strSQL & ","
            End If
        Next

        strSQL = strSQL & ")"

        rstrSQLSel = strSQL

        pInsertDoryoSQLString = -1
    End Function

    'インポート用SQL_UPDATE分（土量）
    Public Function pUpdateDoryoSQLString(ByRef rintKID As Integer, ByRef rstrKeyData() As String, ByRef rusrDataRow() As typFOut, ByRef rstrSQLSel As String) As Short
        Dim intLoop As Short
        Dim strHen(7) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String

        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"
        strHen(7) = "MUD_ID"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        'SQL文の作成
        strSQL = "UPDATE "
        strSQL = strSQL & strDoryo
        strSQL = strSQL & " SET "
        ' Also re-points the mud row at construction id rintKID; every slot from 28 to 41 is
        ' written, since this range holds no special tokens.
        strSQL = strSQL & "CONSTRUCTION_ID=" & rintKID & ","

        For intLoop = GC_STARTDORYOFOUT To GC_ENDDORYOFOUT


            If rusrDataRow(intLoop).intNull = 1 Then

                strSQL = strSQL & rusrDataRow(intLoop).strField & "="
                strSQL = strSQL & "Null"

            ElseIf rusrDataRow(intLoop).intType = 0 Then

                strSQL = strSQL & rusrDataRow(intLoop).strField & "="
                strSQL = strSQL & rusrDataRow(intLoop).lngData

            Else
                strSQL = strSQL & rusrDataRow(intLoop).strField & "="
                strSQL = strSQL & "'" & pSqlQuote(rusrDataRow(intLoop).strData) & "'"
            End If

            If Not intLoop = GC_ENDDORYOFOUT Then

                strSQL = strSQL & ","
            End If
        Next

        strSQL = strSQL & " WHERE "

        For intLoop = 1 To 5


            If intLoop = 1 Then

                strSQL = strSQL & strDoryo & "." & strHen(intLoop) & "='" & pSqlQuote(rstrKeyData(intLoop)) & "'"
            Else

                strSQL = strSQL & " AND " & strDoryo & "." & strHen(intLoop) & "='" & pSqlQuote(rstrKeyData(intLoop)) & "'"
            End If
        Next

        ' Mud rows are located by all seven keys, the last two as numbers.
        For intLoop = 6 To 7

            strSQL = strSQL & " AND " & strDoryo & "." & strHen(intLoop) & "=" & pSqlNumber(rstrKeyData(intLoop)) & ""
        Next

        rstrSQLSel = strSQL

        pUpdateDoryoSQLString = -1
    End Function

    'インポート用SQL_SELECT分（ファイルが処理済か存在チェック）　value中はNAでは''で囲む
    Public Function pGetImportSQLStringExist(ByRef rusrFileInfo As typFileInfo, ByRef rstrSQL As String) As Short
        Dim strHen As String
        Dim strSQL As String
        Dim intCnt As Short

        strHen = "DC_IMPORT_HISTORY"

        strSQL = "SELECT "
        strSQL = strSQL & "FILE_NAME"
        strSQL = strSQL & " FROM "
        strSQL = strSQL & strHen
        strSQL = strSQL & " WHERE "
        ' A file counts as already imported only when name, size and the concatenated date and
        ' time text all match one history row.
        strSQL = strSQL & "FILE_NAME='" & pSqlQuote(rusrFileInfo.strFile) & "'"
        strSQL = strSQL & " AND FILE_SIZE=" & rusrFileInfo.lngSize
        strSQL = strSQL & " AND FILE_DATE='" & pSqlQuote(rusrFileInfo.strDate & rusrFileInfo.strTime) & "'"

        rstrSQL = strSQL

        pGetImportSQLStringExist = -1
    End Function

    'インポート（処理済データ作成）　value中はNAでは''で囲む
    Public Function pInsertImportSQLString(ByRef rusrFileInfo As typFileInfo, ByRef rintCnt As Short, ByRef rstrDate As String, ByRef rstrSQL As String) As Short
        Dim strHen As String
        Dim strSQL As String
        Dim intCnt As Short

        strHen = "DC_IMPORT_HISTORY"

        '処理済ファイルリストへのINSERT文
        strSQL = "INSERT INTO "
        strSQL = strSQL & strHen
        strSQL = strSQL & " ("
        strSQL = strSQL & "FILE_NAME"
        strSQL = strSQL & ",FILE_SIZE"
        strSQL = strSQL & ",FILE_DATE"
        strSQL = strSQL & ",ENTRY_COUNT"
        strSQL = strSQL & ",ENTRY_DATE"
        strSQL = strSQL & ") VALUES ( "
        strSQL = strSQL & "'" & pSqlQuote(rusrFileInfo.strFile) & "'"
        strSQL = strSQL & "," & rusrFileInfo.lngSize
        strSQL = strSQL & ",'" & pSqlQuote(rusrFileInfo.strDate & rusrFileInfo.strTime) & "'"
        strSQL = strSQL & "," & rintCnt
        ' Only the first 14 characters of rstrDate are stored; a shorter string is stored whole.
        strSQL = strSQL & ",'" & pSqlQuote(Mid(rstrDate, 1, 14)) & "'"
        strSQL = strSQL & ")"

        rstrSQL = strSQL

        pInsertImportSQLString = -1
    End Function

    'インポート SQL_ DELETE分
    Public Function pDeleteKouji(ByRef rstrSQL As String) As Short
        Dim strHen As String
        Dim strDoryo As String
        Dim strSQL As String
        Dim intCnt As Short

        strHen = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        ' Deletes every construction row; there is no WHERE clause.
        strSQL = "DELETE FROM " & strHen

        rstrSQL = strSQL

        pDeleteKouji = -1
    End Function

    'インポート SQL_ DELETE分
    Public Function pDeleteRireki(ByRef rstrSQL As String) As Short
        Dim strHen As String
        Dim strDoryo As String
        Dim strSQL As String
        Dim intCnt As Short

        strHen = "DC_IMPORT_HISTORY"

        ' Deletes every import history row, so every file is treated as new by pChkImport
        ' afterwards.
        strSQL = "DELETE FROM " & strHen

        rstrSQL = strSQL

        pDeleteRireki = -1
    End Function

    'インポート SQL_ DELETE分
    Public Function pDeleteDoryo(ByRef rstrSQL As String) As Short
        Dim strHen As String
        Dim strDoryo As String
        Dim strSQL As String
        Dim intCnt As Short

        strHen = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        ' Deletes every mud row; the text is built from strDoryo, not from strHen.
        strSQL = "DELETE FROM " & strDoryo

        rstrSQL = strSQL

        pDeleteDoryo = -1
    End Function

    '土量 SQL_ DELETE分
    Public Function pDeleteDoryoSel(ByRef rstrKeyData() As String, ByRef rstrSQL As String) As Short
        Dim strSQL As String
        Dim intCnt As Short
        Dim strHen(7) As String
        Dim strKouji As String
        Dim strDoryo As String

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"

        ' Deletes every mud row of one construction and rank across all mud numbers; column names
        ' are unqualified since only DC_MUD is involved.
        strSQL = "DELETE FROM " & strDoryo
        strSQL = strSQL & " WHERE "

        For intCnt = 1 To 5


            If intCnt > 1 Then

                strSQL = strSQL & " AND "
            End If

            strSQL = strSQL & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
        Next
        strSQL = strSQL & " AND " & strHen(intCnt) & "=" & pSqlNumber(rstrKeyData(intCnt)) & ""

        rstrSQL = strSQL

        pDeleteDoryoSel = -1

    End Function

    '更新チェックするSQL_SELECT分（工事）
    Public Function pGetImportSQLString(ByRef rstrSQL As String) As Short
        Dim strHen As String
        Dim strSQL As String

        strHen = "DC_IMPORT_HISTORY"

        ' Lists the import history ordered by ENTRY_DATE, so the earliest recorded import comes
        ' first.
        strSQL = "SELECT "
        strSQL = strSQL & "FILE_NAME"
        strSQL = strSQL & ",FILE_DATE"
        strSQL = strSQL & ",ENTRY_COUNT"
        strSQL = strSQL & ",ENTRY_DATE"
        strSQL = strSQL & " FROM "
        strSQL = strSQL & strHen
        strSQL = strSQL & " ORDER BY "
        strSQL = strSQL & "ENTRY_DATE"

        rstrSQL = strSQL

        pGetImportSQLString = -1
    End Function

    '重複チェックするSQL_SELECT分（工事）
    '重複条件フィールド（指定）のカンマ付き文字列を返す
    Public Function pGetKoujiDuplicationSQLString(ByRef rstrDupField() As String, ByRef rintSurvey As Short, ByRef rstrSQL As String) As Short
        Dim intLoop As Short
        Dim intLoop2 As Short
        Dim intHit As Short
        Dim strDupF As String
        Dim strHen(7) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String
        Dim intUbound As Short

        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        'UBOUND
        intUbound = UBound(rstrDupField)

        ' DISTINCTROW drops repeated whole rows from the result; the six key columns are selected
        ' first, separated by commas after the first.
        strSQL = "SELECT DISTINCTROW "

        'デフォルトの4つと+autoNOを設定
        'フィールドの設定
        For intLoop = 1 To 6


            If Not intLoop = 1 Then

                strSQL = strSQL & ","
            End If

            strSQL = strSQL & strHen(intLoop)
        Next

        'Selectするフィールドを確定
        For intLoop = 1 To intUbound


            ' Requested fields already among the six keys are not repeated in the select list; for
            ' field set 3 (kind code and both JIS codes) all three are appended after the keys.
            intHit = 0

            'キーフィールドの場合 SKIP
            For intLoop2 = 1 To 6

                If rstrDupField(intLoop) = strHen(intLoop2) Then

                    intHit = 1
                    Exit For
                End If
            Next

            'キーフィールド以外の場合
            If intHit = 0 Then

                strSQL = strSQL & "," & rstrDupField(intLoop)
            End If
        Next

        'FROM
        strSQL = strSQL & " FROM "

        strSQL = strSQL & strKouji

        'WhereのSquareを使うAutoNoは必要？
        strSQL = strSQL & " WHERE "

        '削除フラッグ(必要？)
        strSQL = strSQL & "DELETE_FLAG=0"

        '調査ランク(儀式)
        strSQL = strSQL & " AND "
        ' rintSurvey is inserted as written, so only rows of that survey rank are considered.
        strSQL = strSQL & strHen(6) & "=" & rintSurvey

        '内部selec
        strSQL = strSQL & " AND "

        '重複件数の多い方のAKEYを個々に指定
        strSQL = strSQL & strHen(6) & " In "
        ' The correlated subquery groups rows by rank, delete flag and every requested field,
        ' keeps groups of more than one row, and ties the group to the outer row's values, so an
        ' outer row survives only when its combination appears at least twice. Two live rows of
        ' one rank with equal kind code and JIS codes both come back under field set 3; a third
        ' row differing in JIS code 2 does not.
        strSQL = strSQL & "("
        strSQL = strSQL & " SELECT "
        strSQL = strSQL & strHen(6)
        strSQL = strSQL & " FROM "
        strSQL = strSQL & strKouji
        strSQL = strSQL & " AS Tmp "
        'GROUP BY

        strSQL = strSQL & " GROUP BY "
        strSQL = strSQL & strHen(6)
        strSQL = strSQL & ",DELETE_FLAG"


        ' All requested fields are grouped here, key fields included, so a duplicate must match on
        ' every one of them.
        For intLoop = 1 To intUbound


            strSQL = strSQL & "," & rstrDupField(intLoop)
        Next

        strSQL = strSQL & " HAVING Count(*)>1 "

        strSQL = strSQL & " AND "
        strSQL = strSQL & strHen(6)
        strSQL = strSQL & "="
        strSQL = strSQL & strKouji
        strSQL = strSQL & "."
        strSQL = strSQL & strHen(6)
        strSQL = strSQL & " AND DELETE_FLAG =" & strKouji & ".DELETE_FLAG"


        For intLoop = 1 To intUbound


            strSQL = strSQL & " AND "
            strSQL = strSQL & rstrDupField(intLoop)
            strSQL = strSQL & "="
            strSQL = strSQL & strKouji
            strSQL = strSQL & "."
            strSQL = strSQL & rstrDupField(intLoop)
        Next

        strSQL = strSQL & ")"

        '内部selec

        strSQL = strSQL & " ORDER BY "

        ' Rows of one duplicate group come out together, ordered by the requested fields and then
        ' CONSTRUCTION_ID.
        For intLoop = 1 To intUbound


            If Not intLoop = 1 Then

                strSQL = strSQL & ","
            End If

            strSQL = strSQL & rstrDupField(intLoop)
        Next

        strSQL = strSQL & "," & "CONSTRUCTION_ID"

        rstrSQL = strSQL

        pGetKoujiDuplicationSQLString = -1
    End Function

    '工事データSQLselect(キー指定あり）
    Public Function pGetKoujiSQLStringSel3(ByRef rstrKeyData() As String, ByRef rintDelete As Short, ByRef rstrSQL As String) As Short
        Dim strHen(6) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String
        Dim intCnt As Short

        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        ' Same key matching and inner joins as pGetKoujiSQLStringSel2 with a different column set:
        ' contact post and name plus mesh and coordinates, without phone numbers or order amount.
        strSQL = "SELECT "
        strSQL = strSQL & strKouji & ".CONSTRUCTION_ID"
        strSQL = strSQL & ",SOSHIKI_SYOBUNRUI.N_SYOB"
        strSQL = strSQL & ",SOSHIKI_SAIBUNRUI.N_SAIB"

        strSQL = strSQL & "," & strKouji & ".SURVEY_RANK"
        strSQL = strSQL & ",HD_CONSTRUCTION_KIND_CODE.CONSTRUCTION_KIND_CONTENTS"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_NAME"
        strSQL = strSQL & ",HD_ADDRESS_CODE_MASTER.STATE_NAME"
        strSQL = strSQL & ",HD_ADDRESS_CODE_MASTER.MUNICIPALITIES_NAME"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_ADDRESS"
        strSQL = strSQL & "," & strKouji & ".CHARGE_AREA"
        strSQL = strSQL & "," & strKouji & ".CHARGE_POST"
        strSQL = strSQL & "," & strKouji & ".CHARGE_NAME"

        strSQL = strSQL & ",HD_INFORMATION_RANK.INFORMATION_CONTENTS"
        strSQL = strSQL & "," & strKouji & ".DELETE_FLAG"

        strSQL = strSQL & "," & strKouji & ".SI_SECOND_MESH"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_LATITUDE"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_LONGITUDE"

        strSQL = strSQL & " FROM "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & "(HD_ADDRESS_CODE_MASTER"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & "(HD_CONSTRUCTION_KIND_CODE"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & "(HD_INFORMATION_RANK"
        strSQL = strSQL & " INNER JOIN "
        strSQL = strSQL & strKouji
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_INFORMATION_RANK.INFORMATION_RANK = DC_CONSTRUCTION.INFORMATION_RANK)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_CONSTRUCTION_KIND_CODE.CONSTRUCTION_KIND_CODE = DC_CONSTRUCTION.CONSTRUCTION_KIND_CODE)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_ADDRESS_CODE_MASTER.ADDRESS_JISCODE1 = DC_CONSTRUCTION.ADDRESS_JISCODE1) AND "
        strSQL = strSQL & "(HD_ADDRESS_CODE_MASTER.ADDRESS_JISCODE2 = DC_CONSTRUCTION.ADDRESS_JISCODE2)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_DAIB = DC_CONSTRUCTION.C_DAIB) AND "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_CHUB = DC_CONSTRUCTION.C_CHUB) AND "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_SYOB = DC_CONSTRUCTION.C_SYOB) AND "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_SAIB = DC_CONSTRUCTION.C_SAIB)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI.C_DAIB = DC_CONSTRUCTION.C_DAIB) AND "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI.C_CHUB = DC_CONSTRUCTION.C_CHUB) AND "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI.C_SYOB = DC_CONSTRUCTION.C_SYOB)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " WHERE "

        For intCnt = 1 To 5

            If intCnt = 1 Then

                strSQL = strSQL & strKouji & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            Else

                strSQL = strSQL & " AND " & strKouji & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            End If
        Next intCnt

        'LoopのIntCntが６になっている
        strSQL = strSQL & " AND " & strKouji & "." & strHen(intCnt) & "=" & pSqlNumber(rstrKeyData(intCnt)) & ""

        ' A negative rintDelete leaves rows of every delete state in the result.
        If rintDelete >= 0 Then

            strSQL = strSQL & " AND " & strKouji & ".DELETE_FLAG=" & rintDelete
        End If

        rstrSQL = strSQL

        pGetKoujiSQLStringSel3 = -1
    End Function

    ''' <summary>
    ''' Soft-deletes construction rows by setting DELETE_FLAG to 1 inside the caller's transaction
    ''' tr; rows are matched on the four organisation codes and ENTRY_DATE, plus SURVEY_RANK only
    ''' when the rank is 2, so for any other rank every rank of those keys is flagged.
    ''' </summary>
    Public Function pKouziDeleteZ(ByRef rusrKouziInfo As typSelKouzi, ByVal tr As OleDb.OleDbTransaction) As Short
        Dim lngret As Short
        Dim strSQL As String
        Dim strWhere As String


        On Error GoTo ErrorHandler


        'SQL作成
        strWhere = ""
        strWhere = strWhere & " WHERE "
        strWhere = strWhere & " C_DAIB =  '" & pSqlQuote(rusrKouziInfo.strHatyuDai) & "' AND "
        strWhere = strWhere & " C_CHUB =  '" & pSqlQuote(rusrKouziInfo.strHatyuTyu) & "' AND"
        strWhere = strWhere & " C_SYOB =  '" & pSqlQuote(rusrKouziInfo.strHatyuSyo) & "' AND"
        strWhere = strWhere & " C_SAIB =  '" & pSqlQuote(rusrKouziInfo.strHatyuSai) & "' AND"
        strWhere = strWhere & " ENTRY_DATE =  '" & pSqlQuote(rusrKouziInfo.strEntryData) & " '"
        If rusrKouziInfo.intSurbeyRank = 2 Then
            strWhere = strWhere & " AND SURVEY_RANK = " & rusrKouziInfo.intSurbeyRank & ""
        End If


        strSQL = ""

        strSQL = "UPDATE "
        strSQL = strSQL & " DC_CONSTRUCTION"
        strSQL = strSQL & " SET"
        strSQL = strSQL & " DELETE_FLAG = 1"
        strSQL = strSQL & strWhere

        lngret = gclsDB.ExecuteNonQuery(strSQL, tr)

        ' Only a return of -1 from ExecuteNonQuery counts as success; any other value falls
        ' through into ErrorHandler and yields 0, as does an error.
        If lngret = -1 Then

            pKouziDeleteZ = -1
            Exit Function
        End If

ErrorHandler:

        '失敗した
        pKouziDeleteZ = 0
        Exit Function

    End Function

    'SQL_SELECT分（工事）（重複条件を取得し、件数から重複の有無を返す
    Public Function pGetHitKoujiDuplication(ByRef rintZyuhuku As Short, ByRef rintSurvey As Short, ByRef blnIsHit As Boolean) As Short
        Dim rstr As OleDbDataReader
        Dim strSQL As String
        Dim strDupField() As String
        Dim strHen(6) As String
        Dim strDat(6) As String
        Dim strKouji As String
        Dim strDoryo As String

        strSQL = ""
        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"
        rstr = Nothing

        On Error GoTo ErrorHandler


        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"

        'ダミー
        ReDim strDupField(0)
        strDupField(0) = CStr(0)

        ' rintZyuhuku picks the field set: 0 is the four organisation codes, kind, name,
        ' information rank and both address codes; 1 adds CONSTRUCTION_ADDRESS; 2 uses CHARGE_AREA
        ' instead of name and rank; 3 is only kind and the two address codes. Any other value
        ' keeps the one-slot dummy array.
        Select Case rintZyuhuku
            Case 0

                ReDim strDupField(9)
                strDupField(1) = strHen(1)
                strDupField(2) = strHen(2)
                strDupField(3) = strHen(3)
                strDupField(4) = strHen(4)
                strDupField(5) = "CONSTRUCTION_KIND_CODE"
                strDupField(6) = "CONSTRUCTION_NAME"
                strDupField(7) = "INFORMATION_RANK"
                strDupField(8) = "ADDRESS_JISCODE1"
                strDupField(9) = "ADDRESS_JISCODE2"

            Case 1

                ReDim strDupField(10)
                strDupField(1) = strHen(1)
                strDupField(2) = strHen(2)
                strDupField(3) = strHen(3)
                strDupField(4) = strHen(4)
                strDupField(5) = "CONSTRUCTION_KIND_CODE"
                strDupField(6) = "CONSTRUCTION_NAME"
                strDupField(7) = "INFORMATION_RANK"
                strDupField(8) = "ADDRESS_JISCODE1"
                strDupField(9) = "ADDRESS_JISCODE2"
                strDupField(10) = "CONSTRUCTION_ADDRESS"

            Case 2

                ReDim strDupField(8)
                strDupField(1) = strHen(1)
                strDupField(2) = strHen(2)
                strDupField(3) = strHen(3)
                strDupField(4) = strHen(4)
                strDupField(5) = "CONSTRUCTION_KIND_CODE"
                strDupField(6) = "CHARGE_AREA"
                strDupField(7) = "ADDRESS_JISCODE1"
                strDupField(8) = "ADDRESS_JISCODE2"

            Case 3

                ReDim strDupField(3)
                strDupField(1) = "CONSTRUCTION_KIND_CODE"
                strDupField(2) = "ADDRESS_JISCODE1"
                strDupField(3) = "ADDRESS_JISCODE2"

        End Select

        'SQL文の作成
        Call pGetKoujiDuplicationSQLString(strDupField, rintSurvey, strSQL)


        'DBの接続
        Call gclsDB.DataReader(strSQL, rstr)

        ' A single returned row means at least one duplicate group exists for that rank; only the
        ' first row is read.
        If rstr.Read = True Then


            blnIsHit = True
        Else

            blnIsHit = False
        End If

        ' Returns -1 whenever the query ran, whether or not duplicates were found; errors return 0
        ' and leave blnIsHit unchanged.
        rstr.Close()
        'DBの切断
        rstr = Nothing

        pGetHitKoujiDuplication = -1
        Exit Function

ErrorHandler:
        pGetHitKoujiDuplication = 0
        Exit Function

    End Function

    'ファイル重複チェック（工事）
    Public Function pChkImport(ByRef rusrFileInfo As typFileInfo, ByRef blnHit As Boolean) As Short
        Dim rstr As OleDbDataReader
        Dim strSQL As String

        strSQL = ""
        rstr = Nothing

        On Error GoTo ErrorHandler


        'SQL文の作成
        Call pGetImportSQLStringExist(rusrFileInfo, strSQL)

        'DBの接続
        Call gclsDB.DataReader(strSQL, rstr)

        ' Any history row with the same name, size and date marks the file as already imported.
        If rstr.Read = True Then

            blnHit = True
        Else

            blnHit = False
        End If

        rstr.Close()
        'DBの切断
        rstr = Nothing

        pChkImport = -1
        Exit Function

ErrorHandler:

        ' On error the reader reference is dropped and 0 is returned, leaving blnHit as the caller
        ' passed it.
        rstr = Nothing
        pChkImport = 0
        Exit Function

    End Function

    '工事データSQLselect(キー指定あり）
    Public Function pGetKoujiSQLStringSel4(ByRef rstrKeyData() As String, ByRef rintDelete As Short, ByRef rstrSQL As String) As Short
        Dim strHen(6) As String
        Dim strKouji As String
        Dim strDoryo As String
        Dim strSQL As String
        Dim intCnt As Short

        strHen(1) = "C_DAIB"
        strHen(2) = "C_CHUB"
        strHen(3) = "C_SYOB"
        strHen(4) = "C_SAIB"
        strHen(5) = "ENTRY_DATE"
        strHen(6) = "SURVEY_RANK"

        strKouji = "DC_CONSTRUCTION"
        strDoryo = "DC_MUD"

        strSQL = "SELECT "
        strSQL = strSQL & strKouji & ".CONSTRUCTION_ID"

        strSQL = strSQL & "," & strKouji & ".SURVEY_RANK"

        'ヘッダー部
        strSQL = strSQL & ",SOSHIKI_SYOBUNRUI.N_SYOB"
        strSQL = strSQL & ",SOSHIKI_SAIBUNRUI.N_SAIB"
        'ヘッダー部
        strSQL = strSQL & "," & strKouji & ".CHARGE_AREA"
        strSQL = strSQL & "," & strKouji & ".CHARGE_POST"
        strSQL = strSQL & "," & strKouji & ".CHARGE_NAME"
        strSQL = strSQL & "," & strKouji & ".TEL_NO"
        strSQL = strSQL & "," & strKouji & ".FAX_NO"
        strSQL = strSQL & "," & strKouji & ".INSIDE_NO"
        strSQL = strSQL & "," & strKouji & ".CHARGE_E_MAIL_ADDRESS"

        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_NAME"
        strSQL = strSQL & ",HD_CONSTRUCTION_KIND_CODE.CONSTRUCTION_KIND_CONTENTS"
        strSQL = strSQL & ",HD_INFORMATION_RANK.INFORMATION_CONTENTS"
        strSQL = strSQL & ",HD_ADDRESS_CODE_MASTER.STATE_NAME"
        strSQL = strSQL & ",HD_ADDRESS_CODE_MASTER.MUNICIPALITIES_NAME"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_ADDRESS"
        strSQL = strSQL & "," & strKouji & ".SI_SECOND_MESH"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_LATITUDE"
        strSQL = strSQL & "," & strKouji & ".CONSTRUCTION_LONGITUDE"
        strSQL = strSQL & ",HD_TEMPORARY_PUT_CODE.TEMPORARY_PUT_CONTENTS"
        strSQL = strSQL & "," & strKouji & ".DELETE_FLAG"
        strSQL = strSQL & "," & strKouji & ".ORDER_MONEY"

        ' Unlike pGetKoujiSQLStringSel2 and Sel3, these RIGHT JOINs keep the construction row when
        ' a lookup has no match; the lookup name columns then come back Null.
        strSQL = strSQL & " FROM "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI"
        strSQL = strSQL & " RIGHT JOIN "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI"
        strSQL = strSQL & " RIGHT JOIN "
        strSQL = strSQL & "(HD_ADDRESS_CODE_MASTER"
        strSQL = strSQL & " RIGHT JOIN "
        strSQL = strSQL & "(HD_CONSTRUCTION_KIND_CODE"
        strSQL = strSQL & " RIGHT JOIN "
        strSQL = strSQL & "(HD_INFORMATION_RANK"
        strSQL = strSQL & " RIGHT JOIN "
        strSQL = strSQL & "(HD_TEMPORARY_PUT_CODE"
        strSQL = strSQL & " RIGHT JOIN "
        strSQL = strSQL & strKouji
        strSQL = strSQL & " ON "
        ' The temporary-put lookup is the innermost join, so its name column is part of this query
        ' only.
        strSQL = strSQL & "(HD_TEMPORARY_PUT_CODE.TEMPORARY_PUT_CODE = DC_CONSTRUCTION.TEMPORARY_PUT_CODE)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_INFORMATION_RANK.INFORMATION_RANK = DC_CONSTRUCTION.INFORMATION_RANK)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_CONSTRUCTION_KIND_CODE.CONSTRUCTION_KIND_CODE = DC_CONSTRUCTION.CONSTRUCTION_KIND_CODE)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(HD_ADDRESS_CODE_MASTER.ADDRESS_JISCODE1 = DC_CONSTRUCTION.ADDRESS_JISCODE1) AND "
        strSQL = strSQL & "(HD_ADDRESS_CODE_MASTER.ADDRESS_JISCODE2 = DC_CONSTRUCTION.ADDRESS_JISCODE2)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_DAIB = DC_CONSTRUCTION.C_DAIB) AND "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_CHUB = DC_CONSTRUCTION.C_CHUB) AND "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_SYOB = DC_CONSTRUCTION.C_SYOB) AND "
        strSQL = strSQL & "(SOSHIKI_SAIBUNRUI.C_SAIB = DC_CONSTRUCTION.C_SAIB)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " ON "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI.C_DAIB = DC_CONSTRUCTION.C_DAIB) AND "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI.C_CHUB = DC_CONSTRUCTION.C_CHUB) AND "
        strSQL = strSQL & "(SOSHIKI_SYOBUNRUI.C_SYOB = DC_CONSTRUCTION.C_SYOB)"
        strSQL = strSQL & ")"
        strSQL = strSQL & " WHERE "
        For intCnt = 1 To 5


            If intCnt = 1 Then

                strSQL = strSQL & strKouji & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            Else

                strSQL = strSQL & " AND " & strKouji & "." & strHen(intCnt) & "='" & pSqlQuote(rstrKeyData(intCnt)) & "'"
            End If
        Next intCnt

        'LoopのIntCntが６になっている
        strSQL = strSQL & " AND " & strKouji & "." & strHen(intCnt) & "=" & pSqlNumber(rstrKeyData(intCnt)) & ""

        ' A negative rintDelete keeps rows of every delete state; 0 or more filters DELETE_FLAG to
        ' that exact value.
        If rintDelete >= 0 Then

            strSQL = strSQL & " AND " & strKouji & ".DELETE_FLAG=" & rintDelete
        End If

        rstrSQL = strSQL

        pGetKoujiSQLStringSel4 = -1

    End Function

End Module
