''' <summary>CommonUtil's public helpers.</summary>
Public Class CommonUtilTests

    <Fact>
    Public Sub ConversionAndDateHelpers()
        ' DBNull becomes an empty string for String, and strings convert to Integer and to
        ' nullable Integer alike.
        Assert.Equal(12, CommonUtil.ConvertObject(Of Integer)("12"))
        Assert.Equal("", CommonUtil.ConvertObject(Of String)(DBNull.Value))
        Assert.Equal(5, CommonUtil.ConvertObject(Of Integer?)("5"))
        Assert.Equal({"2020", "03", "04"}, {CommonUtil.CutYear("2020/03/04"), CommonUtil.CutMonth("2020/03/04"), CommonUtil.CutDay("2020/03/04")})
        Assert.Equal("", CommonUtil.CutDay("not a date"))
        ' GetAge counts whole years only, so the day before the 30th birthday still gives 29.
        Assert.Equal(29, CommonUtil.GetAge(#5/10/1990#, #5/9/2020#))
        Assert.Equal(30, CommonUtil.GetAge(#5/10/1990#, #5/10/2020#))
    End Sub

    ''' <summary>
    ''' Text within the Shift-JIS byte limit is kept whole. Longer text ends in a two-byte ellipsis,
    ''' padded with a space when the next two-byte character would not fit: a(1) + space(1) + …(2) =
    ''' 4.
    ''' </summary>
    <Theory>
    <InlineData("abc", 5, "abc")>
    <InlineData("abcde", 5, "abcde")>
    <InlineData("あいうえお", 6, "あい…")>
    <InlineData("aあいう", 4, "a …")>
    Public Sub CutCharacter_CutsByShiftJisBytes(text As String, bytes As Integer, expected As String)
        Assert.Equal(expected, CommonUtil.CutCharacter(text, bytes))
    End Sub

    <Fact>
    Public Sub JapaneseEraDates()
        Assert.Equal("昭和64年01月07日", CommonUtil.ConvertJapaneseDateFull("1989/01/07"))
        Assert.Equal("平成01年", CommonUtil.ConvertJapaneseDate("1989/01/08"))
        Assert.Equal("令和01年05月", CommonUtil.ConvertJapaneseDateYearMonth("2019/05/01"))
        Assert.Equal("31", CommonUtil.ConvertJapaneseYear("2019/04/30"))
        Assert.Equal(CStr(#4/30/2019#), CommonUtil.ReJapaneseDate("平成31年4月30日"))
    End Sub

End Class
