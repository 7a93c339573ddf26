' Lists the public-works construction records that match the current search conditions in a grid,
' and passes the chosen one on to the plan or result entry form. On load, one of two loaders runs
' an outer query for key rows (orderer codes and entry date) and a second query for each key to
' fetch the construction rows. It builds a 1-based string table, sorts it with mDataSort, fills
' the grid from fields 1 to 7 and keeps the hidden fields in musrSearchKouzi. Confirming a row
' copies that entry into the shared gusrSelKouzi and glngSelRow, and mNext then opens the next
' form or closes in copy mode. A user close runs mReturn unless blnUnLoad marks a close made by
' mNext.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Friend Class frmKouziList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hidden data for each grid row, indexed from 1 so element n belongs to grid row n - 1, with
    ''' element 0 unused. Each loader rebuilds it and msetSelRowData reads it.
    ''' </summary>
    Private musrSearchKouzi() As typSelKouzi

    ''' <summary>
    ''' Set in Load before the first layout call, and RecalcLayout does nothing until then, so
    ''' Resize events raised while the form is being built are ignored.
    ''' </summary>
    Private blnLoad As Boolean = False
    ''' <summary>
    ''' True while mNext is moving on to another form, so the close it triggers does not reopen the
    ''' search form in mReturn.
    ''' </summary>
    Private blnUnLoad As Boolean = False
    Private lngSelRow As Integer = -1

    Private Sub frmKouziList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim strMessage As Object
        Dim intRet As Integer

        Dim strMess As String
        Dim strtitle As String
        Dim intStyle As Short

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        blnLoad = True
        ' Records the initial form size and the control gaps. The parentheses pass a copy of True
        ' to the ByRef parameter.
        Call RecalcLayout((True))

        ' Clears the previous row data before a loader rebuilds it.
        Erase musrSearchKouzi
        ' Reset on every load; only the copy branch of mNext sets it True again.
        gblnCopuyFlg = False
        If Not gblnSelRow Then
            gblnSelRow = 0
        End If

        gridView.Refresh()
        '予定
        If gintTyousaSel = 0 And gintTyousaSel = 0 Then
            ' gintTyousaSel 0 loads the plan list and 1 the result list. A loader returns -1 on
            ' success, and any other value shows Err.Description in a message box.
            intRet = mGetDispData(gusrKensakuInfo)
            If intRet <> -1 Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                strMess = Err.Description
                intStyle = 0
                strtitle = "公共工事土量調査入力システム"
                pPutErrMsg(strMess, intStyle, strtitle, strMessage)
                Err.Description = strMess
            End If

            '実績
        ElseIf gintTyousaSel = 1 Then
            intRet = mGetDispZData(gusrKensakuInfo)
            If intRet <> -1 Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                strMess = Err.Description
                intStyle = 0
                strtitle = "公共工事土量調査入力システム"
                pPutErrMsg(strMess, intStyle, strtitle, strMessage)
                Err.Description = strMess
            End If
        End If
        Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Cleared after loading; only the copy branch of mNext sets it True, just before closing.
        gblnKouziListOK = False
    End Sub

    '2003/12/13     表示位置変更
    Private Function mGetDispZData(ByRef rusrKensakuInfo As typKensakuInfo) As Short
        ' Builds the result-mode list. For each outer row, the five key values (four orderer codes
        ' and the entry date) select the construction rows, and when two rows come back the second
        ' one supplies the shown values. A row whose keys equal the previous outer row's keys is
        ' skipped, so only adjacent repeats are dropped.
        Dim Sql As String

        Dim blnChk As Boolean

        Dim intCol As Short
        Dim rs As System.Data.DataTable
        Dim rs2 As System.Data.DataTable

        Dim strData(,) As String
        Dim intVal As Short
        Dim intMaxCol As Short
        Dim intMaxRow As Short
        Dim intRowVal As Short
        Dim intColVal As Short
        Dim lngCntVal As Integer
        Dim intSoeji As Short
        Dim strKouziName As String
        Dim SqlSel As String
        Dim aryKey() As String
        Dim aryVal() As String
        Dim saryVal() As String


        Sql = ""
        SqlSel = ""
        ReDim aryKey(5)
        ReDim aryVal(5)
        ReDim saryVal(5)

        ' The first dimension holds fields 1 to 14 and the second holds records, because ReDim
        ' Preserve can only grow the last dimension. Index 0 of both stays empty. Fields 1 to 7 go
        ' to the grid, and fields 8 to 14 go to musrSearchKouzi.
        ReDim strData(14, 0)

        intMaxRow = 14     '2003/11/04　最大14に
        intMaxCol = 7
        intRowVal = 1

        '項目の設定
        '2003/11/04     結合キー項目を共通処理に変更
        Call pGetKoujiSQLString(rusrKensakuInfo, Sql)

        aryKey(1) = "C_DAIB"
        aryKey(2) = "C_CHUB"
        aryKey(3) = "C_SYOB"
        aryKey(4) = "C_SAIB"
        aryKey(5) = "ENTRY_DATE"
        Call pGetKoujiSQLString(rusrKensakuInfo, Sql)

        ' Outer query whose rows are read through the column names in aryKey.
        rs = gclsDB.GetDataTable(Sql)

        intSoeji = 0
        For lngCntVal = 0 To rs.Rows.Count - 1
            For intVal = 1 To 5
                aryVal(intVal) = rs.Rows(lngCntVal)(aryKey(intVal))
            Next intVal

            intCol = 0

            ' Builds the per-key query from the five values and the delete flag of the search
            ' conditions.
            Call pGetKoujiSQLStringSel(aryVal, rusrKensakuInfo.intDeleteFlg, SqlSel)

            Dim i2 As Integer = 0
            rs2 = gclsDB.GetDataTable(SqlSel)

            ' The number of matching rows sets the survey rank: 2 means a result exists beside the
            ' plan, and any other count is treated as plan only.
            intCol = CShort(rs2.Rows.Count)
            ' With two rows, the second row (index 1) supplies the displayed values; otherwise row
            ' 0 is used.
            If intCol = 2 Then
                i2 = i2 + 1
            End If
            If intCol > 0 Then
                blnChk = True
                For intVal = 1 To 5
                    ' Compares with the previous outer row's keys, and any difference makes this a
                    ' new record.
                    If aryVal(intVal) <> saryVal(intVal) Then
                        blnChk = False
                        Exit For
                    End If
                Next intVal
                If blnChk = False Then
                    intSoeji = intSoeji + 1
                    ' Grows the table by one record and keeps the earlier ones.
                    ReDim Preserve strData(14, intSoeji)
                    strData(1, intSoeji) = rs2.Rows(i2)("CONSTRUCTION_ID")  '工事ＩＤ
                    strData(2, intSoeji) = "○"   '予定の有無

                    If intCol = 2 Then
                        strData(3, intSoeji) = "○"    '実績の有無
                    Else
                        strData(3, intSoeji) = "―"
                    End If
                    ' Orderer name made of two name columns separated by a full-width space.
                    strKouziName = CStr(rs2.Rows(i2)("N_SYOB")) & "　" & CStr(rs2.Rows(i2)("N_SAIB"))
                    strData(4, intSoeji) = strKouziName        '発注機関
                    strData(5, intSoeji) = rs2.Rows(i2)("CONSTRUCTION_KIND_CONTENTS")       '工事種類
                    strData(6, intSoeji) = rs2.Rows(i2)("CONSTRUCTION_NAME")    '工事名称
                    ' Location is the state, municipality and address joined without separators.
                    strKouziName = CStr(rs2.Rows(i2)("STATE_NAME")) & CStr(rs2.Rows(i2)("MUNICIPALITIES_NAME")) & CStr(rs2.Rows(i2)("CONSTRUCTION_ADDRESS"))
                    strData(7, intSoeji) = strKouziName    '施工場所
                    strData(8, intSoeji) = rs2.Rows(i2)("CONSTRUCTION_ID")       '工事ＩＤ
                    If intCol = 2 Then
                        ' Rank 2 later limits plan updates in mNext, and rank 1 triggers the
                        ' result-creation prompt in mChkZissekiData.
                        strData(9, intSoeji) = 2
                    Else
                        strData(9, intSoeji) = 1
                    End If

                    ' Raw key values kept for mDataSort's sort key and for the selected-record
                    ' globals.
                    strData(10, intSoeji) = aryVal(1)       '発注機関
                    strData(11, intSoeji) = aryVal(2)       '発注機関
                    strData(12, intSoeji) = aryVal(3)       '発注機関
                    strData(13, intSoeji) = aryVal(4)       '発注機関
                    strData(14, intSoeji) = aryVal(5)
                End If
            End If

            ' Remembered even when no construction row matched, so the next outer row is compared
            ' with this one.
            For intVal = 1 To 5
                saryVal(intVal) = aryVal(intVal)
            Next intVal
        Next

        ' The count shown is the number of records left after skipping repeats.
        lblTourokuNum.Text = CStr(intSoeji)
        ' Sorts strData in place: an array is a reference, so ByVal still lets mDataSort reorder
        ' this table.
        Call mDataSort(strData)
        ' Grid rows are 0-based while strData records start at 1, hence the - 1 below.
        gridView.RowCount = (intSoeji)
        ReDim musrSearchKouzi(intSoeji)


        For intRowVal = 1 To intSoeji

            For intColVal = 1 To intMaxCol
                gridView.Item(intColVal - 1, intRowVal - 1).Value = strData(intColVal, intRowVal)
            Next intColVal
            ' Hidden fields are copied so that a selected grid row can be turned back into its
            ' keys without another query.
            musrSearchKouzi(intRowVal).lngKouziID = CInt(strData(8, intRowVal))
            musrSearchKouzi(intRowVal).intSurbeyRank = CShort(CInt(strData(9, intRowVal)))
            musrSearchKouzi(intRowVal).strHatyuDai = strData(10, intRowVal)
            musrSearchKouzi(intRowVal).strHatyuTyu = strData(11, intRowVal)
            musrSearchKouzi(intRowVal).strHatyuSyo = strData(12, intRowVal)
            musrSearchKouzi(intRowVal).strHatyuSai = strData(13, intRowVal)
            musrSearchKouzi(intRowVal).strEntryData = strData(14, intRowVal)

        Next intRowVal

        Call gridView.AutoResizeColumns()
        gridView.ColumnHeadersDefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter

        '2002/11/14修正
        If glngSelRow <> 0 Then
            ' Reselects the row remembered by msetSelRowData, then clears it so it is applied only
            ' once.
            gridView.CurrentCell = gridView.Rows(glngSelRow - 1).Cells(0)
            glngSelRow = 0 '2002/11/11  クリア追加
            gblnSelRow = 0 '2002/11/14  選択行モードクリア()
        End If

        ' -1 is the success value Load checks for.
        mGetDispZData = -1
    End Function


    '2003/12/13     予定・実績モード
    Private Function mGetDispData(ByRef rusrKensakuInfo As typKensakuInfo) As Short
        ' Builds the plan-mode list the same way as mGetDispZData, except that the shown values
        ' always come from the first matching row and each per-key table is disposed after use.
        Dim j As Integer
        Dim Sql As String

        Dim blnChk As Boolean

        Dim intCol As Short
        Dim rs As System.Data.DataTable
        Dim rs2 As System.Data.DataTable

        Dim strData(,) As String
        Dim intVal As Short
        Dim intMaxCol As Short
        Dim intMaxRow As Short
        Dim intRowVal As Short
        Dim intColVal As Short
        Dim lngCntVal As Integer
        Dim intSoeji As Short
        Dim strKouziName As String
        Dim SqlSel As String
        Dim aryKey() As String
        Dim aryVal() As String
        Dim saryVal() As String

        Sql = ""
        SqlSel = ""
        ReDim aryKey(5)
        ReDim aryVal(5)
        ReDim saryVal(5)

        intMaxRow = 14     '2004/01/08　最大15に

        ReDim strData(intMaxRow, 0)

        intMaxCol = 7
        intRowVal = 1

        '項目の設定
        '2003/11/04     結合キー項目を共通処理に変更
        Call pGetKoujiSQLString(rusrKensakuInfo, Sql)

        aryKey(1) = "C_DAIB"
        aryKey(2) = "C_CHUB"
        aryKey(3) = "C_SYOB"
        aryKey(4) = "C_SAIB"
        aryKey(5) = "ENTRY_DATE"
        Call pGetKoujiSQLString(rusrKensakuInfo, Sql)

        j = 0

        rs = gclsDB.GetDataTable(Sql)

        intSoeji = 0

        For lngCntVal = 0 To rs.Rows.Count - 1
            For intVal = 1 To 5
                aryVal(intVal) = rs.Rows(lngCntVal)(aryKey(intVal))
            Next intVal

            intCol = 0

            Call pGetKoujiSQLStringSel(aryVal, rusrKensakuInfo.intDeleteFlg, SqlSel)

            Dim i2 As Integer = 0
            rs2 = gclsDB.GetDataTable(SqlSel)

            intCol = CShort(rs2.Rows.Count)
            If rs2.Rows.Count > 0 Then

                blnChk = True
                For intVal = 1 To 5
                    If aryVal(intVal) <> saryVal(intVal) Then
                        blnChk = False
                        Exit For
                    End If
                Next intVal
                If blnChk = False Then
                    intSoeji = intSoeji + 1
                    ReDim Preserve strData(14, intSoeji)
                    strData(1, intSoeji) = rs2.Rows(i2)("CONSTRUCTION_ID")  '工事ＩＤ
                    strData(2, intSoeji) = "○"   '予定の有無

                    If intCol = 2 Then
                        strData(3, intSoeji) = "○"    '実績の有無
                    Else
                        strData(3, intSoeji) = "―"
                    End If

                    strKouziName = CStr(rs2.Rows(i2)("N_SYOB")) & "　" & CStr(rs2.Rows(i2)("N_SAIB"))
                    strData(4, intSoeji) = strKouziName        '発注機関
                    strData(5, intSoeji) = rs2.Rows(i2)("CONSTRUCTION_KIND_CONTENTS")       '工事種類
                    strData(6, intSoeji) = rs2.Rows(i2)("CONSTRUCTION_NAME")    '工事名称

                    strKouziName = CStr(rs2.Rows(i2)("STATE_NAME")) & CStr(rs2.Rows(i2)("MUNICIPALITIES_NAME")) & CStr(rs2.Rows(i2)("CONSTRUCTION_ADDRESS"))
                    strData(7, intSoeji) = strKouziName    '施工場所
                    strData(8, intSoeji) = rs2.Rows(i2)("CONSTRUCTION_ID")       '工事ＩＤ
                    If intCol = 2 Then
                        strData(9, intSoeji) = 2
                    Else
                        strData(9, intSoeji) = 1
                    End If

                    strData(10, intSoeji) = aryVal(1)       '発注機関
                    strData(11, intSoeji) = aryVal(2)       '発注機関
                    strData(12, intSoeji) = aryVal(3)       '発注機関
                    strData(13, intSoeji) = aryVal(4)       '発注機関
                    strData(14, intSoeji) = aryVal(5)

                End If

            End If
            rs2.Dispose()
            For intVal = 1 To 5
                saryVal(intVal) = aryVal(intVal)
            Next intVal
        Next


        lblTourokuNum.Text = CStr(intSoeji)
        Call mDataSort(strData)

        gridView.RowCount = (intSoeji)
        ReDim musrSearchKouzi(intSoeji)


        For intRowVal = 1 To intSoeji

            For intColVal = 1 To intMaxCol
                gridView.Item(intColVal - 1, intRowVal - 1).Value = strData(intColVal, intRowVal)
            Next intColVal
            musrSearchKouzi(intRowVal).lngKouziID = CInt(strData(8, intRowVal))
            musrSearchKouzi(intRowVal).intSurbeyRank = CShort(CInt(strData(9, intRowVal)))
            musrSearchKouzi(intRowVal).strHatyuDai = strData(10, intRowVal)
            musrSearchKouzi(intRowVal).strHatyuTyu = strData(11, intRowVal)
            musrSearchKouzi(intRowVal).strHatyuSyo = strData(12, intRowVal)
            musrSearchKouzi(intRowVal).strHatyuSai = strData(13, intRowVal)
            musrSearchKouzi(intRowVal).strEntryData = strData(14, intRowVal)

        Next intRowVal

        Call gridView.AutoResizeColumns()
        gridView.ColumnHeadersDefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter



        '2002/11/14修正
        If glngSelRow <> 0 Then
            ' Guarded by the record count because the list may now be shorter than before, for
            ' example empty after its last entry was deleted.
            If glngSelRow <= intSoeji Then gridView.CurrentCell = gridView.Rows(glngSelRow - 1).Cells(0) ' 最後の1件を削除した後は空の一覧

            glngSelRow = 0 '2002/11/11  クリア追加
            gblnSelRow = 0 '2002/11/14  選択行モードクリア()

        End If

        mGetDispData = -1
        rs.Dispose()
    End Function


    Private Function mSortKeyData(ByRef rusrSelKouzi() As typSelKouzi, ByRef rintStart As Short, ByRef rintEnd As Short) As Short

        ' One insertion-sort step: moves the element at rintEnd into place by lngKouziID, assuming
        ' rintStart to rintEnd - 1 is already ascending. With IDs 3, 5, 8, 4 from index 0 to 3,
        ' the scan stops at 3, the insert point is 1, and the range becomes 3, 4, 5, 8.
        Dim intArr As Short
        Dim i As Short
        Dim intEnd As Short
        Dim lngKey As Integer
        Dim intInsertPoint As Short
        Dim udtBuff() As typSelKouzi

        intArr = UBound(rusrSelKouzi)

        lngKey = rusrSelKouzi(rintEnd).lngKouziID
        ' Scans backward for the last element with a smaller ID, so the moved element lands before
        ' any equal IDs. If none is smaller, the loop ends at rintStart - 1 and the insert point
        ' becomes rintStart.
        For intEnd = rintEnd - 1 To rintStart Step -1

            If lngKey > rusrSelKouzi(intEnd).lngKouziID Then Exit For

        Next intEnd
        intInsertPoint = intEnd + 1

        ' Nothing moves when the element just before rintEnd already has a smaller ID.
        If intInsertPoint <> rintEnd Then
            ' A full copy is taken first because the shift below overwrites elements it still has
            ' to read.
            ReDim udtBuff(intArr)
            For i = 0 To intArr
                udtBuff(i) = rusrSelKouzi(i)
            Next i

            For i = rintStart To rintEnd
                If i < intInsertPoint Then
                    rusrSelKouzi(i) = udtBuff(i)
                ElseIf i = intInsertPoint Then
                    rusrSelKouzi(i) = udtBuff(rintEnd)
                Else
                    rusrSelKouzi(i) = udtBuff(i - 1)
                End If
            Next i
        End If

        mSortKeyData = -1
        Exit Function


    End Function

    Private Function mSortSprList(ByRef rstrBuff As String, ByRef rintRow As Short, ByRef rintStart As Short) As Short

        mSortSprList = -1
        Exit Function


    End Function

    Private Sub frmKouziList_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancel is copied out and written back unchanged, so this handler never cancels a close.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' Close called from code also reports UserClosing, so this also runs for mNext's closes.
        ' blnUnLoad tells mReturn which case applies and is reset afterwards.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Call mReturn(blnUnLoad)
            blnUnLoad = False
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub mNext()

        Dim intRet As Short
        Dim OB As Object

        Dim strMsg As String
        Dim strMsgTitle As String
        Dim intStyle As Short
        Dim frmYotei As frmYoteiTouroku
        Dim frmZisseki As frmZissekiTouroku


        ' Marks the coming close as a forward move. It is reset below when the user declines
        ' result creation, because the form then stays open.
        blnUnLoad = True

        Select Case gintMainSel
            Case 0
                Select Case gintTyousaSel
                    Case 0
                        If gintYoteiSel = 1 Then
                            ' Rank 2 means a result already exists. The user is warned that only
                            ' deletion is possible, but the plan form is still opened.
                            If gusrSelKouzi.intSurbeyRank = 2 Then
                                strMsg = "実績が入力されているため予定工事の更新は行えません。削除のみとなります。"
                                intStyle = 4
                                strMsgTitle = "公共工事土量調査入力システム"
                                intRet = pPutErrMsg(strMsg, intStyle, strMsgTitle, OB)
                            End If
                            frmYotei = New frmYoteiTouroku
                            frmYotei.Show()
                            Me.Close()
                        ElseIf gintYoteiSel = 0 Then
                            ' Copy mode opens no form here. The two flags record that a row was
                            ' chosen for copying.
                            gblnCopuyFlg = True
                            gblnKouziListOK = True
                            Me.Close()
                        End If
                    Case 1
                        ' Result mode asks for confirmation before a plan-only record becomes a
                        ' result record.
                        intRet = mChkZissekiData(gusrSelKouzi)
                        If intRet = -1 Then
                            frmZisseki = New frmZissekiTouroku
                            frmZisseki.Show()
                            Me.Close()
                        Else
                            blnUnLoad = False
                        End If
                End Select
        End Select

    End Sub

    Private Function mChkZissekiData(ByRef musrSelKouzi As typSelKouzi) As Short

        Dim intRet As Short
        Dim strMsg As String
        Dim strMsgTitle As String
        Dim intStyle As Short
        Dim OB As Object

        '-----実績レベルが１のものは実績工事作成を行う
        If musrSelKouzi.intSurbeyRank = 1 Then
            strMsg = "予定工事をコピーして実績工事を作成します。" & vbCrLf & _
            "実績工事を作成すると、予定工事の修正は一切できなくなります。" & vbCrLf & _
            "実績工事を作成する場合は「ＯＫ」、作成しない場合は「キャンセル」をクリックしてください。"
            intStyle = 1
            strMsgTitle = "公共工事土量調査入力システム"
            intRet = pPutErrMsg(strMsg, intStyle, strMsgTitle, OB)

            '-----ＯＫ以外はキャンセル
            If intRet = MsgBoxResult.Ok Then
                mChkZissekiData = -1
            Else
                mChkZissekiData = 0
            End If

        Else
            mChkZissekiData = -1
        End If
    End Function

    '2003/09/17     ロングリスト選択時、予定一覧廃止
    Private Sub mDataSort(ByVal strData(,) As String)

        ' Orders records ascending by a numeric key built from the four orderer codes followed by
        ' the construction ID padded to ten digits. Codes 01, 02, 03, 04 and ID 57 give
        ' 010203040000000057, read as the Long 10203040000000057. Each pass compares record i with
        ' every later record and swaps whenever the later key is smaller, so record i ends with
        ' the smallest remaining key. CLng raises an error if the joined text is not numeric or is
        ' out of the Long range.
        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim lngOld As Long
        Dim lngNew As Long
        Dim strSaveData() As String
        Dim strWk As String

        '----- ソート 支店の並びに表示

        ReDim strSaveData(UBound(strData, 1))

        strWk = "0000000000"
        ' Record 0 is the empty slot, so the passes start at 1, and the last record needs no pass
        ' of its own.
        For i = 1 To UBound(strData, 2) - 1
            lngOld = CLng(strData(10, i) & strData(11, i) & strData(12, i) & strData(13, i) & Format(CInt(strData(8, i)), strWk))
            For j = i + 1 To UBound(strData, 2)
                lngNew = CLng(strData(10, j) & strData(11, j) & strData(12, j) & strData(13, j) & Format(CInt(strData(8, j)), strWk))
                If lngOld > lngNew Then
                    For k = 1 To UBound(strData, 1)
                        strSaveData(k) = strData(k, i)
                    Next k
                    For k = 1 To UBound(strData, 1)
                        strData(k, i) = strData(k, j)
                    Next k
                    For k = 1 To UBound(strData, 1)
                        strData(k, j) = strSaveData(k)
                    Next k
                    ' The swapped-in key becomes the one to beat for the rest of this pass.
                    lngOld = lngNew
                End If
            Next j
        Next i
    End Sub

    Private Sub mReturn(ByRef rblnUnload As Boolean)

        Dim frmKensakuNew As frmKensaku

        ' Set on every close, including the forward moves that exit just below.
        gblnKensakuKeep = True

        '-----閉じるボタンの押下の場合、終了処理に行かない
        If rblnUnload = True Then Exit Sub

        ' A close of the plan list in update mode (gintYoteiSel 1) reopens the search form as a
        ' new instance, and a close of the result list shows the default instance from My.Forms.
        ' Plan copy mode (gintYoteiSel 0) opens nothing.
        Select Case gintMainSel
            Case 0
                Select Case gintTyousaSel
                    Case 0
                        If gintYoteiSel = 0 Then
                        ElseIf gintYoteiSel = 1 Then
                            frmKensakuNew = New frmKensaku
                            frmKensakuNew.Show()
                        End If
                    Case 1
                        '予定で新規、コピー作成した工事の場合
                        '2006/4/4  予定コピー削除対応　
                        My.Forms.frmKensaku.Show()
                End Select

        End Select
    End Sub

    Private Sub frmKouziList_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' Skipped while minimized, so the minimized size is used neither for clamping nor for
        ' stretching the controls.
        If WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
        Call RecalcLayout((False))
    End Sub

    Private Sub RecalcLayout(ByRef blnResize As Boolean)

        ' Static values survive between calls. They hold the form's size at load, used as a
        ' minimum, and the right and bottom gaps of the grid and the labels, all in twips.
        Static lngX As Integer
        Static lngY As Integer
        Static lbl_w_gap As Integer
        Static lblback_w_gap As Integer
        Static lng_w_gap As Integer
        Static lng_h_gap As Integer

        If Not blnLoad Then Exit Sub
        'ウインドウの幅，高さに基づいてコントロールのサイズを変更する

        If blnResize Then
            '新しい隙間を計算
            lng_w_gap = CInt(VB6.PixelsToTwipsX(Me.Width))
            lng_h_gap = CInt(VB6.PixelsToTwipsY(Me.Height))

            ' Example: the form is 800 wide and the grid spans 10 to 770, so the right gap is 30.
            ' After a resize to 1000, the grid becomes 1000 - 10 - 30 = 960 wide.
            With gridView
                lngX = VB6.PixelsToTwipsX(Me.Width) - (VB6.PixelsToTwipsX(.Left) + VB6.PixelsToTwipsX(.Width))
                lngY = VB6.PixelsToTwipsY(Me.Height) - (VB6.PixelsToTwipsY(.Top) + VB6.PixelsToTwipsY(.Height))
            End With

            With lblTitle
                lbl_w_gap = VB6.PixelsToTwipsX(Me.Width) - (VB6.PixelsToTwipsX(.Left) + VB6.PixelsToTwipsX(.Width))
            End With

            With lblTitleback
                lblback_w_gap = VB6.PixelsToTwipsX(Me.Width) - (VB6.PixelsToTwipsX(.Left) + VB6.PixelsToTwipsX(.Width))
            End With
        Else
            ' On later resizes, the form is not allowed to shrink below its size at load.
            If VB6.PixelsToTwipsX(Me.Width) < lng_w_gap Then Me.Width = VB6.TwipsToPixelsX(lng_w_gap)
            If VB6.PixelsToTwipsY(Me.Height) < lng_h_gap Then Me.Height = VB6.TwipsToPixelsY(lng_h_gap)
        End If

        ' Stretches each control so that it keeps the gap it had at load.
        With gridView
            .Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(.Left) - lngX)
            .Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - VB6.PixelsToTwipsY(.Top) - lngY)
        End With

        With lblTitle
            .Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(.Left) - lbl_w_gap)
        End With

        With lblTitleback
            .Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(.Left) - lblback_w_gap)
        End With
    End Sub

    Private Sub msetSelRowData(ByRef rlngRow As Integer)
        ' rlngRow is 1-based, matching musrSearchKouzi. The same number is kept in glngSelRow so
        ' the loaders can reselect grid row rlngRow - 1 when the list is shown again.
        glngSelRow = rlngRow
        gusrSelKouzi.intSurbeyRank = musrSearchKouzi(CShort(rlngRow)).intSurbeyRank
        gusrSelKouzi.lngKouziID = musrSearchKouzi(CShort(rlngRow)).lngKouziID
        gusrSelKouzi.strEntryData = musrSearchKouzi(CShort(rlngRow)).strEntryData

        gusrSelKouzi.strHatyuDai = musrSearchKouzi(CShort(rlngRow)).strHatyuDai
        gusrSelKouzi.strHatyuTyu = musrSearchKouzi(CShort(rlngRow)).strHatyuTyu
        gusrSelKouzi.strHatyuSyo = musrSearchKouzi(CShort(rlngRow)).strHatyuSyo
        gusrSelKouzi.strHatyuSai = musrSearchKouzi(CShort(rlngRow)).strHatyuSai

    End Sub

    Private Sub cmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
        ' Goes through FormClosing with blnUnLoad False, so mReturn reopens the search form
        ' according to the mode.
        Me.Close()
    End Sub

    Private Sub cmdKakutei_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKakutei.Click

        '-----一覧が空であればエラー

        Dim intCount As Integer
        Dim strMsg As String
        Dim strMsgTitle As String
        Dim intStyle As Short

        Dim OB As Object
        ' With no selected row, a message is shown and nothing is passed on.
        If gridView.SelectedRows.Count = 0 Then
            intCount = -1
            strMsg = "選択できる予定工事はありません"
            intStyle = 4
            strMsgTitle = "公共工事土量調査入力システム"
            pPutErrMsg(strMsg, intStyle, strMsgTitle, OB)
        Else

            ' The grid index is 0-based; adding 1 gives the musrSearchKouzi index.
            intCount = CInt(gridView.SelectedRows(0).Index)

            Call msetSelRowData(intCount + 1)

            Call mNext()
        End If
    End Sub

    Private Sub gridView_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles gridView.CellMouseDoubleClick
        ' RowIndex is -1 for the header row, so only a double-click on a data row confirms.
        If (IsNumeric(e.RowIndex) = True And (e.RowIndex < 0) = False) Then
            Call cmdKakutei.Focus()
            ' Acts exactly like the confirm button, on the currently selected row.
            Call cmdKakutei.PerformClick()
        End If
    End Sub
End Class
