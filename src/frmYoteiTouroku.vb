' Holds the state of a Windows Forms form class as class-level fields and constants that any
' member of the form can read or write. Option Strict Off allows implicit narrowing conversions
' and late binding in this class.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmYoteiTouroku
	Inherits System.Windows.Forms.Form

#Region "Windows Form デザイナ—で生成されたコード "
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
#End Region

	'       最小化                                       frmYoteiTouroku
    '============================================================================
    '   機能：土量調査入力のメインフォーム

    '    引数：なし
    ' 　　戻値：なし
    '============================================================================

    Const CDORYO_MAX As Short = 15 '2002.01.06 追加  土量区画の最大数
    ''' <summary>
    ''' CDORYO_START and CDORYO_END bound an inclusive range, so a loop From 1 To 3 visits three
    ''' values.
    ''' </summary>
    Const CDORYO_START As Short = 1 '土量区分の開始
    Const CDORYO_END As Short = 3 '土量区分の終了

    '  変数定義 
    Dim mstrdefIdo As String
    Dim mstrdefKeido As String
    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until they are assigned or ReDim'd, so reading
    ''' their length first raises an exception.
    ''' </summary>
    Dim musrKikanDai() As typStrCodeData '発注機関
    Dim musrKikanTyu() As typStrCodeData '発注機関
    Dim musrKikanSyo() As typStrCodeData '発注機関
    Dim musrKikanSai() As typStrCodeData '発注機関

    Dim musrSekouArea() As typStrCodeData '施工地域名
    Dim musrSekouKen() As typStrCodeData '施工地域名
    Dim musrSekouSiKu() As typStrCodeData '施工地域名

    Dim mintDispSNo As Short
    Dim mintDispENo As Short
    Dim musrSekouZahyo As typSekouZahyo '施工座標
    Dim musrKouziInfo As typKouziInfo  '工事情報
    Dim musrSelKikan As typHatyuKikan  '発注機関
    Dim musrSekouBasyo As typSekouBasyo '施工地域名

    ''' <summary>
    ''' Starts as Nothing, and mstrErrMsg starts as Nothing and mintErrTab as 0, until they are
    ''' assigned.
    ''' </summary>
    Dim mErrCtl As System.Windows.Forms.Control
    Dim mstrErrMsg As String
    Dim mintErrTab As Short
    Dim cboHatyuSai_Extend As ExtendComboBox '作業Indexのための発注先Index
    Dim cboSekouAddres_2_Extend As ExtendComboBox '作業Indexのための都道府県Index

    ''' <summary>
    ''' Starts as False, like every Boolean field.
    ''' </summary>
    Dim mblnCopyFlg As Boolean
End Class
