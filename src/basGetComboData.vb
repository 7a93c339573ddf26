' Builds SQL queries and runs them through the shared gclsDB object. They cover the four-level
' order classification (C_DAIB, C_CHUB, C_SYOB, C_SAIB), region, prefecture and municipality
' lists, map coordinates and the next construction ID. List functions pass a typCodeList array
' from gclsDB.GetCodeData through SetCodeData into the caller's typStrCodeData array and return
' GetCodeData's status unchanged. Each lower classification or area level filters on the codes
' chosen at the levels above, so callers pass the parent selections down. Every string value
' concatenated into a query goes through EscapeSql first. Exceptions are shown in a message box
' and become FUNCTION_FALSE or an empty string.
Option Strict Off
Option Explicit On
Module basGetComboData


    '機能：発注情報の大分類を取得する関数
    '引数：rmusrKikanDai（戻り）  大分類コンボリスト
    '戻値：True(コンボボックスに値あり)、False（コンボボックスに値なし)
    '備考：
    Public Function pGetCmbHatyuDai(ByRef rmusrKikanDai() As typStrCodeData) As Short
        Dim error_result As Short
        Dim strSQL As String
        Dim udtList() As DBClass.typCodeList = Nothing

        '初期化
        error_result = -1

        Try
            strSQL = "SELECT C_DAIB,N_DAIB FROM "
            strSQL = strSQL & "SOSHIKI_DAIBUNRUI ORDER BY C_DAIB"

            'SQL文発行
            error_result = gclsDB.GetCodeData(udtList, strSQL)

            ' The caller's array is filled only for this status; for any other value it is left as
            ' passed in, and the status is returned as the function result.
            If error_result = GRAD_ERR_EMPTY Then
                SetCodeData(udtList, rmusrKikanDai)
            End If

        Catch ex As Exception

            MessageBox.Show(ex.ToString, "例外発生")
            ' Unlike the sibling functions this one does not exit here; it falls through to the
            ' shared assignment below, which returns the same FUNCTION_FALSE.
            error_result = FUNCTION_FALSE
        End Try

        '戻り値セット
        pGetCmbHatyuDai = error_result

    End Function

    '機能：発注情報の中分類を取得する関数
    '引数：rstrCode（IN)  WHERE句に指定する大分類コード
    '   ：rusrKikanTyuu（戻り）  中分類コンボリスト
    '戻値：True(コンボボックスに値あり)、False（コンボボックスに値なし)
    '備考：
    Public Function pGetCmbHatyuTyu(ByRef rstrCode As String, ByRef rusrKikanTyuu() As typStrCodeData) As Short
        Dim error_result As Short
        Dim strSQL As String
        Dim udtList() As DBClass.typCodeList = Nothing

        error_result = -1

        Try
            strSQL = "SELECT C_CHUB,N_CHUB FROM SOSHIKI_CHUBUNRUI"
            ' Lists only the middle categories under the selected major code; a code such as A'1
            ' is sent as 'A''1' because of EscapeSql.
            strSQL = strSQL & " WHERE C_DAIB='" & EscapeSql(rstrCode) & "'"
            strSQL = strSQL & " ORDER BY C_CHUB"
            error_result = gclsDB.GetCodeData(udtList, strSQL)

            If error_result = GRAD_ERR_EMPTY Then
                SetCodeData(udtList, rusrKikanTyuu)
            End If

        Catch ex As Exception

            MessageBox.Show(ex.ToString, "例外発生")

            ' Exiting here keeps the final assignment below from replacing the failure result with
            ' whatever error_result held.
            pGetCmbHatyuTyu = FUNCTION_FALSE

            Exit Function
        End Try

        pGetCmbHatyuTyu = error_result

    End Function

    '機能：発注情報の小分類を取得する関数
    '引数：rstrCode（IN)  WHERE句に指定する大分類コード
    '   ：rstrCode2（IN)  WHERE句に指定する中分類コード
    '   ：rusrKikanSyou（戻り）  小分類コンボリスト
    '戻値：True(コンボボックスに値あり)、False（コンボボックスに値なし)
    '備考：
    Public Function pGetCmbHatyuSyo(ByRef rstrCode As String, ByRef rstrCode2 As String, ByRef rusrKikanSyou() As typStrCodeData) As Short
        Dim error_result As Short
        Dim strSQL As String
        Dim udtList() As DBClass.typCodeList = Nothing

        error_result = -1

        Try
            strSQL = "SELECT C_SYOB,N_SYOB FROM"
            ' Filters on both parent codes, so a small category is listed only under the exact
            ' major and middle pair that was chosen.
            strSQL = strSQL & " SOSHIKI_SYOBUNRUI WHERE C_DAIB='" & EscapeSql(rstrCode) & "' AND"
            strSQL = strSQL & " C_CHUB='" & EscapeSql(rstrCode2) & "' ORDER BY C_SYOB"
            error_result = gclsDB.GetCodeData(udtList, strSQL)

            If error_result = GRAD_ERR_EMPTY Then
                SetCodeData(udtList, rusrKikanSyou)
            End If

        Catch ex As Exception

            MessageBox.Show(ex.ToString, "例外発生")

            pGetCmbHatyuSyo = FUNCTION_FALSE

            Exit Function
        End Try

        pGetCmbHatyuSyo = error_result

    End Function


    '機能：発注情報の細分類を取得する関数
    '引数：rstrCode（IN)  WHERE句に指定する大分類コード
    '   ：rstrCode2（IN)  WHERE句に指定する中分類コード
    '   ：rstrCode3（IN)  WHERE句に指定する小分類コード
    '   ：rusrKikanSai（戻り）  細分類コンボリスト
    '戻値：True(コンボボックスに値あり)、False（コンボボックスに値なし)
    '備考：
    Public Function pGetCmbHatyuSai(ByRef rstrCode As String, ByRef rstrCode2 As String, ByRef rstrCode3 As String, ByRef rusrKikanSai() As typStrCodeData) As Short
        Dim error_result As Short
        Dim strSQL As String
        Dim udtList() As DBClass.typCodeList = Nothing

        error_result = -1

        Try
            strSQL = "SELECT C_SAIB,N_SAIB,RIREKI FROM "
            strSQL = strSQL & "SOSHIKI_SAIBUNRUI WHERE C_DAIB='" & EscapeSql(rstrCode) & "' AND"
            ' The closing quote for the C_SYOB value is appended at the start of the next
            ' statement, so these two lines must be edited together.
            strSQL = strSQL & " C_CHUB='" & EscapeSql(rstrCode2) & "' AND C_SYOB='" & EscapeSql(rstrCode3)
            strSQL = strSQL & "' ORDER BY C_SAIB"
            error_result = gclsDB.GetCodeData(udtList, strSQL)

            If error_result = GRAD_ERR_EMPTY Then
                SetCodeData(udtList, rusrKikanSai)
            End If

        Catch ex As Exception

            MessageBox.Show(ex.ToString, "例外発生")

            pGetCmbHatyuSai = FUNCTION_FALSE

            Exit Function
        End Try

        pGetCmbHatyuSai = error_result

    End Function

    '機能：コンボボックスの値０行目を-1に設定する関数
    '引数：usrBuff（戻り）  コンボボックス構造体
    '戻値：
    '備考：
    Public Sub pIniCombHensu(ByRef rusrbuff() As typCodeData)

        ' ReDim discards whatever the caller's array held, leaving exactly one entry with code -1
        ' and blank texts; mSetdbdata relies on this so that an empty table still yields a one-row
        ' list.
        ReDim rusrbuff(0)

        rusrbuff(0).intCode = -1
        rusrbuff(0).strNaiyou = ""
        rusrbuff(0).strSetumei = ""

    End Sub

    '機能：コンボボックスの値０行目を-1に設定する関数
    '引数：usrBuff（戻り）  コンボボックス構造体（文字）
    '戻値：
    '備考：
    Public Sub pIniCombHensuStr(ByRef rusrbuff() As typStrCodeData)

        ' String-code variant of pIniCombHensu: the single remaining entry has an empty code
        ' instead of -1.
        ReDim rusrbuff(0)

        rusrbuff(0).strCode = ""
        rusrbuff(0).strNaiyou = ""
        rusrbuff(0).strSetumei = ""

    End Sub

    '機能：施工地域 該当県の名称とコードを取得する関数
    '引数：rusrSekouarea（戻り）  地域コンボリスト
    '戻値：True(コンボボックスに値あり)、False（コンボボックスに値なし)
    '備考：
    Public Function pGetCmbSekou1(ByRef rusrSekouarea() As typStrCodeData) As Short
        Dim i As Integer
        Dim j As Integer = 1
        Dim k As Integer = -1
        Dim error_result As Short
        Dim strSQL As String
        Dim udtList() As DBClass.typCodeList = Nothing

        error_result = -1

        Try
            strSQL = "SELECT DISTINCT(AREA_CODE), AREA_NAME FROM HD_STATE_CODE"
            strSQL = strSQL & " ORDER BY AREA_CODE "
            error_result = gclsDB.GetCodeData(udtList, strSQL)

            If (error_result = GRAD_ERR_EMPTY) Then
                ' Index 0 is reset to a blank entry, and the array is then sized to udtList's
                ' length, so output row 0 stays blank while rows 1 onward are filled from
                ' udtList(1) onward.
                pIniCombHensuStr(rusrSekouarea)
                ReDim Preserve rusrSekouarea(udtList.Length - 1)

                ' Rows whose code converts to 0 are held back in k and appended after all other
                ' rows. Example: codes x, 00, 01, 02 at indexes 0 to 3 give blank, 01, 02, 00, and
                ' udtList(0) is never copied. A non-numeric code makes CShort throw, which the
                ' Catch turns into FUNCTION_FALSE.
                For i = 1 To udtList.Length - 1

                    If CShort(udtList(i).strCode) = 0 Then
                        k = i
                    Else

                        rusrSekouarea(j).strCode = udtList(i).strCode
                        rusrSekouarea(j).strNaiyou = udtList(i).strNaiyou
                        rusrSekouarea(j).strSetumei = udtList(i).strSetumei
                        j += 1

                    End If

                Next i
                ' k stays -1 when no zero-code row exists; j has then already passed the last
                ' index, and nothing more is written.
                If Not k = -1 Then
                    rusrSekouarea(j).strCode = udtList(k).strCode
                    rusrSekouarea(j).strNaiyou = udtList(k).strNaiyou
                    rusrSekouarea(j).strSetumei = udtList(k).strSetumei
                End If
            End If
        Catch ex As Exception

            MessageBox.Show(ex.ToString, "例外発生")

            pGetCmbSekou1 = FUNCTION_FALSE

            Exit Function
        End Try
        pGetCmbSekou1 = error_result

    End Function

    '機能：施工地域 該当県の名称とコードを取得する関数
    '引数：rstrSelCode（IN)  WHERE句に指定する地域コード
    '　　：rusrSekouarea（戻り）  県コンボリスト
    '戻値：True(コンボボックスに値あり)、False（コンボボックスに値なし)
    '備考：
    Public Function pGetCmbSekou2(ByRef rstrSelCode As String, ByRef rusrSekouarea() As typStrCodeData) As Short
        Dim error_result As Short
        Dim strSQL As String
        Dim udtList() As DBClass.typCodeList = Nothing

        error_result = -1

        Try

            strSQL = "SELECT DISTINCT(ADDRESS_JISCODE1), STATE_NAME FROM HD_ADDRESS_CODE_MASTER"
            strSQL = strSQL & " WHERE ADDRESS_JISCODE1"
            ' The subquery restricts prefectures to the state codes of the chosen area, and
            ' DISTINCT collapses the repeated rows of the address master into one per prefecture
            ' code.
            strSQL = strSQL & " IN (SELECT HD_STATE_CODE.STATE_CODE FROM HD_STATE_CODE WHERE"
            strSQL = strSQL & " AREA_CODE='" & EscapeSql(rstrSelCode) & "')"
            strSQL = strSQL & " ORDER BY ADDRESS_JISCODE1 "
            error_result = gclsDB.GetCodeData(udtList, strSQL)

            If error_result = GRAD_ERR_EMPTY Then
                'コンボリストセット
                SetCodeData(udtList, rusrSekouarea)
            End If

        Catch ex As Exception

            MessageBox.Show(ex.ToString, "例外発生")

            pGetCmbSekou2 = FUNCTION_FALSE

            Exit Function
        End Try

        pGetCmbSekou2 = error_result

    End Function

    '機能：施工地域 該当市の名称とコードを取得する関数
    '引数：rstrSelCode（IN)  WHERE句に指定する県コード
    '　　：rusrSekouarea（戻り）  市コンボリスト
    '戻値：True(コンボボックスに値あり)、False（コンボボックスに値なし)
    '備考：
    Public Function pGetCmbSekou3(ByRef rstrSelCode As String, ByRef rusrSekouarea() As typStrCodeData) As Short
        Dim error_result As Short
        Dim strSQL As String
        Dim udtList() As DBClass.typCodeList = Nothing

        error_result = -1

        Try
            strSQL = "SELECT DISTINCT(ADDRESS_JISCODE2), MUNICIPALITIES_NAME, "
            strSQL = strSQL & "RIREKI"
            strSQL = strSQL & " From HD_ADDRESS_CODE_MASTER "
            ' Municipalities are listed for a single prefecture code, the kind of value offered by
            ' the list pGetCmbSekou2 builds.
            strSQL = strSQL & " WHERE ADDRESS_JISCODE1='" & EscapeSql(rstrSelCode) & "'"
            strSQL = strSQL & " ORDER BY ADDRESS_JISCODE2 "
            error_result = gclsDB.GetCodeData(udtList, strSQL)

            If error_result = GRAD_ERR_EMPTY Then
                'コンボリストセット
                SetCodeData(udtList, rusrSekouarea)
            End If

        Catch ex As Exception

            MessageBox.Show(ex.ToString, "例外発生")

            pGetCmbSekou3 = FUNCTION_FALSE

            Exit Function
        End Try

        pGetCmbSekou3 = error_result

    End Function

    '機能：施工地域に指定された市名が含まれているメッシュIDを取得
    '引数：rstrSelCode（IN)  WHERE句に指定する県コード
    '　　：rstrSelCode2（IN)  WHERE句に指定する市コード
    '　　：rusrSekouZahyo（戻り）  メッシュID・緯度・経度
    '戻値：-1（正常）　0（異常）
    '備考：
    Public Function pGetMeshId(ByRef rstrSelCode As String, ByRef rstrSelCode2 As String, ByRef rusrSekouZahyo As typSekouZahyo) As Short

        ' result is not changed after this, so the function returns -1 whenever no exception
        ' occurs, even when no row matches; rusrSekouZahyo then keeps whatever the caller passed
        ' in.
        Dim result As Short
        'メソッドの戻り値
        result = -1

        Try

            Dim sql As String
            Dim item As Object()
            '施工地域にメッシュIDを取得するSQL文指定
            sql = "SELECT SI_SECOND_MESH, SI_LATITUDE, SI_LONGITUDE FROM HD_ADDRESS_CODE_MASTER"
            sql = sql & " WHERE ADDRESS_JISCODE1='" & EscapeSql(rstrSelCode) & "'"
            sql = sql & " AND ADDRESS_JISCODE2='" & EscapeSql(rstrSelCode2) & "'"
            'sqlの発行（メッシュID取得）
            item = gclsDB.GetMultiItem(sql)

            If Not (item Is Nothing) Then
                ' Only the mesh column is read without a DBNull check; latitude and longitude fall
                ' back to an empty string when null.
                rusrSekouZahyo.strMesh = gclsDB.GetByString(item(0))
                If IsDBNull(item(1)) Then
                    rusrSekouZahyo.strIdo = ""
                Else
                    rusrSekouZahyo.strIdo = gclsDB.GetByString(item(1))
                End If
                If IsDBNull(item(2)) Then
                    rusrSekouZahyo.strKeido = ""
                Else
                    rusrSekouZahyo.strKeido = gclsDB.GetByString(item(2))
                End If
            End If
        Catch ex As Exception

            MessageBox.Show(ex.ToString, "例外発生")

            pGetMeshId = FUNCTION_FALSE

            Exit Function
        End Try
        pGetMeshId = result

    End Function

    '機能：工事IDの取得
    '引数：
    '戻値：Integer ：−１（異常）　０以外（データあり）
    '備考：
    Public Function pSearchKouziID(ByRef rstrH1 As String, ByRef rstrH2 As String, ByRef rstrH3 As String, ByRef rstrH4 As String, ByRef rintTyoRank As Short) As Integer

        Dim strSQL As String
        Dim wdata As Object

        Try
            strSQL = ""

            ' Counting first handles an empty table, where numbering starts at 1, separately from
            ' a populated one.
            strSQL = "SELECT COUNT(CONSTRUCTION_ID) From DC_CONSTRUCTION"
            wdata = gclsDB.ExecuteScalar(strSQL)

            If (CInt(wdata).Equals(0)) Then '０件の場合

                pSearchKouziID = 1
                Exit Function

            End If

            strSQL = "SELECT MAX(CONSTRUCTION_ID) From DC_CONSTRUCTION"
            wdata = gclsDB.ExecuteScalar(strSQL)

            ' A null maximum also restarts numbering at 1.
            If IsDBNull(wdata) Then

                pSearchKouziID = 1
                Exit Function

            End If

            ' With Option Strict Off the Object is added late-bound; a maximum of 57 returns 58. A
            ' result beyond Integer range raises an overflow, which the Catch reports as -1.
            wdata = wdata + 1
            pSearchKouziID = wdata

        Catch ex As Exception

            MessageBox.Show(ex.ToString, "例外発生")

            ' -1 is the only failure value; every successful path returns at least 1.
            pSearchKouziID = -1
            Exit Function
        End Try

    End Function

    '機能：発注情報　大分類 分類名称を取得する関数
    '引数：rstrHCode（IN)  大分類コード
    '戻値：分類名称
    '備考：
    Public Function pGetSelHatyuDai(ByRef rstrHCode As String) As String

        Dim strSQL As String
        Dim wRet As String
        Dim wdata As Object

        wRet = ""

        Try
            strSQL = ""
            strSQL = "SELECT N_DAIB FROM "
            strSQL = strSQL & "SOSHIKI_DAIBUNRUI WHERE "
            strSQL = strSQL & "C_DAIB = '" & EscapeSql(rstrHCode) & "'"
            ' A DBNull result and any exception both yield an empty string, so an empty return
            ' covers both cases.
            wdata = gclsDB.GetItem(strSQL)

            If Not (IsDBNull(wdata)) Then
                wRet = CStr(wdata)
            Else
                wRet = ""
            End If
        Catch ex As Exception

            MessageBox.Show(ex.ToString, "例外発生")

        End Try

        pGetSelHatyuDai = wRet

    End Function

    '機能：発注情報　中分類 分類名称を取得する関数
    '引数：rstrHCode（IN)  大分類コード, rstrHCode2（IN)  中分類コード
    '戻値：分類名称
    '備考：
    Public Function pGetSelHatyuTyu(ByRef rstrHCode As String, ByRef rstrHCode2 As String) As String

        Dim strSQL As String
        Dim wRet As String
        Dim wdata As Object

        wRet = ""

        Try
            strSQL = ""
            strSQL = "SELECT N_CHUB FROM "
            strSQL = strSQL & " SOSHIKI_CHUBUNRUI WHERE"
            strSQL = strSQL & " C_DAIB = '" & EscapeSql(rstrHCode) & "' AND"
            strSQL = strSQL & " C_CHUB = '" & EscapeSql(rstrHCode2) & "'"
            ' Same name lookup one level down; the major code must match as well as the middle
            ' code.
            wdata = gclsDB.GetItem(strSQL)

            If Not (IsDBNull(wdata)) Then
                wRet = CStr(wdata)
            Else
                wRet = ""
            End If
        Catch ex As Exception

            MessageBox.Show(ex.ToString, "例外発生")

        End Try

        pGetSelHatyuTyu = wRet

    End Function

    '機能：発注情報　小分類 分類名称を取得する関数
    '引数：rstrHCode（IN)  大分類コード, rstrHCode2（IN)  中分類コード, rstrHCode3（IN)  小分類コード
    '戻値：分類名称
    '備考：
    Public Function pGetSelHatyuSyo(ByRef rstrHCode As String, ByRef rstrHCode2 As String, ByRef rstrHCode3 As String) As String

        Dim strSQL As String
        Dim wRet As String
        Dim wdata As Object

        wRet = ""

        Try
            strSQL = ""
            strSQL = "SELECT N_SYOB FROM "
            strSQL = strSQL & " SOSHIKI_SYOBUNRUI WHERE"
            strSQL = strSQL & " C_DAIB = '" & EscapeSql(rstrHCode) & "' AND"
            strSQL = strSQL & " C_CHUB = '" & EscapeSql(rstrHCode2) & "' AND"
            strSQL = strSQL & " C_SYOB = '" & EscapeSql(rstrHCode3) & "'"
            ' All three codes must match for the small-category name to be returned.
            wdata = gclsDB.GetItem(strSQL)

            If Not (IsDBNull(wdata)) Then
                wRet = CStr(wdata)
            Else
                wRet = ""
            End If
        Catch ex As Exception

            MessageBox.Show(ex.ToString, "例外発生")

        End Try

        pGetSelHatyuSyo = wRet

    End Function

    '機能：発注情報　細分類 分類名称を取得する関数
    '引数：rstrHCode（IN)  大分類コード, rstrHCode2（IN)  中分類コード
    '    ：rstrHCode3（IN)  小分類コード, rstrHCode4（IN)  細分類コード
    '戻値：分類名称
    '備考：
    Public Function pGetSelHatyuSai(ByRef rstrHCode As String, ByRef rstrHCode2 As String, _
                                    ByRef rstrHCode3 As String, ByRef rstrHCode4 As String) As String

        Dim strSQL As String
        Dim wRet As String
        Dim wdata As Object

        wRet = ""

        Try
            strSQL = ""
            strSQL = "SELECT N_SAIB FROM "
            strSQL = strSQL & " SOSHIKI_SAIBUNRUI WHERE "
            strSQL = strSQL & " C_DAIB = '" & EscapeSql(rstrHCode) & "' AND"
            strSQL = strSQL & " C_CHUB = '" & EscapeSql(rstrHCode2) & "' AND"
            strSQL = strSQL & " C_SYOB = '" & EscapeSql(rstrHCode3) & "' AND"
            strSQL = strSQL & " C_SAIB = '" & EscapeSql(rstrHCode4) & "'"
            ' All four codes must match; only the N_SAIB name is returned.
            wdata = gclsDB.GetItem(strSQL)

            If Not (IsDBNull(wdata)) Then
                wRet = CStr(wdata)
            Else
                wRet = ""
            End If
        Catch ex As Exception

            MessageBox.Show(ex.ToString, "例外発生")

        End Try

        pGetSelHatyuSai = wRet

    End Function


#Region "共通関数"

    Private Sub SetCodeData(ByVal src() As DBClass.typCodeList, ByRef dest() As typStrCodeData)
        ' dest is resized to exactly src's length and every element is copied by position, so
        ' previous content is lost. A Nothing src makes src.Length throw; every caller in this
        ' module runs inside a Try that catches it.
        ReDim dest(src.Length - 1)
        For i As Integer = 0 To src.Length - 1
            dest(i).strCode = src(i).strCode
            dest(i).strNaiyou = src(i).strNaiyou
            dest(i).strSetumei = src(i).strSetumei
        Next
    End Sub

    'SQL文字列リテラル用に単一引用符をエスケープする
    Private Function EscapeSql(ByVal value As String) As String
        ' Doubling each single quote keeps the value inside its quoted SQL literal: A'B becomes
        ' A''B.
        Return Replace(value, "'", "''")
    End Function

#End Region

End Module
