' Builds an HTML preview of a price tag from a fixed sample item and the shared tag settings, then
' writes it to tempprev.html in the application data folder. MakePreviewHtml first turns each
' setting into a text fragment: header, logo, price and tax note, alias, barcode, currency marks
' and CSS values. It then appends the page line by line into an array and writes the array out,
' leaving the file path in strSampleFileName. Every input is module or form state read at call
' time; nothing is passed in or returned, and failures end in a message box.
Imports System.Drawing.Printing
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmTanafuda
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Reads the byte flags, curTax, the style arrays and the radio buttons as they stand when
	''' called, so callers set those first and then call this to refresh the file. Any exception,
	''' including a non-numeric card width or running past the end of strS, is caught below.
	''' </summary>
	Private Sub MakePreviewHtml()
		Dim intFileNum As Short
		' Page lines go in strS from index 1, and index 0 stays unused. The page now fills 55 of
		' the 60 usable slots, so adding more than five lines means enlarging the array.
		Dim strS(60) As String
		Dim i, intMaxLine As Integer
		Dim strAreaFont(6) As String
		Dim strAreaFontName(6) As String
		Dim strAreaAlign(5) As String
		Dim strLogoAlign As String = ""
		Dim strCardPadding As String
		Dim strCardWidth As String
		Dim strCardHeight As String
		Dim strCardOverflow As String
		Dim strCardbodyWidth As String
		Dim strLogoSize As String = ""
		Dim strHeadString As String = ""
		Dim strBackColor As String = ""
		Dim strGoodNum As String = ""
		Dim strGoodName As String = ""
		Dim strPrice As String = ""
		Dim strZeikomi As String = ""
		Dim strAlt As String = ""
		Dim strBarCode As String = ""
		Dim strJanNum As String = ""
		Dim strSoeji As String = ""
		Dim strEn As String = ""
		Cursor.Current = Cursors.WaitCursor
		
		Try
			'-------------------------------------------------------------------------------
			'a.ヘッダーの有無
			Select Case bytHeader
				' A flag value outside the listed cases keeps the empty defaults, here and in the
				' other flag switches.
				Case 1
					strHeadString = mdlCapricorn.strHeadString
					strBackColor = strBackColorH
				Case 0
					strHeadString = ""
					strBackColor = "#FFFFFF"
			End Select
			'b.ロゴの有無
			Select Case bytLogo
				' The image is sized to lngLogoWidth by lngLogoHeight, not to its own dimensions.
				Case 1 : strLogoSize = "<IMG SRC=""" & strLogoName & """ width=""" & CStr(lngLogoWidth) & """ height=""" & CStr(lngLogoHeight) & """>"
				Case 0 : strLogoSize = ""
			End Select
			'c.商品番号の有無
			Select Case bytGoodNum
				Case 1 : strGoodNum = "SMPL12345"
				Case 0 : strGoodNum = ""
			End Select
			'd.商品名の表示
			strGoodName = "サンプル商品"
			
			'e.価格表示
			Select Case bytZeikomi
				' Tax-inclusive display. bytIndicate 0 treats 2350 as the body price and adds tax;
				' 1 treats 2350 as already including tax. bytKirisute picks truncation, rounding
				' or rounding up.
				Case 1 'Zei
					Select Case bytIndicate
						Case 0 'Wa
							Select Case bytKirisute
								Case 0 'KIRISUTE
									' With curTax at 0.05 the amount is 2467.5: truncating gives
									' 2,467, adding 0.5 gives 2,468 and adding 0.99 also gives
									' 2,468.
									strPrice = VB6.Format(Int(CInt("2350") * (1 + curTax)), "#,##0")
								Case 1 'SISYAGONYU
									strPrice = VB6.Format(Int(CInt("2350") * (1 + curTax) + 0.5), "#,##0")
								Case 2 'SURI AGE
									strPrice = VB6.Format(Int(CInt("2350") * (1 + curTax) + 0.99), "#,##0")
							End Select
						Case 1 'Hon
							' The sample already includes tax, so it is shown unchanged as 2,350.
							strPrice = VB6.Format("2350", "#,##0")
					End Select
					' bytTaxStyle picks the note under the price: nothing, the rate, the body
					' price, the tax included, or both body price and tax.
					Select Case bytTaxStyle
						Case 0 'No
							strZeikomi = ""
						Case 1 'Tax
							' The rate prints as a percentage with up to two decimals, so 0.08
							' shows as 8 and 0.085 as 8.5.
							strZeikomi = "(税込 " & Format(curTax * 100, "###,###,##0.##") & "%)"
						Case 2 'Huku
							Select Case bytIndicate
								Case 0 'Wa
									strZeikomi = "(本体価格 " & VB6.Format("2350", "#,##0") & "円)"
								Case 1 'Hon
									' Backs the body price out of the displayed price by dividing
									' by 1 + curTax and rounding up, the same division used for
									' the tax-exclusive body price further down.
									strZeikomi = "(本体価格 " & VB6.Format(Int(CInt(strPrice) / (1 + curTax) + 0.99), "#,##0") & "円)"
							End Select
						Case 3 'Utiharai
							Select Case bytIndicate
								Case 0 'Wa
									If bytKirisute = 0 Then
										' The tax is 2350 × curTax with the same rounding choice
										' as the price. At 0.05 that is 117.5, shown as 117 when
										' truncating and 118 otherwise, matching the 2,467 or
										' 2,468 above.
										strZeikomi = "(うち消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt("2350") * curTax), "#,##0") & "円)"
									ElseIf bytKirisute = 1 Then
										strZeikomi = "(うち消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt("2350") * curTax + 0.5), "#,##0") & "円)"
									Else
										strZeikomi = "(うち消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt("2350") * curTax + 0.99), "#,##0") & "円)"
									End If
								Case 1 'Hon
									' The included tax is the displayed price less the body price
									' computed as in the note above, so the two add back to the
									' shown price.
									strZeikomi = "(うち消費税 " & VB6.Format(CInt(strPrice) - Int(CInt(strPrice) / (1 + curTax) + 0.99), "#,##0") & "円)"
							End Select
						Case 4 'Betu
							Select Case bytIndicate
								Case 0 'Wa
									If bytKirisute = 0 Then
										strZeikomi = "(本体価格 " & VB6.Format("2350", "#,##0") & "円、消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt("2350") * curTax), "#,##0") & "円)"
									ElseIf bytKirisute = 1 Then
										strZeikomi = "(本体価格 " & VB6.Format("2350", "#,##0") & "円、消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt("2350") * curTax + 0.5), "#,##0") & "円)"
									Else
										strZeikomi = "(本体価格 " & VB6.Format("2350", "#,##0") & "円、消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt("2350") * curTax + 0.99), "#,##0") & "円)"
									End If
								Case 1 'Hon
									strZeikomi = "(本体価格 " & VB6.Format(Int(CInt(strPrice) / (1 + curTax) + 0.99), "#,##0") & "円、消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(CInt(strPrice) - Int(CInt(strPrice) / (1 + curTax) + 0.99), "#,##0") & "円)"
							End Select
					End Select
				' Tax-exclusive display. The note style comes from the radio buttons on the form
				' instead of bytTaxStyle, and the price shown is the body price.
				Case 0 'Hi
					Select Case bytIndicate
						Case 0 'Wa
							strPrice = VB6.Format("2350", "#,##0")
						Case 1 'Hon
							' Treats the sample as tax-inclusive and shows the rounded-up body
							' price, e.g. 2137 at 10%. The tax below is the sample less that
							' price, 213.
							strPrice = VB6.Format((Int(CInt("2350") / (1 + curTax) + 0.99)), "#,##0")
					End Select
					' The buttons are tested in this order and the first checked one wins; with
					' none checked the note stays empty.
					If RadioButton5.Checked = True Then
						strZeikomi = ""
					ElseIf RadioButton3.Checked = True Then
						strZeikomi = "(別途消費税 " & Format(curTax * 100, "###,###,##0.##") & "%)"
					ElseIf RadioButton1.Checked = True Then
						Select Case bytIndicate
							Case 0 'Wa
								If bytKirisute = 0 Then
									strZeikomi = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt("2350") * curTax), "#,##0") & "円"
								ElseIf bytKirisute = 1 Then
									strZeikomi = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt("2350") * curTax + 0.5), "#,##0") & "円"
								Else
									strZeikomi = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt("2350") * curTax + 0.99), "#,##0") & "円"
								End If
							Case 1 'Hon
								' The tax is the sample less the body price shown above, so body
								' plus tax returns exactly 2350.
								strZeikomi = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(CInt("2350") - CInt(strPrice), "#,##0") & "円"
						End Select
					ElseIf RadioButton2.Checked = True Then
						Select Case bytIndicate
							Case 0 'Wa
								If bytKirisute = 0 Then
									' The backslash is the yen sign in the shift_jis page declared
									' below on Japanese Windows.
									strZeikomi = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% \" & VB6.Format(Int(CInt("2350") * curTax), "#,##0")
								ElseIf bytKirisute = 1 Then
									strZeikomi = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% \" & VB6.Format(Int(CInt("2350") * curTax + 0.5), "#,##0")
								Else
									strZeikomi = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% \" & VB6.Format(Int(CInt("2350") * curTax + 0.99), "#,##0")
								End If
							Case 1 'Hon
								strZeikomi = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% \" & VB6.Format(CInt("2350") - CInt(strPrice), "#,##0")
						End Select
					ElseIf RadioButton4.Checked = True Then
						Select Case bytIndicate
							Case 0 'Wa
								If bytKirisute = 0 Then
									' Shows the tax-inclusive total beside the body price. 2350 +
									' 2350 × curTax is truncated, rounded or rounded up the same
									' way as on the tax-inclusive side.
									strZeikomi = "税込価格 " & VB6.Format((Int(CInt("2350") + CInt("2350") * curTax)), "#,##0") & "円"
								ElseIf bytKirisute = 1 Then
									strZeikomi = "税込価格 " & VB6.Format((Int(CInt("2350") + (CInt("2350") * curTax + 0.5))), "#,##0") & "円"
								Else
									strZeikomi = "税込価格 " & VB6.Format((Int(CInt("2350") + (CInt("2350") * curTax + 0.99))), "#,##0") & "円"
								End If
							Case 1 'Hon
								' When the sample is taken as tax-inclusive, the total is the
								' sample itself.
								strZeikomi = "税込価格 " & VB6.Format((Int(CInt("2350"))), "#,##0") & "円"
						End Select
					ElseIf RadioButton6.Checked = True Then
						Select Case bytIndicate
							Case 0 'Wa
								If bytKirisute = 0 Then
									strZeikomi = "税込価格 \" & VB6.Format((Int(CInt("2350") + CInt("2350") * curTax)), "#,##0")
								ElseIf bytKirisute = 1 Then
									strZeikomi = "税込価格 \" & VB6.Format((Int(CInt("2350") + (CInt("2350") * curTax + 0.5))), "#,##0")
								Else
									strZeikomi = "税込価格 \" & VB6.Format((Int(CInt("2350") + (CInt("2350") * curTax + 0.99))), "#,##0")
								End If
							Case 1 'Hon
								strZeikomi = "税込価格 \" & VB6.Format((Int(CInt("2350"))), "#,##0")
						End Select
					End If
			End Select
			'f.別名の表示
			Select Case bytAlt
				' Value 2 and any other value leave the alias empty.
				Case 1 : strAlt = "(株)さんぷる"
				Case 2 : strAlt = ""
			End Select
			
			'g.バーコードの表示
			Select Case bytBarCode
				Case 1 'Mi
					' GetBarCodeIMG turns the 13-digit sample code into markup for the barcode
					' cell at height intJanImageHeight. The digits under it appear only when
					' bytJanNumber is 1.
					strBarCode = GetBarCodeIMG("4567891234540", intJanImageHeight)
					Select Case bytJanNumber
						Case 1 'Hyoji
							strJanNum = "4567891234540"
						Case 0 'hituyou nai
							strJanNum = ""
					End Select
				Case 0 'Nasi
					strBarCode = ""
					strJanNum = ""
			End Select
			'h.Ymark
			
			Select Case bytYMark
				' Value 0 puts a yen sign in the cell before the price and a full-width space in
				' the cell after it; value 1 does the reverse, with 円 after.
				Case 0 'Yen_Mae
					strSoeji = "\"
					strEn = "　"
				Case 1 'En_Uisd
					strEn = "円"
					strSoeji = "　"
				' Value 2 leaves both mark cells empty.
				Case 2 'Huyou
			End Select
			
			'エリアのスタイル
			For i = 0 To 6
				' Maps each stored style label (bold, italic, both, normal) to the style, variant
				' and weight words that open a CSS font shorthand; size and family are appended in
				' the style sheet. An unknown label leaves Nothing, which concatenates as empty.
				' Slot 6 serves the currency-mark cells.
				Select Case strMFontStyle(i)
					Case "太字" : strAreaFont(i) = "normal normal bold "
					Case "斜体" : strAreaFont(i) = "italic normal normal "
					Case "両方" : strAreaFont(i) = "italic normal bold "
					Case "通常" : strAreaFont(i) = "normal normal normal "
				End Select
			Next 
			'エリアのフォント名
			For i = 0 To 6
				strAreaFontName(i) = vbWQ & strMFontName(i) & vbWQ
			Next 
			'エリアの行頭揃え
			For i = 0 To 5
				' Only six alignments are used; the currency-mark cells on either side of the
				' price get fixed alignment in the style sheet instead.
				Select Case strMFontAlign(i)
					Case "右" : strAreaAlign(i) = "right"
					Case "左" : strAreaAlign(i) = "left"
					Case "中央" : strAreaAlign(i) = "center"
				End Select
			Next 
			'ロゴの行頭揃え
			Select Case mdlCapricorn.strLogoAlign
				Case "右" : strLogoAlign = "right"
				Case "中央" : strLogoAlign = "center"
				Case "左" : strLogoAlign = "left"
			End Select
			'縦サイズ指定
			If bytCardHeightStyle = 1 Then
				strCardHeight = "height:" & mdlCapricorn.strCardHeight & "mm;"
				strCardOverflow = "overflow:hidden;"
			Else
				strCardHeight = ""
				strCardOverflow = "overflow:visible;"
			End If
			'幅指定
			If bytCardWidthStyle = 1 Then
				' The div gets one millimetre less than the set width, while the outer cell gets
				' the full width. Subtraction binds tighter than &, so "60" yields width:59mm;.
				' CShort throws on a non-numeric width, which ends in the Catch block.
				strCardWidth = "width:" & CShort(mdlCapricorn.strCardWidth) - 1 & "mm;"
				strCardbodyWidth = "width:" & mdlCapricorn.strCardWidth & "mm;"
			Else
				strCardWidth = "width:100%;"
				strCardbodyWidth = ""
			End If
			'余白指定
			strCardPadding = "padding:" & mdlCapricorn.strCardPadding(0) & "mm " & mdlCapricorn.strCardPadding(3) & "mm " & mdlCapricorn.strCardPadding(1) & "mm " & mdlCapricorn.strCardPadding(2) & "mm;"
			'----------------------------HTMLテキスト書き込み-----------------------------------
			intFileNum = FreeFile
			' Each line is stored at i and then i is advanced, except for the closing tag, so i
			' ends as the last used index.
			i = 1
			strS(i) = "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01 Transitional//EN"">"
			i = i + 1
			strS(i) = "<html>"
			i = i + 1
			strS(i) = "<head>"
			i = i + 1
			' Asks a compatible browser engine to use its IE7 emulation mode for this page.
			strS(i) = "<meta http-equiv=""X-UA-Compatible"" content=""IE=EmulateIE7"">"
			i = i + 1
			' The declared charset is the web name of the system's default ANSI encoding.
			strS(i) = "<meta http-equiv=""content-type"" content=""text/html; charset=" & System.Text.Encoding.Default.WebName & """>"
			i = i + 1
			strS(i) = "<meta http-equiv=""content-style-type"" content=""text/css"">"
			i = i + 1
			strS(i) = "<title>はいぱー値札作成 EX</title>"
			i = i + 1
			strS(i) = "<style type=""text/css""><!--"
			i = i + 1
			strS(i) = "table.card {width:100%;}"
			i = i + 1
			strS(i) = "table.inside {width:100%;"
			i = i + 1
			strS(i) = "        border-style:none;}"
			i = i + 1
			strS(i) = "td.area0 {font:" & strAreaFont(0) & strMFontSize(0) & " " & strAreaFontName(0) & ";"
			i = i + 1
			strS(i) = "        color:" & strMFontColor(0) & ";"
			i = i + 1
			strS(i) = "        text-align:" & strAreaAlign(0) & ";"
			i = i + 1
			strS(i) = "        background-color:" & strBackColor & ";}"
			i = i + 1
			strS(i) = "td.area1 {font:" & strAreaFont(1) & strMFontSize(1) & " " & strAreaFontName(1) & ";"
			i = i + 1
			strS(i) = "        color:" & strMFontColor(1) & ";"
			i = i + 1
			strS(i) = "        text-align:" & strAreaAlign(1) & ";"
			i = i + 1
			strS(i) = "        background-color:" & strBackColorB & ";}"
			i = i + 1
			strS(i) = "td.area2 {font:" & strAreaFont(2) & strMFontSize(2) & " " & strAreaFontName(2) & ";"
			i = i + 1
			strS(i) = "        color:" & strMFontColor(2) & ";"
			i = i + 1
			strS(i) = "        text-align:" & strAreaAlign(2) & ";"
			i = i + 1
			strS(i) = "        background-color:" & strBackColorB & ";}"
			i = i + 1
			' The price row has three cells: area30 holds the leading mark, area31 the number and
			' area32 the trailing mark. Both mark cells use font slot 6 and the price colour from
			' slot 3, and are aligned right and left so the marks sit against the number.
			strS(i) = "td.area30 {font:" & strAreaFont(6) & strMFontSize(6) & " " & strAreaFontName(6) & ";"
			i = i + 1
			strS(i) = "        color:" & strMFontColor(3) & ";"
			i = i + 1
			strS(i) = "        text-align:right;"
			i = i + 1
			strS(i) = "        background-color:" & strBackColorB & ";}"
			i = i + 1
			strS(i) = "td.area31 {font:" & strAreaFont(3) & strMFontSize(3) & " " & strAreaFontName(3) & ";"
			i = i + 1
			strS(i) = "        color:" & strMFontColor(3) & ";"
			i = i + 1
			strS(i) = "        text-align:" & strAreaAlign(3) & ";"
			i = i + 1
			strS(i) = "        background-color:" & strBackColorB & ";}"
			i = i + 1
			strS(i) = "td.area32 {font:" & strAreaFont(6) & strMFontSize(6) & " " & strAreaFontName(6) & ";"
			i = i + 1
			strS(i) = "        color:" & strMFontColor(3) & ";"
			i = i + 1
			strS(i) = "        text-align:left;"
			i = i + 1
			strS(i) = "        background-color:" & strBackColorB & ";}"
			i = i + 1
			strS(i) = "td.area4 {font:" & strAreaFont(4) & strMFontSize(4) & " " & strAreaFontName(4) & ";"
			i = i + 1
			strS(i) = "        color:" & strMFontColor(4) & ";"
			i = i + 1
			strS(i) = "        text-align:" & strAreaAlign(4) & ";"
			i = i + 1
			strS(i) = "        background-color:" & strBackColorB & ";}"
			i = i + 1
			strS(i) = "td.area5 {font:" & strAreaFont(5) & strMFontSize(5) & " " & strAreaFontName(5) & ";"
			i = i + 1
			strS(i) = "        color:" & strMFontColor(5) & ";"
			i = i + 1
			strS(i) = "        text-align:" & strAreaAlign(5) & ";"
			i = i + 1
			strS(i) = "        background-color:" & strBackColorB & ";}"
			i = i + 1
			strS(i) = "td.area6 {font-size:10pt;"
			i = i + 1
			strS(i) = "        text-align:center;}"
			i = i + 1
			strS(i) = "td.top {vertical-align:top;}"
			i = i + 1
			' This second td.top rule repeats the vertical alignment and adds the body width,
			' which is empty unless a fixed width is set.
			strS(i) = "td.top {vertical-align:top; " & strCardbodyWidth & "}"
			i = i + 1
			strS(i) = "div.card {" & strCardHeight & strCardWidth
			i = i + 1
			' strCardPadding is listed in the order 0, 3, 1, 2 against CSS top, right, bottom,
			' left, so slot 3 is the right edge and slot 2 the left.
			strS(i) = "        margin:0px;" & strCardPadding & strCardOverflow
			i = i + 1
			strS(i) = "        border-style:" & strWakuStyle & ";"
			i = i + 1
			strS(i) = "        border-width:" & strWakuWidth & "pt;"
			i = i + 1
			strS(i) = "        border-color:" & strWakuColor & ";}"
			i = i + 1
			strS(i) = "--></style></head><body>"
			i = i + 1
			' bytStyle 0 stacks every item in a three-column table, with the barcode and its
			' digits in rows of their own.
			If bytStyle = 0 Then
				'暦部分無し
				strS(i) = "<table border=""" & bytLine & """ bordercolor=""" & strLineColor & """ cellspacing=""0""><tr><td class=""top""><div class=""card""><table class=""card"" cellspacing=""0""><tr>" & "<td><table class=""inside"" cellspacing=""0""><tr><td class=""area0"" colspan=""3"">" & strHeadString & "</td></tr><tr>" & "<td align=""" & strLogoAlign & """ colspan=""3"">" & strLogoSize & "</td></tr><tr>" & "<td class=""area1"" colspan=""3"">" & strGoodNum & "</td></tr><tr>" & "<td class=""area2"" colspan=""3"">" & strGoodName & "</td></tr><tr>" & "<td class=""area30"">" & strSoeji & "</td><td class=""area31"">" & strPrice & "</td><td class=""area32"">" & strEn & "</td></tr><tr>" & "<td class=""area4"" colspan=""3"">" & strZeikomi & "</td></tr><tr>" & "<td class=""area5"" colspan=""3"">" & strAlt & "</td></tr><tr>" & "<td colspan=""3""><div align=""center"">" & strBarCode & "</div></td></tr><tr>" & "<td class=""area6"" colspan=""3"">" & strJanNum & "</td></tr></table></td></tr></table></div></td></tr></table>"
				i = i + 1
			Else
				'暦部分あり
				strS(i) = "<table border=""" & bytLine & """ bordercolor=""" & strLineColor & """ cellspacing=""0""><tr><td class=""top""><div class=""card""><table class=""card"" cellspacing=""0""><tr>" & "<td><table class=""inside"" cellspacing=""0""><tr><td class=""area0"" colspan=""4"">" & strHeadString & "</td></tr><tr>" & "<td align=""" & strLogoAlign & """ colspan=""4"">" & strLogoSize & "</td></tr><tr>" & "<td class=""area1"" colspan=""4"">" & strGoodNum & "</td></tr><tr>" & "<td class=""area2"" colspan=""4"">" & strGoodName & "</td></tr><tr>" & "<td class=""area30"">" & strSoeji & "</td><td class=""area31"">" & strPrice & "</td><td class=" & """area32"">" & strEn & "</td><td><div align=""center"">" & strBarCode & "</div></td></tr><tr>" & "<td class=""area4"" colspan=""3"">" & strZeikomi & "</td><td class=""area6"">" & strJanNum & "</td></tr><tr>" & "<td class=""area5"" colspan=""4"">" & strAlt & "</td></tr></table>" & "</td></tr></table></div></td></tr></table>"
				i = i + 1
			End If
			strS(i) = "</body></html>"
			'-------------------------------------------------------------------------------
			intMaxLine = i
			strSampleFileName = strAppDataPath & "\tempprev.html"
			
			' Output mode creates or truncates the file, so each call replaces the previous
			' preview; PrintLine ends each entry with a line break.
			FileOpen(intFileNum, strSampleFileName, OpenMode.Output)
			For i = 1 To intMaxLine
				PrintLine(intFileNum, strS(i))
				' DoEvents lets the form repaint between lines while the wait cursor shows.
				System.Windows.Forms.Application.DoEvents()
			Next 
			
			FileClose(intFileNum)
			Cursor.Current = Cursors.Default
			Exit Sub
		Catch ex As Exception
			' The message text uses Err.Number and Err.Description, which Visual Basic fills from
			' the caught exception.
			Cursor.Current = Cursors.Default
			MsgBox("エラーが発生しました(frmTanafuda.MakePreviewHtml)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
			
			' Closes the file in case it was opened before the failure; Err.Clear runs even if
			' that close throws.
			Try
				FileClose(intFileNum)
			Finally
				Err.Clear()
			End Try
			Exit Sub
		End Try
	End Sub
	
End Class
