' Builds Jet SQL text for searching construction records in DC_CONSTRUCTION, optionally joined to
' soil records in DC_MUD, from the conditions in a typKensakuInfo value; it also finds or
' allocates construction IDs. pGetKoujiSQLString composes the full search query. It asks
' pGetDoryoRefer whether any DC_MUD condition is set, takes its condition text from
' pGetKoujiSQLWhere, and adds DC_MUD and a six-column join when needed. Text values go inside
' single quotes with each quote doubled; numeric conditions are appended as plain numbers. The SQL
' builders return -1, while pSearchKouziIDFOut returns an ID, or -1 on error.
Imports System.Data.OleDb


Module basSearch

    ''' <summary>
    ''' Writes to rstrSQL a SELECT DISTINCTROW of the six key columns of DC_CONSTRUCTION, ordered by
    ''' the same six columns, and returns -1. When pGetDoryoRefer reports a DC_MUD condition, DC_MUD
    ''' is added to FROM and equality joins on all six columns follow the conditions from
    ''' pGetKoujiSQLWhere.
    ''' </summary>
    Public Function pGetKoujiSQLString(ByRef rusrKensakuInfo As basConst.typKensakuInfo, ByRef rstrSQL As String) As Short
        Dim intI As Short
        ' Slot 0 is left unused; names sit in slots 1 to 6, so slot 1 is written without a leading
        ' comma and the loops run 2 to 6.
        Dim strKoujiField(6) As String
        Dim blnOn As Boolean
        Dim strWhere As String
        Dim strTableC As String
        Dim strTableM As String
        Dim strSQL As String

        strWhere = ""

        strKoujiField(1) = "C_DAIB"
        strKoujiField(2) = "C_CHUB"
        strKoujiField(3) = "C_SYOB"
        strKoujiField(4) = "C_SAIB"
        strKoujiField(5) = "ENTRY_DATE"
        strKoujiField(6) = "SURVEY_RANK"

        strTableC = "DC_CONSTRUCTION"
        strTableM = "DC_MUD"

        '工事マスタを検索する
        strSQL = "SELECT DISTINCTROW "
        strSQL = strSQL & strTableC & "." & strKoujiField(1)

        For intI = 2 To 6
            strSQL = strSQL & "," & strTableC & "." & strKoujiField(intI)

        Next intI

        '土量マスタに条件を付与するか
        Call pGetDoryoRefer(rusrKensakuInfo, blnOn)

        strSQL = strSQL & " FROM " & strTableC
        ' The DC_MUD conditions written by pGetKoujiSQLWhere are tested the same way in
        ' pGetDoryoRefer, so DC_MUD is listed only when its columns appear in the condition text.
        If blnOn Then
            strSQL = strSQL & "," & strTableM
        End If

        Call pGetKoujiSQLWhere(rusrKensakuInfo, strWhere)
        If blnOn Then
            'Where文作成
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            ' Join example: ... AND DC_CONSTRUCTION.C_DAIB=DC_MUD.C_DAIB AND
            ' DC_CONSTRUCTION.C_CHUB=DC_MUD.C_CHUB, and so on through SURVEY_RANK. DISTINCTROW
            ' keeps each construction record once even when several DC_MUD rows match it.
            strWhere = strWhere & strTableC & "." & strKoujiField(1) & "=" & strTableM & "." & strKoujiField(1)
            For intI = 2 To 6
                strWhere = strWhere & " AND " & strTableC & "." & strKoujiField(intI) & "=" & strTableM & "." & strKoujiField(intI)
            Next

        End If

        ' With no conditions and no join, no WHERE clause is added and every construction record
        ' is listed.
        If Len(strWhere) > 0 Then
            strSQL = strSQL & " WHERE " & strWhere
        End If

        strSQL = strSQL & " ORDER BY " & strTableC & "." & strKoujiField(1)

        For intI = 2 To 6
            strSQL = strSQL & "," & strTableC & "." & strKoujiField(intI)
        Next

        rstrSQL = strSQL

        pGetKoujiSQLString = -1

    End Function


    ''' <summary>
    ''' Builds only the condition text, without the WHERE keyword, putting AND between conditions.
    ''' Numbers count as set when above zero and text when non-empty; the delete flag and
    ''' soil-existence tests below use their own thresholds. The text goes to rstrWhere, empty when
    ''' nothing applies, and -1 is returned.
    ''' </summary>
    Public Function pGetKoujiSQLWhere(ByRef rusrKensakuInfo As basConst.typKensakuInfo, ByRef rstrWhere As String) As Short

        Dim strTableC As String
        Dim strTableM As String
        Dim strWhere As String

        strTableC = "DC_CONSTRUCTION"
        strTableM = "DC_MUD"
        strWhere = ""

        '検索条件を作成する

        '工期
        If rusrKensakuInfo.lngTyousaTime > 0 Then
            strWhere = strWhere & strTableC & ".SURVEY_YEAR=" & rusrKensakuInfo.lngTyousaTime
        End If

        '調査ランク
        If rusrKensakuInfo.intTyousaRank > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableC & ".SURVEY_RANK=" & rusrKensakuInfo.intTyousaRank
        End If

        '発注者
        If Len(rusrKensakuInfo.strHatyuDai) > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            ' The four C_ levels nest: each lower level applies only when every level above it is
            ' set, so a lower value given alone is ignored.
            strWhere = strWhere & strTableC & ".C_DAIB='" & Replace(rusrKensakuInfo.strHatyuDai, "'", "''") & "'"

            If Len(rusrKensakuInfo.strHatyuTyu) > 0 Then
                strWhere = strWhere & " AND "
                strWhere = strWhere & strTableC & ".C_CHUB='" & Replace(rusrKensakuInfo.strHatyuTyu, "'", "''") & "'"

                If Len(rusrKensakuInfo.strHatyuSyo) > 0 Then
                    strWhere = strWhere & " AND "
                    strWhere = strWhere & strTableC & ".C_SYOB='" & Replace(rusrKensakuInfo.strHatyuSyo, "'", "''") & "'"

                    If Len(rusrKensakuInfo.strHatyuSai) > 0 Then
                        strWhere = strWhere & " AND "
                        strWhere = strWhere & strTableC & ".C_SAIB='" & Replace(rusrKensakuInfo.strHatyuSai, "'", "''") & "'"
                    End If
                End If
            End If
        End If

        '施工場所
        If Len(rusrKensakuInfo.strSekouArea) > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            ' AREA_CODE, ADDRESS_JISCODE1 and ADDRESS_JISCODE2 nest the same way; ADDRESS_JISCODE2
            ' needs both outer values.
            strWhere = strWhere & strTableC & ".AREA_CODE='" & Replace(rusrKensakuInfo.strSekouArea, "'", "''") & "'"

            If Len(rusrKensakuInfo.strSekouKen) > 0 Then
                strWhere = strWhere & " AND "
                strWhere = strWhere & strTableC & ".ADDRESS_JISCODE1='" & Replace(rusrKensakuInfo.strSekouKen, "'", "''") & "'"

                If Len(rusrKensakuInfo.strSekouSiku) > 0 Then
                    strWhere = strWhere & " AND "
                    strWhere = strWhere & strTableC & ".ADDRESS_JISCODE2='" & Replace(rusrKensakuInfo.strSekouSiku, "'", "''") & "'"

                End If
            End If
        End If

        '搬区分
        If rusrKensakuInfo.lngHankubun > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableM & ".CARRY_CODE=" & rusrKensakuInfo.lngHankubun
        End If

        '土質区分
        If rusrKensakuInfo.lngDosituKubun > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableM & ".MUD_KIND_CODE=" & rusrKensakuInfo.lngDosituKubun
        End If

        '状況
        If rusrKensakuInfo.lngZyokyo > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableM & ".ADJUSTMENT_CONDITION=" & rusrKensakuInfo.lngZyokyo
        End If

        '調査期間(開始）
        If rusrKensakuInfo.lngKikianYearS > 0 And rusrKensakuInfo.lngKikianMonthS > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            ' Year and month are packed as year*100+month, e.g. year 12 and month 4 give 1204.
            ' Records whose end is at or after the start value and whose start is at or before the
            ' end value overlap the chosen period.
            strWhere = strWhere & strTableM & ".MUD_CONSTRUCTION_END>=" & rusrKensakuInfo.lngKikianYearS * 100 + rusrKensakuInfo.lngKikianMonthS
        End If

        '調査期間(終了）
        If rusrKensakuInfo.lngKikianYearE > 0 And rusrKensakuInfo.lngKikianMonthE > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableM & ".MUD_CONSTRUCTION_START<=" & rusrKensakuInfo.lngKikianYearE * _
                    100 + rusrKensakuInfo.lngKikianMonthE
        End If

        '土量(Min)
        If rusrKensakuInfo.lngDoryoMin > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableM & ".MUD_QUANTITY>=" & rusrKensakuInfo.lngDoryoMin
        End If

        '土量(Max)
        If rusrKensakuInfo.lngDoryoMax > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableM & ".MUD_QUANTITY<=" & rusrKensakuInfo.lngDoryoMax
        End If

        '削除フラグ
        If rusrKensakuInfo.intDeleteFlg >= 0 Then
            ' Unlike the other numbers, 0 is a real filter value here; only a negative flag leaves
            ' DELETE_FLAG out of the query.
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableC & ".DELETE_FLAG=" & rusrKensakuInfo.intDeleteFlg
        End If

        '土量有無
        If rusrKensakuInfo.intDoryoExist >= 1 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            ' With intDoryoExist of 1 or more, the clause reads (SURVEY_RANK=2 OR SURVEY_RANK=1
            ' AND SURVEY_RANK In (...)). AND binds tighter than OR, so rank 2 records pass
            ' directly, while rank 1 records also need a DC_MUD row with the same six key values.
            strWhere = strWhere & "("
            strWhere = strWhere & strTableC & ".SURVEY_RANK=" & 2
            strWhere = strWhere & " OR "
            strWhere = strWhere & strTableC & ".SURVEY_RANK=" & 1

            strWhere = strWhere & " AND "
            strWhere = strWhere & strTableC & ".SURVEY_RANK In "
            ' The correlated subquery groups DC_MUD by the six keys and keeps only the group equal
            ' to the outer record, so In succeeds exactly when such a group exists.
            strWhere = strWhere & "( SELECT SURVEY_RANK FROM " & strTableM
            strWhere = strWhere & " GROUP BY SURVEY_RANK,C_DAIB,C_CHUB,C_SYOB,C_SAIB,ENTRY_DATE"
            strWhere = strWhere & " HAVING Count(*)>=1 AND "
            strWhere = strWhere & "SURVEY_RANK=" & strTableC & ".SURVEY_RANK AND "
            strWhere = strWhere & "C_DAIB=" & strTableC & ".C_DAIB AND "
            strWhere = strWhere & "C_CHUB=" & strTableC & ".C_CHUB AND "
            strWhere = strWhere & "C_SYOB=" & strTableC & ".C_SYOB AND "
            strWhere = strWhere & "C_SAIB=" & strTableC & ".C_SAIB AND "
            strWhere = strWhere & "ENTRY_DATE=" & strTableC & ".ENTRY_DATE "

            strWhere = strWhere & ")"
            strWhere = strWhere & ")"
        End If

        rstrWhere = strWhere

        pGetKoujiSQLWhere = -1

    End Function

    ''' <summary>
    ''' Sets rblnOn True when any DC_MUD condition used by pGetKoujiSQLWhere is set, with the same
    ''' tests, or when intDoryoExist is 1 or 2; it returns -1. A new DC_MUD condition must be added
    ''' both here and there, or the query would refer to DC_MUD without listing it in FROM.
    ''' </summary>
    Public Function pGetDoryoRefer(ByRef rusrKensakuInfo As basConst.typKensakuInfo, ByRef rblnOn As Boolean) As Short

        rblnOn = False

        '搬区分
        If rusrKensakuInfo.lngHankubun > 0 Then
            rblnOn = True
        End If

        '土質区分
        If rusrKensakuInfo.lngDosituKubun > 0 Then
            rblnOn = True
        End If

        '状況
        If rusrKensakuInfo.lngZyokyo > 0 Then
            rblnOn = True
        End If

        '調査期間(開始）
        If rusrKensakuInfo.lngKikianYearS > 0 And rusrKensakuInfo.lngKikianMonthS > 0 Then
            rblnOn = True
        End If

        '調査期間(終了）
        If rusrKensakuInfo.lngKikianYearE > 0 And rusrKensakuInfo.lngKikianMonthE > 0 Then
            rblnOn = True
        End If

        '土量(Min)
        If rusrKensakuInfo.lngDoryoMin > 0 Then
            rblnOn = True
        End If

        '土量(Max)
        If rusrKensakuInfo.lngDoryoMax > 0 Then
            rblnOn = True
        End If

        '土量有無
        If rusrKensakuInfo.intDoryoExist = 1 Then
            rblnOn = True
        ElseIf rusrKensakuInfo.intDoryoExist = 2 Then
            rblnOn = True
        End If

        pGetDoryoRefer = -1

    End Function


    Public Function pChkDoryoExistSQLString(ByRef rstrKeyData() As String, _
                                            ByRef rintSurvey As Short, _
                                            ByRef rstrSQL As String) As Short

        ' 機能： 土量ファイルが存在する工事を抽出するＳＱＬを作成する
        '
        ' 引数： rstrKeyData()  : キーデータ
        '       rintSurvey：調査ランク
        '       rstrSQL  : 返SQL文

        Dim strKoujiField(6) As String    'フィールドテーブル
        Dim strTableC As String     '工事マスタテーブル
        Dim strTableM As String     '土量マスタテーブル
        Dim intI As Short
        Dim strSQL As String

        strKoujiField(1) = "C_DAIB"
        strKoujiField(2) = "C_CHUB"
        strKoujiField(3) = "C_SYOB"
        strKoujiField(4) = "C_SAIB"
        strKoujiField(5) = "ENTRY_DATE"
        strKoujiField(6) = "SURVEY_RANK"

        strTableC = "DC_CONSTRUCTION"
        strTableM = "DC_MUD"

        '工事マスタを検索する
        strSQL = "SELECT DISTINCTROW "
        strSQL = strSQL & strTableC & "." & strKoujiField(1)
        For intI = 2 To 6
            strSQL = strSQL & "," & strTableC & "." & strKoujiField(intI)
        Next intI

        strSQL = strSQL & " FROM " & strTableC

        strSQL = strSQL & " WHERE "

        ' rstrKeyData is read at indexes 1 to 5 as C_DAIB, C_CHUB, C_SYOB, C_SAIB and ENTRY_DATE;
        ' index 0 is skipped, so the array needs at least six elements.
        For intI = 1 To 5
            If intI = 1 Then
                strSQL = strSQL & strTableC & "." & strKoujiField(intI) & "='" & Replace(rstrKeyData(intI), "'", "''") & "'"
            Else
                strSQL = strSQL & " AND " & strTableC & "." & strKoujiField(intI) & "='" & Replace(rstrKeyData(intI), "'", "''") & "'"
            End If
        Next


        'ユーザー指定の調査ランクの工事を抽出
        strSQL = strSQL & " AND " & strTableC & "." & strKoujiField(6) & _
                                "=" & rintSurvey


        ' With no OR around it, this subquery returns the record only when DC_MUD holds at least
        ' one row with the same keys and rank.
        strSQL = strSQL & " AND "
        strSQL = strSQL & strTableC & ".SURVEY_RANK In "
        strSQL = strSQL & "( SELECT SURVEY_RANK FROM " & strTableM
        strSQL = strSQL & " GROUP BY SURVEY_RANK,C_DAIB,C_CHUB,C_SYOB,C_SAIB,ENTRY_DATE"
        strSQL = strSQL & " HAVING Count(*)>=1 AND "
        strSQL = strSQL & "SURVEY_RANK=" & strTableC & ".SURVEY_RANK AND "
        strSQL = strSQL & "C_DAIB=" & strTableC & ".C_DAIB AND "
        strSQL = strSQL & "C_CHUB=" & strTableC & ".C_CHUB AND "
        strSQL = strSQL & "C_SYOB=" & strTableC & ".C_SYOB AND "
        strSQL = strSQL & "C_SAIB=" & strTableC & ".C_SAIB AND "
        strSQL = strSQL & "ENTRY_DATE=" & strTableC & ".ENTRY_DATE "
        strSQL = strSQL & ")"

        rstrSQL = strSQL

        pChkDoryoExistSQLString = -1

    End Function

    '********************************************************************************
    '工事テーブル工事ＩＤ検索 
    '
    '得られた発注者、施工者、施工場所、枝番から工事マスタに存在するかで
    '工事ＩＤ最大値割り出す
    '引数：発注者、施工者、施工場所、枝番入力データー
    '********************************************************************************
    Public Function pSearchKouziIDFOut(ByRef rstrH1 As String, ByRef rstrH2 As String, ByRef rstrH3 As String, _
                        ByRef rstrH4 As String, ByRef rstrED As String) As Integer

        On Error GoTo L0

        ' 変数定義
        Dim rdoRow1 As OleDbDataReader = Nothing
        Dim strSQL As String
        ' An ID of 0 or below is treated as not found.
        Dim intId As Integer = 0

        'データベースの構築(CONSTRUCTION_ID)
        strSQL = ""
        ' An exact match on all five key values is tried first.
        strSQL = "SELECT CONSTRUCTION_ID From DC_CONSTRUCTION"
        strSQL = strSQL & " WHERE C_DAIB= '" & Replace(rstrH1, "'", "''") & "'"
        strSQL = strSQL & " AND C_CHUB='" & Replace(rstrH2, "'", "''") & "'"
        strSQL = strSQL & " AND C_SYOB='" & Replace(rstrH3, "'", "''") & "'"
        strSQL = strSQL & " AND C_SAIB='" & Replace(rstrH4, "'", "''") & "'"
        strSQL = strSQL & " AND ENTRY_DATE='" & Replace(rstrED, "'", "''") & "'"

        gclsDB.DataReader(strSQL, rdoRow1)

        If rdoRow1.Read Then
            ' Only the first row is read; if several rows share the keys, the first returned wins.
            intId = CInt(rdoRow1.Item(0))
        End If

        rdoRow1.Close()
        rdoRow1 = Nothing

        ' Without a usable match a new ID is computed as the highest plus one, e.g. a highest ID
        ' of 41 gives 42.
        If intId > 0 Then
            pSearchKouziIDFOut = intId

        Else
            strSQL = ""
            strSQL = "SELECT MAX(CONSTRUCTION_ID) From DC_CONSTRUCTION"

            gclsDB.DataReader(strSQL, rdoRow1)
            If rdoRow1.Read Then
                ' MAX over an empty table yields NULL, which is turned into 1 so a first record
                ' still gets an ID.
                If IsDBNull(rdoRow1.Item(0)) = False Then
                    pSearchKouziIDFOut = CInt(rdoRow1.Item(0)) + 1
                Else
                    pSearchKouziIDFOut = 1
                End If
            Else
                pSearchKouziIDFOut = 1
            End If

            rdoRow1.Close()
            rdoRow1 = Nothing

        End If

        Exit Function

L0:
        ' Any error closes the reader if it was opened and returns -1, marking failure apart from
        ' a found or new ID.
        If Not rdoRow1 Is Nothing Then rdoRow1.Close()
        pSearchKouziIDFOut = -1
    End Function

    '----------------------------------------------------
    '土量検索  
    '----------------------------------------------------
    Public Function pGetDoryoSQLWhere(ByRef rusrKensakuInfo As basConst.typKensakuInfo, _
                                      ByRef rstrWhere As String) As Short

        Dim strTableC As String     '工事マスタテーブル
        Dim strTableM As String     '土量マスタテーブル
        Dim strWhere As String

        ' Builds just the DC_MUD conditions of pGetKoujiSQLWhere with the same tests and the same
        ' year*100+month packing. It leaves out the construction, location, delete flag and
        ' soil-existence conditions, writes an empty string when nothing is set, and returns -1.
        strTableC = "DC_CONSTRUCTION"
        strTableM = "DC_MUD"
        strWhere = ""

        '検索条件を作成する

        '搬区分
        If rusrKensakuInfo.lngHankubun > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableM & ".CARRY_CODE=" & rusrKensakuInfo.lngHankubun
        End If

        '土質区分
        If rusrKensakuInfo.lngDosituKubun > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableM & ".MUD_KIND_CODE=" & rusrKensakuInfo.lngDosituKubun
        End If

        '状況
        If rusrKensakuInfo.lngZyokyo > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableM & ".ADJUSTMENT_CONDITION=" & rusrKensakuInfo.lngZyokyo
        End If

        '調査期間(開始）
        If rusrKensakuInfo.lngKikianYearS > 0 And rusrKensakuInfo.lngKikianMonthS > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableM & ".MUD_CONSTRUCTION_END>=" & _
                    rusrKensakuInfo.lngKikianYearS * 100 + rusrKensakuInfo.lngKikianMonthS
        End If

        '調査期間(終了）
        If rusrKensakuInfo.lngKikianYearE > 0 And rusrKensakuInfo.lngKikianMonthE > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableM & ".MUD_CONSTRUCTION_START<=" & _
                        rusrKensakuInfo.lngKikianYearE * 100 + rusrKensakuInfo.lngKikianMonthE

        End If

        '土量(Min)
        If rusrKensakuInfo.lngDoryoMin > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableM & ".MUD_QUANTITY>=" & rusrKensakuInfo.lngDoryoMin
        End If

        '土量(Max)
        If rusrKensakuInfo.lngDoryoMax > 0 Then
            If Len(strWhere) > 0 Then strWhere = strWhere & " AND "
            strWhere = strWhere & strTableM & ".MUD_QUANTITY<=" & rusrKensakuInfo.lngDoryoMax
        End If

        rstrWhere = strWhere

        pGetDoryoSQLWhere = -1

    End Function

End Module
