' 半角/全角チェック（basCheckInput）: VBStrings.LenB の Shift_JIS バイト数で判定する
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class CheckInputTests

    <Fact>
    Public Sub HankakuAcceptsOnlySingleByteText()
        Assert.Equal(CShort(True), pChkHankaku("abc-123 ｱｲｳ"))
        Assert.Equal(CShort(False), pChkHankaku("abc１２３"))
        Assert.Equal(CShort(False), pChkHankaku("工事"))
    End Sub

    <Fact>
    Public Sub ZenkakuAcceptsOnlyDoubleByteText()
        Assert.Equal(CShort(True), pChkZenkaku("国道１号線工事"))
        Assert.Equal(CShort(False), pChkZenkaku("国道1号線"))
        Assert.Equal(CShort(False), pChkZenkaku("ｺｳｼﾞ"))
    End Sub

    <Fact>
    Public Sub ZenkakuTurnsYenAndQuotesIntoFullWidth()
        Dim strText As String = "工事\'"""
        Assert.Equal(CShort(True), pChkZenkaku(strText))
        Assert.Equal("工事￥’" & ChrW(&H201D), strText)
    End Sub

End Class
