' 半角/全角チェック（basCheckInput）: VBStrings.LenB の Shift_JIS バイト数で判定する
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The assembly attribute above runs the tests one at a time, since every class shares globals such
''' as gclsDB and the open forms.
''' </summary>
Public Class CheckInputTests

    <Fact>
    Public Sub HankakuAcceptsOnlySingleByteText()
        ' Half-width katakana takes one Shift_JIS byte per character, so "ｱｲｳ" passes while
        ' full-width digits fail.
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
    Public Sub LengthIsCheckedAgainstTheGivenLimit()
        Assert.Equal(CShort(True), pChkLength(10, "1234567890"))
        Assert.Equal(CShort(False), pChkLength(10, "12345678901"))
        ' An empty string fails too, so accepted lengths run from 1 to the limit.
        Assert.Equal(CShort(False), pChkLength(10, ""))
    End Sub

    ' Enter は、間にラベルがあっても次の入力欄へ進む
    <Fact>
    Public Sub EnterMovesPastALabelToTheNextBox()
        Using frm As New Form
            Dim txt1 As New TextBox With {.TabIndex = 0}, lbl As New Label With {.TabIndex = 1}, txt2 As New TextBox With {.TabIndex = 2}
            frm.Controls.AddRange({txt1, lbl, txt2})
            frm.Show()
            txt1.Focus()
            ' 13 is the Enter key code.
            focus_next(frm, txt1, 13)
            Assert.True(txt2.Focused)
        End Using
    End Sub

    <Fact>
    Public Sub ZenkakuTurnsYenAndQuotesIntoFullWidth()
        Dim strText As String = "工事\'"""
        ' The text is rewritten in place: "\" becomes "￥", "'" becomes "’" and the double quote
        ' becomes U+201D; then it passes.
        Assert.Equal(CShort(True), pChkZenkaku(strText))
        Assert.Equal("工事￥’" & ChrW(&H201D), strText)
    End Sub

End Class
