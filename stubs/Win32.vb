' Stand-in for the kernel32/user32 functions the jobs call (their Declare lines are gone; the DLLs
' don't exist here): GetPrivateProfileString, GetLocalTime, GetSystemMenu, RemoveMenu, SetWindowPos,
' GetKeyState. Same names and argument forms as the callers use; window handles come in as
' Handle.ToInt32.
Imports System.IO

Module Win32

    ''' <summary>
    ''' Reads lpKeyName in [lpApplicationName] of the INI file lpFileName ("\" read as "/"; names match
    ''' in any case), or lpDefault when it is missing, into the start of lpReturnedString followed by a
    ''' NUL, cut to nSize - 1 characters. Returns the characters copied.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

        Dim strValue As String = Nothing
        Dim blnInSection As Boolean = False
        Dim strPath As String = lpFileName.Replace("\"c, "/"c)

        If File.Exists(strPath) Then
            For Each strLine As String In File.ReadAllLines(strPath)
                Dim s As String = strLine.Trim()
                If s.StartsWith("[") Then
                    blnInSection = String.Equals(s.Trim("["c, "]"c).Trim(), lpApplicationName, StringComparison.OrdinalIgnoreCase)
                ElseIf blnInSection AndAlso s.Contains("=") AndAlso String.Equals(s.Split("="c)(0).Trim(), lpKeyName, StringComparison.OrdinalIgnoreCase) Then
                    strValue = s.Substring(s.IndexOf("="c) + 1).Trim()
                    Exit For
                End If
            Next
        End If
        If strValue Is Nothing Then strValue = lpDefault

        ' バッファ先頭に値とNULを書き込む
        Dim intLen As Integer = Math.Min(strValue.Length, nSize - 1)
        lpReturnedString = strValue.Substring(0, intLen) & vbNullChar & Mid(lpReturnedString, intLen + 2)
        Return intLen

    End Function

    ''' <summary>Fills the structure with the local wall-clock time (wDayOfWeek 0 = Sunday).</summary>
    Public Sub GetLocalTime(ByRef lpSystemTime As SYSTEMTIME)
        Dim dtmNow As Date = Date.Now
        With lpSystemTime
            .wYear = CShort(dtmNow.Year)
            .wMonth = CShort(dtmNow.Month)
            .wDayOfWeek = CShort(dtmNow.DayOfWeek)
            .wDay = CShort(dtmNow.Day)
            .wHour = CShort(dtmNow.Hour)
            .wMinute = CShort(dtmNow.Minute)
            .wSecond = CShort(dtmNow.Second)
            .wMilliseconds = CShort(dtmNow.Millisecond)
        End With
    End Sub

    ''' <summary>The "menu handle" is the window handle itself, for RemoveMenu to find the form.</summary>
    Public Function GetSystemMenu(ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
        Return hwnd
    End Function

    ''' <summary>
    ''' Only SC_CLOSE by command (MF_BYCOMMAND) is supported: the form of hMenu loses its control box,
    ''' so it has no close box. Returns nonzero on success, 0 otherwise.
    ''' </summary>
    Public Function RemoveMenu(ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
        Dim frm As Form = TryCast(Control.FromHandle(New IntPtr(hMenu)), Form)
        If frm Is Nothing Then Return 0
        If (wFlags And MF_BYPOSITION) <> 0 OrElse nPosition <> SC_CLOSE Then Return 0
        frm.ControlBox = False
        Return 1
    End Function

    ''' <summary>
    ''' Only the z-order is applied: HWND_TOPMOST (-1) turns Form.TopMost on, HWND_NOTOPMOST (-2) off.
    ''' The position and size are ignored (the caller passes the form's own position with SWP_NOSIZE).
    ''' </summary>
    Public Function SetWindowPos(ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
        Dim frm As Form = TryCast(Control.FromHandle(New IntPtr(hwnd)), Form)
        If frm Is Nothing Then Return 0
        Select Case hWndInsertAfter
            Case -1
                frm.TopMost = True
            Case -2
                frm.TopMost = False
        End Select
        Return 1
    End Function

    ''' <summary>Always 0: no key is reported as down or toggled.</summary>
    Public Function GetKeyState(ByVal nVirtKey As Integer) As Short
        Return 0
    End Function

End Module
