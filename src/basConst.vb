' Holds the program-wide state, constants and record layouts that the rest of the application
' reads and writes through plain module-level names. Shared variables carry the current
' selections, search criteria, selected construction keys, version text, the main form reference
' and the database object, so one piece of code can set a value that other code later reads
' without passing it along. Constants fix file and table names, window titles, user messages and a
' set of -1/0 return codes. The structures describe code-table entries, construction records,
' soil-quantity rows, locations, coordinates and file details. Option Strict Off lets these Short,
' Integer and String members be mixed through implicit conversions.
Option Strict Off
Option Explicit On 

Imports System.Runtime.InteropServices

''' <summary>
''' Members of a Module are implicitly Shared and visible project-wide without qualification, so
''' each Public variable here is a single process-wide value that starts at its type default (0,
''' False or Nothing) until some code assigns it.
''' </summary>
Module basConst

    '　表示位置取得用変数　
    Public gintMainSel As Short  'メイン選択
    Public gintTyousaSel As Short        '初委員会調査選択
    Public gintYoteiSel As Short         '予定工事選択

    'windowsAPI
    Public Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As Integer) As Integer

    '移植定数
    Public Const MF_BYCOMMAND As Integer = &H0
    ''' <summary>
    ''' The MF_ and SC_ values match the Win32 menu flags and system-menu command identifiers. With
    ''' MF_BYCOMMAND a menu item is located by one of the SC_ IDs, while MF_BYPOSITION treats the
    ''' same number as a zero-based menu position.
    ''' </summary>
    Public Const MF_BYPOSITION As Integer = &H400
    Public Const SC_MOVE As Integer = &HF010
    Public Const SC_SIZE As Integer = &HF000
    Public Const SC_MINIMIZE As Integer = &HF020
    Public Const SC_MAXIMIZE As Integer = &HF030
    Public Const SC_CLOSE As Integer = &HF060

    ''' <summary>
    ''' 32768 is one more than Short.MaxValue (32767), so this size cannot be a Short like most
    ''' constants here and is declared Integer.
    ''' </summary>
    Public Const GC_CHUNL_SIZE As Integer = 32768
    Public Const GC_INIFNANE As String = "Doryo.ini"
    ''' <summary>
    ''' The leading ".\" makes this path relative to the process's current working directory, not to
    ''' the executable's folder, so a changed working directory changes which file is opened.
    ''' </summary>
    Public Const GC_DBFNANE As String = ".\MudResearch.sys"
    Public Const GC_HELPFLIE As String = "土質区分ヘルプ.jpg"
    Public Const GC_MastTable As String = "DC_MASTER_IMPORT_HISTORY"

    '画面タイトル
    Public Const GC_TITLE_KENSAKU As String = "登録済データの検索"
    Public Const GC_TITLE_KENSAKU_OUT As String = "公共工事土量調査データ出力"
    Public Const GC_TITLE_KENSAKU_IN As String = "公共工事土量調査データ取り込み"
    Public Const GC_TITLE_KENSAKU_PRINT As String = "登録工事一覧表印刷"
    Public Const GC_TITLE_HUKUGEN As String = "削除データの復元"
    Public Const GC_TITLE_YOTEINEW As String = "予定工事新規登録"
    Public Const GC_TITLE_YOTEIUP As String = "予定工事更新"
    Public Const GC_TITLE_ZISSEKI As String = "実績工事登録"
    Public Const GC_TITLE_ZISSEKIUP As String = "実績工事登録・更新"
    Public Const GC_TITLE_YZYUHUKU As String = "予定重複データチェック"
    Public Const GC_TITLE_ZZYUHUKU As String = "実績重複データチェック"
    Public Const GC_TITLE_KENSAKU_COPY As String = "登録済データの一覧"
    Public Const GC_FRAME_TITLE As String = "土量情報"
    Public Const GC_LBL_TITLE As String = "復元工事リスト"
    Public Const GC_MSG_IN As String = "取り込みファイル名"
    Public Const GC_MSG_OUT As String = "出力ファイル名"
    Public Const GC_HEADMSG_HUKUGEN As String = "復元工事のチェックボックス(レ印)をつけてください。レ印のついている工事だけ復元されます。"


    '２００５．１０．１９　調表か指令注入の時に土質区分を全てロックにするため
    Public gblnDefKikanUmu As Boolean


    ''' <summary>
    ''' One entry of a code table: a numeric code with its display text and explanation; each gusr
    ''' array below holds a list of these.
    ''' </summary>
    Public Structure typCodeData
        Dim intCode As Short
        Dim strNaiyou As String
        Dim strSetumei As String

    End Structure

    ''' <summary>
    ''' These dynamic arrays are Nothing until ReDim'd or assigned, so UBound or For Each on one
    ''' before it is filled raises an error instead of behaving as an empty list.
    ''' </summary>
    Public gusrInfoRank() As typCodeData
    Public gusrKouziKind() As typCodeData
    Public gusrKariokiba() As typCodeData
    Public gusrHanKubun() As typCodeData
    Public gusrDosituKubun() As typCodeData
    Public gusrRiyouZyokyo() As typCodeData
    Public gusrHanYouto() As typCodeData
    Public gusrTyousaRank() As typCodeData
    Public gusrTyoRiyouUmu() As typCodeData
    Public gusrTyoRiyuu() As typCodeData        '２００５．１０．１３　調査表の理由を連想配列に変更
    Public gusrSyobunUmu() As typCodeData

    '初委員会工事選択情報
    Public gusrSelKouzi As typSelKouzi  'データの工事
    Public gstrHelpFName As String
    Public gstrTyousaTimeS As String
    Public gstrTyousaTimeE As String

    ''' <summary>
    ''' Search criteria as one record. The year/month start and end fields and DoryoMin/DoryoMax are
    ''' range bounds; the messages GC_ERRORMSG_DOKOUDATEYM and GC_ERRORMSG_DORYOUMINMAX below cover
    ''' a year given without its month and a minimum above the maximum. Fields with an lng prefix
    ''' are 32-bit Integer, not Long.
    ''' </summary>
    Public Structure typKensakuInfo
        Dim lngTyousaTime As Integer       '調査度数
        Dim intTyousaRank As Short       '調査表区分
        Dim strHatyuDai As String        '発注機関 大分類
        Dim strHatyuTyu As String        '発注機関 中分類
        Dim strHatyuSyo As String        '発注機関 小分類
        Dim strHatyuSai As String        '発注機関 細分類
        Dim strSekouArea As String       '施工場所 地区エリア
        Dim strSekouKen As String       '施工場所 都道府県
        Dim strSekouSiku As String       '施工場所 市区町村
        Dim lngZyokyo As Integer       '利用状況
        Dim lngHankubun As Integer       '搬出入区分
        Dim lngKikianYearS As Integer       '土工期間 開始年
        Dim lngKikianMonthS As Integer       '土工期間 開始月
        Dim lngKikianYearE As Integer       '土工期間 終了年
        Dim lngKikianMonthE As Integer       '土工期間 終了月
        Dim lngDosituKubun As Integer       '土質区分
        Dim lngDoryoMin As Integer       '土量　最小
        Dim lngDoryoMax As Integer       '土量　最大
        Dim intDeleteFlg As Short        '削除してる？
        Dim intDoryoExist As Short        '土量情報があるか？
    End Structure

    ''' <summary>
    ''' Because typKensakuInfo is a Structure, assigning this variable to a local copies every
    ''' field, so changes made through the copy do not reach the shared criteria until it is
    ''' assigned back.
    ''' </summary>
    Public gusrKensakuInfo As typKensakuInfo

    Public gusrTyousaTime() As typCodeData

    '２００５．１．３０　選択した工事のデータ取得用
    Public gblnKensakuKeep As Boolean

    '２００５／２／３　選択した工事情報を格納しておく配列
    Public gusrSelKouziChk() As typSelKouzi

    '２００５．３．７　バージョン表示
    Public gstrVerMajor As String            'メジャーバージョン
    Public gstrVerMinor As String            'マイナーバージョン
    Public gstrVerRevision As String            '改正バージョン

    'インポート　エクスポート用番号制御信号
    Public gintTorikomi As Short            '０：データ取り込み　１：データ出力
    Public gintZyuhuku As Short            '０：新規登録時　１：更新時入力チェック

    ''選択パターン情報
    Public gblnKensakuOK As Boolean  '至上末検索が行われているか？
    Public gblnKouziListOK As Boolean    '工事一覧が初期表示されているか？

    ''' <summary>
    ''' Full header of one construction record. String fields in a new Structure are Nothing rather
    ''' than empty, so .Length or .Trim on an unset field raises an error while &amp; concatenation
    ''' treats it as empty text. The contract amount is Decimal.
    ''' </summary>
    Public Structure typKouziInfo
        Dim strHatyuDai As String        '発注機関 大分類
        Dim strHatyuTyu As String        '発注機関 中分類
        Dim strHatyuSyo As String        '発注機関 小分類
        Dim strHatyuSai As String        '発注機関 細分類
        Dim strTel As String             '事業担当者電話番号
        Dim strFax As String             '事業担当者FAX番号
        Dim strSyozoku As String         '事業担当者所属部課係
        Dim intInfoRank As Short    '情報ランク
        Dim intKouziKind As Short   '工事種類
        Dim strKouziName As String       '工事名称
        Dim strSekouArea As String       '施工場所　地区エリア
        Dim strSekouKen As String       '施工場所　都道府県
        Dim strSekouSiku As String       '施工場所　市区町村
        Dim strSekouBasyo As String      '施工場所　場所表現
        Dim curHMoney As Decimal         '請負金額
        Dim intTyousaRank As Short  '調査表区分
        Dim lngID As Integer       '調査工事ＩＤ
        Dim strNaisen As String
        Dim strYakuName As String
        Dim strTantou As String         '２００５／３／１４　追加
        Dim strEMail As String
        ''' <summary>
        ''' A nested value type, so copying a typKouziInfo copies its three coordinate strings along
        ''' with it.
        ''' </summary>
        Dim usrSekouZahyo As typSekouZahyo
        Dim intKariBasyo As Short
        Dim strEntryData As String
        Dim strUpData As String
        Dim intTyousaYear As Short      '当初入力時の年度
    End Structure

    ''' <summary>
    ''' One soil-quantity row of a construction. intHankubun takes the values listed under the
    ''' "搬出入区分" heading below (CHANSYUTU 1, CHANNYU 2). strAdjutment and strCarry_Last correspond by
    ''' name to the ADJUSTMENT_CONTENTS and CARRY_LAST_CONTENTS column names near the end of this
    ''' module, whose type is given as TEXT(100).
    ''' </summary>
    Public Structure typDoryoInfo
        Dim intHankubun As Short    '搬出入区分
        Dim lngKikianYearS As Integer   '土工期間　開始年
        Dim lngKikianMonthS As Integer   '土工期間　開始月
        Dim lngKikianYearE As Integer   '土工期間　終了年
        Dim lngKikianMonthE As Integer   '土工期間　終了月
        Dim intDosituKubun As Short '土質区分
        Dim strDosituName As String '土質名称
        ''' <summary>
        ''' Integer reaches 2,147,483,647, far above the seven-digit ceiling stated in
        ''' GC_ERRORMSG_SEIDO (at most 9,999,999), so that stated limit, not the type, caps this
        ''' value.
        ''' </summary>
        Dim lngDoryo As Integer '土量
        Dim intZyokyo As Short  '利用状況
        Dim intHanYouto As Short    '搬出入用途
        Dim intRiyouUmu As Short    '調査表利用有無
        Dim intRiyou As Short       '調査表理由
        Dim intSaisyuu As Short     '調査表最終的な搬出入先
        Dim intSyobunUmu As Short   '指定処分有無
        Dim strAdjutment As String
        Dim strCarry_Last As String
    End Structure

    ''' <summary>
    ''' Minimal key of a selected construction: the four agency levels, entry data, survey rank and
    ''' ID. gusrSelKouzi holds one of these and gusrSelKouziChk holds a list.
    ''' </summary>
    Public Structure typSelKouzi
        Dim strHatyuDai As String        '発注機関 大分類
        Dim strHatyuTyu As String        '発注機関 中分類
        Dim strHatyuSyo As String        '発注機関 小分類
        Dim strHatyuSai As String        '発注機関 細分類
        Dim strEntryData As String
        Dim intSurbeyRank As Short  '調査表ランク
        Dim lngKouziID As Integer       '工事ＩＤ
    End Structure

    Public gstrDBName As String

    Public Structure typSekouBasyo
        Dim intTikuArea As Short '地区エリア
        Dim intKenArea As Short '都道府県
        Dim intSiArea As Short   '市町村
    End Structure
    ''' <summary>
    ''' Coordinates are kept as strings, which preserves leading zeros in fixed-width values; the
    ''' messages below require half-width digits, 6 for the mesh number and latitude and 7 for
    ''' longitude.
    ''' </summary>
    Public Structure typSekouZahyo
        Dim strMesh As String '施工場所座標　メッシュ番号
        Dim strIdo As String '施工場所座標　緯度
        Dim strKeido As String '施工場所座標　経度
    End Structure


    ''' <summary>
    ''' VB array bounds are upper bounds, so (3) gives four elements, indexes 0 to 3, one for each
    ''' agency level used in the structures here (大, 中, 小, 細).
    ''' </summary>
    Public gstrDefKikan(3) As String

    ''' <summary>
    ''' The same four agency levels as numeric Short codes, whereas typKouziInfo and typSelKouzi
    ''' hold them as strings.
    ''' </summary>
    Public Structure typHatyuKikan
        Dim intDaiclass As Short
        Dim intTyuclass As Short
        Dim intSyouclass As Short
        Dim intSaiclass As Short
    End Structure

    ''' <summary>
    ''' Like typCodeData but with a String code. Inside a Structure, Dim members are already Public,
    ''' so the explicit Public on strSetumei changes nothing.
    ''' </summary>
    Public Structure typStrCodeData
        Dim strCode As String 'コード
        Dim strNaiyou As String
        Public strSetumei As String '説明
    End Structure

    ''' <summary>
    ''' lngSize is a 32-bit Integer, so it can hold sizes only up to 2,147,483,647 bytes; date and
    ''' time are kept as text.
    ''' </summary>
    Public Structure typFileInfo
        Dim strFolder As String
        Dim strFile As String
        Dim lngSize As Integer
        Dim strDate As String
        Dim strTime As String
    End Structure


    Public gblnCopuyFlg As Boolean
    Public glngSelRow As Integer        '選択行
    ''' <summary>
    ''' Despite its bln prefix this is an Integer and stores a row value, not a flag.
    ''' </summary>
    Public gblnSelRow As Integer        'アクティブローの保持用

    ''' <summary>
    ''' Stays Nothing until assigned, so any use before the main form is stored fails with a null
    ''' reference.
    ''' </summary>
    Public gFrmMain As frmMain

    Public gclsDB As DBClass     'DBクラス

    '関数戻り値
    Public Const FUNCTION_TRUE As Short = -1
    ''' <summary>
    ''' The -1 and 0 here match VB's own Boolean conversion (CInt(True) is -1). These codes, and the
    ''' cDBS_, cInpCHK_ and GC_SUCCESS/GC_FAIL pairs below, therefore become True and False when
    ''' converted with CBool.
    ''' </summary>
    Public Const FUNCTION_FALSE As Short = 0
    'DBClass.GetCodeData / DataReader の正常終了値
    Public Const GRAD_ERR_EMPTY As Short = -1
    'DB処理の戻り値
    Public Const cDBS_Success As Short = -1
    Public Const cDBS_Err As Short = 0
    '入力チェックの戻り値（cInpCHK_NOT_INPUT はメッセージボックスのキャンセル）
    Public Const cInpCHK_NOT_ERROR As Short = -1
    Public Const cInpCHK_ERROR As Short = 0
    ''' <summary>
    ''' A third state beside -1 and 0. CBool(2) is True, so callers must compare against these
    ''' constants with = rather than test the result as a Boolean, or a cancel reads as no error.
    ''' </summary>
    Public Const cInpCHK_NOT_INPUT As Short = 2
    '選択行なし
    Public Const SEL_ERROR As Short = -1
    'メッセージボックスのタイトル
    Public Const gstrSysName As String = "公共工事土量調査入力システム"
    Public Const gkMsgDbErrExe As String = "DBよりデータ取得時にエラーが発生しました。"
    Public gstrExeErrMSG As String

    '制約条件確認用"03_制約条件"を参考にすること(計做参照）
    '対象バージョン=01
    Public glngMasterVer As Integer 'マスタバージョン

    ''' <summary>
    ''' VB allows this declaration before typOutputErrInfo is defined, because type names in a
    ''' module resolve regardless of their order.
    ''' </summary>
    Public gusrOutputErrKouzi() As typOutputErrInfo

    ''' <summary>
    ''' One row of the export error list; unlike typKouziInfo, it holds the ID as a String.
    ''' </summary>
    Public Structure typOutputErrInfo
        Dim strKikan As String '追加
        Dim strEntryData As String
        Dim intSurbeyRank As Short
        Dim strID As String
        Dim strKouziName As String
        Dim lngMudID As Integer
        Dim intDeleteFlg As Short
    End Structure

    '"搬出入区分"
    Public Const CHANSYUTU As Short = 1
    Public Const CHANNYU As Short = 2
    '"区分”
    Public Const CYOTEI As Short = 1
    Public Const CZISEKI As Short = 2
    '"利用状況"
    Public Const CKRIYOUOK As Short = 1
    Public Const CKRIYOUNG As Short = 2

    'COM共通
    Public Const GC_INFZISEKI As Short = 5          'メニューインデックス
    ''' <summary>
    ''' If used as an array upper bound, this gives 16 slots, indexes 0 to 15.
    ''' </summary>
    Public Const CDORYO_MAX As Short = 15         '土量最大数

    Public Const GC_KTAB As Short = 0
    Public Const GC_DTAB As Short = 1

    '削除されている？
    Public Const GC_DELFLG As Short = 1
    '削除されていない
    Public Const GC_NODELFLG As Short = 0

    '施工場所コード　沖縄
    Public Const GC_AREACODE_OKINAWA As Short = 0
    '施工場所コード　加算
    Public Const GC_ADJUSTMENT As Short = 2

    '一致せず
    Public Const GC_ELSECASE As Short = 99

    'エラーメッセージ
    Public Const GC_ERRORMSG As String = "エラーが発生しました。"
    Public Const GC_ERRORMSG_INPUTDATA As String = "入力データの取得に失敗しました。"
    Public Const GC_ERRORMSG_GETDB As String = "データベースから値を取得できませんでした｡"
    Public Const GC_ERRORMSG_DBACCESS As String = "データベースに接続できません。"
    Public Const GC_ERRORMSG_SETDB As String = "登録に失敗しました｡"
    Public Const GC_ERRORMSG_DELDB As String = "削除に失敗しました｡"
    Public Const GC_ERRORMSG_KIDOU As String = "既に起動されています｡"
    Public Const GC_ERRORMSG_ADDFIELD As String = "フィールドの追加に失敗しました"

    '2010年6月の仕様変更につき書き換え
    '予定工事入力、実績工事入力のエラーリストボックスに表示される
    '下記エラーコードの文言の定数
    '[エラーコード: 0701 メッセージ:発注機関 「大分類」を選択してください。]
    Public Const GC_ERRORMSG_HATYU1 As String = "発注機関 「大分類」を選択してください。"
    '[エラーコード: 0702 メッセージ:発注機関の中分類を入力してください。]
    Public Const GC_ERRORMSG_HATYU2 As String = "発注機関 「中分類」を選択してください。"
    '[エラーコード: 0703 メッセージ:発注機関の小分類を入力してください。]
    Public Const GC_ERRORMSG_HATYU3 As String = "発注機関 「小分類」を選択してください。"
    '[エラーコード: 0704 メッセージ:発注機関の細分類を入力してください。]
    Public Const GC_ERRORMSG_HATYU4 As String = "発注機関 「細分類」を選択してください。"
    '[エラーコード: 0711 メッセージ:事業担当者電話番号を入力してください。]
    Public Const GC_ERRORMSG_TEL As String = "電話番号を入力してください。"
    '[エラーコード: 0713 メッセージ:事業担当者FAX番号を入力してください。]
    Public Const GC_ERRORMSG_FAX As String = "FAX番号を入力してください。"
    '[エラーコード: 0714 メッセージ:事業担当者所属部課係を入力してください。]
    Public Const GC_ERRORMSG_SYOZOKU As String = "部課係名を入力してください。"
    '[エラーコード: 0721 メッセージ:情報ランクを選択してください。]
    Public Const GC_ERRORMSG_RANK As String = "情報ランクを選択してください。"
    '[エラーコード: 0722 メッセージ:工事種類を選択してください。]
    Public Const GC_ERRORMSG_KIND As String = "工事種類を選択してください。"
    '[エラーコード: 0723 メッセージ:工事名称を入力してください。]
    Public Const GC_ERRORMSG_KNAME As String = "工事名称を入力してください。"
    '[エラーコード: 0731 メッセージ:施工場所住所(地区エリア)を入力してください。]
    Public Const GC_ERRORMSG_AREA As String = "施工場所住所(地区エリア)を選択してください。"
    '[エラーコード: 0732 メッセージ:施工場所住所(都道府県)を入力してください。]
    Public Const GC_ERRORMSG_KEN As String = "施工場所住所(都道府県)を選択してください。"
    '[エラーコード: 0733 メッセージ:施工場所住所(市区町村)を入力してください。]
    Public Const GC_ERRORMSG_SIKU As String = "施工場所住所(市区町村)を選択してください。"
    '[エラーコード: 0741 メッセージ:施工場所住曝（場所表現）を入力してください。]
    Public Const GC_ERRORMSG_SBASYO As String = "施工場所を入力してください。"
    '[エラーコード: 0752 メッセージ:事業担当者電話番号を半角数字で入力してください。]
    Public Const GC_ERRORMSG_TEL2 As String = "電話番号は半角数字で入力してください。"
    '[エラーコード: 0754 メッセージ:事業担当者FAX番号を半角数字で入力してください。]
    Public Const GC_ERRORMSG_FAX2 As String = "FAX番号は半角数字で入力してください。"
    '[エラーコード: 0751 メッセージ:事業担当者内線番号を半角数字で入力してください。]
    Public Const GC_ERRORMSG_NAISEN2 As String = "内線番号は半角数字で入力してください。"
    '[エラーコード: 0753 メッセージ:事業担当者所属部課係を全角８桁以内で入力してください。]
    Public Const GC_ERRORMSG_SYOZOKU2 As String = "部課係名は全角文字で入力してください。"
    '[エラーコード: 0755 メッセージ:事業担当者役名を全角８桁以内で入力してください。]
    Public Const GC_ERRORMSG_YAKUNAME2 As String = "役職名は全角文字で入力してください。"
    '[エラーコード: 0756 メッセージ:事業担当者名を全角８桁以内で入力してください。]
    Public Const GC_ERRORMSG_TANTOU2 As String = "担当者名は全角文字で入力してください。"
    '[エラーコード: 0757 メッセージ:事業担当者E-mailを半角英数字で入力してください。]
    Public Const GC_ERRORMSG_EMAIL2 As String = "E-Mailアドレスは半角英数字で入力してください。"
    '[エラーコード: 0774 メッセージ:E－Ｍａｉｌアドレスでは「"」の記号の入力が出来ません。]
    Public Const GC_ERRORMSG_EMAIL3 As String = "E-Mailアドレスに「""」記号の入力はできません。"
    '[エラーコード: 0766 メッセージ:工事名称を全角１２６桁以内で入力してください。]
    Public Const GC_ERRORMSG_KNAME2 As String = "工事名称は全角文字で入力してください。"
    '[エラーコード: 0761 メッセージ:場所表現を全角２５４桁以内で入力してください。]
    Public Const GC_ERRORMSG_SBASYO2 As String = "施工場所は全角文字で入力してください。"

    '以下、2007年9月26日　改修・追加につき
    '施工場所座標　メッシュ番号を半角数字で指定してください。
    Public Const GC_ERRORMSG_ZAHYO2 As String = "施工場所座標 「メッシュ番号」 は半角数字で入力してください。"
    '施工場所座標　緯度を半角数字で指定してください。
    Public Const GC_ERRORMSG_IDO2 As String = "施工場所座標 「緯度」 は半角数字で入力してください。"
    '施工場所座標　経度を半角数字で指定してください。
    Public Const GC_ERRORMSG_KEIDO2 As String = "施工場所座標 「経度」 は半角数字で入力してください。"
    '以下、事業担当者電話番号・FAX番号を正しく入力してください。
    '[エラーコード: 0777 メッセージ:事業担当者電話番号を正しく入力してください。]
    Public Const GC_ERRORMSG_TEL3 As String = "電話番号を正しく入力してください。"
    '[エラーコード: 0777 メッセージ:事業担当者電話番号を正しく入力してください。]
    Public Const GC_ERRORMSG_FAX3 As String = "FAX番号を正しく入力してください。"

    '[エラーコード: 0801 メッセージ:搬出入区分を選択してください。]
    Public Const GC_ERRORMSG_HKUBUN As String = "搬出入区分を選択してください。"
    '[エラーコード: 0811 メッセージ:土工期間 開始年を選択してください。]
    Public Const GC_ERRORMSG_DOKOUSY As String = "土工期間「開始年」 を入力してください。"
    '[エラーコード: 0821 メッセージ:土工期間 開始月を選択してください。]
    Public Const GC_ERRORMSG_DOKOUSM As String = "土工期間「開始月」 を入力してください。"
    '[エラーコード: 0812 メッセージ:土工期間 終了年を選択してください。]
    Public Const GC_ERRORMSG_DOKOUEY As String = "土工期間「終了年」 を入力してください。"
    '[エラーコード: 0822 メッセージ:土工期間 終了月を選択してください。]
    Public Const GC_ERRORMSG_DOKOUEM As String = "土工期間「終了月」 を入力してください。"
    '[エラーコード: 0851 メッセージ:土工期間 開始年を半角数字で指定してください。]
    Public Const GC_ERRORMSG_DOKOUSY2 As String = "土工期間「開始年」 は半角数字で入力してください。"
    '[エラーコード: 0852 メッセージ:土工期間 終了年を半角数字で指定してください。]
    Public Const GC_ERRORMSG_DOKOUEY2 As String = "土工期間「終了年」 は半角数字で入力してください。"
    '[エラーコード: 0861 メッセージ:土量を入力してください。]
    Public Const GC_ERRORMSG_DORYO As String = "土量を入力してください。"
    '[エラーコード: 0862 メッセージ:土量を半角数字で指定してください。]
    Public Const GC_ERRORMSG_DORYO2 As String = "土量は半角数字で入力してください。"
    '[エラーコード: 0881 メッセージ:土質区分を選択してください。]
    Public Const GC_ERRORMSG_DKUBUN As String = "土質区分を選択してください。"
    '[エラーコード: 0901 メッセージ:工事間利用状況を選択してください。]
    Public Const GC_ERRORMSG_ZYOKYO As String = "工事間利用の決定状況を選択してください。"
    '[エラーコード: 0911 メッセージ:搬入(利用)用途を選択してください。]
    Public Const GC_ERRORMSG_YOUTO As String = "搬入(利用)用途を選択してください。"

    '[エラーコード: 0871 メッセージ:土質名称を全角１２６桁以内で入力してください。]
    Public Const GC_ERRORMSG_DNAME As String = "土質情報は全角文字で入力してください。"

    Public Const GC_ERRORMSG_RIYOUUMU As String = "工事間利用の有無を選択してください。"
    Public Const GC_ERRORMSG_RIYOU As String = "実現しなかった理由を選択してください。" '非選択リストボックス2010年変更後
    Public Const GC_ERRORMSG_SAISYU As String = "最終的な搬出先・搬入元を選択してください。"
    Public Const GC_ERRORMSG_SYOBUN As String = "指定処分の有無を選択してください。"

    Public Const GC_ERRORMSG_SONOTA As String = "その他入力欄を入力してください。"
    Public Const GC_ERRORMSG_SONOTA2 As String = "その他入力欄は全角文字で入力してください。"
    Public Const GC_ERRORMSG_SEIDO As String = "入力制限を超えました。土量は７桁まで入力できます。"


    Public Const GC_ERRORMSG_DOKOUDATE As String = "土工期間の開始と終了が矛盾しています。"
    Public Const GC_ERRORMSG_DOKOUDATE2 As String = "土工期間は西暦2000年度以上を入力してください。"
    Public Const GC_ERRORMSG_NODOSITU As String = "土量情報は１件以上登録してください。"
    Public Const GC_ERRORMSG_TYOUSA As String = "調査年度を選択してください。"
    Public Const GC_ERRORMSG_KIKAN As String = "「調査年度」又は「土工期間」に間違いがないか確認してください。"

    Public Const GC_ERRORMSG_HMONEY As String = "請負金額を入力してください。"
    Public Const GC_ERRORMSG_HMONEY2 As String = "請負金額は半角数字で入力してください。"

    '数字が半角でない場合
    Public Const GC_ERRORMSG_HANKAKU As String = "半角数字を入力してください。"

    Public Const GC_MSG_CANCEL As String = "登録を中止します。よろしいですか？"
    Public Const GC_MSG_OK As String = "登録が完了しました。"
    Public Const GC_MSG_TITLE As String = "公共工事土量調査入力システム"
    Public Const GC_MSG_DEL1 As String = "削除してもよろしいですか？"
    Public Const GC_MSG_DEL2 As String = "削除を実行すると、実績工事の情報も削除されます。よろしいですか？"
    Public Const GC_MSG_DEL3 As String = "実績工事を削除してもよろしいですか？（予定工事は削除されません）"
    Public Const GC_MSG_COPY As String = "入力済みの工事情報があります。" & vbCrLf & "上書きされますがよろしいですか？"
    Public Const GC_MSG_HUKUGEN As String = "選択した工事情報を復元します。" & vbCrLf & "よろしいですか？"

    ''' <summary>
    ''' Const expressions may join literals with &amp; and vbCrLf, so this three-line prompt is
    ''' fixed at compile time just like the single-line messages.
    ''' </summary>
    Public Const GC_MSG_NEWZISSEKI As String = "予定工事をコピーして実績工事を作成します。" & vbCrLf & _
       "実績工事を作成すると、予定工事の修正は一切できなくなります。" & vbCrLf & _
       "実績工事を作成する場合は「ＯＫ」、作成しない場合は「キャンセル」をクリックしてください。"
    Public Const GC_MSG_NOUPYOTEI As String = "実績が入力されているため予定工事の更新は行えません。削除のみとなります。"
    Public Const GC_MSG_NOMARK As String = "マークされている工事情報はありません。"

    'イベント特殊処理用定数
    Public Const GC_SUCCESS As Short = -1
    Public Const GC_FAIL As Short = 0
    ''' <summary>
    ''' Like cInpCHK_NOT_INPUT, GC_FAIL2 converts to True under CBool, so results using these codes
    ''' must be compared by value against GC_SUCCESS, GC_FAIL and GC_FAIL2.
    ''' </summary>
    Public Const GC_FAIL2 As Short = 1

    'エラーメッセージ
    Public Const GC_ERRORMSG_DOKOUDATEYM As String = "土工期間の年、月は両方入力してください。"
    Public Const GC_ERRORMSG_DORYOUMINMAX As String = "土量の最小と最大が矛盾しています。"

    Public Const GC_ERRORMSG_CSVINPUT As String = "取り込みデータにエラーがあります。" & vbCrLf & "提出機関へ連絡の上、再度提出を依頼してください。"

    Public Const GC_MSG_RIREKICLEAR As String = "全ての取り込み履歴をクリアします。よろしいですか？"

    '２００６／５／２０　追加
    'エラーメッセージ
    Public Const GC_ERRORMSG_EMAIL4 As String = "E-Mailアドレスに半角スペースの入力はできません。"
    '電子メールに「,」記号の入力が出来ません。（警告メッセージ。工事調査表参照）
    Public Const GC_ERRORMSG_EMAIL5 As String = "E-Mailアドレスに「,」記号の入力はできません。"

    '以下、2007年9月26日　改修・追加につき
    Public Const GC_ERRORMSG_ZAHYO3 As String = "施工場所座標 「メッシュ番号」 は半角数字6桁で入力してください。"
    Public Const GC_ERRORMSG_IDO3 As String = "施工場所座標 「緯度」 は半角数字6桁で入力してください。"
    Public Const GC_ERRORMSG_KEIDO3 As String = "施工場所座標 「経度」 は半角数字7桁で入力してください。"

    Public Const GC_ERRORMSG_MASTER As String = "コードデータの取り込み処理を行ってください。"

    '2009年08月07日記述　※2010年5月20日仕様変更につき次の受払量の定数を追記
    Public Const GC_ADDTABLE As String = "DC_MUD"
    ''' <summary>
    ''' Together these give a table name, two column names and a column type; GC_ERRORMSG_ADDFIELD
    ''' above is the message text for a failed field addition.
    ''' </summary>
    Public Const GC_ADDFLD1 As String = "ADJUSTMENT_CONTENTS" '受払量欄
    Public Const GC_ADDFLD2 As String = "CARRY_LAST_CONTENTS" '受払量欄
    Public Const GC_ADDTYPE As String = "TEXT(100)"
    ''' <summary>
    ''' Held as a String while glngMasterVer is an Integer; under Option Strict Off a comparison
    ''' between them works by implicit conversion, with "4" becoming 4.
    ''' </summary>
    Public Const GC_MUST_MASTERVERSION As String = "4"

    '2010年6月 仕様変更整理番号542
    Public Const GC_ERRORMSG_OLDCODE1 As String = "発注機関コードに旧コードのデータが存在する為、取り込めません。"
    '2010年6月 仕様変更整理番号542
    Public Const GC_ERRORMSG_OLDCODE2 As String = "施工場所住所コードに旧コードのデータが存在する為、取り込めません。"

End Module
