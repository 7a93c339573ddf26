''' <summary>
''' A menu form that sends the user to another screen. Each task button sets gintMainSel to 0 and
''' gintTyousaSel to a code from 0 to 4, opens the target form, then closes itself. Two buttons open
''' frmZyuhuku and two open frmKensaku, so only the gintTyousaSel value differs between each pair,
''' plus the lblTitle text for frmKensaku.
''' </summary>
Friend Class frmTouroku
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdZyuhuku_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZyuhuku.Click
		If gintMainSel <> 0 Then
			gintMainSel = 0
		End If
		If gintTyousaSel <> 3 Then
			gintTyousaSel = 3
		End If
		frmZyuhuku.Show()
		Me.Close()
	End Sub
	
    Private Sub cmdHukugen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHukugen.Click
        If gintMainSel <> 0 Then
            gintMainSel = 0
        End If
        If gintTyousaSel <> 2 Then
            gintTyousaSel = 2
        End If
        ' The title is set before Show, so the "restore deleted data" heading is already there
        ' when frmKensaku appears.
        frmKensaku.lblTitle.Text = "削除データの復元"
		frmKensaku.Show()
		Me.Close()
	End Sub
	
	Private Sub cmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
		
		Me.Close()
		gFrmMain.Show()
		
	End Sub
	
	Private Sub cmdYotei_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdYotei.Click
		If gintMainSel <> 0 Then
			gintMainSel = 0
		End If
		If gintTyousaSel <> 0 Then
			gintTyousaSel = 0
		End If
		frmYotei.Show()
		Me.Close()
	End Sub
	
    Private Sub cmdZisseki_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZisseki.Click
        If gintMainSel <> 0 Then
            gintMainSel = 0
        End If
        If gintTyousaSel <> 1 Then
            gintTyousaSel = 1
        End If
        frmKensaku.lblTitle.Text = "登録済データの検索"
		frmKensaku.Show()
		Me.Close()
	End Sub
	
	Private Sub cmdZyuhukuZ_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZyuhukuZ.Click
		If gintMainSel <> 0 Then
			gintMainSel = 0
		End If
		' Code 4 here, against 3 in cmdZyuhuku_Click, is the only difference between the two
		' frmZyuhuku buttons.
		If gintTyousaSel <> 4 Then
			gintTyousaSel = 4
		End If
		frmZyuhuku.Show()
		Me.Close()
	End Sub
	
	Private Sub frmTouroku_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim lngDmyHwnd As Integer
        ' Runs once at load and passes Remove_SysMenu this form's handle, narrowed to a 32-bit
        ' integer, and &HF060.
        lngDmyHwnd = Remove_SysMenu(Me.Handle.ToInt32, &HF060)
	End Sub
End Class
