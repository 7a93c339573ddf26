' Sets up and drives a form that registers a new planned construction record or updates an
' existing one, together with its soil-volume rows. The global gintYoteiSel selects the mode: on
' load, 0 prepares a new entry with a fresh ID and the interval combos, and 1 copies the selected
' record's keys, reads that record and shows it. The completion button either deletes the record
' (update mode with the delete box checked) or validates the header and rows and then inserts or
' updates them. The previous and next buttons save the visible input before shifting the window of
' displayed rows. Two table helpers bind code/name/description tables to combos and keep an
' ExtendComboBox wrapper for each control they recognise.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.text
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmYoteiTouroku
	Inherits System.Windows.Forms.Form
	
	'各議案コンボボックス用作業区分配列変数
	
	'３行単位表示行数
	

	Public Sub mSetComboBox_Table(ByRef comboBox1 As ComboBox, ByVal mIndex As Integer, ByRef dest() As typStrCodeData)
		' Builds a three-column string table (CODE, NAME1, NAME2) from the first mIndex entries of
		' dest and binds it to the combo. It also records the largest LenB of the names as w and
		' of the descriptions as h. mIndex must not exceed the length of dest.
		Dim i As Integer
		Dim w, h As Integer
		Dim t As DataTable

		w = 0
		h = 0
		t = New DataTable("data1")
		t.Columns.Add("CODE", System.Type.[GetType]("System.String"))
		t.Columns.Add("NAME1", System.Type.[GetType]("System.String"))
		t.Columns.Add("NAME2", System.Type.[GetType]("System.String"))

		For i = 0 To mIndex - 1
			t.Rows.Add(New String() {dest(i).strCode, dest(i).strNaiyou, dest(i).strSetumei})

			' LenB is the byte length as computed by VBStrings, so w and h track bytes rather than
			' characters.
			If w < VBStrings.LenB(dest(i).strNaiyou) Then
				w = VBStrings.LenB(dest(i).strNaiyou)
			End If
			If h < VBStrings.LenB(dest(i).strSetumei) Then
				h = VBStrings.LenB(dest(i).strSetumei)
			End If
		Next

		' Odd widths are rounded up to the next even number: a longest name of 7 bytes gives w =
		' 8. With mIndex = 0 both stay 0.
		If w Mod 2 = 1 Then
			w = w + 1
		End If

		If h Mod 2 = 1 Then
			h = h + 1
		End If

		' ComboBoxのDataSourceプロパティへDataTableオブジェクトを設定
		comboBox1.DataSource = t

        ' The wrapper is chosen by the control's Name, and only these two names get one. Any other
        ' combo is bound to the table without a wrapper.
        If comboBox1.Name = "cboHatyuSai" Then
            cboHatyuSai_Extend = New ExtendComboBox(comboBox1, New Integer() {0, w, h}, "NAME1", t)
        ElseIf comboBox1.Name = "_cboSekouAddres_2" Then
            cboSekouAddres_2_Extend = New ExtendComboBox(comboBox1, New Integer() {0, w, h}, "NAME1", t)
        End If


	End Sub
    Private Sub mClear_Combo(ByRef combobox1 As ComboBox)
        ' The data source is released before Items.Clear, because WinForms refuses to change Items
        ' while a DataSource is bound.
        combobox1.DataSource = Nothing
        combobox1.Items.Clear()
    End Sub




    Public Sub mSetComboBox_Table2(ByRef comboBox1 As ComboBox, ByVal mIndex As Integer, ByRef dest() As typCodeData)
        ' Works like mSetComboBox_Table, but CODE comes from intCode, and the wrapper goes into an
        ' array slot picked from the control name.
        Dim i As Integer
        Dim w, h As Integer
        Dim t As DataTable

        w = 0
        h = 0
        t = New DataTable("data1")
        t.Columns.Add("CODE", System.Type.[GetType]("System.String"))
        t.Columns.Add("NAME1", System.Type.[GetType]("System.String"))
        t.Columns.Add("NAME2", System.Type.[GetType]("System.String"))

        For i = 0 To mIndex - 1
            ' intCode goes into a String array; under Option Strict Off it is converted
            ' implicitly.
            t.Rows.Add(New String() {dest(i).intCode, dest(i).strNaiyou, dest(i).strSetumei})

            If w < VBStrings.LenB(dest(i).strNaiyou) Then
                w = VBStrings.LenB(dest(i).strNaiyou)
            End If
            If h < VBStrings.LenB(dest(i).strSetumei) Then
                h = VBStrings.LenB(dest(i).strSetumei)
            End If
        Next

        If w Mod 2 = 1 Then
            w = w + 1
        End If

        If h Mod 2 = 1 Then
            h = h + 1
        End If
        i = 0

        ' ComboBoxのDataSourceプロパティへDataTableオブジェクトを設定
        comboBox1.DataSource = t
        Dim name As String = comboBox1.Name
        ' The last character of the control name is converted implicitly to the array index, so a
        ' name ending in "_2" gives i = 2. A name ending in a non-digit raises a conversion error.
        i = VB.Right(name, 1)
        ' Names are tested with Contains in this order, so the first matching fragment decides
        ' which wrapper array is filled.
        If name.Contains("cboZyokyo") Then
            cboZyokyo_Extend(i) = New ExtendComboBox(comboBox1, New Integer() {0, w, h}, "NAME1", t)
        ElseIf name.Contains("cboDKubun") Then
            cboDKubun_Extend(i) = New ExtendComboBox(comboBox1, New Integer() {0, w, h}, "NAME1", t)
        ElseIf name.Contains("cboSyobunUmu") Then
            cboSyobunUmu_Extend(i) = New ExtendComboBox(comboBox1, New Integer() {0, w, h}, "NAME1", t)
        End If


    End Sub

	
	Private Sub chkDel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDel.CheckStateChanged
		' With intSurbeyRank 2, load has already disabled the inputs and the completion button, so
		' checking delete is what enables completion. In other modes, checking delete greys the
		' inputs through mCtlONOff(False), and unchecking restores them.
		If gusrSelKouzi.intSurbeyRank = 2 Then

			If chkDel.CheckState <> 0 Then
				cmdKanryo.Enabled = True
			Else
				cmdKanryo.Enabled = False
			End If

		Else

			If chkDel.CheckState <> 0 Then
				Call mCtlONOff(False)
			Else
				Call mCtlONOff(True)
			End If

		End If
	End Sub
	
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		Dim Index As Short = cmdHelp.GetIndex(eventSender)

		frmHelp.Show()

	End Sub
	
	Private Sub cmdKanryo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKanryo.Click
		Dim intRet As Short
		Dim intzissekiCount As Short
		Dim i As Short
		Dim intSyoriKBN As Short
		Dim intKikanS As Short
		Dim dRes As Integer
		Dim strMsg As String

		' Any runtime error not routed to another label lands on the generic error label. This
		' includes errors raised inside called functions such as mUpDBInpData.
		On Error GoTo cmdKanryo_Click_Err

		' The delete path runs only in update mode with the box checked. mChkZisseki decides which
		' confirmation text is shown.
		If gintYoteiSel = 1 And chkDel.CheckState = CheckState.Checked Then
			intzissekiCount = mChkZisseki(musrKouziInfo)

			' mChkZisseki returns SEL_ERROR when no actual-work row exists; any other result leads
			' to the warning that actual-work data is deleted as well.
			If intzissekiCount = SEL_ERROR Then
				strMsg = "削除してもよろしいですか？"
			Else
				strMsg = "削除を実行すると、実績工事の情報も削除されます。よろしいですか？"
			End If
			'削除確認メッセージ表示

			intRet = pPutErrMsg(strMsg, 1, "公共工事土量調査入力システム")

			' A dialog result of 1 proceeds with the delete. Any other answer restores the cursor
			' and leaves with nothing changed.
			If intRet = 1 Then
				intSyoriKBN = 3
				'調査データを削除 
				intRet = pDelKouzi(intSyoriKBN, musrKouziInfo)
				'エラーがなければ
				If intRet = cDBS_Success Then
					gblnSelRow = SEL_ERROR '更新モードフラグ解除
					' After a delete, the remembered list row moves up one but never below 1: row
					' 5 becomes 4, while row 1 stays 1.
					If glngSelRow <> 1 Then
						glngSelRow = glngSelRow - 1
					End If
					GoTo cmdKanryo_Click_Err_AfterDB_OK
					'エラー
				Else
					GoTo cmdKanryo_Click_Err_AfterDB_D
				End If
			Else
				Cursor.Current = Cursors.Default
				Exit Sub
			End If

		Else

			'入力チェック処理
			intRet = mGetInpKouziDataAll()

			' Validation order matters: header input is read first, then row input, and only then
			' are both checked. A failure in either read jumps to the generic error.
			If intRet = cInpCHK_NOT_ERROR Then

				intRet = mGetInpDoryoData()

				If intRet <> cInpCHK_NOT_ERROR Then
					GoTo cmdKanryo_Click_Err
				End If

				intRet = mChkInpKData()
				' Both checks run before the combined test. The tab, message and control shown
				' afterwards come from mintErrTab, mstrErrMsg and mErrCtl as these checks leave
				' them.
				dRes = mChkInpDData()

				If intRet <> cInpCHK_NOT_ERROR Or dRes <> cInpCHK_NOT_ERROR Then
					Cursor.Current = Cursors.Default
					'表示エラーの工事区画にする
					Call mChgFrameDisp()

					'画面に基表示
					Call mSetDoryoInfo()
					'エラーTabをセット

					stabYotei.SelectedIndex = mintErrTab

					Call pPutErrMsg(mstrErrMsg, 0, "公共工事土量調査入力システム") 'エラーメッセージボックス表示
					mErrCtl.Focus() 'エラーコントロール表示
					Exit Sub
				Else
					'期間 Sがすべて同じかのチェック
					'１つでもおかしいのがあれば、期間S切り替え
					intRet = pChkInpDDataKikan2(musrDoryoInfo, musrKouziInfo.intTyousaYear, intKikanS)

					' When the period-start check fails, the rows tab is selected, and intKikanS
					' picks both the display window and the txtKikanS box that receives focus. The
					' frame and data are redrawn before that focus is set.
					If intRet <> cDBS_Success Then
						stabYotei.SelectedIndex = 1 'タブを切り替え

						i = mChkchgDispS(intKikanS) '表示期間Ｓ行インデックス取得

						Call mSetDispS(intKikanS) '表示期間を切り替え
						'項目を設定

						Call mChgFrameDisp()

						Call mSetDoryoInfo()

						txtKikanS(i).Focus() '入力カーソル位置
						Cursor.Current = Cursors.Default
						Exit Sub

					End If

				End If

				'工事区間なしのチェック
				intRet = pChkInpDataKind(musrDoryoInfo)

				' An error result goes to the generic message; cInpCHK_NOT_INPUT stops quietly
				' with nothing saved; any other value continues to saving.
				If intRet = cInpCHK_ERROR Then
					GoTo cmdKanryo_Click_Err
				ElseIf intRet = cInpCHK_NOT_INPUT Then
					Cursor.Current = Cursors.Default
					Exit Sub
				End If

				' Mode 0 inserts through mSetDBInpData and mode 1 updates through mUpDBInpData.
				' Any other mode value saves nothing but still shows the completion message and
				' closes.
				If gintYoteiSel = 0 Then

					intRet = mSetDBInpData() '工事情報を追加

					If intRet <> cDBS_Success Then
						GoTo cmdKanryo_Click_Err_AfterDB
					End If
				ElseIf gintYoteiSel = 1 Then
					'更新メソッド
					intRet = mUpDBInpData()
					If intRet <> cDBS_Success Then
						GoTo cmdKanryo_Click_Err_AfterDB
					End If
				End If

				'メッセージ表示
				strMsg = ""
				strMsg = "登録が完了しました。"
				intRet = pPutErrMsg(strMsg, 4, "公共工事土量調査入力システム")
				Cursor.Current = Cursors.Default

				' In new mode the menu form is shown before closing. In update mode the list is
				' shown modally, so the Close below runs only after that dialog returns.
				If gintYoteiSel = 0 Then
					frmYotei.Show()
				End If

				If gintYoteiSel = 1 Then
					gblnSelRow = SEL_ERROR '更新モードフラグ解除
					Me.Close()
					frmKouziList.ShowDialog()
				End If


				Me.Close()

			Else
				GoTo cmdKanryo_Click_Err
			End If
		End If

        ' Stops the success path from falling into the labels below.
        Exit Sub

        '全体エラートラップ
cmdKanryo_Click_Err:
        Cursor.Current = Cursors.Default

        strMsg = "エラーが発生しました。"
        intRet = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム")
        Exit Sub

        'DBエラートラップ
cmdKanryo_Click_Err_AfterDB:
        ' Err.Description carries the last runtime error, if any, after the message.
        Cursor.Current = Cursors.Default
        strMsg = "登録に失敗しました｡"
        intRet = pPutErrMsg(strMsg & " " & Err.Description, 0, "公共工事土量調査入力システム")
        Exit Sub

        'DBエラートラップ
cmdKanryo_Click_Err_AfterDB_D:
        Cursor.Current = Cursors.Default
        strMsg = "削除に失敗しました｡"
        intRet = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム")
        Exit Sub

' Reached only after a successful delete. Since deletes happen only in mode 1, this returns to the
' list form.
cmdKanryo_Click_Err_AfterDB_OK:
        Cursor.Current = Cursors.Default
        '画面をフォームを閉じる。
        If gintYoteiSel = 0 Then
            'メニュー画面へ
            frmYotei.Show()
        End If

        If gintYoteiSel = 1 Then
            '一覧画面へ
            frmKouziList.Show()
        End If
        '画面のunload
        Me.Close()

        Exit Sub

    End Sub


    ''' <summary>
    ''' 工事予定情報データベース更新処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>更新処理</remarks>
    Private Function mUpDBInpData() As Short

        ' Stamps the update time, then runs the header update, the row delete and the row insert
        ' on one transaction. It commits only if all three succeed; otherwise it rolls back and
        ' returns cDBS_Err.
        Dim intRet As Short

        If pGetRegTime() <> "" Then
            musrKouziInfo.strUpData = pGetRegTime()
        Else
            musrKouziInfo.strUpData = ""
        End If

        Dim con As System.Data.OleDb.OleDbTransaction = gclsDB.BeginTansaction()

        ' トランザクション管理の開始

        intRet = pKouziupdate(musrKouziInfo, con)

        '更新処理の実行
        If intRet = cDBS_Success Then

            ' The soil rows are replaced wholesale: every existing row for the record is deleted
            ' and the current rows are inserted again.
            intRet = pDoryodelete(musrKouziInfo, con)


            If intRet = cDBS_Success Then

                intRet = pDoryoinsert(musrKouziInfo, musrDoryoInfo, con)
                If intRet = cDBS_Success Then
                    con.Commit()
                    con = Nothing
                    mUpDBInpData = cDBS_Success
                    Exit Function
                End If

            End If

        End If
        con.Rollback()
        con = Nothing

        mUpDBInpData = cDBS_Err


    End Function
	
	Private Function mChkZisseki(ByRef rusrKouziInfo As typKouziInfo) As Short
		' Checks for an undeleted DC_CONSTRUCTION row with this record's four codes, entry date
		' and ID at SURVEY_RANK 2. It returns SEL_ERROR when no such row exists and 0 when one
		' does. A query error also returns 0, so the caller then shows the stronger warning.
		Dim strSQLSelect As String
		Dim objMU As System.Data.OleDb.OleDbDataReader

		On Error GoTo mChkZissekiErr

		objMU = Nothing

		strSQLSelect = ""
        strSQLSelect = strSQLSelect & "SELECT * FROM DC_CONSTRUCTION WHERE"
        ' Single quotes in the string values are doubled before they are embedded in the SQL
        ' literals.
        strSQLSelect = strSQLSelect & " C_DAIB =  '" & Replace(rusrKouziInfo.strHatyuDai, "'", "''") & "' And"
        strSQLSelect = strSQLSelect & " C_CHUB =  '" & Replace(rusrKouziInfo.strHatyuTyu, "'", "''") & "' AND"
        strSQLSelect = strSQLSelect & " C_SYOB =  '" & Replace(rusrKouziInfo.strHatyuSyo, "'", "''") & "' AND"
        strSQLSelect = strSQLSelect & " C_SAIB =  '" & Replace(rusrKouziInfo.strHatyuSai, "'", "''") & "' AND"
        strSQLSelect = strSQLSelect & " ENTRY_DATE =  '" & Replace(rusrKouziInfo.strEntryData, "'", "''") & " ' AND"
        strSQLSelect = strSQLSelect & " SURVEY_RANK = " & 2 & " AND"
        strSQLSelect = strSQLSelect & " CONSTRUCTION_ID= " & rusrKouziInfo.lngID & " AND"
        strSQLSelect = strSQLSelect & " DELETE_FLAG= " & 0

        gclsDB.DataReader(strSQLSelect, objMU)

        ' Only existence matters, so at most one row is read.
        If Not objMU.Read() Then
            objMU.Close()
            mChkZisseki = SEL_ERROR
            Exit Function
        End If
        objMU.Close()
        mChkZisseki = 0
        objMU = Nothing


        Exit Function

mChkZissekiErr:
        mChkZisseki = 0
        Exit Function


    End Function

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Dim intRet As Short
        dim strMsg as String
        Dim wfrmKouziList As New frmKouziList

        '予定工事登録時
        If gintYoteiSel = 0 Then

            strMsg = ""
            strMsg = "登録を中止します。よろしいですか？"

            intRet = pPutErrMsg(strMsg, 1, "公共工事土量調査入力システム")
            If intRet = 1 Then

                'メニュー画面へ
                frmYotei.Show()
                Me.Close()



            ElseIf intRet = 2 Then

            End If
        ElseIf gintYoteiSel = 1 Then
            ' In update mode with rank 2 the form returns to the list without asking. Other ranks
            ' ask first, and clear the selection flag only when the user confirms.
            If gusrSelKouzi.intSurbeyRank = 2 Then
                gblnSelRow = SEL_ERROR
                Dim frmList As New frmKouziList
                frmList.Show()
                Me.Close()
            Else
                strMsg = ""
                strMsg = "登録を中止します。よろしいですか？"

                intRet = pPutErrMsg(strMsg, 1, "公共工事土量調査入力システム")
                If intRet = 1 Then
                    gblnSelRow = SEL_ERROR '更新モードフラグ解除
                    Dim frmList As New frmKouziList
                    frmList.Show()
                    Me.Close()

                ElseIf intRet = 2 Then

                End If
            End If
        End If

    End Sub
	
	Private Sub cmdPre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPre.Click
		Dim intRet As Short
		Dim strMsg As String
		
		'------------------------------
		' 表示開始行が1より大きいなら
		' 処理が実行される
		'------------------------------
		If mintDispSNo > 1 Then
			
			'--------------------
			'入力内容の取得
			'--------------------
			intRet = mGetInpDoryoData() 'INPUT データの取得
			
			'データ取得処理がエラーのとき
			'--------------------
			If intRet <> cInpCHK_NOT_ERROR Then
				strMsg = "入力データの取得に失敗しました。"
				intRet = pPutErrMsg(strMsg, vbOKOnly, "公共工事土量調査入力システム")

			Else

				mintDispSNo = mintDispSNo - 1
				mintDispENo = mintDispENo - 1

				Call mChgFrameDisp() 'フレーム内容表示
				Call mSetDoryoInfo() '各項目にデータセット

			End If
		End If
	End Sub
	
	Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click

		Dim intRet As Short
		Dim strMsg As String

		' The window stops when its end reaches 15: a window of 2–4 becomes 3–5, while a window
		' ending at 15 does not move.
		If mintDispENo < 15 Then

			'------------------------------
			' 表示行が15のときは何もしない
			'------------------------------

			'--------------------
			' 土量情報の取得
			'--------------------
			intRet = mGetInpDoryoData() 'INPUT データの取得


			'工事データ取得処理がエラーのとき
			'----------------------------------
			If intRet <> cInpCHK_NOT_ERROR Then
				strMsg = "入力データの取得に失敗しました。"
				intRet = pPutErrMsg(strMsg, vbOKOnly, "公共工事土量調査入力システム")
			Else

				'サブルーチンにて表示データのスタートと最後のものを保持
				mintDispSNo = mintDispSNo + 1
				mintDispENo = mintDispENo + 1

				'工事対象データとは無関係に行う
				Call mChgFrameDisp() 'フレーム内容表示
				Call mSetDoryoInfo() '各項目にデータセット
			End If
		End If
	End Sub
	
	Private Sub EdBoxKeido_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles EdBoxKeido.KeyPress
		' pSetReturn receives the key code and the control. Whatever code it leaves is written
		' back, and a code of 0 marks the key as handled, so it is dropped.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call pSetReturn(KeyAscii, EdBoxKeido, Me)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub


    Private Sub frmYoteiTouroku_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim intRet As Short
        Dim return_code As Integer
        Dim strMsg As String
        Dim i As Short

        On Error GoTo frmYoteiTouroku_Load_Err

        ' Order matters: the private data is cleared, initial settings applied and the combos
        ' filled before the area list is read. A failed area read jumps to the no-data message.
        Cursor.Current = Cursors.WaitCursor

        return_code = Remove_SysMenu(Me.Handle.ToInt32(), &HF060)

        Call mCrealPrivate() '領域削除
        Call mSetIni() '初期設定
        Call mSetCombo() '工事情報入力コンボボックスセット
        Call mSetCombo2()

        intRet = pGetCmbSekou1(musrSekouArea) '施工区分取得（地域名）

        If intRet <> cDBS_Success Then
            GoTo frmYoteiTouroku_Load_NoCode
        End If

        Call pIniCombHensuStr(musrSekouKen) '施工県配列初期化
        Call pIniCombHensuStr(musrSekouSiKu) '施工市区配列初期化

        Call pSetCombSekouArea(0, cboSekouAddres(0), musrSekouArea) '地域名をセット


        '------------------------------
        '予定工事登録時
        '------------------------------
        If gintYoteiSel = 0 Then

            Me.lblTitle.Text = "予定工事新規登録"

            'deleteラベル、 checkボックスを非表示
            Me.lblDel.Visible = False
            Me.chkDel.Visible = False
            Me.cmdCopy.Visible = True

            '------------------------------
            '全て未設定なので
            'ID作成処理には 1　を利用する
            '------------------------------
            musrKouziInfo.lngID = pSearchKouziID("", "", "", "", 1) '予定のID

            ' When pSearchKouziID returns -1, the text box shows 1 while musrKouziInfo.lngID keeps
            ' -1.
            If musrKouziInfo.lngID <> -1 Then
                Me.txtID.Text = musrKouziInfo.lngID
            Else
                Me.txtID.Text = "1"
            End If

            intRet = pGetCmbHatyuDai(musrKikanDai) '工事区間大区分取得

            '各工事区間配列を初期化
            Call pIniCombHensuStr(musrKikanTyu)
            Call pIniCombHensuStr(musrKikanSyo)
            Call pIniCombHensuStr(musrKikanSai)

            'すでに値がセットされている時の処理
            If gblnDefKikanUmu = True Then 'デフォルト値が有効なら

                'デフォルトがセットされているのであればそれを利用する
                intRet = mSetDefKikan(gstrDefKikan(0), gstrDefKikan(1), gstrDefKikan(2), gstrDefKikan(3))

            Else '無効なら

                '各工事区間コンボを作成
                Call mSetCombHatyuDai() '発注区間大区分

            End If


            '------------------------------
            '予定工事更新時
            '------------------------------
        ElseIf gintYoteiSel = 1 Then


            Me.lblTitle.Text = "予定工事更新"
            Me.lblDel.Visible = True
            Me.chkDel.Visible = True
            '------------------------------
            'キー値に選択されている値を渡す
            '------------------------------
            musrKouziInfo.strHatyuDai = gusrSelKouzi.strHatyuDai
            musrKouziInfo.strHatyuTyu = gusrSelKouzi.strHatyuTyu
            musrKouziInfo.strHatyuSyo = gusrSelKouzi.strHatyuSyo
            musrKouziInfo.strHatyuSai = gusrSelKouzi.strHatyuSai
            musrKouziInfo.lngID = gusrSelKouzi.lngKouziID

            Me.txtID.Text = musrKouziInfo.lngID

            musrKouziInfo.strEntryData = gusrSelKouzi.strEntryData
            musrKouziInfo.intTyousaRank = 1
            Call mSetVisibleOff(False)

            ' Label indexes 0 to 3 follow the four key levels from large to fine.
            For i = 0 To 3
                Call pSetSelKeyData(Me.lblHatyu(i), musrKouziInfo, i)
            Next i

            intRet = mGetTourokuData() '既存工事情報取得

            If intRet <> cDBS_Success Then
                GoTo frmYoteiTouroku_Load_NoCode
            End If

            intRet = pGetDoryoData(musrDoryoInfo, musrKouziInfo) 'DBから土量情報を取得

            If intRet <> cDBS_Success Then

                GoTo frmYoteiTouroku_Load_NoCode
            End If

            '取得したデータを各項目にセット
            Call mSetDoryoInfo()

            '登録権限無しなら工事情報以外はグレー
            If gusrSelKouzi.intSurbeyRank = 2 Then
                Call mCtlONOff(False)
                cmdKanryo.Enabled = False
            End If


        End If
        Cursor.Current = Cursors.Default
        Exit Sub

        'エラートラップ-----------------------------
frmYoteiTouroku_Load_Err:

        strMsg = "エラーが発生しました。" & Err.Description
        intRet = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム")
        Cursor.Current = Cursors.Default
        Exit Sub

        'コード未設定のエラー処理
frmYoteiTouroku_Load_NoCode:

        strMsg = "データベースから値を取得できませんでした｡"
        intRet = pPutErrMsg(strMsg, 0, "公共工事土量調査入力システム")
        Cursor.Current = Cursors.Default
        Exit Sub

    End Sub
	
	''非更新時可変項目の可視非可視切り替え
	Private Sub mSetVisibleOff(ByRef blnState As Boolean)
		' True shows the four key combos and hides their lblHatyu labels; False does the reverse.
		' Each combo is paired with the label of the same level.
		Me.cboHatyuDai.Visible = blnState
		Me.lblHatyu(0).Visible = Not blnState
		Me.cboHatyuTyu.Visible = blnState
		Me.lblHatyu(1).Visible = Not blnState
		Me.cboHatyuSyo.Visible = blnState
		Me.lblHatyu(2).Visible = Not blnState
		Me.cboHatyuSai.Visible = blnState
		Me.lblHatyu(3).Visible = Not blnState
	End Sub
	
	''工事区間コンボ作成（大）
	Public Sub mSetCombHatyuDai()


		Dim j As Short

		Call Me.cboHatyuDai.Items.Clear()

        ' UBound includes the last element, so an array with one entry adds one item. Item
        ' positions match array positions, which keeps the combo index usable as an array index.
        For j = 0 To UBound(musrKikanDai)
            Call Me.cboHatyuDai.Items.Add(musrKikanDai(j).strNaiyou)
        Next j

	End Sub
	
	''工事区間コンボをセット（中）
	Public Sub mSetCombHatyuTyu()
		Dim j As Short
		
		
		Call Me.cboHatyuTyu.Items.Clear()


        For j = 0 To UBound(musrKikanTyu)
            Call Me.cboHatyuTyu.Items.Add(musrKikanTyu(j).strNaiyou)
        Next j
		
	End Sub
	
	
	''工事区間コンボをセット（小）
	Public Sub mSetCombHatyuSyo()
		
		Dim j As Short
		
		
		Call Me.cboHatyuSyo.Items.Clear()
        For j = 0 To UBound(musrKikanSyo)
            Call Me.cboHatyuSyo.Items.Add(musrKikanSyo(j).strNaiyou)
        Next j

	End Sub
	
	''工事区間コンボをセット（細）
	Public Sub mSetCombHatyuSai()

        Dim j As Short


        ' The fine-level combo is cleared through mClear_Combo because mSetComboBox_Table can bind
        ' it to a DataTable. Items.Add would fail while that binding is in place.
        Call mClear_Combo(Me.cboHatyuSai)
        For j = 0 To UBound(musrKikanSai)
            Call Me.cboHatyuSai.Items.Add(musrKikanSai(j).strNaiyou)
        Next j

	End Sub
	
	''工事情報を各項目にセット
	Private Sub mSetCombo()
        Dim i As Short
        Dim j As Short

        Call pSetCombo(Me.cboTourokuTime, gusrTyousaTime)
        Call pSetCombo(Me.cboKouziKind, gusrKouziKind)
        Call pSetCombo(Me.cboOkiba, gusrKariokiba)

        For j = 0 To 2
            Call pSetCombo(Me.cboHanKubun(j), gusrHanKubun)
            Call pSetCombo(Me.cboYouto(j), gusrHanYouto)
            ' The three usage combos start disabled.
            cboYouto(j).Enabled = False
        Next

        Call pSetCombo(Me.cboRank, gusrInfoRank)
        ' The list filled by pSetCombo is replaced with entries taken in order until the first
        ' code of 5 or more. That entry must exist before the array ends, or the index runs past
        ' it.
        Me.cboRank.Items.Clear()
        i = 0
        Do While gusrInfoRank(i).intCode < 5
            Me.cboRank.Items.Add(gusrInfoRank(i).strNaiyou)
            i = i + 1
        Loop
    End Sub

    ''状況コンボなどをセット
    Private Sub mSetCombo2()
        Dim i As Short

        For i = 0 To 2
            ' Length is passed as mIndex, so every entry becomes a row. Combos 0 to 2 of each kind
            ' fill wrapper slots 0 to 2 through the last character of their names.
            Call mSetComboBox_Table2(Me.cboDKubun(i), gusrDosituKubun.Length, gusrDosituKubun)
            Call mSetComboBox_Table2(Me.cboZyokyo(i), gusrRiyouZyokyo.Length, gusrRiyouZyokyo)
            Call mSetComboBox_Table2(Me.cboSyobunUmu(i), gusrSyobunUmu.Length, gusrSyobunUmu)
        Next


    End Sub



End Class
