' Startup helpers that remove a system menu item from a window, compact a database file in place
' through a temporary copy, load the global combo lists from code tables, and read trimmed
' settings from Doryo.ini next to the executable. pGetCombData fills eleven global lists through
' mSetdbdata in a fixed order and then the survey-time list, stopping at the first failure.
' pFitDataBase runs delete, compact, delete, copy and delete steps in a fixed order, so the
' original is removed only after compaction succeeds. pGetINI passes its raw result through
' pStrCorrect.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Module basInit

    '機能：システムメニューのクローズを使用不能にする関数
    '引数：hwnd      : フォームのハンドル
    '      uItem     : 削除するメニュー項目
    '戻値：0(エラー)
    '      0以外(正常)
    '例：  call Remove_SysMenu(me.hwnd,SC_CLOSE)
    '備考：フォームロード時に指定（フォーム単位で）
    '      コントロールボックスを使用可能になっていることが必要
    '      プロジェクトのプロパティでスタートアップオブジェクトを
    '      設定しておくこと
    '-------------------------------------------------------
    Public Function Remove_SysMenu(ByRef hwnd As Integer, ByRef uItem As Integer) As Integer

        'システムメニューのID取得
        hwnd = GetSystemMenu(hwnd, 0)

        'システムメニューの指定（クローズ）を削除
        Remove_SysMenu = RemoveMenu(hwnd, uItem, MF_BYCOMMAND)

    End Function

    '機能：データベースのデータ整理を行う関数
    '引数：FileName（IN/OUT)  データベースファイル名
    '戻値：0（エラー）　　-1（正常）
    '備考：
    Public Function pFitDataBase(ByRef rstrFileName As String) As Short

        ' Every failure after this point, including runtime errors, lands in AbendHandler, which
        ' removes the temporary file and returns FUNCTION_FALSE.
        On Error GoTo AbendHandler

        Dim wRtn As Short
        Dim i As Integer
        Dim wStr As String
        Dim wStrDataPath As String

        '処理対象のDBファイルと同じフォルダ、ファイル名に"KARI"を組み込んだパス
        i = InStrRev(rstrFileName, ".") ''拡張子の"."を探す
        ' The temporary path keeps the folder and base name: C:\data\db.mdb becomes
        ' C:\data\dbKARI.sys. A name without a dot gives i = 0, and Left with -1 raises an error
        ' that AbendHandler handles.
        wStr = Left(rstrFileName, i - 1)
        wStrDataPath = wStr & "KARI.sys"

        '一時ファイルが存在する場合は削除
        If pFileExistsCheck(wStrDataPath) Then
            If Not pFileDel(wStrDataPath) Then
                GoTo AbendHandler
            End If
        End If

        'データべースファイルの再構築
        wRtn = CompactDatabase(rstrFileName, wStrDataPath)
        ' The original is deleted only after compaction reports FUNCTION_TRUE, so a failed
        ' compaction leaves it untouched.
        If wRtn <> FUNCTION_TRUE Then
            GoTo AbendHandler
        End If

        '元ファイルの削除
        If pFileExistsCheck(rstrFileName) Then
            If Not pFileDel(rstrFileName) Then
                GoTo AbendHandler
            End If
        End If

        '一時ファイルの複製
        If Not pFileCopy(wStrDataPath, rstrFileName) Then
            '元ファイル削除済みのため一時ファイルは残す
            Cursor.Current = Cursors.Default
            pFitDataBase = FUNCTION_FALSE
            Exit Function
        Else
            '再構築用一時ファイルが存在する場合は削除
            If pFileExistsCheck(wStrDataPath) Then
                If Not pFileDel(wStrDataPath) Then
                    GoTo AbendHandler
                End If
            End If

            '終了
            pFitDataBase = FUNCTION_TRUE
            Cursor.Current = Cursors.Default

            Exit Function
        End If

        '一時ファイルが存在する場合は削除

AbendHandler:

        ' A failure to remove the file here is ignored, since the function already returns
        ' FUNCTION_FALSE.
        If pFileExistsCheck(wStrDataPath) Then
            If Not pFileDel(wStrDataPath) Then
            End If
        End If

        Cursor.Current = Cursors.Default

        pFitDataBase = FUNCTION_FALSE

    End Function


    ''' <summary>
    ''' Returns FUNCTION_TRUE only when all twelve lists load. On the first failure it returns
    ''' FUNCTION_FALSE at once; lists already loaded keep their data, and later ones are not loaded.
    ''' </summary>
    Public Function pGetCombData() As Short

        Dim err_Renamed As Short
        Dim i As Short
        Dim wReturn As Short

        'リソースから取得するコンボ
        ' 1 情報ランク　
        ' 2 施工種別（工事種別）
        ' 3 仮置き場
        ' 4 搬出区分
        ' 5 土質区分
        ' 6 利用状況
        ' 7 用途
        ' 8 調査ランク
        ' 9 調査理由用途 -> 調査利用有無
        '10 調査理由
        '11 処分有無
        'DBから取得するコンボ
        '12 調査時間

        For i = 0 To 10

            err_Renamed = 0

            ' Each index maps to one code table and one global array, so adding a list means
            ' extending both the loop bound and this Select.
            Select Case i

                Case 0  '情報ランク
                    wReturn = mSetdbdata("HD_INFORMATION_RANK", gusrInfoRank)
                    If Not (wReturn = FUNCTION_TRUE) Then GoTo JMP1

                Case 1  '施工種別（工事種別）
                    wReturn = mSetdbdata("HD_CONSTRUCTION_KIND_CODE", gusrKouziKind)
                    If Not (wReturn = FUNCTION_TRUE) Then GoTo JMP1

                Case 2  '仮置き場所
                    wReturn = mSetdbdata("HD_TEMPORARY_PUT_CODE", gusrKariokiba)
                    If Not (wReturn = FUNCTION_TRUE) Then GoTo JMP1

                Case 3  '搬出区分
                    wReturn = mSetdbdata("HD_CARRY_CODE", gusrHanKubun)
                    If Not (wReturn = FUNCTION_TRUE) Then GoTo JMP1

                Case 4  '土質区分
                    wReturn = mSetdbdata("HD_MUD_KIND_CODE", gusrDosituKubun)
                    If Not (wReturn = FUNCTION_TRUE) Then GoTo JMP1

                Case 5  '利用状況
                    wReturn = mSetdbdata("HD_ADJUSTMENT_CONDITION", gusrRiyouZyokyo)
                    If Not (wReturn = FUNCTION_TRUE) Then GoTo JMP1

                Case 6  '用途
                    wReturn = mSetdbdata("HD_CARRY_USE_CODE", gusrHanYouto)
                    If Not (wReturn = FUNCTION_TRUE) Then GoTo JMP1

                Case 7  '調査ランク
                    wReturn = mSetdbdata("DC_SURVEY_RANK", gusrTyousaRank)
                    If Not (wReturn = FUNCTION_TRUE) Then GoTo JMP1

                Case 8  '調査理由用途
                    wReturn = mSetdbdata("HD_CONSTRUCTION_ADJUSTMENT", gusrTyoRiyouUmu)
                    If Not (wReturn = FUNCTION_TRUE) Then GoTo JMP1

                Case 9  '調査理由
                    wReturn = mSetdbdata("HD_UNREAL_REASON_CODE", gusrTyoRiyuu)
                    If Not (wReturn = FUNCTION_TRUE) Then GoTo JMP1

                Case 10 '処分有無
                    wReturn = mSetdbdata("HD_APPOINT_DISPOSE_CODE", gusrSyobunUmu)
                    If Not (wReturn = FUNCTION_TRUE) Then GoTo JMP1

            End Select

        Next

        '調査時間
        wReturn = basLongCombo.pGetCmbTyousaTime(gusrTyousaTime)
        ' basLongCombo signals success with GRAD_ERR_EMPTY, unlike mSetdbdata, which uses
        ' FUNCTION_TRUE.
        If Not (wReturn = GRAD_ERR_EMPTY) Then GoTo JMP1

        GoTo JMP0

JMP1:
        pGetCombData = FUNCTION_FALSE
        Exit Function

JMP0:

        pGetCombData = FUNCTION_TRUE

    End Function

    '***************************************************
    '関　数：Private Function mSetdbdata(ByRef rstrTableName As String, _
    '                                     ByRef rusrBuff() As typCodeData) As Short
    '機　能：指定された台帳よりデーターセットを返す
    '引　数：rstrTableName      -   台帳名
    '        rusrBuff()         -   コンボリスト
    '戻り値：正常(-1)
    '　　　　異常(0)
    '説　明：
    '***************************************************
    Private Function mSetdbdata(ByRef rstrTableName As String, ByRef rusrbuff() As typCodeData) As Short

        Dim JJ As Short
        Dim rec As OleDbDataReader
        Dim strSQL As String

        rec = Nothing

        ' The placeholder row from pIniCombHensu survives only if the query fails or the table is
        ' empty, because the first Read overwrites index 0.
        Call pIniCombHensu(rusrbuff)
        JJ = 0

        strSQL = "SELECT * FROM "
        strSQL = strSQL & rstrTableName

        'SQL文発行
        If Not gclsDB.DataReader(strSQL, rec) = GRAD_ERR_EMPTY Then
            GoTo JMP1
        End If

        '取得
        While rec.Read

            ReDim Preserve rusrbuff(JJ)

            ' Column 0 is taken as the numeric code and column 1 as the name; with SELECT * this
            ' depends on each table's column order.
            rusrbuff(JJ).intCode = rec(0)

            If IsDBNull(rec(1)) Then
                rusrbuff(JJ).strNaiyou = ""
            Else
                rusrbuff(JJ).strNaiyou = rec(1)
            End If

            '説明(2インデックス)
            Select Case rstrTableName
                ' Only these three tables have their third column copied as a description; for the
                ' other tables strSetumei is not set here.
                Case "HD_MUD_KIND_CODE", "HD_ADJUSTMENT_CONDITION", _
                     "HD_APPOINT_DISPOSE_CODE"

                    If IsDBNull(rec(2)) Then
                        rusrbuff(JJ).strSetumei = ""
                    Else
                        rusrbuff(JJ).strSetumei = rec(2)
                    End If
            End Select

            JJ = JJ + 1

        End While

        'recsetのclose
        rec.Close()

        GoTo JMP0

JMP1:

        mSetdbdata = FUNCTION_FALSE

        Exit Function

JMP0:
        mSetdbdata = FUNCTION_TRUE

    End Function

#Region "標準関数"

    '機能：iniファイルの文字列取得処理関数
    '引数：Sectio名
    '    ：キー名
    '    ：デフォルト値 
    '戻値：文字列
    '備考：iniファイルが存在しない場合 Defaultで指定された値を返す
    '     「doryo.ini」ファイルを読み込み
    Public Function pGetINI(ByRef rSection As String, ByRef rKeyName As String _
                            , Optional ByRef rDefault As String = "") As String

        ' GetPrivateProfileString returns the number of characters copied, which fits within the
        ' 128-character buffer, so longer values come back truncated.
        Const Buf As Integer = 128
        Dim ret As Integer
        Dim res As String
        Dim sData As String = Space(Buf)

        '目的のデータを取得
        '■　API関数は文字列の終端に(ヌル)が付かれた文字列を要求するのに対し、Visual Basicの文字列は長さ情報を保持しているため、
        'ANSI型の文字列を要求するAPI関数にVisual Basicで文字列を渡したり、API関数から戻された文字列をVisual Basicで使うときには、
        '(ヌル文字)で文字列の長さを計算する。
        ret = GetPrivateProfileString(rSection, rKeyName, rDefault, sData, Len(sData), My.Application.Info.DirectoryPath & "\Doryo.ini")

        ' Left(sData, ret) drops the space padding and the terminating null; pStrCorrect then
        ' strips any remaining control characters and edge spaces.
        res = pStrCorrect(Left(sData, ret))

        pGetINI = res

    End Function

    '機能：文字列中の制御コードの削除処理関数
    '引数：文字列
    '戻値：渡された文字列の制御コードを取り除いた文字列
    '備考：
    Function pStrCorrect(ByRef rstrValue As String) As String

        Dim res As String
        Dim cnt As Short

        res = rstrValue

        '制御コードを削除
        For cnt = 0 To &H1F  '制御文字回数
            ' Removes character codes 0 to 31, including tabs, line breaks and nulls, anywhere in
            ' the string; for example A, tab, B, space becomes AB after the trim.
            res = Replace(res, Chr(cnt), "")
        Next

        '前後の空白を削除
        res = Trim(res)

        pStrCorrect = res

    End Function

#End Region

End Module
