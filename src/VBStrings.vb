Option Strict Off
Option Explicit On

''' <summary>
''' Byte-counted string functions of VB6 (LenB, MidB), counted in the Japanese ANSI code page
''' Shift_JIS: a half-width character is 1 byte, a full-width character 2.
''' </summary>
Module VBStrings

    Private ReadOnly mEncSjis As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

    '文字列のバイト数
    Public Function LenB(ByVal strValue As String) As Integer
        If strValue Is Nothing Then Return 0
        Return mEncSjis.GetByteCount(strValue)
    End Function

    'バイト位置 lngStart(1から)から lngLength バイトを取り出す。省略時は末尾まで
    Public Function MidB(ByVal strValue As String, ByVal lngStart As Integer, Optional ByVal lngLength As Integer = -1) As String
        Dim bytValue() As Byte = mEncSjis.GetBytes(If(strValue, ""))
        If lngStart > bytValue.Length Then Return ""
        If lngLength < 0 OrElse lngStart - 1 + lngLength > bytValue.Length Then lngLength = bytValue.Length - lngStart + 1
        Return mEncSjis.GetString(bytValue, lngStart - 1, lngLength)
    End Function

End Module
