Imports System.Text.RegularExpressions

' mdlCapricorn as the forms call it: the INI files, colours, the trial date's encoding and the
' barcode markup.
Public Class ModuleTests

    ''' <summary>
    ''' A missing key or section reads as an empty string through GetIniFile but as the given
    ''' default through GetIni, whose arguments run section, key, default, file.
    ''' </summary>
    <Fact>
    Public Sub IniFileRoundTripKeepsJapaneseAndFallsBackToDefaults()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim ini As String = Path.Combine(dir, "hpcmaker-tax.ini")
        Dim section As String = Path.Combine(dir, "商品.csv")

        Assert.Equal("既定", GetIni(section, "Tax", "既定", ini))
        Assert.NotEqual(0, SetIniFile(ini, section, "Tax", "税込み 10%"))
        Assert.NotEqual(0, SetIniFile(ini, "Font", "Name", "ＭＳ ゴシック"))
        ' A second write to the same key replaces its value, so the file holds two section headers
        ' and three keys, the five lines checked below.
        Assert.NotEqual(0, SetIniFile(ini, section, "Tax", "税抜き"))
        Assert.NotEqual(0, SetIniFile(ini, section, "Kirisute", "1"))

        Assert.Equal("税抜き", GetIniFile(ini, section, "Tax"))
        Assert.Equal("1", GetIni(section, "Kirisute", "0", ini))
        Assert.Equal("ＭＳ ゴシック", GetIniFile(ini, "Font", "Name"))
        Assert.Equal("", GetIniFile(ini, "Font", "Size"))
        Assert.Equal("5", GetIni("Size", "Grid", "5", ini))
        Assert.Equal(5, File.ReadAllLines(ini).Length)

        SetIniFile(ini, "Font", "Long", New String("あ"c, 300))
        ' A value is read back cut to 254 characters.
        Assert.Equal(New String("あ"c, 254), GetIniFile(ini, "Font", "Long"))
    End Sub

    <Fact>
    Public Sub ColoursConvertBetweenHtmlAndWin32Order()
        ' The BGR value of #FF8000 (R FF, G 80, B 00) is 0x0080FF, that is 128 × 256 + 255 =
        ' 33023.
        Assert.Equal(33023, DecBGR("#FF8000"))
        Assert.Equal("#FF8000", HexColor(33023))
        ' Lower-case hex is read, and HexColor writes it back in upper case.
        Assert.Equal("#0000FF", HexColor(DecBGR("#0000ff")))
        Assert.Equal(0, DecBGR(Nothing))
    End Sub

    <Fact>
    Public Sub TrialDateEncodingRoundTrips()
        Dim d As New Date(2026, 12, 15)
        Dim s As String = Date2String(d)
        ' The text is the eight-digit yyyyMMdd number times nine, without its first two
        ' characters.
        Assert.Equal(CStr(20261215 * 9).Substring(2), s)
        Assert.Equal(d, String2Date(s))
        Assert.Equal(0, String2Date("1234567"))
        Assert.Equal(0, String2Date("abc"))
    End Sub

    <Fact>
    Public Sub BarCodeMarkupFollowsTheLeadDigitsParity()
        Dim names As Func(Of String, String()) =
            Function(html) Regex.Matches(html, "src=""BarCode/([^""]+)\.bmp""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()

        Dim jan13 As String = GetBarCodeIMG("4901234567894", 30)
        ' The lead digit 4 gets no image; it picks the L1/L2 pattern of the next six digits, as
        ' the EAN-13 parity table does, and the right half uses R images.
        Assert.Equal({"LB", "9_L1", "0_L2", "1_L1", "2_L1", "3_L2", "4_L2", "CB", "5_R", "6_R", "7_R", "8_R", "9_R", "4_R", "RB"}, names(jan13))
        Assert.Equal(97, Regex.Matches(jan13, "width=""(\d+)""").Cast(Of Match)().Sum(Function(m) CInt(m.Groups(1).Value)))
        Assert.Contains("height=""30""", jan13)

        ' An eight-digit code has all four left digits in L1.
        Assert.Equal({"LB", "4_L1", "9_L1", "1_L1", "2_L1", "CB", "3_R", "4_R", "5_R", "6_R", "RB"}, names(GetBarCodeIMG("49123456", 20)))
        Assert.Equal("", GetBarCodeIMG("123456789012", 20))
    End Sub

End Class
