' Holds the form-level state of a Windows Forms form as fields only: two Short constants,
' unbounded arrays and single records of basConst types, a tooltip, error-related fields and an
' ExtendComboBox reference.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmZissekiTouroku
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
#End Region

	Private Const CDORYO_START As Short = 1
	Private Const CDORYO_END As Short = 2

	Private mstrdefIdo As String
	Private mstrdefKeido As String

	''' <summary>
	''' Declared without bounds, so each of these arrays stays Nothing until it is assigned or
	''' ReDim'd; calling UBound on one before then throws instead of returning -1.
	''' </summary>
	Private musrSekouArea() As basConst.typStrCodeData
	Private musrSekouKen() As basConst.typStrCodeData
	Private musrSekouSiKu() As basConst.typStrCodeData
	Private musrKouziInfo As basConst.typKouziInfo
	Private musrSekouBasyo As basConst.typSekouBasyo

	Private musrKikanDai() As basConst.typStrCodeData
	Private musrKikanTyu() As basConst.typStrCodeData
	Private musrKikanSyo() As basConst.typStrCodeData
	Private musrKikanSai() As basConst.typStrCodeData

	Private mintDispSNo As Short
	Private mintDispENo As Short

	Private musrSekouZahyo As basConst.typSekouZahyo
	Private musrLastHan() As basConst.typCodeData
	Private musrLastHan2() As basConst.typCodeData
	Private musrRiyouZyokyo() As basConst.typCodeData

	Private mErrCtl As System.Windows.Forms.Control
	Private mstrErrMsg As String
	Private mintErrTab As Short

	Private mintRiyouIndex As Short

	''' <summary>
	''' Only declared here, so it is Nothing until the form's code creates or assigns an
	''' ExtendComboBox.
	''' </summary>
	Private cboSekouAddres_2_Extend As ExtendComboBox

End Class
