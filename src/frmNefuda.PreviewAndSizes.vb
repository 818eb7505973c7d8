' Builds a sample sticker-style price tag as an HTML page from the form's design settings, shows
' it in the wbCPreView browser control, and tracks edits to that design. MakeCPrevHtml turns the
' setting flags, fonts, alignments, card size and padding into text fragments. It writes CSS rules
' and one table layout, chosen by bytCHontai, bytCTaxDouble and bytCStyle, into a line array,
' saves the array as cprev.html under strAppDataPath and navigates the preview there. ShowPreview
' reuses the path stored in strSampleFileName, so it shows nothing until MakeCPrevHtml has run
' once. SetStartPos fills the start-position list, and the remaining handlers set blnDChanged and
' enable mnuCSave once a design name is present.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Class frmNefuda
    Inherits System.Windows.Forms.Form

    '貼付用値札のデザインファイル名

    'サンプル値札用HTMLファイル名

    '貼付用値札のデザインが変更されたかどうか


    Private Sub MakeCPrevHtml()

        '作成するHTMLファイル名
        Const HTMLFILE As String = "\cprev.html"

        'HTML文字列格納変数
        Dim astrHtml(45) As String

        'HTMLファイル番号用変数
        Dim intFileNum As Short

        '繰り返し用変数
        Dim intLoop As Integer
        ' Holds the index of the last filled line of astrHtml, so the write loop can reuse intLoop
        ' as its counter.
        Dim intLoop2 As Integer

        'フォント太字・斜体指定用変数
        Dim strFontStyle(4) As String

        'フォントファミリー指定用変数
        Dim strFontFamily(4) As String

        'テキスト配置用変数
        Dim strTextAlign(4) As String

        'ロゴ画像配置用変数
        Dim strLogoAlign As String = ""

        '上下左右余白定義用変数
        Dim strPaddingDefine As String

        '幅高さ定義用変数
        Dim strWidth As String
        ' Both hold complete CSS declarations or an empty string, so they can be concatenated
        ' straight into the div.card rule.
        Dim strHeight As String

        'はみ出し表示定義用変数
        Dim strOverflow As String

        'ロゴ画像テキスト装飾用変数
        Dim strLogo As String = ""

        '商品番号テキスト
        Dim strGoodNum As String = ""

        '商品名テキスト
        Dim strGoodName As String = ""

        '価格(税込/税抜)テキスト
        Dim strKakaku As String = ""

        '税込/税抜テキスト
        Dim strZeikomi As String = ""

        '本体価格テキスト
        Dim strHontai As String = ""

        'バーコード画像テキスト
        Dim strJanImg As String = ""

        'Janコードナンバーテキスト
        Dim strJanCode As String = ""

        '商品名テキスト装飾用変数
        Dim strGoodName2 As String = ""

        '円記号テキスト
        Dim strYMark As String = ""

        '円記号前テキスト
        Dim strYMarkAF As String = ""

        '円記号後テキスト
        Dim strYMarkDF As String = ""

        ' The wait cursor is reset both on the normal exit and in PrevHandle, so neither path
        ' leaves it showing.
        Cursor.Current = Cursors.WaitCursor

        ' Any runtime error while building or writing the page jumps to PrevHandle. Control does
        ' not return, so the preview is not refreshed for that call.
        On Error GoTo PrevHandle

        'ロゴ画像
        Select Case bytCLogo
            Case 1
                ' Width and height are written without units, so the browser reads them as pixels.
                ' A bytCLogo value other than 0 or 1 keeps the empty initial value, the same as 0.
                strLogo = "<IMG SRC=""" & strCLogoName & """ width=""" & lngCLogoWidth & """ height=""" & lngCLogoHeight & """>"
            Case 0
                strLogo = ""
        End Select

        '商品番号
        Select Case bytCGoodNum
            Case 1
                ' The preview always uses fixed sample data rather than a real record, so only the
                ' design settings change what is shown.
                strGoodNum = "SMPL12345"
            Case 0
                strGoodNum = ""
        End Select

        '商品名
        Select Case bytCGoodName
            ' Only 1 shows the sample name. Case 2 and any other value, including 0, leave the
            ' empty initial value.
            Case 1
                strGoodName = "サンプル商品"
            Case 2
                strGoodName = ""
        End Select

        '価格
        Select Case bytCPrice
            '表示する
            Case 1
                ' The sample amount 2350 is read in one of two ways. With bytIndicate 0 it is the
                ' pre-tax body price, with 1 it already includes tax. bytCZeiKakaku then chooses
                ' which of the two amounts the tag shows.
                Select Case bytCZeiKakaku
                    '税込価格
                    Case 1
                        Select Case bytIndicate
                            '本体表示
                            Case 0
                                ' bytKirisute picks truncate, round half up or round up. With
                                ' curTax 0.05, 2350 × 1.05 = 2467.5 gives 2467, 2468 and 2468.
                                ' CInt turns the literal "2350" into the number before
                                ' multiplying.
                                Select Case bytKirisute
                                    '切捨て
                                    Case 0
                                        strKakaku = VB6.Format(Int(CInt("2350") * (1 + curTax)), "#,##0")
                                        '四捨五入
                                    Case 1
                                        strKakaku = VB6.Format(Int(CInt("2350") * (1 + curTax) + 0.5), "#,##0")
                                        '切り上げ
                                    Case 2
                                        strKakaku = VB6.Format(Int(CInt("2350") * (1 + curTax) + 0.99), "#,##0")
                                End Select
                                '税込表示
                            Case 1
                                ' The sample already includes tax here, so it is only formatted
                                ' with a thousands separator, giving "2,350".
                                strKakaku = VB6.Format("2350", "#,##0")
                        End Select
                        '税込/税抜表記
                        Select Case bytCZeikomi
                            'する
                            Case 1
                                Select Case bytCZeihyouji
                                    '税込
                                    Case 0
                                        strZeikomi = "(税込)"
                                        '税率
                                    Case 1
                                        ' The rate is shown as a percentage with at most two
                                        ' decimals, so curTax 0.05 becomes 5 inside "(税込 5%)".
                                        strZeikomi = "(税込 " & Format(curTax * 100, "###,###,##0.##") & "%)"
                                End Select
                                'しない
                            Case 0
                                strZeikomi = ""
                        End Select
                        '本体価格表示
                        Select Case bytCHontai
                            Case 1
                                Select Case bytIndicate
                                    '本体表示
                                    Case 0
                                        ' When 2350 is the body price it is printed as is,
                                        ' "(本体価格:2,350円)".
                                        strHontai = "(本体価格:" & VB6.Format("2350", "#,##0") & "円)"

                                    '税込表示
                                    Case 1
                                        ' The body price is worked back from the tax-included 2350
                                        ' and rounded up. With curTax 0.08, 2350 / 1.08 = 2175.93,
                                        ' plus 0.99 is 2176.92, which Int cuts to 2176.
                                        strHontai = "(本体価格:" & VB6.Format(Int(CInt("2350") / (1 + curTax) + 0.99), "#,##0") & "円)"
                                End Select
                            Case 0
                                strHontai = ""
                        End Select

                        '税抜価格
                    Case 0
                        Select Case bytIndicate
                            '本体表示
                            Case 0
                                strKakaku = VB6.Format("2350", "#,##0")
                                '税込表示
                            Case 1
                                ' Same back-calculation as the body-price line above. With curTax
                                ' 0.05, 2350 / 1.05 = 2238.10 becomes 2239.
                                strKakaku = VB6.Format(Int(CInt("2350") / (1 + curTax) + 0.99), "#,##0")
                        End Select
                        '税込/税抜表記
                        Select Case bytCZeikomi
                            'する
                            Case 1
                                Select Case bytCZeihyouji
                                    '税抜
                                    Case 0
                                        strZeikomi = "(税別)"
                                        '税率
                                    Case 1
                                        strZeikomi = "(税別 " & Format(curTax * 100, "###,###,##0.##") & "%)"
                                End Select
                                'しない
                            Case 0
                                strZeikomi = ""
                        End Select
                        '本体価格表示
                        strHontai = ""
                End Select
                ' The currency mark is only set while the price is shown. The hidden-price case
                ' below clears all five price strings, so no stray mark appears.
                Select Case bytCYMark
                    '後表示
                    Case 0
                        ' The mark goes before the price, while strYMarkAF adds 円 after it. On
                        ' Japanese Windows the page is declared shift_jis, where this code point
                        ' is the one Japanese fonts draw as a yen sign.
                        strYMark = "\"
                        ' Case 0 puts the mark before the number, case 1 puts 円 after it, and case
                        ' 2 shows the bare number.
                        strYMarkAF = ""
                        '円表示
                    Case 1
                        strYMark = ""
                        strYMarkAF = "円"
                        '表示しない
                    Case 2
                        strYMark = ""
                        strYMarkAF = ""
                End Select
                '表示しない
            Case 0
                ' All price-related strings are cleared together, so the price and tax cells are
                ' rendered empty rather than partly filled.
                strKakaku = ""
                strZeikomi = ""
                strHontai = ""
                strYMark = ""
                strYMarkAF = ""
        End Select

        'JANナンバー
        Select Case bytCBarCode
            'する
            Case 1
                ' The markup returned by GetBarCodeIMG, built from the sample JAN and
                ' intCJanImageHeight, is inserted unchanged into the centred barcode cell.
                strJanImg = GetBarCodeIMG("4567891234540", intCJanImageHeight)
                Select Case bytCJanNumber
                    Case 1
                        ' The digits line is controlled separately from the image, but only inside
                        ' the barcode-on branch. Turning the barcode off clears both.
                        strJanCode = "4567891234540"
                    Case 0
                        strJanCode = ""
                End Select
                'しない
            Case 0
                strJanImg = ""
                strJanCode = ""
        End Select

        '商品名フォント属性
        For intLoop = 0 To 4
            ' Each entry is the first half of the CSS font shorthand: style, variant and weight,
            ' with a trailing space so the size can follow directly. Only entries 0 to 2 reach the
            ' stylesheet, for area1, area2 and area31.
            Select Case strCFontStyle(intLoop)
                '太字
                Case "太字"
                    strFontStyle(intLoop) = "normal normal bold "
                    '斜体
                Case "斜体"
                    strFontStyle(intLoop) = "italic normal normal "
                    '太字+斜体
                Case "両方"
                    strFontStyle(intLoop) = "italic normal bold "
                    '通常
                Case "通常"
                    strFontStyle(intLoop) = "normal normal normal "
            End Select
        Next
        'フォント名
        For intLoop = 0 To 4
            ' The family name is wrapped in double quotes so that names containing spaces stay one
            ' value inside the font shorthand.
            strFontFamily(intLoop) = """" & strCFontName(intLoop) & """"
        Next

        '商品名装飾文字
        For intLoop = 0 To 4
            ' Maps the stored Japanese alignment labels to CSS text-align keywords for the five
            ' text areas, in the same index order as the font arrays.
            Select Case strCFontAlign(intLoop)
                '右寄せ
                Case "右"
                    strTextAlign(intLoop) = "right"
                    '左寄せ
                Case "左"
                    strTextAlign(intLoop) = "left"
                    '中央寄せ
                Case "中央"
                    strTextAlign(intLoop) = "center"
            End Select
        Next

        'ロゴ画像テキスト配置
        Select Case strCLogoAlign
            ' The logo alignment goes into the HTML align attribute of the logo cell, not into
            ' CSS, so it uses the same keywords.
            Case "右"
                strLogoAlign = "right"
            Case "中央"
                strLogoAlign = "center"
            Case "左"
                strLogoAlign = "left"
        End Select

        'カード高さ
        If bytCCardHeightStyle = 1 Then
            ' A fixed height is paired with overflow:hidden so content taller than the card is
            ' clipped. Otherwise the height grows with the content and nothing is clipped.
            strHeight = "height:" & strCCardHeight & "mm;"
            strOverflow = "overflow:hidden;"
        Else
            strHeight = ""
            strOverflow = "overflow:visible;"
        End If

        'カード幅
        If bytCCardWidthStyle = 1 Then
            ' Without a fixed width the card fills its container at 100%.
            strWidth = "width:" & strCCardWidth & "mm;"
        Else
            strWidth = "width:100%;"
        End If

        '余白
        strPaddingDefine = "padding:" & strCPadding(0) & "mm " _
            & strCPadding(3) & "mm " _
            & strCPadding(1) & "mm " _
            & strCPadding(2) & "mm;"

        'HTMLファイルに書き込む
        intFileNum = FreeFile()

        ' Index 0 of astrHtml is never used. intLoop always points at the next free slot, and only
        ' slots 1 to intLoop2 are written out.
        intLoop = 1

        ' The head and stylesheet take slots 1 to 35, the body table slot 36 and the closing tags
        ' slot 37. astrHtml(45) allows slots up to 45, so adding more than eight lines means
        ' enlarging the array.
        astrHtml(intLoop) = "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01 Transitional//EN"">"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "<html>"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "<head>"
        intLoop = intLoop + 1
        ' Asks the Internet Explorer engine behind the WebBrowser control to render in IE7 mode,
        ' so the table layout looks the same across installed IE versions.
        astrHtml(intLoop) = "<meta http-equiv=""X-UA-Compatible"" content=""IE=EmulateIE7"">"
        intLoop = intLoop + 1
        ' The declared charset is the system ANSI encoding's web name. The VB file functions write
        ' with that encoding, so the Japanese text is decoded correctly.
        astrHtml(intLoop) = "<meta http-equiv=""content-type"" content=""text/html; charset=" & System.Text.Encoding.Default.WebName & """>"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "<meta http-equiv=""content-style-type"" content=""text/css"">"
        intLoop = intLoop + 1
        ' ChrW(&H3000) is the full-width ideographic space placed between the two title phrases.
        astrHtml(intLoop) = "<title>はいぱー値札作成 EX" & ChrW(&H3000) & "貼付用値札</title>"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "<style type=""text/css""><!--"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "table.inside {width:100%;}"
        intLoop = intLoop + 1
        ' Each area rule is spread over several array lines. The font line assembles to a
        ' shorthand such as font:normal normal bold 12pt "Name"; so strCFontSize must carry its
        ' own unit.
        astrHtml(intLoop) = "td.area1 {font:" & strFontStyle(0) _
            & strCFontSize(0) & " " _
            & strFontFamily(0) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        color:" & strCFontColor(0) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        text-align:" & strTextAlign(0) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        background-color:#ffffff;}"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "td.area2 {font:" & strFontStyle(1) _
            & strCFontSize(1) & " " _
            & strFontFamily(1) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        color:" & strCFontColor(1) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        text-align:" & strTextAlign(1) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        background-color:#ffffff;}"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "td.area31 {font:" & strFontStyle(2) _
            & strCFontSize(2) & " " _
            & strFontFamily(2) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        color:" & strCFontColor(2) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        text-align:" & strTextAlign(2) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        background-color:#ffffff;}"
        intLoop = intLoop + 1
        ' The tax-note and body-price areas ignore the bold and italic settings and are always
        ' drawn in normal style and weight.
        astrHtml(intLoop) = "td.area33 {font:normal normal normal " _
            & strCFontSize(3) & " " _
            & strFontFamily(3) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        color:" & strCFontColor(3) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        text-align:" & strTextAlign(3) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        background-color:#ffffff;}"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "td.area4 {font:normal normal normal " _
            & strCFontSize(4) & " " _
            & strFontFamily(4) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        color:" & strCFontColor(4) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        text-align:" & strTextAlign(4) & ";"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        background-color:#ffffff;}"
        intLoop = intLoop + 1
        ' The JAN digits use a fixed 9pt centred style that no design setting changes.
        astrHtml(intLoop) = "td.area6 {font-size:9pt;"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "        text-align:center;}"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "td.top {vertical-align:top;}"
        intLoop = intLoop + 1
        ' The div.card rule opens here and closes on the next line. Any empty height or width
        ' declaration simply drops out of the concatenation.
        astrHtml(intLoop) = "div.card {" & strHeight & strWidth
        intLoop = intLoop + 1
        ' strPaddingDefine follows the CSS padding order of top, right, bottom, left, so
        ' strCPadding is read as 0 top, 3 right, 1 bottom, 2 left.
        astrHtml(intLoop) = "        margin:0px;" & strPaddingDefine & strOverflow & "}"
        intLoop = intLoop + 1
        astrHtml(intLoop) = "--></style></head><body>"
        intLoop = intLoop + 1

        ' bytCHontai 1 adds an area4 body-price row. bytCTaxDouble 0 puts the price and tax note
        ' side by side, while 1 stacks them. bytCStyle 0 puts the barcode below, any other value
        ' puts it in a right-hand column. Values other than 0 or 1 for the first two write no
        ' body, so the closing tags take slot 36.
        Select Case bytCHontai
            Case 0
                Select Case bytCTaxDouble
                    Case 0
                        If bytCStyle = 0 Then
                            ' The outer table draws the card border, with width bytCLine and
                            ' colour strCLineColor. The inner two-column table needs colspan 2 on
                            ' every full-width row.
                            astrHtml(intLoop) = "<table border=""" & bytCLine & """ bordercolor=""" & strCLineColor & """ cellspacing=""0"">" _
                                & "<tr><td class=""top"">" _
                                & "<div class=""card"">" _
                                & "<table class=""inside"" border=""0"" cellspacing=""0"">" _
                                & "<tr><td align=""" & strLogoAlign & """ colspan=""2"">" & strLogo & "</td></tr>" _
                                & "<tr><td class=""area1"" colspan=""2"">" & strGoodNum & "</td></tr>" _
                                & "<tr><td class=""area2"" colspan=""2"">" & strGoodName & "</td></tr>" _
                                & "<tr><td class=""area31"">" & strYMark & strKakaku & strYMarkAF & "</td>" _
                                & "<td class=""area33"">" & strZeikomi & "</td></tr>" _
                                & "<tr><td colspan=""2""><div align=""center"">" & strJanImg & "</div></td></tr>" _
                                & "<tr><td class=""area6"" colspan=""2"">" & strJanCode & "</td></tr>" _
                                & "</table></div></td></tr></table>"

                            ' The slot is advanced after the body line so the closing tags go into
                            ' the following slot.
                            intLoop = intLoop + 1
                        Else
                            ' The barcode column spans three rows: number, name and price. The
                            ' logo row therefore needs colspan 3 to cover both text columns and
                            ' the barcode column.
                            astrHtml(intLoop) = "<table border=""" & bytCLine & """ bordercolor=""" & strCLineColor & """ cellspacing=""0"">" _
                                & "<tr><td class=""top"">" _
                                & "<div class=""card"">" _
                                & "<table class=""inside"" border=""0"" cellspacing=""0"">" _
                                & "<tr><td align=""" & strLogoAlign & """ colspan=""3"">" & strLogo & "</td></tr>" _
                                & "<tr><td class=""area1"" colspan=""2"">" & strGoodNum & "</td>" _
                                & "<td rowspan=""3""><table border=""0"" cellspacing=""0"" width=""100%"">" _
                                & "<tr><td><div align=""center"">" & strJanImg & "</div></td></tr>" _
                                & "<tr><td class=""area6"">" & strJanCode & "</td></tr>" _
                                & "</table></td></tr>" _
                                & "<tr><td class=""area2"" colspan=""2"">" & strGoodName & "</td></tr>" _
                                & "<tr><td class=""area31"">" & strYMark & strKakaku & strYMarkAF & "</td>" _
                                & "<td class=""area33"">" & strZeikomi & "</td></tr>" _
                                & "</table></div></td></tr></table>"

                            intLoop = intLoop + 1
                        End If
                    Case 1
                        If bytCStyle = 0 Then
                            ' With stacked price and tax note the inner table has one column, so
                            ' no colspan is needed.
                            astrHtml(intLoop) = "<table border=""" & bytCLine & """ bordercolor=""" & strCLineColor & """ cellspacing=""0"">" _
                                & "<tr><td class=""top"">" _
                                & "<div class=""card"">" _
                                & "<table class=""inside"" border=""0"" cellspacing=""0"">" _
                                & "<tr><td align=""" & strLogoAlign & """>" & strLogo & "</td></tr>" _
                                & "<tr><td class=""area1"">" & strGoodNum & "</td></tr>" _
                                & "<tr><td class=""area2"">" & strGoodName & "</td></tr>" _
                                & "<tr><td class=""area31"">" & strYMark & strKakaku & strYMarkAF & "</td></tr>" _
                                & "<tr><td class=""area33"">" & strZeikomi & "</td></tr>" _
                                & "<tr><td><div align=""center"">" & strJanImg & "</div></td></tr>" _
                                & "<tr><td class=""area6"">" & strJanCode & "</td></tr>" _
                                & "</table></div></td></tr></table>"

                            intLoop = intLoop + 1
                        Else
                            ' Here the barcode column's rowspan of 4 covers number, name, price
                            ' and tax note. Adding or removing a row beside it means changing this
                            ' count.
                            astrHtml(intLoop) = "<table border=""" & bytCLine & """ bordercolor=""" & strCLineColor & """ cellspacing=""0"">" _
                                & "<tr><td class=""top"">" _
                                & "<div class=""card"">" _
                                & "<table class=""inside"" border=""0"" cellspacing=""0"">" _
                                & "<tr><td align=""" & strLogoAlign & """ colspan=""2"">" & strLogo & "</td></tr>" _
                                & "<tr><td class=""area1"">" & strGoodNum & "</td>" _
                                & "<td rowspan=""4""><table border=""0"" cellspacing=""0"" width=""100%"">" _
                                & "<tr><td><div align=""center"">" & strJanImg & "</div></td></tr>" _
                                & "<tr><td class=""area6"">" & strJanCode & "</td></tr>" _
                                & "</table></td></tr>" _
                                & "<tr><td class=""area2"">" & strGoodName & "</td></tr>" _
                                & "<tr><td class=""area31"">" & strYMark & strKakaku & strYMarkAF & "</td></tr>" _
                                & "<tr><td class=""area33"">" & strZeikomi & "</td></tr>" _
                                & "</table></div></td></tr></table>"

                            intLoop = intLoop + 1
                        End If
                End Select
            Case 1
                Select Case bytCTaxDouble
                    Case 0
                        If bytCStyle = 0 Then
                            ' Same as the side-by-side layout without body price, plus an area4
                            ' row spanning both columns between the tax line and the barcode.
                            astrHtml(intLoop) = "<table border=""" & bytCLine & """ bordercolor=""" & strCLineColor & """ cellspacing=""0"">" _
                                & "<tr><td class=""top"">" _
                                & "<div class=""card"">" _
                                & "<table class=""inside"" border=""0"" cellspacing=""0"">" _
                                & "<tr><td align=""" & strLogoAlign & """ colspan=""2"">" & strLogo & "</td></tr>" _
                                & "<tr><td class=""area1"" colspan=""2"">" & strGoodNum & "</td></tr>" _
                                & "<tr><td class=""area2"" colspan=""2"">" & strGoodName & "</td></tr>" _
                                & "<tr><td class=""area31"">" & strYMark & strKakaku & strYMarkAF & "</td>" _
                                & "<td class=""area33"">" & strZeikomi & "</td></tr>" _
                                & "<tr><td class=""area4"" colspan=""2"">" & strHontai & "</td></tr>" _
                                & "<tr><td colspan=""2""><div align=""center"">" & strJanImg & "</div></td></tr>" _
                                & "<tr><td class=""area6"" colspan=""2"">" & strJanCode & "</td></tr>" _
                                & "</table></div></td></tr></table>"

                            intLoop = intLoop + 1
                        Else
                            ' rowspan 4 covers number, name, price and body-price rows. The price
                            ' and tax note share one row here.
                            astrHtml(intLoop) = "<table border=""" & bytCLine & """ bordercolor=""" & strCLineColor & """ cellspacing=""0"">" _
                                & "<tr><td class=""top"">" _
                                & "<div class=""card"">" _
                                & "<table class=""inside"" border=""0"" cellspacing=""0"">" _
                                & "<tr><td align=""" & strLogoAlign & """ colspan=""3"">" & strLogo & "</td></tr>" _
                                & "<tr><td class=""area1"" colspan=""2"">" & strGoodNum & "</td>" _
                                & "<td rowspan=""4""><table border=""0"" cellspacing=""0"" width=""100%"">" _
                                & "<tr><td><div align=""center"">" & strJanImg & "</div></td></tr>" _
                                & "<tr><td class=""area6"">" & strJanCode & "</td></tr>" _
                                & "</table></td></tr>" _
                                & "<tr><td class=""area2"" colspan=""2"">" & strGoodName & "</td></tr>" _
                                & "<tr><td class=""area31"">" & strYMark & strKakaku & strYMarkAF & "</td>" _
                                & "<td class=""area33"">" & strZeikomi & "</td></tr>" _
                                & "<tr><td class=""area4"" colspan=""2"">" & strHontai & "</td></tr>" _
                                & "</table></div></td></tr></table>"

                            intLoop = intLoop + 1
                        End If
                    Case 1
                        If bytCStyle = 0 Then
                            ' Fully stacked single-column layout, with the body price just above
                            ' the barcode.
                            astrHtml(intLoop) = "<table border=""" & bytCLine & """ bordercolor=""" & strCLineColor & """ cellspacing=""0"">" _
                                & "<tr><td class=""top"">" _
                                & "<div class=""card"">" _
                                & "<table class=""inside"" border=""0"" cellspacing=""0"">" _
                                & "<tr><td align=""" & strLogoAlign & """>" & strLogo & "</td></tr>" _
                                & "<tr><td class=""area1"">" & strGoodNum & "</td></tr>" _
                                & "<tr><td class=""area2"">" & strGoodName & "</td></tr>" _
                                & "<tr><td class=""area31"">" & strYMark & strKakaku & strYMarkAF & "</td></tr>" _
                                & "<tr><td class=""area33"">" & strZeikomi & "</td></tr>" _
                                & "<tr><td class=""area4"">" & strHontai & "</td></tr>" _
                                & "<tr><td><div align=""center"">" & strJanImg & "</div></td></tr>" _
                                & "<tr><td class=""area6"">" & strJanCode & "</td></tr>" _
                                & "</table></div></td></tr></table>"

                            intLoop = intLoop + 1
                        Else
                            ' Five rows sit beside the barcode column here: number, name, price,
                            ' tax note and body price. That gives the largest rowspan.
                            astrHtml(intLoop) = "<table border=""" & bytCLine & """ bordercolor=""" & strCLineColor & """ cellspacing=""0"">" _
                                & "<tr><td class=""top"">" _
                                & "<div class=""card"">" _
                                & "<table class=""inside"" border=""0"" cellspacing=""0"">" _
                                & "<tr><td align=""" & strLogoAlign & """ colspan=""2"">" & strLogo & "</td></tr>" _
                                & "<tr><td class=""area1"">" & strGoodNum & "</td>" _
                                & "<td rowspan=""5""><table border=""0"" cellspacing=""0"" width=""100%"">" _
                                & "<tr><td><div align=""center"">" & strJanImg & "</div></td></tr>" _
                                & "<tr><td class=""area6"">" & strJanCode & "</td></tr>" _
                                & "</table></td></tr>" _
                                & "<tr><td class=""area2"">" & strGoodName & "</td></tr>" _
                                & "<tr><td class=""area31"">" & strYMark & strKakaku & strYMarkAF & "</td></tr>" _
                                & "<tr><td class=""area33"">" & strZeikomi & "</td></tr>" _
                                & "<tr><td class=""area4"">" & strHontai & "</td></tr>" _
                                & "</table></div></td></tr></table>"

                            intLoop = intLoop + 1
                        End If
                End Select
        End Select

        ' intLoop already points past the body line, so this is the final slot written.
        astrHtml(intLoop) = "</body></html>"

        ' Keeps the last index, because intLoop is reused as the write-loop counter.
        intLoop2 = intLoop

        ' HTMLFILE begins with a backslash, so strAppDataPath is expected without a trailing
        ' separator. The stored path is what ShowPreview later reopens.
        strSampleFileName = strAppDataPath & HTMLFILE

        ' Output mode creates the file or overwrites the previous preview on every call.
        FileOpen(intFileNum, strSampleFileName, OpenMode.Output)

        For intLoop = 1 To intLoop2
            PrintLine(intFileNum, astrHtml(intLoop))
            ' DoEvents keeps the form responsive during the write. It also lets other queued
            ' events run before the file is closed.
            System.Windows.Forms.Application.DoEvents()
        Next

        FileClose(intFileNum)
        ' The file is closed before navigating, so the browser reads the complete page.
        wbCPreView.Navigate(New System.Uri("file://" & strSampleFileName))

        Cursor.Current = Cursors.Default

        Exit Sub

        '----------------------------------------------------------
        'エラー処理部
        '----------------------------------------------------------
PrevHandle:
        ' The create button is re-enabled only when blnExistData is set, so an error here does not
        ' leave it disabled while data exists.
        If blnExistData Then
            cmd作成.Enabled = True
        End If

        Cursor.Current = Cursors.Default
        MsgBox("エラーが発生しました(MakeCPrevHtml)" & vbNewLine _
                & "エラー番号: " & Str(Err.Number) & vbNewLine _
                & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        ' Clearing Err keeps this error from being seen by later checks of Err in the same form.
        Err.Clear()

    End Sub


    Private Sub ShowPreview()

        On Error GoTo PrevHandle

        ' An empty path means MakeCPrevHtml has not produced a page yet, so there is nothing to
        ' show.
        If strSampleFileName <> "" Then
            wbCPreView.Navigate(New System.Uri("file://" & strSampleFileName))
        End If

        Exit Sub

        '----------------------------------------------------------
        'エラー処理部
        '----------------------------------------------------------
PrevHandle:
        ' The error is reported and cleared, so a failed navigation does not reach the caller.
        MsgBox("エラーが発生しました(CMain.ShowPreview)" & vbNewLine _
                & "エラー番号: " & Str(Err.Number) & vbNewLine _
                & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()

    End Sub


    Private Sub SetStartPos()

        '行数
        Dim sngHLine As Short

        '繰り返し用変数
        Dim intLoop As Short

        On Error GoTo Errhandle

        ' Unless both the row and column boxes hold numbers, the existing start-position list is
        ' left unchanged.
        If Not IsNumeric(cmbCountH.Text) Or Not IsNumeric(cmbCountW.Text) Then
            Exit Sub
        End If

        ' The number of positions is rows × columns, so 4 and 3 give entries "1" to "12". CShort
        ' rounds non-integer text to even, so "2.5" counts as 2. A product above 32767 raises an
        ' overflow that goes to Errhandle.
        sngHLine = CShort(cmbCountH.Text) * CShort(cmbCountW.Text)

        ' Clearing first keeps earlier entries from piling up when the counts change repeatedly.
        cmbStartPos.Items.Clear()

        For intLoop = 1 To sngHLine
            cmbStartPos.Items.Add(CStr(intLoop))
        Next

        ' The start position is reset to 1 after every rebuild, even when the count is zero and
        ' the list is empty.
        cmbStartPos.Text = CStr(1)

        Exit Sub

Errhandle:

        '作成ボタン
        If blnExistData Then


            ' Like MakeCPrevHtml, the error path re-enables the create button when blnExistData is
            ' set.
            cmd作成.Enabled = True
        End If

        Cursor.Current = Cursors.Default
        MsgBox("エラーが発生しました(frmNefuda.SetStartPos)" & vbNewLine _
                & "エラー番号: " & Str(Err.Number) & vbNewLine _
                & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Every handler below follows the same rule. A change counts as an edit only while
    ''' strCDesignName is non-empty, so settings changed before a design name exists never enable
    ''' the save menu.
    ''' </summary>
    Private Sub NUDCardHeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUDCardHeight.ValueChanged
        '値に変更があったら
        If strCDesignName <> "" Then
            '変更フラグを立てる
            blnDChanged = True
            '保存メニューを有効にする
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub NUDCardWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUDCardWidth.ValueChanged
        '値に変更があったら
        If strCDesignName <> "" Then
            '変更フラグを立てる
            blnDChanged = True
            '保存メニューを有効にする
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub NUDCardPaddingTop_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUDCardPaddingTop.ValueChanged
        '値に変更があったら
        If strCDesignName <> "" Then
            '変更フラグを立てる
            blnDChanged = True
            '保存メニューを有効にする
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub NUDCardPaddingBottom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUDCardPaddingBottom.ValueChanged
        '値に変更があったら
        If strCDesignName <> "" Then
            '変更フラグを立てる
            blnDChanged = True
            '保存メニューを有効にする
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub NUDCardPaddingLeft_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUDCardPaddingLeft.ValueChanged
        '値に変更があったら
        If strCDesignName <> "" Then
            '変更フラグを立てる
            blnDChanged = True
            '保存メニューを有効にする
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub NUDCardPaddingRight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUDCardPaddingRight.ValueChanged
        '値に変更があったら
        If strCDesignName <> "" Then
            '変更フラグを立てる
            blnDChanged = True
            '保存メニューを有効にする
            mnuCSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the option being cleared as well as the one being set. One switch
    ''' therefore runs both handlers, and both set the same flag.
    ''' </summary>
    Private Sub OptionStyle_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionStyle_0.CheckedChanged
        '値に変更があったら
        If strCDesignName <> "" Then
            '変更フラグを立てる
            blnDChanged = True
            '保存メニューを有効にする
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub OptionStyle_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionStyle_1.CheckedChanged
        '値に変更があったら
        If strCDesignName <> "" Then
            '変更フラグを立てる
            blnDChanged = True
            '保存メニューを有効にする
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub CheckCardHeight_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckCardHeight.CheckedChanged
        ' The height box is editable only while a fixed height is chosen, in line with
        ' bytCCardHeightStyle deciding whether MakeCPrevHtml emits a height at all.
        If CheckCardHeight.CheckState = CheckState.Checked Then
            NUDCardHeight.Enabled = True
        Else
            NUDCardHeight.Enabled = False
        End If
        '値に変更があったら
        If strCDesignName <> "" Then
            '変更フラグを立てる
            blnDChanged = True
            '保存メニューを有効にする
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub CheckCardWidth_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckCardWidth.CheckedChanged
        ' Same pairing for the width box and the fixed-width setting.
        If CheckCardWidth.CheckState = CheckState.Checked Then
            NUDCardWidth.Enabled = True
        Else
            NUDCardWidth.Enabled = False
        End If
        '値に変更があったら
        If strCDesignName <> "" Then
            '変更フラグを立てる
            blnDChanged = True
            '保存メニューを有効にする
            mnuCSave.Enabled = True
        End If
    End Sub


    Private Sub cmdCBorderColor_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCBorderColor_0.Click
        ' intWhichColor set to 6 tells the palette dialog which colour it is editing. The modal
        ' show means the lines below run only after the dialog closes, and they mark the design
        ' changed whatever was chosen there.
        intWhichColor = 6
        VB6.ShowForm(My.Forms.dlgPalete, VB6.FormShowConstants.Modal, Me)
        '値に変更があったら
        If strCDesignName <> "" Then
            '変更フラグを立てる
            blnDChanged = True
            '保存メニューを有効にする
            mnuCSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Toggling the border line marks the design changed under the same design-name rule as the
    ''' other handlers.
    ''' </summary>
    Private Sub CheckCLine_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckCLine.CheckedChanged
        '値に変更があったら
        If strCDesignName <> "" Then
            '変更フラグを立てる
            blnDChanged = True
            '保存メニューを有効にする
            mnuCSave.Enabled = True
        End If
    End Sub

End Class
