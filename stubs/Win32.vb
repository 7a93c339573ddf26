' Stand-in for the kernel32/user32 functions the jobs call (their Declare lines are gone; the DLLs
' don't exist here): GetPrivateProfileString, GetLocalTime, GetSystemMenu, RemoveMenu, SetWindowPos,
' GetKeyState. Same names and argument forms as the callers use; window handles come in as
' Handle.ToInt32.
Imports System.IO
Imports System.Text

Module Win32

    ''' <summary>
    ''' Reads lpKeyName in [lpApplicationName] of the INI file lpFileName ("\" read as "/"; names match
    ''' in any case). The value, trimmed and without one pair of enclosing quotes, or lpDefault (less
    ''' trailing blanks) when the file, section or key is missing, is written to the start of
    ''' lpReturnedString followed by a NUL, cut to nSize - 1 characters. Returns the characters copied.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

        Dim strValue As String = Nothing

        If nSize <= 0 Then Return 0

        Dim strPath As String = If(lpFileName, "").Replace("\"c, "/"c)
        If lpApplicationName IsNot Nothing AndAlso lpKeyName IsNot Nothing AndAlso File.Exists(strPath) Then
            Dim blnInSection As Boolean = False
            For Each strLine As String In ReadIniLines(strPath)
                Dim s As String = strLine.Trim()
                If s.StartsWith("[") Then
                    ' 最初に一致したセクションのみ探す
                    If blnInSection Then Exit For
                    Dim intEnd As Integer = s.IndexOf("]"c)
                    Dim strSec As String = If(intEnd > 0, s.Substring(1, intEnd - 1), s.Substring(1))
                    blnInSection = String.Equals(strSec.Trim(), lpApplicationName.Trim(), StringComparison.OrdinalIgnoreCase)
                ElseIf blnInSection AndAlso Not s.StartsWith(";") Then
                    Dim intEq As Integer = s.IndexOf("="c)
                    If intEq > 0 AndAlso String.Equals(s.Substring(0, intEq).Trim(), lpKeyName.Trim(), StringComparison.OrdinalIgnoreCase) Then
                        strValue = s.Substring(intEq + 1).Trim()
                        If strValue.Length >= 2 AndAlso (strValue(0) = """"c OrElse strValue(0) = "'"c) AndAlso strValue(strValue.Length - 1) = strValue(0) Then
                            strValue = strValue.Substring(1, strValue.Length - 2)
                        End If
                        Exit For
                    End If
                End If
            Next
        End If

        If strValue Is Nothing Then strValue = If(lpDefault, "").TrimEnd(" "c)

        ' バッファ先頭に値とNULを書き込み、残りは元のまま
        Dim intLen As Integer = Math.Min(strValue.Length, nSize - 1)
        Dim strBuf As String = strValue.Substring(0, intLen) & vbNullChar
        If lpReturnedString IsNot Nothing AndAlso lpReturnedString.Length > strBuf.Length Then
            strBuf &= lpReturnedString.Substring(strBuf.Length)
        End If
        lpReturnedString = strBuf

        Return intLen

    End Function

    ' UTF-8 として読めなければ ANSI (Shift_JIS) として読む
    Private Function ReadIniLines(ByVal strPath As String) As String()
        Dim bytData As Byte() = File.ReadAllBytes(strPath)
        Dim strText As String
        Try
            strText = New UTF8Encoding(False, True).GetString(bytData)
        Catch ex As DecoderFallbackException
            strText = Encoding.GetEncoding("Shift_JIS").GetString(bytData)
        End Try
        If strText.Length > 0 AndAlso strText(0) = ChrW(&HFEFF) Then strText = strText.Substring(1)
        Return strText.Split(New String() {vbCrLf, vbLf, vbCr}, StringSplitOptions.None)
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
