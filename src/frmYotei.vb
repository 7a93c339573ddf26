' Menu form that sends the user to new registration, to the search form for updates, or back to
' frmTouroku. Before showing the next form it sets the shared globals gintMainSel, gintTyousaSel
' and gintYoteiSel, then closes itself.
Option Strict Off
Option Explicit On
Friend Class frmYotei
	Inherits System.Windows.Forms.Form


    Private Sub cmdSinki_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSinki.Click
        '新規登録処理
        '各種ＩＤ設定
        If gintMainSel <> 0 Then
            gintMainSel = 0
        End If
        If gintTyousaSel <> 0 Then
            gintTyousaSel = 0
        End If
        If gintYoteiSel <> 0 Then
            gintYoteiSel = 0
        End If

        '予定工事登録画面へ移行
        frmYoteiTouroku.Show()
        Me.Close()

    End Sub

    Private Sub cmdKousin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKousin.Click
        '予定工事更新処理
        '各種ＩＤ設定
        If gintMainSel <> 0 Then
            gintMainSel = 0
        End If
        If gintTyousaSel <> 0 Then
            gintTyousaSel = 0
        End If
        ' Setting gintYoteiSel to 1 is the only flag that differs from the new-registration path.
        If gintYoteiSel <> 1 Then
            gintYoteiSel = 1
        End If
        frmKensaku.Show()
        Me.Close()

    End Sub

    Private Sub cmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
        frmTouroku.Show()
        Me.Close()
    End Sub

    Private Sub frmYotei_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Ret As Integer


        '閉じるボタンの使用不可
        Ret = Remove_SysMenu(Me.Handle.ToInt32, &HF060)


    End Sub
End Class
