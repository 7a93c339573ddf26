' Reads the current local time through GetLocalTime into SYSTEMTIME and formats it as a
' fixed-width registration timestamp string.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support
Module basGetTime

    '機能：登録日時の取得関数
    '引数：
    '戻値：登録日時文字列（yyyyMMddHHmmss + 1/10秒）
    '備考：
    Public Function pGetRegTime() As String

        Dim setime As SYSTEMTIME

        GetLocalTime(setime)

        Dim wRet As String

        wRet = ""

        wRet = wRet + VB6.Format(setime.wYear, "0000")
        wRet = wRet + VB6.Format(setime.wMonth, "00")
        wRet = wRet + VB6.Format(setime.wDay, "00")
        wRet = wRet + VB6.Format(setime.wHour, "00")
        wRet = wRet + VB6.Format(setime.wMinute, "00")
        wRet = wRet + VB6.Format(setime.wSecond, "00")
        ' Only tenths of a second are kept: 789 ms gives Fix(7.89) = 7, so 12:34:56.789 ends in
        ' 1234567, and the whole string is 15 digits.
        wRet = wRet + VB6.Format(Fix(setime.wMilliseconds / 100), "0")

        pGetRegTime = wRet

    End Function


    ''' <summary>
    ''' Eight 16-bit fields in the order GetLocalTime fills them; wDayOfWeek is filled but not used
    ''' in the output.
    ''' </summary>
    Public Structure SYSTEMTIME
        Dim wYear As Short
        Dim wMonth As Short
        Dim wDayOfWeek As Short
        Dim wDay As Short
        Dim wHour As Short
        Dim wMinute As Short
        Dim wSecond As Short
        Dim wMilliseconds As Short
    End Structure

End Module
