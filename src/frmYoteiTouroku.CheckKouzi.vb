' Checks the entry held in musrKouziInfo when the run button is pressed, and returns -1 if every
' field passes or 0 if any fails. mChkInpKData clears the form's shared error state (mstrErrMsg,
' mintErrTab, mErrCtl), then checks the fields in screen order. It does not stop at the first
' failure: each failure passes a message, a tab index and the failing control to mMakeErrMsg, and
' checking continues. A result from pChkHankaku, pChkNum or pChkZenkaku counts as a pass only when
' it equals -1.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmYoteiTouroku
    Inherits System.Windows.Forms.Form

    '==========================================================================
    '
    ' 　機能　　 : 工事情報入力後、実行ボタンが押された時に行われる
    '              入力データチェック
    '
    ' 　戻り値　 : Short  - True:入力OK  False:入力NG
    '
    '==========================================================================
    Private Function mChkInpKData() As Short

        ' Any runtime error in the checks below jumps to ErrHandle, which returns 0, so the caller
        ' sees the input as not accepted.
        On Error GoTo ErrHandle

        'エラーコントロール初期化
        'エラーメッセージクリア
        mstrErrMsg = ""
        mintErrTab = 0
        mErrCtl = Nothing

        Dim mErrLen As Short
        Dim mFuncHandle As Short
        Dim mMesage As String


        '入力データチェック結果(-1:入力OK 0:入力NG)
        mFuncHandle = -1

        ' The four orderer-classification checks run only when gintYoteiSel is 0; any other value
        ' skips all of them.
        If gintYoteiSel = 0 Then

            '発注機関（大）のチェック
            Dim mHatyuDai As String
            mHatyuDai = ""
            ' Len of Nothing is 0 in VB, so an unset field fails here just like an empty one.
            If Len(musrKouziInfo.strHatyuDai) < 1 Then
                mHatyuDai = "発注機関 「大分類」を選択してください。"
                Call mMakeErrMsg(0, cboHatyuDai, mHatyuDai)
                mFuncHandle = 0
            End If

            '発注機関（中）のチェック
            Dim mHatyuTyu As String
            mHatyuTyu = ""
            If Len(musrKouziInfo.strHatyuTyu) < 1 Then
                mHatyuTyu = "発注機関 「中分類」を選択してください。"
                Call mMakeErrMsg(0, cboHatyuTyu, mHatyuTyu)
                mFuncHandle = 0
            End If

            '発注機関（小）のチェック
            Dim mHatyuSyo As String
            mHatyuSyo = ""
            If Len(musrKouziInfo.strHatyuSyo) < 1 Then
                mHatyuSyo = "発注機関 「小分類」を選択してください。"
                Call mMakeErrMsg(0, cboHatyuSyo, mHatyuSyo)
                mFuncHandle = 0
            End If

            '発注機関（細）のチェック
            Dim mHatyuSai As String
            mHatyuSai = ""
            If Len(musrKouziInfo.strHatyuSai) < 1 Then
                mHatyuSai = "発注機関 「細分類」を選択してください。"
                Call mMakeErrMsg(0, cboHatyuSai, mHatyuSai)
                mFuncHandle = 0
            End If

        End If


        '調査年度のチェック
        Dim mTyousaYear As String
        mTyousaYear = ""
        ' Any negative value fails; 0 and above pass.
        If musrKouziInfo.intTyousaYear < 0 Then
            mTyousaYear = "調査年度を選択してください。"
            ' This is the only check that passes the current stabYotei.SelectedIndex as the tab
            ' instead of 0.
            Call mMakeErrMsg(CShort(stabYotei.SelectedIndex), cboTourokuTime, mTyousaYear)
            mFuncHandle = 0
        End If


        '電話番号のチェック
        Dim mTel As String
        Dim mTel1 As String
        Dim mPous As Short
        Dim mCtlIdx As Short


        ' Hyphens are removed before counting, so "03-1234-5678" counts as 10 and passes, and 11
        ' or more remaining characters fail. Spaces inside the number are not removed, so they
        ' still count.
        mErrLen = Len(Trim(Replace(musrKouziInfo.strTel, "-", "")))
        If mErrLen < 1 Then
            '電話番号が未入力の場合
            mTel = "電話番号を入力してください。"
            Call mMakeErrMsg(0, txtTel(0), mTel)
            mFuncHandle = 0

        ElseIf mErrLen > 10 Then
            '電話番号が11桁以上の場合
            mTel = "電話番号を正しく入力してください。"
            Call mMakeErrMsg(0, txtTel(0), mTel)
            mFuncHandle = 0

        Else
            'ハイフンを取り除き1桁以上10桁以内になった場合
            mTel = Trim(musrKouziInfo.strTel)
            ' Trace for "03-1234-5678": mTel1 = "03" is checked and mTel becomes "1234-5678"
            ' (mCtlIdx 1). Next "1234" is checked and mTel becomes "5678" (mCtlIdx 2). That last
            ' part is then checked against txtTel(2). With no hyphen at all, the loop never runs
            ' and only the length check above applies.
            Do Until InStr(mTel, "-") = 0
                mErrLen = Len(mTel)
                mPous = InStr(mTel, "-")
                ' mTel1 is the text before the first hyphen. A leading or doubled hyphen leaves it
                ' empty, which goes to the outer Else.
                mTel1 = Trim(VB.Left(mTel, mPous - 1))
                If Len(mTel1) <> 0 Then
                    '半角チェック
                    If pChkHankaku(mTel1) <> -1 Then
                        mTel = "電話番号は半角数字で入力してください。"
                        ' mCtlIdx is 0 on entry because VB sets locals to 0. It picks the txtTel
                        ' element that is reported, and goes up by one for each hyphen consumed.
                        Call mMakeErrMsg(0, txtTel(mCtlIdx), mTel)
                        mFuncHandle = 0
                        ' Exit Do stops at the first bad part, so the phone number gives at most
                        ' one message.
                        Exit Do
                    End If
                    '数字のみチェック
                    If pChkNum(mTel1) <> -1 Then
                        mTel = "電話番号は半角数字で入力してください。"
                        Call mMakeErrMsg(0, txtTel(mCtlIdx), mTel)
                        mFuncHandle = 0
                        Exit Do
                    End If
                    ' mErrLen - mPous is exactly the number of characters after the hyphen, so Mid
                    ' keeps the whole remainder.
                    mTel = Mid(mTel, mPous + 1, mErrLen - mPous)
                    mCtlIdx = mCtlIdx + 1
                    ' An empty remainder means the number ended in a hyphen; for example "03-"
                    ' fails against txtTel(1).
                    If Len(mTel) <> 0 Then
                        '1～10桁であればＯＫ
                        If InStr(mTel, "-") = 0 Then
                            '半角チェック
                            If pChkHankaku(mTel) <> -1 Then
                                mTel = "電話番号は半角数字で入力してください。"
                                Call mMakeErrMsg(0, txtTel(mCtlIdx), mTel)
                                mFuncHandle = 0
                                Exit Do
                            End If
                            '数字のみチェック
                            If pChkNum(mTel) <> -1 Then
                                mTel = "電話番号は半角数字で入力してください。"
                                Call mMakeErrMsg(0, txtTel(mCtlIdx), mTel)
                                mFuncHandle = 0
                                Exit Do
                            End If
                        End If
                    Else
                        mTel = "電話番号を正しく入力してください。"
                        Call mMakeErrMsg(0, txtTel(mCtlIdx), mTel)
                        mFuncHandle = 0
                        Exit Do
                    End If
                Else
                    mTel = "電話番号を正しく入力してください。"
                    Call mMakeErrMsg(0, txtTel(mCtlIdx), mTel)
                    mFuncHandle = 0
                    Exit Do
                End If
            Loop
        End If


        Dim mFax As String
        Dim mFax1 As String

        ' The phone loop left mCtlIdx advanced, so it is reset to make the FAX loop start
        ' reporting at txtFax(0).
        mCtlIdx = 0
        mErrLen = Len(Trim(Replace(musrKouziInfo.strFax, "-", "")))
        ' FAX is optional: an empty value adds no message and does not change mFuncHandle.
        If mErrLen < 1 Then
            'FAX番号が未入力の場合
        ElseIf mErrLen > 10 Then
            'FAX番号が11桁以上の場合
            mFax = "FAX番号を正しく入力してください。"
            Call mMakeErrMsg(0, txtFax(0), mFax)
            mFuncHandle = 0
        Else
            'ハイフンを取り除き1桁以上10桁以内になった場合
            mFax = Trim(musrKouziInfo.strFax)
            ' The same part-by-part walk as for the phone number, with messages sent to txtFax
            ' elements.
            Do Until InStr(mFax, "-") = 0
                mErrLen = Len(mFax)
                mPous = InStr(mFax, "-")
                mFax1 = Trim(VB.Left(mFax, mPous - 1))
                If Len(mFax1) <> 0 Then
                    '半角チェック
                    If pChkHankaku(mFax1) <> -1 Then
                        mFax = "FAX番号は半角数字で入力してください。"
                        Call mMakeErrMsg(0, txtFax(mCtlIdx), mFax)
                        mFuncHandle = 0
                        Exit Do
                    End If
                    '数字のみチェック
                    If pChkNum(mFax1) <> -1 Then
                        mFax = "FAX番号は半角数字で入力してください。"
                        Call mMakeErrMsg(0, txtFax(mCtlIdx), mFax)
                        mFuncHandle = 0
                        Exit Do
                    End If
                    mFax = Mid(mFax, mPous + 1, mErrLen - mPous)
                    mCtlIdx = mCtlIdx + 1
                    If Len(mFax) <> 0 Then
                        '1～10桁であればＯＫ
                        If InStr(mFax, "-") = 0 Then
                            '半角チェック
                            If pChkHankaku(mFax) <> -1 Then
                                mFax = "FAX番号は半角数字で入力してください。"
                                Call mMakeErrMsg(0, txtFax(mCtlIdx), mFax)
                                mFuncHandle = 0
                                Exit Do
                            End If
                            '数字のみチェック
                            If pChkNum(mFax) <> -1 Then
                                mFax = "FAX番号は半角数字で入力してください。"
                                Call mMakeErrMsg(0, txtFax(mCtlIdx), mFax)
                                mFuncHandle = 0
                                Exit Do
                            End If
                        End If
                    Else
                        mFax = "FAX番号を正しく入力してください。"
                        Call mMakeErrMsg(0, txtFax(mCtlIdx), mFax)
                        mFuncHandle = 0
                        Exit Do
                    End If
                Else
                    mFax = "FAX番号を正しく入力してください。"
                    Call mMakeErrMsg(0, txtFax(mCtlIdx), mFax)
                    mFuncHandle = 0
                    Exit Do
                End If
            Loop
        End If


        '連絡先（部課係名）
        Dim mRenraku As String
        mRenraku = ""

        ' The extension is optional. The digit check runs only after the half-width check passes,
        ' so it gives at most one message.
        If Len(Trim(musrKouziInfo.strNaisen)) > 0 Then
            mRenraku = Trim(musrKouziInfo.strNaisen)
            If pChkHankaku(mRenraku) <> -1 Then
                mRenraku = "内線番号は半角数字で入力してください。"
                Call mMakeErrMsg(0, txtNaisen, mRenraku)
                mFuncHandle = 0
            Else
                mRenraku = Trim(musrKouziInfo.strNaisen)
                If pChkNum(mRenraku) <> -1 Then
                    mRenraku = "内線番号は半角数字で入力してください。"
                    Call mMakeErrMsg(0, txtNaisen, mRenraku)
                    mFuncHandle = 0
                End If
            End If
        End If

        mRenraku = ""

        ' The department name is required and must pass the full-width check.
        If Len(Trim(musrKouziInfo.strSyozoku)) < 1 Then
            mRenraku = "部課係名を入力してください。"
            Call mMakeErrMsg(0, txtSyozoku, mRenraku)
            mFuncHandle = 0
        Else
            mRenraku = Trim(musrKouziInfo.strSyozoku)
            If pChkZenkaku(mRenraku) <> -1 Then
                mRenraku = "部課係名は全角文字で入力してください。"
                Call mMakeErrMsg(0, txtSyozoku, mRenraku)
                mFuncHandle = 0
            End If
        End If
        mRenraku = ""

        ' Role and person name are optional, but each must be full-width when given.
        If Len(Trim(musrKouziInfo.strYakuName)) > 0 Then
            mRenraku = Trim(musrKouziInfo.strYakuName)
            If pChkZenkaku(mRenraku) <> -1 Then
                mRenraku = "役職名は全角文字で入力してください。"
                Call mMakeErrMsg(0, txtYaku, mRenraku)
                mFuncHandle = 0
            End If
        End If

        If Len(Trim(musrKouziInfo.strTantou)) > 0 Then
            mRenraku = Trim(musrKouziInfo.strTantou)
            If pChkZenkaku(mRenraku) <> -1 Then
                mRenraku = "担当者名は全角文字で入力してください。"
                Call mMakeErrMsg(0, txtTantou, mRenraku)
                mFuncHandle = 0
            End If
        End If

        ' The four e-mail checks are separate If blocks, so one address can produce several
        ' messages. The quote, space and comma tests search the untrimmed value, so a leading or
        ' trailing space also fails the space test.
        If Len(Trim(musrKouziInfo.strEMail)) > 0 Then
            mRenraku = Trim(musrKouziInfo.strEMail)
            '半角チェック
            If pChkHankaku(mRenraku) <> -1 Then
                mRenraku = "E-Mailアドレスは半角英数字で入力してください。"
                Call mMakeErrMsg(0, txtMail, mRenraku)
                mFuncHandle = 0
            End If

            ' Chr(34), Chr(32) and Chr(44) are the ASCII double quote, space and comma.
            If InStr(musrKouziInfo.strEMail, Chr(34)) <> 0 Then
                mRenraku = "E-Mailアドレスに「""」記号の入力はできません。"
                Call mMakeErrMsg(0, txtMail, mRenraku)
                mFuncHandle = 0
            End If
            If InStr(musrKouziInfo.strEMail, Chr(32)) <> 0 Then
                mRenraku = "E-Mailアドレスに半角スペースの入力はできません。"
                Call mMakeErrMsg(0, txtMail, mRenraku)
                mFuncHandle = 0
            End If
            If InStr(musrKouziInfo.strEMail, Chr(44)) <> 0 Then
                mRenraku = "E-Mailアドレスに「,」記号の入力はできません。"
                Call mMakeErrMsg(0, txtMail, mRenraku)
                mFuncHandle = 0
            End If
        End If


        '情報ランク
        Dim mRank As String
        mRank = ""

        ' As with the year, a negative value means nothing was chosen and fails.
        If musrKouziInfo.intInfoRank < 0 Then
            mRank = "情報ランクを選択してください。"
            Call mMakeErrMsg(0, cboRank, mRank)
            mFuncHandle = 0
        End If


        Dim mKozikind As String
        mKozikind = ""
        '工事種類
        If musrKouziInfo.intKouziKind < 0 Then
            mKozikind = "工事種類を選択してください。"
            Call mMakeErrMsg(0, cboKouziKind, mKozikind)
            mFuncHandle = 0
        End If

        Dim mKouziName As String
        mKouziName = ""
        If Len(Trim(musrKouziInfo.strKouziName)) < 1 Then
            mKouziName = "工事名称を入力してください。"
            Call mMakeErrMsg(0, txtKouziName, mKouziName)
            mFuncHandle = 0
        Else
            '全角チェック
            mKouziName = Trim(musrKouziInfo.strKouziName)
            If pChkZenkaku(mKouziName) <> -1 Then
                mKouziName = "工事名称は全角文字で入力してください。"
                Call mMakeErrMsg(0, txtKouziName, mKouziName)
                mFuncHandle = 0
            End If
        End If

        Dim mSekouArea As String
        mSekouArea = ""
        '施工場所住所(地区エリア)
        If Len(Trim(musrKouziInfo.strSekouArea)) < 1 Then
            mSekouArea = "施工場所住所(地区エリア)を選択してください。"
            Call mMakeErrMsg(0, cboSekouAddres(0), mSekouArea)
            mFuncHandle = 0
        End If

        Dim mSekouken As String
        mSekouken = ""
        '施工場所住所(都道府県)
        If Len(Trim(musrKouziInfo.strSekouKen)) < 1 Then
            mSekouken = "施工場所住所(都道府県)を選択してください。"
            Call mMakeErrMsg(0, cboSekouAddres(1), mSekouken)
            mFuncHandle = 0
        End If

        Dim mSekouSiku As String
        mSekouSiku = ""
        '施工場所住所(市区町村)
        If Len(Trim(musrKouziInfo.strSekouSiku)) < 1 Then
            mSekouSiku = "施工場所住所(市区町村)を選択してください。"
            Call mMakeErrMsg(0, cboSekouAddres(2), mSekouSiku)
            mFuncHandle = 0
        End If

        Dim mSekouBasyo As String
        mSekouBasyo = ""

        ' The place text is required and must pass the full-width check once trimmed.
        If Len(Trim(musrKouziInfo.strSekouBasyo)) < 1 Then
            mSekouBasyo = "施工場所を入力してください。"
            Call mMakeErrMsg(0, txtSekouBasyo, mSekouBasyo)
            mFuncHandle = 0
        Else
            '全角チェック
            mSekouBasyo = Trim(musrKouziInfo.strSekouBasyo)
            If pChkZenkaku(mSekouBasyo) <> -1 Then
                mSekouBasyo = "施工場所は全角文字で入力してください。"
                Call mMakeErrMsg(0, txtSekouBasyo, mSekouBasyo)
                mFuncHandle = 0
            End If
        End If

        Dim stzhyou As String
        stzhyou = ""

        ' Coordinates are optional, but when given each must be half-width digits of a fixed
        ' length: mesh 6, latitude 6 and longitude 7. The length test is an ElseIf that runs only
        ' after pChkNum passes, so "12345" passes the digit check and then fails on length.
        If Len(Trim(musrKouziInfo.usrSekouZahyo.strMesh)) > 0 Then
            stzhyou = Trim(musrKouziInfo.usrSekouZahyo.strMesh)
            If pChkHankaku(stzhyou) <> -1 Then
                stzhyou = "施工場所座標 「メッシュ番号」 は半角数字で入力してください。"
                Call mMakeErrMsg(0, txtMesh, stzhyou)
                mFuncHandle = 0
            Else
                '数字のみチェック
                stzhyou = Trim(musrKouziInfo.usrSekouZahyo.strMesh)
                If pChkNum(stzhyou) <> -1 Then
                    stzhyou = "施工場所座標 「メッシュ番号」 は半角数字で入力してください。"
                    Call mMakeErrMsg(0, txtMesh, stzhyou)
                    mFuncHandle = 0
                ElseIf Len(Trim(musrKouziInfo.usrSekouZahyo.strMesh)) <> 6 Then
                    stzhyou = "施工場所座標 「メッシュ番号」 は半角数字6桁で入力してください。"
                    Call mMakeErrMsg(0, txtMesh, stzhyou)
                    mFuncHandle = 0
                End If
            End If
        End If

        If Len(Trim(musrKouziInfo.usrSekouZahyo.strIdo)) > 0 Then
            stzhyou = Trim(musrKouziInfo.usrSekouZahyo.strIdo)
            If pChkHankaku(stzhyou) <> -1 Then
                stzhyou = "施工場所座標 「緯度」 は半角数字で入力してください。"
                Call mMakeErrMsg(0, EdBoxIdo, stzhyou)
                mFuncHandle = 0
            Else
                '数字のみチェック
                stzhyou = Trim(musrKouziInfo.usrSekouZahyo.strIdo)
                If pChkNum(stzhyou) <> -1 Then
                    stzhyou = "施工場所座標 「緯度」 は半角数字で入力してください。"
                    Call mMakeErrMsg(0, EdBoxIdo, stzhyou)
                    mFuncHandle = 0
                ElseIf Len(Trim(musrKouziInfo.usrSekouZahyo.strIdo)) <> 6 Then
                    stzhyou = "施工場所座標 「緯度」 は半角数字6桁で入力してください。"
                    Call mMakeErrMsg(0, EdBoxIdo, stzhyou)
                    mFuncHandle = 0
                End If
            End If
        End If

        ' Longitude follows the same pattern, but needs 7 digits.
        If Len(Trim(musrKouziInfo.usrSekouZahyo.strKeido)) > 0 Then
            stzhyou = Trim(musrKouziInfo.usrSekouZahyo.strKeido)
            If pChkHankaku(stzhyou) <> -1 Then
                stzhyou = "施工場所座標 「経度」 は半角数字で入力してください。"
                Call mMakeErrMsg(0, EdBoxKeido, stzhyou)
                mFuncHandle = 0
            Else
                '数字のみチェック
                stzhyou = Trim(musrKouziInfo.usrSekouZahyo.strKeido)
                If pChkNum(stzhyou) <> -1 Then
                    stzhyou = "施工場所座標 「経度」 は半角数字で入力してください。"
                    Call mMakeErrMsg(0, EdBoxKeido, stzhyou)
                    mFuncHandle = 0
                ElseIf Len(Trim(musrKouziInfo.usrSekouZahyo.strKeido)) <> 7 Then
                    stzhyou = "施工場所座標 「経度」 は半角数字7桁で入力してください。"
                    Call mMakeErrMsg(0, EdBoxKeido, stzhyou)
                    mFuncHandle = 0
                End If
            End If
        End If

        ' Exit Function keeps the normal path from falling through into ErrHandle, which would
        ' overwrite the result with 0.
        mChkInpKData = mFuncHandle
        Exit Function

ErrHandle:
        ' A runtime error returns 0 whatever the checks so far found. Messages already sent to
        ' mMakeErrMsg are not cleared here.
        mChkInpKData = 0
        Exit Function
    End Function

End Class
