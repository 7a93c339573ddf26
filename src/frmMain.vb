' Main menu form: each of four buttons stores a menu number from 0 to 3 in the shared gintMainSel,
' hides this menu and shows the next screen. The data output and list printing buttons both open
' frmKensaku and tell it apart only by title text and that number. Exit disconnects the database
' before closing, and loading shows the program and code-data versions.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub cmdTouroku_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTouroku.Click
        ' The number stored in gintMainSel tells later screens which menu item was chosen; the
        ' check only skips an assignment that would not change the value.
        If gintMainSel <> 0 Then
            gintMainSel = 0 '土量調査登録
        End If

        Me.Hide()
        Dim touroku As New frmTouroku
        touroku.Show()
    End Sub

    ''' <summary>
    ''' 公共工事土量調査データ出力ボタン
    ''' </summary>
    Private Sub cmdSyuturyoku_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSyuturyoku.Click
        If gintMainSel <> 1 Then
            gintMainSel = 1 'データ出力
        End If

        Me.Hide()
        Dim kensaku As New frmKensaku
        ' frmKensaku serves both output and printing, so this title and gintMainSel being 1 rather
        ' than 3 mark which use it is.
        kensaku.lblTitle.Text = "公共工事土量調査データ出力"
        kensaku.Show()
    End Sub

    ''' <summary>
    ''' 公共工事土量調査データ取り込みボタン
    ''' </summary>
    Private Sub cmdTorikomi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTorikomi.Click
        If gintMainSel <> 2 Then
            gintMainSel = 2 'データ取り込み
        End If

        Me.Hide()
        Dim torikomi As New frmTorikomi
        torikomi.Show()
    End Sub


    ''' <summary>
    ''' 登録工事一覧表印刷
    ''' </summary>
    Private Sub cmdInsatu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInsatu.Click
        If gintMainSel <> 3 Then
            gintMainSel = 3 '印刷
        End If

        Me.Hide()
        Dim kensaku As New frmKensaku
        kensaku.lblTitle.Text = "登録工事一覧表印刷"
        kensaku.Show()
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Dim objForm As Object = Nothing

        'Access を切断
        gclsDB.DisconnectDatabase()

        Me.Close() '終了ボタン
    End Sub

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim lngret As Integer

        'バージョン情報
        lblTitle2.Text = "Ver." + gstrVerMajor + "." + gstrVerMinor + "." + gstrVerRevision

        'マスターのバージョンを設定する。
        lblTitle3.Text = "コードデータ：Ver." & glngMasterVer

        'X
        lngret = Remove_SysMenu(Me.Handle.ToInt32, &HF060)
    End Sub

    Private Sub miniset()
        'バインドしない各施設一覧用
        gintMainSel = -1 'メニュー選択
        gintTyousaSel = -1 '調査選択
        gintYoteiSel = -1 '予定管理選択

    End Sub
End Class
