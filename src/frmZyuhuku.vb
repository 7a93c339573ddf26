' Lets the user choose how strictly duplicate construction records are matched, then opens the
' duplicate list. On load, the survey selection in gintTyousaSel sets mintSurvey and the title.
' Each of the four condition buttons writes its level to the shared gintZyuhuku and passes it,
' with mintSurvey, to pGetHitKoujiDuplication. With no hits, a message appears and this form stays
' open; otherwise frmZyuhukuList gets a description label, is shown, and this form closes.
Option Strict Off
Option Explicit On
Friend Class frmZyuhuku
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Survey kind sent to pGetHitKoujiDuplication: 1 for planned data, 2 for actual data, and 0 if
    ''' gintTyousaSel is neither 3 nor 4.
    ''' </summary>
    Private mintSurvey As Short
	
	
	Private Sub frmZyuhuku_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim lngErrStatus As Integer
		
		With Me
            ' Strips an entry from this window's system menu through its handle; the returned
            ' status is not used.
            lngErrStatus = Remove_SysMenu(CInt(.Handle.ToInt32), 61536)
			' Only selections 3 and 4 set a mode; any other value keeps the designer title.
			Select Case gintTyousaSel
                Case 3
                    mintSurvey = 1
                    lblTitle.Text = "予定重複データチェック"

                Case 4
                    mintSurvey = 2
                    lblTitle.Text = "実績重複データチェック"
            End Select
			
			
		End With
		
	End Sub
    Private Sub cmdZyuhukuG_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZyuhukuG.Click
        Dim blnFlg As Boolean
        Dim rtn As Integer

        Dim varParam As Object

		varParam = Nothing
		
        ' The button labels show level 1 as the strict match, 2 as medium, 3 as loose and 0 as the
        ' general check.
        gintZyuhuku = 1  '重複条件既定値設定
		
        rtn = pGetHitKoujiDuplication(gintZyuhuku, mintSurvey, blnFlg)
        ' blnFlg starts False, so the zero-result message shows unless pGetHitKoujiDuplication
        ' reports a hit.
        If Not blnFlg Then
            Dim MsgErr As String


            MsgErr = "重複結果0件でした。" '重複結果0件でした。
            rtn = pPutErrMsg(MsgErr, 0, "公共工事土量調査入力システム", varParam)
			
        Else
            frmZyuhukuList.lblmsg(0).Text = "重複工事リスト（厳）：発注機関が重複でかつ工事種類、工事名称、情報ランク、施工場所住所、施工場所が全て重複" '重複工事リスト

            frmZyuhukuList.Show()
            Me.Close()
        End If
	End Sub
	
    Private Sub cmdZyuhukuC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZyuhukuC.Click
        Dim blnFlg As Boolean
        Dim rtn As Integer

        Dim varParam As Object


		varParam = ""
		
        gintZyuhuku = 2  '重複条件既定値設定
		
        rtn = pGetHitKoujiDuplication(gintZyuhuku, mintSurvey, blnFlg)
        If Not blnFlg Then
            Dim MsgErr As String


            MsgErr = "重複結果0件でした。" '重複結果0件でした。
            rtn = pPutErrMsg(MsgErr, 0, "公共工事土量調査入力システム", varParam)
			
        Else

            ' The medium level matches on ordering agency, construction type, department name and
            ' site address.
            frmZyuhukuList.lblmsg(0).Text = "重複工事リスト（中）：発注機関が重複でかつ工事種類、部課係名、施工場所住所が全て重複" '重複工事リスト


            frmZyuhukuList.Show()
            Me.Close()
        End If
	End Sub
	
    Private Sub cmdZyuhukuK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZyuhukuK.Click
        Dim blnFlg As Boolean
        Dim rtn As Integer

        Dim varParam As Object


        '重複条件設定
		varParam = Nothing
		
        gintZyuhuku = 3  '重複条件既定値設定
		
        rtn = pGetHitKoujiDuplication(gintZyuhuku, mintSurvey, blnFlg)
        If Not blnFlg Then
            Dim MsgErr As String


            MsgErr = "重複結果0件でした。" '重複結果0件でした。
            rtn = pPutErrMsg(MsgErr, 0, "公共工事土量調査入力システム", varParam)
			
        Else

            ' The loose level ignores the ordering agency and matches on construction type and
            ' site address only.
            frmZyuhukuList.lblmsg(0).Text = "重複工事リスト（緩）：工事種類が重複でかつ施工場所住所が重複" '重複工事リスト
            
            
            frmZyuhukuList.Show()
            Me.Close()
        End If
	End Sub
	
    Private Sub cmdZyuhuku_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZyuhuku.Click
        Dim blnFlg As Boolean
        Dim rtn As Integer

        Dim varParam As Object


		varParam = Nothing
		
        gintZyuhuku = 0  '重複条件既定値設定
		
        rtn = pGetHitKoujiDuplication(gintZyuhuku, mintSurvey, blnFlg)
        If Not blnFlg Then
            Dim MsgErr As String


            MsgErr = "重複結果0件でした。" '重複結果0件でした。
            rtn = pPutErrMsg(MsgErr, 0, "公共工事土量調査入力システム", varParam)
        Else
			frmZyuhukuList.lblmsg(0).Text = "工事が重複していますので確認してください｡" '重複工事リスト
			
            
			frmZyuhukuList.Show()
			Me.Close()
        End If
	End Sub
	
    Private Sub cmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
		' Shows frmTouroku and closes this form without running any duplicate check.
		Call frmTouroku.Show()
		Me.Close()
	End Sub
End Class
