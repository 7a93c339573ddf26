' Three window procedures pass mouse-wheel messages to the scroll methods of frmHelp,
' frmYoteiTouroku and frmZissekiTouroku. Each one picks a scroll method from the sign of wParam,
' then forwards every message to the procedure whose address is read from the window's
' GWL_USERDATA slot. That slot must hold the previous window procedure before SetWindowLong
' installs one of these functions. Each procedure's lock flag makes a nested message skip the
' scroll call, but the message is still forwarded.
Option Strict On
Option Explicit On 
Module bacCallBack
    Public Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" _
    (ByVal hwnd As Int32, ByVal nIndex As Int32, ByVal dwNewLong As Int32) As Int32

    Public Declare Function CallWindowProc Lib "user32" Alias "CallWindowProcA" _
    (ByVal lpPrevWndFunc As Int32, ByVal hwnd As Int32, ByVal Msg As Int32, _
    ByVal wParam As Int32, ByVal lParam As Int32) As Int32

    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" _
    (ByVal hwnd As Int32, ByVal nIndex As Int32) As Int32


    ''' <summary>
    ''' This is the index of the per-window user data slot. It holds the original window procedure
    ''' that each message is chained to.
    ''' </summary>
    Public Const GWL_USERDATA As Short = -21
    ''' マウスホイール操作
    Private Const WM_LBUTTONDOWN As Short = &H201
    Private Const WM_LBUTTONUP As Short = &H202
    Private Const WM_MBUTTONDOWN As Short = &H207
    Private Const WM_MBUTTONUP As Short = &H208
    Private Const WM_RBUTTONDOWN As Short = &H204
    Private Const WM_RBUTTONUP As Short = &H205
    Private Const WM_MOUSEWHEEL As Short = &H20A

    Private mbLocked As Boolean
    ''' <summary>
    ''' The wheel delta is in the high word of wParam, so wParam is negative exactly when the delta
    ''' is negative. For example, a delta of -120 makes wParam negative and calls mWheelMinus.
    ''' </summary>
    Function SubClassProcHelp(ByVal hwndx As Int32, ByVal uMsg As Int32, _
 ByVal wParam As Int32, ByVal lParam As Int32) As Int32
        If mbLocked = False Then
            mbLocked = True
            Select Case uMsg
                Case WM_MOUSEWHEEL
                    ' スクロール
                    If wParam < 0 Then
                        ' ホイールボタンを手前へ回転
                        frmHelp.mWheelMinus()
                    Else
                        ' ホイールボタンを向こうへ回転
                        frmHelp.mWheelPlus()
                    End If
            End Select
            mbLocked = False
        End If

        ' Forwarding also runs for wheel messages and while locked, so the control keeps its own
        ' default handling.
        SubClassProcHelp = CallWindowProc(GetWindowLong(hwndx, GWL_USERDATA), hwndx, uMsg, _
            wParam, lParam)

    End Function
    Private mbLocked1 As Boolean
    Function SubClassProcYotei(ByVal hwndx As Int32, ByVal uMsg As Int32, _
ByVal wParam As Int32, ByVal lParam As Int32) As Int32
        If mbLocked1 = False Then
            mbLocked1 = True
            Select Case uMsg
                Case WM_MOUSEWHEEL
                    ' スクロール
                    If wParam < 0 Then
                        ' ホイールボタンを手前へ回転
                        frmYoteiTouroku.mWheelMinus()
                    Else
                        ' ホイールボタンを向こうへ回転
                        frmYoteiTouroku.mWheelPlus()
                    End If
            End Select
            mbLocked1 = False
        End If

        SubClassProcYotei = CallWindowProc(GetWindowLong(hwndx, GWL_USERDATA), hwndx, uMsg, _
            wParam, lParam)

    End Function
    Private mbLocked2 As Boolean
    ''' <summary>
    ''' This follows the same pattern as SubClassProcHelp, with its own flag, so re-entry in one
    ''' form's handler does not block the other forms.
    ''' </summary>
    Function SubClassProcZisseki(ByVal hwndx As Int32, ByVal uMsg As Int32, _
ByVal wParam As Int32, ByVal lParam As Int32) As Int32
        If mbLocked2 = False Then
            mbLocked2 = True
            Select Case uMsg
                Case WM_MOUSEWHEEL
                    ' スクロール
                    If wParam < 0 Then
                        ' ホイールボタンを手前へ回転
                        frmZissekiTouroku.mWheelMinus()
                    Else
                        ' ホイールボタンを向こうへ回転
                        frmZissekiTouroku.mWheelPlus()
                    End If
            End Select
            mbLocked2 = False
        End If

        SubClassProcZisseki = CallWindowProc(GetWindowLong(hwndx, GWL_USERDATA), hwndx, uMsg, _
            wParam, lParam)

    End Function

End Module
