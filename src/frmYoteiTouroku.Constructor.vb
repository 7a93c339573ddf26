' Declares the form's per-instance state and its designer-managed controls. The state is a set of
' arrays sized by upper bound and a shared DataTable. The constructor builds the controls through
' InitializeComponent, and the Dispose override releases the designer's component container. Field
' initializers run right after MyBase.New() and before InitializeComponent, so the arrays and the
' table already exist when the controls are created. With Option Strict Off, implicit narrowing
' conversions and late binding compile in this file.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmYoteiTouroku
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Visual Basic array sizes give the upper bound, so (15) yields 16 elements indexed 0 to 15.
    ''' </summary>
    Dim musrDoryoInfo(15) As basConst.typDoryoInfo

    ''' <summary>
    ''' Each of these three arrays has four entries, indices 0 to 3.
    ''' </summary>
    Dim cboDKubun_Extend(3) As ExtendComboBox
    Dim cboZyokyo_Extend(3) As ExtendComboBox
    Dim cboSyobunUmu_Extend(3) As ExtendComboBox

    '汎用テーブル
    Public cmbTable As New DataTable("data1")

#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		' MyBase.New() must run first. The field initializers above run right after it, and then
		' InitializeComponent creates and lays out the controls declared below.
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームが Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only on an explicit Dispose call (Disposing True), not
		' when the finalizer calls this.
		If Disposing Then
			' The check avoids a NullReferenceException when components was never assigned.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Runs in both paths so the base Form also releases its own resources and child controls.
		MyBase.Dispose(Disposing)
	End Sub
	''' <summary>
	''' WithEvents lets handler methods attach with Handles clauses. Reassigning one of these fields
	''' moves those handlers to the new control.
	''' </summary>
	Public WithEvents cboHatyuSai As System.Windows.Forms.ComboBox
	Public WithEvents cboHatyuSyo As System.Windows.Forms.ComboBox
	Public WithEvents cboHatyuTyu As System.Windows.Forms.ComboBox
	Public WithEvents cboHatyuDai As System.Windows.Forms.ComboBox
	Public WithEvents _lblHatyu_3 As System.Windows.Forms.Label
	Public WithEvents _lblHatyu_0 As System.Windows.Forms.Label
	Public WithEvents _lblHatyu_1 As System.Windows.Forms.Label
	Public WithEvents _lblHatyu_2 As System.Windows.Forms.Label
	Public WithEvents _lblHatyuKKind_3 As System.Windows.Forms.Label
	Public WithEvents _lblHatyuKKind_2 As System.Windows.Forms.Label
	Public WithEvents _lblHatyuKKind_1 As System.Windows.Forms.Label
	Public WithEvents _lblHatyuKKind_0 As System.Windows.Forms.Label
	Public WithEvents fraHatyuKikan As System.Windows.Forms.GroupBox
	''' <summary>
	''' Controls with a trailing index, such as _txtFax_0 to _txtFax_2, are separate fields rather
	''' than an array. Code that treats them as a group must name each one.
	''' </summary>
	Public WithEvents _txtFax_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtFax_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtFax_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtTel_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtTel_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtTel_2 As System.Windows.Forms.TextBox
	Public WithEvents txtNaisen As System.Windows.Forms.TextBox
	Public WithEvents txtMail As System.Windows.Forms.TextBox
	Public WithEvents txtTantou As System.Windows.Forms.TextBox
	Public WithEvents txtYaku As System.Windows.Forms.TextBox
	Public WithEvents txtSyozoku As System.Windows.Forms.TextBox
	Public WithEvents _lbltelkugiri_3 As System.Windows.Forms.Label
	Public WithEvents _lbltelkugiri_2 As System.Windows.Forms.Label
	Public WithEvents _lbltelkugiri_1 As System.Windows.Forms.Label
	Public WithEvents _lbltelkugiri_0 As System.Windows.Forms.Label
	Public WithEvents lblMail As System.Windows.Forms.Label
	Public WithEvents lblTantou As System.Windows.Forms.Label
	Public WithEvents lblYaku As System.Windows.Forms.Label
	Public WithEvents lblSyozoku As System.Windows.Forms.Label
	Public WithEvents lblNaisen As System.Windows.Forms.Label
	Public WithEvents lblFax As System.Windows.Forms.Label
	Public WithEvents lblTel As System.Windows.Forms.Label
	Public WithEvents fraHatyusya As System.Windows.Forms.GroupBox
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
	''' As MaskedTextBox controls, what these accept depends on their Mask property rather than on
	''' code in this file.
	''' </summary>
	Public WithEvents EdBoxIdo As System.Windows.Forms.MaskedTextBox
	Public WithEvents EdBoxKeido As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblSekouZahyo As System.Windows.Forms.Label
	Public WithEvents lblKeido As System.Windows.Forms.Label
	Public WithEvents lblIdo As System.Windows.Forms.Label
	Public WithEvents lblMeshNo As System.Windows.Forms.Label
	Public WithEvents lblRank As System.Windows.Forms.Label
	Public WithEvents lblKouziKind As System.Windows.Forms.Label
	Public WithEvents lblKouziName As System.Windows.Forms.Label
	Public WithEvents lblSekouAddres As System.Windows.Forms.Label
	Public WithEvents lblSekouBasyo As System.Windows.Forms.Label
	Public WithEvents lblOkiba As System.Windows.Forms.Label
	Public WithEvents fraKouzi As System.Windows.Forms.GroupBox
	Public WithEvents cmdCopy As System.Windows.Forms.Button
	Public WithEvents _stabYotei_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents cmdNext As System.Windows.Forms.Button
	Public WithEvents cmdPre As System.Windows.Forms.Button
	''' <summary>
	''' These index-2 controls are distinct fields. They are not elements of cboSyobunUmu_Extend,
	''' even though that array also has an index 2.
	''' </summary>
	Public WithEvents _cboSyobunUmu_2 As System.Windows.Forms.ComboBox
	Public WithEvents _txtDoryou_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtKikanE_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtKikanS_2 As System.Windows.Forms.TextBox
#End Region 
End Class
