''' <summary>
''' Tests ConvertDate_Receden across all five eras and both modes, and Get_GetumatuDay in a leap
''' year and a common year.
''' </summary>
Public Class DateTests

    <Fact>
    Public Sub ClaimDatesConvertFromEachEraOrGiveEmpty()
        Assert.Equal({"1912/07/30", "1926/01/01", "1989/01/07", "2019/04/30", "2020/04/01"},
                     {"1450730", "2150101", "3640107", "4310430", "5020401"}.Select(Function(d) ConvertDate_Receden(d, 6)))
        Assert.Equal("令和2年4月", ConvertDate_Receden("5020401", 4))
        ' These are rejected: era 6, 29 February 2021, a six-character string, and a letter O in
        ' the year.
        Assert.Equal({"", "", "", ""}, {"6010101", "5030229", "502041", "5O20401"}.Select(Function(d) ConvertDate_Receden(d, 6)))
        Assert.Equal({"2020/02/29", "2021/02/28"}, {"2020/02/01", "2021/02/10"}.Select(AddressOf Get_GetumatuDay))
    End Sub
End Class
