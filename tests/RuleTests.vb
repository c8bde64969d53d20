Imports ORCA_DrugMaster_Search

''' <summary>
''' The rules that the search grid, its filters and the CSV export rest on.
''' </summary>
<Collection("UI")>
Public Class RuleTests

    ''' <summary>
    ''' As these cases show, a 1 in the second argument blanks an all-zero value, a 1 in the third
    ''' adds thousands separators, and the fourth sets the rounding precision before trailing zeros
    ''' are dropped.
    ''' </summary>
    <Fact>
    Public Sub Convert_Suti_blanks_zero_only_when_asked_and_drops_trailing_decimal_zeros()
        Assert.Equal("", Convert_Suti("", 1, 2, 3))
        Assert.Equal("abc", Convert_Suti("abc", 1, 2, 3))
        Assert.Equal("", Convert_Suti("0.000", 1, 2, 3))
        Assert.Equal("0", Convert_Suti("0.000", 0, 2, 3))
        Assert.Equal("2.5", Convert_Suti("2.500", 1, 2, 3))
        Assert.Equal("3", Convert_Suti("3.0", 1, 2, 0))
        ' 1.2345 rounded to three decimals becomes 1.235.
        Assert.Equal("1.235", Convert_Suti("1.2345", 1, 2, 3))
        Assert.Equal("1,234,567.5", Convert_Suti("1234567.50", 1, 1, 3))
        Assert.Equal("1234567.5", Convert_Suti("1234567.50", 1, 2, 3))
    End Sub

    ''' <summary>
    ''' Each era begins on its first day, so the day before still belongs to the old era; impossible
    ''' or seven-digit input comes back unchanged.
    ''' </summary>
    <Theory>
    <InlineData("20190501", "R01.05.01")>
    <InlineData("20190430", "H31.04.30")>
    <InlineData("19890108", "H01.01.08")>
    <InlineData("19890107", "S64.01.07")>
    <InlineData("19261225", "S01.12.25")>
    <InlineData("19261224", "T15.12.24")>
    <InlineData("19120730", "T01.07.30")>
    <InlineData("19120729", "M45.07.29")>
    <InlineData("99999999", "99999999")>
    <InlineData("20190231", "20190231")>
    <InlineData("2019050", "2019050")>
    Public Sub Convert_ORCADate_Wareki2_changes_era_on_its_first_day(strDate As String, strExpected As String)
        Assert.Equal(strExpected, Convert_ORCADate_Wareki2(strDate))
    End Sub

    <Fact>
    Public Sub Convert_Yakko_Where_takes_digit_codes_only()
        Assert.Equal("yakkakjncd Like '2171%'", Convert_Yakko_Where("2171"))
        Assert.Equal("", Convert_Yakko_Where(""))
        ' Any non-digit character yields no condition at all, rather than being escaped into the
        ' Like pattern.
        Assert.Equal("", Convert_Yakko_Where("21' or '1'='1"))
    End Sub

    <Fact>
    Public Sub Get_YakkoName_is_empty_for_an_unknown_code()
        ' The lookup tables are shared state; entry 1 is filled to match the count of one.
        intYakkoCount = 1
        strYakkoCode(1) = "2171"
        strYakkoName(1) = "冠血管拡張剤"
        Assert.Equal("冠血管拡張剤", Get_YakkoName("2171"))
        Assert.Equal("", Get_YakkoName("9999"))
    End Sub

    <Fact>
    Public Sub DGV2CSV_quotes_every_field_and_reports_an_unwritable_file()
        Dim strFile As String = IO.Path.GetTempFileName()
        Using dgv As New DataGridView With {.AllowUserToAddRows = False}
            dgv.Columns.Add("c1", "名前")
            dgv.Columns.Add("c2", "値")
            ' A null cell must still come out as an empty quoted field, and embedded quotes are
            ' doubled.
            dgv.Rows.Add("a ""b"", c", Nothing)
            Assert.Equal(0, DGV2CSV(dgv, strFile))
            Assert.Equal({"""名前"",""値""", """a """"b"""", c"","""""}, IO.File.ReadAllLines(strFile, Text.Encoding.GetEncoding("Shift_JIS")))
            ' A path beneath an existing file cannot be created, so the export must return -1
            ' instead of throwing.
            Assert.Equal(-1, DGV2CSV(dgv, IO.Path.Combine(strFile, "x.csv")))
        End Using
        IO.File.Delete(strFile)
    End Sub

End Class
