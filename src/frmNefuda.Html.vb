' Builds a printable HTML page of price tags from the form's current settings and per-tag arrays,
' and writes it to ctemp.html under strAppDataPath. MakeCHtml first turns the Japanese style,
' alignment, size and border settings into CSS fragments, then emits one style block whose classes
' every card shares. It then walks the tags in array order with a single running index, laying
' them out as pages of intCBunkatuH rows by intCBunkatuW cells. Each card's markup is chosen from
' bytCHontai, bytCTaxDouble, bytCStyle, bytCPrice and whether the price is numeric. All lines are
' collected in an array and written in one pass at the end; a runtime error anywhere ends in a
' message box.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
#Disable Warning BC42105 ' 関数がすべてのコード パスで値を返すわけではありません
#Disable Warning BC42106 ' 関数がすべてのコード パスで値を返すわけではありません
#Disable Warning BC42353 ' この 'Function' のすべてのコード パスで値が返されるとは限りません
Partial Friend Class frmNefuda
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Reads form-level fields (the strC and bytC settings, the tag arrays, intCBunkatuW,
    ''' intCBunkatuH, lngCount and strAppDataPath). It writes no form field back except
    ''' Cursor.Current and, on error, cmd作成.Enabled; its only product is the output file.
    ''' </summary>
    Private Sub MakeCHtml()
        Dim strSTempHtml() As String
        Dim strSFileName As String
        Dim strSCardWidth As String
        Dim strSCardHeight As String
        Dim strSPadding As String
        ' Slots 0 to 4 of these three arrays feed the CSS classes area1, area2, area31, area33 and
        ' area4 in that order.
        Dim strSFontStyle(4) As String
        Dim strSFontName(4) As String
        Dim strSFontAlign(4) As String
        Dim strSLine As String
        Dim strSWidth As String
        Dim strSTableWidth As String

        Dim strSLogoAlign As String
        Dim strSCardOver As String

        Dim i As Integer
        ' f counts pages, x counts rows within a page, b is the tag index across all pages, and y
        ' is the output-line index that also serves as the cell counter.
        Dim f, x, y, b As Integer

        Dim intSFF As Short

        ' Starting empty means an unrecognised logo setting yields align="" instead of a missing
        ' value.
        strSLogoAlign = ""

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Any runtime error from here on, such as a non-numeric card width in CShort, an index
        ' past an array's end or a file failure, jumps to MakeCHtml_Err.
        On Error GoTo MakeCHtml_Err

        '文字修飾
        For i = 0 To 4
            ' Builds the style, variant and weight parts of the CSS font shorthand, with a
            ' trailing space so the size can follow. A setting that matches no case leaves the
            ' slot Nothing, so the rule becomes just size and family.
            Select Case strCFontStyle(i)
                Case "太字"
                    strSFontStyle(i) = "normal normal bold "
                Case "斜体"
                    strSFontStyle(i) = "italic normal normal "
                Case "両方"
                    strSFontStyle(i) = "italic normal bold "
                Case "通常"
                    strSFontStyle(i) = "normal normal normal "
            End Select
        Next i

        'フォント
        For i = 0 To 4
            ' Quoting the family name keeps a name that contains spaces as one family in the CSS
            ' font shorthand.
            strSFontName(i) = """" & strCFontName(i) & """"
        Next i

        '文字位置
        For i = 0 To 4
            ' An unmatched alignment leaves the slot Nothing, which produces an empty text-align
            ' value in the style rule.
            Select Case strCFontAlign(i)
                Case "右"
                    strSFontAlign(i) = "right"
                Case "左"
                    strSFontAlign(i) = "left"
                Case "中央"
                    strSFontAlign(i) = "center"
            End Select
        Next i

        'ロゴ位置
        Select Case strCLogoAlign
            Case "右"
                strSLogoAlign = "right"
            Case "中央"
                strSLogoAlign = "center"
            Case "左"
                strSLogoAlign = "left"
        End Select

        '高さ(overflow)
        If bytCCardHeightStyle = 1 Then
            ' Fixed-height mode: the height is given in millimetres, and overflow:hidden clips
            ' text that runs past it so every card keeps the same size.
            strSCardHeight = "height:" & strCCardHeight & "mm;"
            strSCardOver = "overflow:hidden;"
        Else
            ' Free-height mode: no height is set, so each card grows with its content and overflow
            ' stays visible.
            strSCardHeight = ""
            strSCardOver = "overflow:visible;"
        End If

        '幅(カード・テーブル)
        If bytCCardWidthStyle = 1 Then
            ' Fixed-width mode makes the card div one millimetre narrower than its cell; for
            ' strCCardWidth "60" the div gets "width:59mm;" and td.top gets "width:60mm;". Because
            ' - binds tighter than &, the subtraction happens before concatenation.
            strSCardWidth = "width:" & CShort(strCCardWidth) - 1 & "mm;"
            strSWidth = "width:" & strCCardWidth & "mm;"
            strSTableWidth = ""
        Else
            ' Fluid mode lets the page tables span the full width and the cards fill their cells.
            strSCardWidth = "width:100%;"
            strSWidth = ""
            strSTableWidth = "width:100%;"
        End If

        'パディング
        strSPadding = "padding:" & strCPadding(0) & "mm " & strCPadding(3) & "mm " & strCPadding(1) & "mm " & strCPadding(2) & "mm;"

        '罫線(A4枠・テーブル)
        If bytCLine = 1 Then
            ' This one border string is reused by td.top, table.pagebreak and table.nobreak, so
            ' cells and page tables switch borders together.
            strSLine = "border-style:solid; border-width:1px; border-color:" & strCLineColor & ";"
        Else
            strSLine = "border-style:none;"
        End If

        '保存先
        intSFF = FreeFile()
        ' One array entry is one output line. The size must cover the header lines, plus per page
        ' the table open and close, plus per row "<tr>", W cells, one unset slot and "</tr>":
        ' six lines a card when a page holds one.
        ReDim strSTempHtml(lngCount * 6 + 256)

        '頭部の作成
        y = 1
        ' Slot 0 of the array is never filled; y names the slot being written, and the write loop
        ' at the end starts from 1.
        strSTempHtml(y) = "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01 Transitional//EN"">"

        y = y + 1
        strSTempHtml(y) = "<html>"

        y = y + 1
        strSTempHtml(y) = "<head>"

        y = y + 1
        ' Asks Internet Explorer-based renderers to lay the page out in IE7 mode.
        strSTempHtml(y) = "<meta http-equiv=""X-UA-Compatible"" content=""IE=EmulateIE7"">"

        y = y + 1
        ' Declares the system default ANSI encoding's web name as the page charset.
        strSTempHtml(y) = "<meta http-equiv=""content-type"" content=""text/html; charset=" & System.Text.Encoding.Default.WebName & """>"

        y = y + 1
        strSTempHtml(y) = "<meta http-equiv=""content-style-type"" content=""text/css"">"

        y = y + 1
        strSTempHtml(y) = "<title>はいぱー値札作成 EX" & ChrW(&H3000) & "貼付用値札</title>"

        y = y + 1
        strSTempHtml(y) = "<style type=""text/css""><!--"

        'テキストの定義
        y = y + 1
        ' Each text class spans three lines: the font shorthand (style, variant, weight, size,
        ' quoted family), then colour and alignment, then a white background.
        strSTempHtml(y) = "td.area1 {font:" & strSFontStyle(0) & strCFontSize(0) & " " & strSFontName(0) & ";"

        y = y + 1
        strSTempHtml(y) = "        color:" & strCFontColor(0) & "; text-align:" & strSFontAlign(0) & ";"

        y = y + 1
        strSTempHtml(y) = "        background-color:#ffffff;}"

        y = y + 1
        strSTempHtml(y) = "td.area2 {font:" & strSFontStyle(1) & strCFontSize(1) & " " & strSFontName(1) & ";"

        y = y + 1
        strSTempHtml(y) = "        color:" & strCFontColor(1) & "; text-align:" & strSFontAlign(1) & ";"

        y = y + 1
        strSTempHtml(y) = "        background-color:#ffffff;}"

        y = y + 1
        strSTempHtml(y) = "td.area31 {font:" & strSFontStyle(2) & strCFontSize(2) & " " & strSFontName(2) & ";"

        y = y + 1
        strSTempHtml(y) = "        color:" & strCFontColor(2) & "; text-align:" & strSFontAlign(2) & ";"

        y = y + 1
        strSTempHtml(y) = "        background-color:#ffffff;}"

        y = y + 1
        strSTempHtml(y) = "td.area33 {font:" & strSFontStyle(3) & strCFontSize(3) & " " & strSFontName(3) & ";"

        y = y + 1
        strSTempHtml(y) = "        color:" & strCFontColor(3) & "; text-align:" & strSFontAlign(3) & ";"

        y = y + 1
        strSTempHtml(y) = "        background-color:#ffffff;}"

        y = y + 1
        strSTempHtml(y) = "td.area4 {font:" & strSFontStyle(4) & strCFontSize(4) & " " & strSFontName(4) & ";"

        y = y + 1
        strSTempHtml(y) = "        color:" & strCFontColor(4) & "; text-align:" & strSFontAlign(4) & ";"

        y = y + 1
        strSTempHtml(y) = "        background-color:#ffffff;}"

        y = y + 1
        ' area6 holds the strCJanNum digits at a fixed 9pt, centred, and is not affected by any
        ' font setting.
        strSTempHtml(y) = "td.area6 {font-size:9pt;"

        y = y + 1
        strSTempHtml(y) = "        text-align:center;}"

        'テーブルの定義(共通)
        y = y + 1
        ' td.top is the class of every card cell on a page: top-aligned, bordered per bytCLine,
        ' and in fixed-width mode set to the full card width.
        strSTempHtml(y) = "td.top {vertical-align:top; " & strSLine & " " & strSWidth & "}"

        'カードの定義
        y = y + 1
        ' The div.card rule is opened here and closed on the next line, after margin, padding and
        ' overflow are appended.
        strSTempHtml(y) = "div.card {" & strSCardHeight & strSCardWidth

        'カードの大きさ
        y = y + 1
        ' CSS padding shorthand runs top, right, bottom, left, so strCPadding slots 0, 3, 1 and 2
        ' supply those sides in that order.
        strSTempHtml(y) = "        margin:0px;" & strSPadding & strSCardOver & "}"

        'ページ改行有りのテーブルの定義(共通)
        y = y + 1
        ' table.pagebreak is split over two lines like div.card; its closing brace follows
        ' table-layout and the table width.
        strSTempHtml(y) = "table.pagebreak {page-break-after:always; border-collapse:collapse; " & strSLine

        'ページ改行有りのテーブルの定義(共通)
        y = y + 1
        strSTempHtml(y) = "        table-layout:fixed;" & strSTableWidth & "}"

        'ページ改行無しのテーブルの定義(共通)
        y = y + 1
        ' table.nobreak matches table.pagebreak except that it does not force a new printed page
        ' after itself.
        strSTempHtml(y) = "table.nobreak {table-layout:fixed; border-collapse:collapse; " & strSLine & strSTableWidth & "}"

        y = y + 1
        strSTempHtml(y) = "--></style></head><body>"

        'データの入力
        y = y + 1
        ' b is reset once and then only advanced per card cell, so tags are consumed across pages
        ' in array order.
        b = 0
        ' The loop runs Int(lngCount / (W*H)) + 1 times. With 3 by 4 cells (12 per page) and 25
        ' tags, Int(2.08) is 2, so f runs 0 to 2 and produces three page tables.
        For f = 0 To CInt(Int(lngCount / (intCBunkatuW * intCBunkatuH)))
            ' Only full pages that more tags follow carry page-break-after. The last page uses
            ' nobreak, so no blank sheet follows it. For 25 tags, pages 1 and 2 break and page 3
            ' holds one tag; for 24, page 1 breaks and page 2 is the last.
            If (((f + 1) * (intCBunkatuH * intCBunkatuW)) < lngCount) Then
                strSTempHtml(y) = "<table class=""pagebreak"" cellspacing=""0"">"
                y = y + 1
            Else
                strSTempHtml(y) = "<table class=""nobreak"" cellspacing=""0"">"
                y = y + 1
            End If

            For x = 1 To intCBunkatuH
                ' Stops adding rows once every tag is placed, so the last page holds only the rows
                ' that start with a remaining tag.
                If b >= lngCount Then
                    Exit For
                End If

                strSTempHtml(y) = "<tr>"
                y = y + 1
                ' The line index doubles as the cell counter, so each card's markup lands on its
                ' own line. The end bound is fixed when the loop starts, and afterwards y sits one
                ' past the last cell.
                For y = y To y + intCBunkatuW - 1
                    ' A value outside 0 and 1 here, or in bytCTaxDouble, matches no case. The slot
                    ' is then left unset while b still advances.
                    Select Case bytCHontai
                        Case 0
                            Select Case bytCTaxDouble
                                Case 0
                                    ' bytCStyle 0 stacks the barcode under the text. Any other
                                    ' value puts the barcode and its digits in a right-hand column
                                    ' beside the text rows.
                                    If bytCStyle = 0 Then
                                        '通常
                                        If IsNumeric(strCPrice(b)) Then
                                            ' bytCPrice 1 writes strCYMark, the price and
                                            ' strCEnMark in area31 and strCZeikomi in area33. 0
                                            ' keeps both cells but leaves them empty.
                                            Select Case bytCPrice
                                                Case 1
                                                    '価格有り
                                                    strSTempHtml(y) = "<td class=""top"">" & "<div class=""card"">" & "<table width=""100%"" border=""0"" cellpadding=""0"">" & "<tr>" & "<td " & "align=""" & strSLogoAlign & """ colspan=""2"">" & strCLogoString & "</td>" & "</tr>" & "<tr>" & "<td class=""area1"" colspan=""2"">" & strCHinban(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area2"" colspan=""2"">" & strCHinmei(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area31"">" & strCYMark & strCPrice(b) & strCEnMark & "</td>" & "<td class=""area33"">" & strCZeikomi & "</td>" & "</tr>" & "<tr>" & "<td " & "colspan=""2"">" & "<div align=""center"">" & strCJanCode(b) & "</div>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area6"" colspan=""2"">" & strCJanNum(b) & "</td>" & "</tr>" & "</table>" & "</div>" & "</td>"
                                                Case 0
                                                    '価格なし
                                                    strSTempHtml(y) = "<td class=""top"">" & "<div class=""card"">" & "<table width=""100%"" border=""0"" cellpadding=""0"">" & "<tr>" & "<td " & "align=""" & strSLogoAlign & """ colspan=""2"">" & strCLogoString & "</td>" & "</tr>" & "<tr>" & "<td class=""area1"" colspan=""2"">" & strCHinban(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area2"" colspan=""2"">" & strCHinmei(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area31""></td>" & "<td class=""area33""></td>" & "</tr>" & "<tr>" & "<td " & "colspan=""2"">" & "<div align=""center"">" & strCJanCode(b) & "</div>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area6"" colspan=""2"">" & strCJanNum(b) & "</td>" & "</tr>" & "</table>" & "</div>" & "</td>"
                                            End Select
                                        Else
                                            ' A non-numeric price gives an empty card, but b still
                                            ' advances, so that tag still takes up a cell.
                                            strSTempHtml(y) = "<td class=""top""><div class=""card""></div></td>"
                                        End If
                                    Else
                                        'バーティカル
                                        If IsNumeric(strCPrice(b)) Then
                                            Select Case bytCPrice
                                                ' The logo spans three columns: price and
                                                ' strCZeikomi side by side, plus the barcode column.
                                                ' The barcode cell's rowspan of 3 covers the
                                                ' strCHinban, strCHinmei and price rows.
                                                Case 1
                                                    '価格有り
                                                    strSTempHtml(y) = "<td class=""top"">" & "<div class=""card"">" & "<table width=""100%"" border=""0"" cellpadding=""0"">" & "<tr>" & "<td " & "align=""" & strSLogoAlign & """ colspan=""3"">" & strCLogoString & "</td>" & "</tr>" & "<tr>" & "<td class=""area1"" colspan=""2"">" & strCHinban(b) & "</td>" & "<td rowspan=""3"">" & "<table border=""0"" cellspacing=""0"" width=""100%"">" & "<tr>" & "<td>" & "<div align=""center"">" & strCJanCode(b) & "</div>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area6"">" & strCJanNum(b) & "</td>" & "</tr>" & "</table>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area2"" colspan=""2"">" & strCHinmei(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area31"">" & strCYMark & strCPrice(b) & strCEnMark & "</td>" & "<td class=""area33"">" & strCZeikomi & "</td>" & "</tr>" & "</table>" & "</div>" & "</td>"
                                                Case 0
                                                    '価格なし
                                                    strSTempHtml(y) = "<td class=""top"">" & "<div class=""card"">" & "<table width=""100%"" border=""0"" cellpadding=""0"">" & "<tr>" & "<td " & "align=""" & strSLogoAlign & """ colspan=""3"">" & strCLogoString & "</td>" & "</tr>" & "<tr>" & "<td class=""area1"" colspan=""2"">" & strCHinban(b) & "</td>" & "<td rowspan=""3"">" & "<table border=""0"" cellspacing=""0"" width=""100%"">" & "<tr>" & "<td>" & "<div align=""center"">" & strCJanCode(b) & "</div>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area6"">" & strCJanNum(b) & "</td>" & "</tr>" & "</table>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area2"" colspan=""2"">" & strCHinmei(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area31""></td>" & "<td class=""area33""></td>" & "</tr>" & "</table>" & "</div>" & "</td>"
                                            End Select
                                        Else
                                            strSTempHtml(y) = "<td class=""top""><div class=""card""></div></td>"
                                        End If
                                    End If
                                ' bytCTaxDouble 1 puts the price and strCZeikomi on separate rows
                                ' in a single text column, so the stacked layouts need no colspan.
                                Case 1
                                    '価格とJANコードの間で改行
                                    If bytCStyle = 0 Then
                                        '通常
                                        If IsNumeric(strCPrice(b)) Then
                                            Select Case bytCPrice
                                                Case 1
                                                    '価格有り
                                                    strSTempHtml(y) = "<td class=""top"">" & "<div class=""card"">" & "<table width=""100%"" border=""0"" cellpadding=""0"">" & "<tr>" & "<td " & "align=""" & strSLogoAlign & """>" & strCLogoString & "</td>" & "</tr>" & "<tr>" & "<td class=""area1"">" & strCHinban(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area2"">" & strCHinmei(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area31"">" & strCYMark & strCPrice(b) & strCEnMark & "</td>" & "</tr>" & "<tr>" & "<td class=""area33"">" & strCZeikomi & "</td>" & "</tr>" & "<tr>" & "<td>" & "<div align=""center"">" & strCJanCode(b) & "</div>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area6"">" & strCJanNum(b) & "</td>" & "</tr>" & "</table>" & "</div>" & "</td>"
                                                Case 0
                                                    '価格なし
                                                    strSTempHtml(y) = "<td class=""top"">" & "<div class=""card"">" & "<table width=""100%"" border=""0"" cellpadding=""0"">" & "<tr>" & "<td " & "align=""" & strSLogoAlign & """>" & strCLogoString & "</td>" & "</tr>" & "<tr>" & "<td class=""area1"">" & strCHinban(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area2"">" & strCHinmei(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area31""></td>" & "</tr>" & "<tr>" & "<td class=""area33""></td>" & "</tr>" & "<tr>" & "<td>" & "<div align=""center"">" & strCJanCode(b) & "</div>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area6"">" & strCJanNum(b) & "</td>" & "</tr>" & "</table>" & "</div>" & "</td>"
                                            End Select
                                        Else
                                            strSTempHtml(y) = "<td class=""top""><div class=""card""></div></td>"
                                        End If
                                    Else
                                        'バーティカル
                                        If IsNumeric(strCPrice(b)) Then
                                            Select Case bytCPrice
                                                ' With price and strCZeikomi on separate rows, the
                                                ' barcode column spans four rows: strCHinban,
                                                ' strCHinmei, price and strCZeikomi.
                                                Case 1
                                                    '価格有り
                                                    strSTempHtml(y) = "<td class=""top"">" & "<div class=""card"">" & "<table width=""100%"" border=""0"" cellpadding=""0"">" & "<tr>" & "<td " & "align=""" & strSLogoAlign & """ colspan=""2"">" & strCLogoString & "</td>" & "</tr>" & "<tr>" & "<td class=""area1"">" & strCHinban(b) & "</td>" & "<td rowspan=""4"">" & "<table border=""0"" cellspacing=""0"" width=""100%"">" & "<tr>" & "<td>" & "<div align=""center"">" & strCJanCode(b) & "</div>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area6"">" & strCJanNum(b) & "</td>" & "</tr>" & "</table>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area2"">" & strCHinmei(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area31"">" & strCYMark & strCPrice(b) & strCEnMark & "</td>" & "</tr>" & "<tr>" & "<td class=""area33"">" & strCZeikomi & "</td>" & "</tr>" & "</table>" & "</div>" & "</td>"
                                                Case 0
                                                    '価格なし
                                                    strSTempHtml(y) = "<td class=""top"">" & "<div class=""card"">" & "<table width=""100%"" border=""0"" cellpadding=""0"">" & "<tr>" & "<td " & "align=""" & strSLogoAlign & """ colspan=""2"">" & strCLogoString & "</td>" & "</tr>" & "<tr>" & "<td class=""area1"">" & strCHinban(b) & "</td>" & "<td rowspan=""4"">" & "<table border=""0"" cellspacing=""0"" width=""100%"">" & "<tr>" & "<td>" & "<div align=""center"">" & strCJanCode(b) & "</div>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area6"">" & strCJanNum(b) & "</td>" & "</tr>" & "</table>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area2"">" & strCHinmei(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area31""></td>" & "</tr>" & "<tr>" & "<td class=""area33""></td>" & "</tr>" & "</table>" & "</div>" & "</td>"
                                            End Select
                                        Else
                                            strSTempHtml(y) = "<td class=""top""><div class=""card""></div></td>"
                                        End If
                                    End If
                            End Select
                        ' bytCHontai 1 adds an area4 row, "(本体価格:" & strCHontai(b) & "円)". It does
                        ' not consult bytCPrice, so a numeric price is always printed.
                        Case 1
                            Select Case bytCTaxDouble
                                Case 0
                                    If bytCStyle = 0 Then
                                        '通常
                                        If IsNumeric(strCPrice(b)) Then
                                            strSTempHtml(y) = "<td class=""top"">" & "<div class=""card"">" & "<table width=""100%"" border=""0"" cellpadding=""0"">" & "<tr>" & "<td " & "align=""" & strSLogoAlign & """ colspan=""2"">" & strCLogoString & "</td>" & "</tr>" & "<tr>" & "<td class=""area1"" colspan=""2"">" & strCHinban(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area2"" colspan=""2"">" & strCHinmei(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area31"">" & strCYMark & strCPrice(b) & strCEnMark & "</td>" & "<td class=""area33"">" & strCZeikomi & "</td>" & "</tr>" & "<tr>" & "<td class=""area4"" colspan=""2"">" & "(本体価格:" & strCHontai(b) & "円)" & "</td>" & "</tr>" & "<tr>" & "<td " & "colspan=""2"">" & "<div align=""center"">" & strCJanCode(b) & "</div>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area6"" colspan=""2"">" & strCJanNum(b) & "</td>" & "</tr>" & "</table>" & "</div>" & "</td>"
                                        Else
                                            strSTempHtml(y) = "<td class=""top""><div class=""card""></div></td>"
                                        End If
                                    Else
                                        'バーティカル
                                        If IsNumeric(strCPrice(b)) Then
                                            ' Here rowspan 4 covers strCHinban, strCHinmei, the
                                            ' price row and the area4 row.
                                            strSTempHtml(y) = "<td class=""top"">" & "<div class=""card"">" & "<table width=""100%"" border=""0"" cellpadding=""0"">" & "<tr>" & "<td " & "align=""" & strSLogoAlign & """ colspan=""3"">" & strCLogoString & "</td>" & "</tr>" & "<tr>" & "<td class=""area1"" colspan=""2"">" & strCHinban(b) & "</td>" & "<td rowspan=""4"">" & "<table border=""0"" cellspacing=""0"" width=""100%"">" & "<tr>" & "<td>" & "<div align=""center"">" & strCJanCode(b) & "</div>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area6"">" & strCJanNum(b) & "</td>" & "</tr>" & "</table>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area2"" colspan=""2"">" & strCHinmei(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area31"">" & strCYMark & strCPrice(b) & strCEnMark & "</td>" & "<td class=""area33"">" & strCZeikomi & "</td>" & "</tr>" & "<tr>" & "<td class=""area4"" colspan=""2"">" & "(本体価格:" & strCHontai(b) & "円)" & "</td>" & "</tr>" & "</table>" & "</div>" & "</td>"
                                        Else
                                            strSTempHtml(y) = "<td class=""top""><div class=""card""></div></td>"
                                        End If
                                    End If
                                Case 1
                                    '価格とJANコードの間で改行
                                    If bytCStyle = 0 Then
                                        '通常
                                        If IsNumeric(strCPrice(b)) Then
                                            strSTempHtml(y) = "<td class=""top"">" & "<div class=""card"">" & "<table width=""100%"" border=""0"" cellpadding=""0"">" & "<tr>" & "<td " & "align=""" & strSLogoAlign & """>" & strCLogoString & "</td>" & "</tr>" & "<tr>" & "<td class=""area1"">" & strCHinban(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area2"">" & strCHinmei(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area31"">" & strCYMark & strCPrice(b) & strCEnMark & "</td>" & "</tr>" & "<tr>" & "<td class=""area33"">" & strCZeikomi & "</td>" & "</tr>" & "<tr>" & "<td class=""area4"">" & "(本体価格:" & strCHontai(b) & "円)" & "</td>" & "</tr>" & "<tr>" & "<td>" & "<div align=""center"">" & strCJanCode(b) & "</div>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area6"">" & strCJanNum(b) & "</td>" & "</tr>" & "</table>" & "</div>" & "</td>"
                                        Else
                                            strSTempHtml(y) = "<td class=""top""><div class=""card""></div></td>"
                                        End If
                                    Else
                                        'バーティカル
                                        If IsNumeric(strCPrice(b)) Then
                                            ' The stacked vertical card with the area4 row has
                                            ' five text rows beside the barcode, hence rowspan 5.
                                            strSTempHtml(y) = "<td class=""top"">" & "<div class=""card"">" & "<table width=""100%"" border=""0"" cellpadding=""0"">" & "<tr>" & "<td " & "align=""" & strSLogoAlign & """ colspan=""2"">" & strCLogoString & "</td>" & "</tr>" & "<tr>" & "<td class=""area1"">" & strCHinban(b) & "</td>" & "<td rowspan=""5"">" & "<table border=""0"" cellspacing=""0"" width=""100%"">" & "<tr>" & "<td>" & "<div align=""center"">" & strCJanCode(b) & "</div>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area6"">" & strCJanNum(b) & "</td>" & "</tr>" & "</table>" & "</td>" & "</tr>" & "<tr>" & "<td class=""area2"">" & strCHinmei(b) & "</td>" & "</tr>" & "<tr>" & "<td class=""area31"">" & strCYMark & strCPrice(b) & strCEnMark & "</td>" & "</tr>" & "<tr>" & "<td class=""area33"">" & strCZeikomi & "</td>" & "</tr>" & "<tr>" & "<td class=""area4"">" & "(本体価格:" & strCHontai(b) & "円)" & "</td>" & "</tr>" & "</table>" & "</div>" & "</td>"
                                        Else
                                            strSTempHtml(y) = "<td class=""top""><div class=""card""></div></td>"
                                        End If
                                    End If
                            End Select
                    End Select
                    ' Advanced once per cell on every branch, including empty cards, so cards fill
                    ' each page left to right and top to bottom in array order.
                    b = b + 1
                    ' Lets the form repaint and handle input while a long tag list is processed.
                    System.Windows.Forms.Application.DoEvents()
                Next y
                y = y + 1
                strSTempHtml(y) = "</tr>"
                y = y + 1
            Next x
            ' Closes the page table after its rows, whether or not any rows were written.
            strSTempHtml(y) = "</table>"
            y = y + 1
        Next f
        ' The body and html close on the last filled slot, which becomes the final index to write.
        strSTempHtml(y) = "</body></html>"

        ' f is free after the page loop and now holds the last array index to write.
        f = y

        'テンポラリファイルの作成
        strSFileName = strAppDataPath & "\ctemp.html"
        ' Output mode creates the file or truncates an existing one, so each run replaces the
        ' previous ctemp.html.
        FileOpen(intSFF, strSFileName, OpenMode.Output)

        For y = 1 To f
            ' Writes each array entry as one text line, in index order from 1 to f.
            PrintLine(intSFF, strSTempHtml(y))
            System.Windows.Forms.Application.DoEvents()
        Next
        ' The file is closed only on the success path; the error handler does not close it.
        FileClose(intSFF)

        Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
MakeCHtml_Err:
        ' Re-enables cmd作成 only while blnExistData is set.
        If blnExistData Then
            cmd作成.Enabled = True
        End If
        Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Str puts a leading space before a positive error number, so it sits apart from its
        ' label.
        MsgBox("エラーが発生しました(MakeCHtml)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        ' Clears the error so the sub returns without raising it to the caller.
        Err.Clear()
    End Sub
End Class
