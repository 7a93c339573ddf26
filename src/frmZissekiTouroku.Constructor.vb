' Declares a Windows Forms dialog's shared fields, construction and teardown. The fields are a
' fixed array of basConst.typDoryoInfo records, a DataTable named data1, three arrays of
' ExtendComboBox slots, and the WithEvents control fields. The constructor runs the base Form
' constructor first and then InitializeComponent, so the controls exist before any other code on
' the form touches them. Dispose frees the components container only on an explicit dispose, then
' always passes the call to the base Form. Option Strict Off lets this class use late binding and
' implicit narrowing conversions.
Option Strict Off
Option Explicit On
Partial Friend Class frmZissekiTouroku
    Inherits System.Windows.Forms.Form
    '=======================================================================================
    '   クラス名    :frmZissekiTouroku(実績登録)
    '
    '   機能        :土量調査結果を入力するための処理を行う
    '=======================================================================================

#Region " メンバー変数宣言 "

    ''' <summary>
    ''' Upper bound 15 gives 16 elements, indexes 0 through 15, so any loop over the records should
    ''' run to UBound rather than a count of 15.
    ''' </summary>
    Dim musrDoryoInfo(15) As basConst.typDoryoInfo     'データカウント数分

#End Region

#Region " 測量機器 "

    ''' <summary>
    ''' The field initializer runs right after MyBase.New and before InitializeComponent, so the
    ''' table already exists when control setup runs.
    ''' </summary>
    Dim cmbTable As New DataTable("data1")      '選択中ID用データテーブル定義
    ''' <summary>
    ''' Bound 2 gives three slots, 0 to 2, and each starts as Nothing until an ExtendComboBox is
    ''' assigned to it.
    ''' </summary>
    Private cboDKubun_Extend(2) As ExtendComboBox
    Private cboZyokyo_Extend(2) As ExtendComboBox
    Private cboSyobunUmu_Extend(2) As ExtendComboBox

#End Region

#Region "Windows フォーム デザイナで生成されたコード "

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        ' The base Form must be constructed before InitializeComponent creates and attaches child
        ' controls to it.
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is False when the call comes from the finalizer, where other managed objects
        ' may already be finalized and must not be touched.
        If Disposing Then
            ' The guard avoids a NullReferenceException when no components container was created.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the Form's own handle and control cleanup still
        ' happens during finalization.
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new control to the
    ''' field moves those handlers to the new instance.
    ''' </summary>
    Public WithEvents cboTourokuTime As System.Windows.Forms.ComboBox
    Public WithEvents txtID As System.Windows.Forms.TextBox
    Public WithEvents chkDel As System.Windows.Forms.CheckBox
    Public WithEvents cmdKanryo As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' The _0, _1 and _2 suffixes name separate fields rather than an array, so code that walks
    ''' these boxes by index must refer to each field by name.
    ''' </summary>
    Public WithEvents _txtFax_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtFax_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtFax_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtTel_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtTel_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtTel_1 As System.Windows.Forms.TextBox
    Public WithEvents txtNaisen As System.Windows.Forms.TextBox
    Public WithEvents txtMail As System.Windows.Forms.TextBox
    Public WithEvents txtTantou As System.Windows.Forms.TextBox
    Public WithEvents txtYaku As System.Windows.Forms.TextBox
    Public WithEvents txtSyozoku As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The four separator labels are likewise separate fields numbered 0 through 3.
    ''' </summary>
    Public WithEvents _lbltelkugiri_2 As System.Windows.Forms.Label
    Public WithEvents _lbltelkugiri_3 As System.Windows.Forms.Label
    Public WithEvents _lbltelkugiri_0 As System.Windows.Forms.Label
    Public WithEvents _lbltelkugiri_1 As System.Windows.Forms.Label
    Public WithEvents lblNaisen As System.Windows.Forms.Label
    Public WithEvents lblTel As System.Windows.Forms.Label
    Public WithEvents lblFax As System.Windows.Forms.Label
    Public WithEvents lblSyozoku As System.Windows.Forms.Label
    Public WithEvents lblYaku As System.Windows.Forms.Label
    Public WithEvents lblTantou As System.Windows.Forms.Label
    Public WithEvents lblMail As System.Windows.Forms.Label
    Public WithEvents fraHatyusya As System.Windows.Forms.GroupBox
    Public WithEvents txtHMoney As System.Windows.Forms.TextBox
    Public WithEvents txtMesh As System.Windows.Forms.TextBox
    Public WithEvents _cboSekouAddres_2 As System.Windows.Forms.ComboBox
    Public WithEvents _cboSekouAddres_1 As System.Windows.Forms.ComboBox
    Public WithEvents _cboSekouAddres_0 As System.Windows.Forms.ComboBox
    Public WithEvents txtKouziName As System.Windows.Forms.TextBox
    Public WithEvents txtSekouBasyo As System.Windows.Forms.TextBox
    Public WithEvents cboRank As System.Windows.Forms.ComboBox
    Public WithEvents cboKouziKind As System.Windows.Forms.ComboBox
    Public WithEvents cboOkiba As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Input in MaskedTextBox fields is limited by their Mask property, so the Text read back can
    ''' include literal mask characters.
    ''' </summary>
    Public WithEvents EdBoxIdo As System.Windows.Forms.MaskedTextBox
    Public WithEvents EdBoxKeido As System.Windows.Forms.MaskedTextBox
    Public WithEvents _lblHMoney_1 As System.Windows.Forms.Label
    Public WithEvents _lblHMoney_0 As System.Windows.Forms.Label
    Public WithEvents lblOkiba As System.Windows.Forms.Label
    Public WithEvents lblSekouBasyo As System.Windows.Forms.Label
    Public WithEvents lblSekouAddres As System.Windows.Forms.Label
    Public WithEvents lblKouziName As System.Windows.Forms.Label
    Public WithEvents lblKouziKind As System.Windows.Forms.Label
    Public WithEvents lblRank As System.Windows.Forms.Label
    Public WithEvents lblMeshNo As System.Windows.Forms.Label
    Public WithEvents lblIdo As System.Windows.Forms.Label
    Public WithEvents lblKeido As System.Windows.Forms.Label
    Public WithEvents lblSekouZahyo As System.Windows.Forms.Label
    Public WithEvents fraKouzi As System.Windows.Forms.GroupBox
    Public WithEvents _lblHatyuKKind_0 As System.Windows.Forms.Label
    Public WithEvents _lblHatyu_2 As System.Windows.Forms.Label
    Public WithEvents _lblHatyu_3 As System.Windows.Forms.Label
    Public WithEvents _lblHatyu_1 As System.Windows.Forms.Label
    Public WithEvents _lblHatyu_0 As System.Windows.Forms.Label
    Public WithEvents _lblHatyuKKind_3 As System.Windows.Forms.Label
    Public WithEvents _lblHatyuKKind_2 As System.Windows.Forms.Label
    Public WithEvents _lblHatyuKKind_1 As System.Windows.Forms.Label
    Public WithEvents fraHatyuKikan As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Controls on this tab page carry the _0 suffix and match slot 0 of the three-slot
    ''' ExtendComboBox arrays declared above.
    ''' </summary>
    Public WithEvents _stabZisseki_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents _txtSonota2_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtSonota1_0 As System.Windows.Forms.TextBox
    Public WithEvents _cboSyobunUmu_0 As System.Windows.Forms.ComboBox
    Public WithEvents _txtKikanE_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtKikanS_0 As System.Windows.Forms.TextBox
    Public WithEvents _cboRiyouUmu_0 As System.Windows.Forms.ComboBox
    Public WithEvents _cboRiyuu_0 As System.Windows.Forms.ComboBox
#End Region

End Class
