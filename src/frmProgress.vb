' Progress window that keeps itself above other windows while open. On load it is set topmost at
' its current position, and on close the topmost setting is removed again with the same position
' arguments.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmProgress
    Inherits System.Windows.Forms.Form

    Const HWND_TOP As Short = 0
    Const HWND_BOTTOM As Short = 1
    Const HWND_TOPMOST As Short = (CShort(-1))
    Const HWND_NOTOPMOST As Short = (CShort(-2))
    Const SWP_SHOWWINDOW As Short = &H40S
    Const SWP_NOSIZE As Short = 1
    Const SWP_NOMOVIE As Short = 2

    Private Sub frmProgress_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        '最前面に表示
        Dim lngret As Integer

        'X
        lngret = Remove_SysMenu(Me.Handle.ToInt32, &HF060)

        ' Left is converted to twips and back, so it stays in pixels: Left 100 at 15 twips per
        ' pixel gives 1500 / 15 = 100. SWP_NOSIZE in the flags leaves the size unchanged.
        SetWindowPos(Me.Handle.ToInt32, HWND_TOPMOST, CInt(VB6.PixelsToTwipsX(Me.Left) / VB6.TwipsPerPixelX), CInt(VB6.PixelsToTwipsY(Me.Top) / VB6.TwipsPerPixelY), SWP_NOSIZE, SWP_NOSIZE, SWP_NOSIZE)
    End Sub

    Private Sub frmProgress_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SetWindowPos(Me.Handle.ToInt32, HWND_NOTOPMOST, CInt(VB6.PixelsToTwipsX(Me.Left) / VB6.TwipsPerPixelX), CInt(VB6.PixelsToTwipsY(Me.Top) / VB6.TwipsPerPixelY), SWP_NOSIZE, SWP_NOSIZE, SWP_NOSIZE)
    End Sub

End Class
