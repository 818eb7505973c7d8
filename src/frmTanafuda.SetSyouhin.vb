Imports Microsoft.VisualBasic.Compatibility

Partial Class frmTanafuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the per-tag arrays from frmMain.ListView1 using the current settings. The shared
    ''' header, logo and currency-mark strings are set here too. Only checked rows are used when any
    ''' row is checked, and all rows otherwise.
    ''' </summary>
    Private Sub SetSyouhin()
        ' Everything here runs inside one Try. The settings read below decide what lands in the
        ' arrays: bytHeader, bytLogo, bytZeikomi, bytIndicate, bytKirisute, bytTaxStyle,
        ' bytTaxStyle2, bytAlt, bytBarCode, bytJanNumber, bytYMark, curTax, intDummyPos,
        ' intBunkatsuW and intJanImageHeight. Columns 1 to 5 of frmMain.ListView1 decide it too.
        ' All of these must hold their final values before this method is called.
        Try

            ' The wait cursor stays on through both fill loops, including their DoEvents calls. It
            ' is put back only after the currency marks are set.
            Windows.Forms.Cursor.Current = Cursors.WaitCursor   'カーソルをビジー状態にする
            ' Counts the checked rows. blnChecked then decides whether only checked rows or the
            ' whole list is printed.
            lngCount = 0

            ' The same counter i drives the counting loop, the blank-slot loop and whichever fill
            ' loop runs.
            Dim i As Integer
            ' blnChecked is cleared on every call. Without this, checks from an earlier run could
            ' send an unchecked list down the checked-row branch.
            blnChecked = False
            ' The With block reads the main form's list directly, so its rows and check marks at
            ' this moment are what gets filled.
            With frmMain.ListView1
                ' Every row is visited and none is skipped, so lngCount ends as the exact number
                ' of checked rows.
                For i = 0 To .Items.Count - 1
                    If .Items(i).Checked Then
                        ' blnChecked is set on the first checked row and is never reset inside the
                        ' loop.
                        blnChecked = True
                        lngCount = lngCount + 1
                    End If
                Next i
            End With

            ' Example: 10 rows with 3 checked and intDummyPos 2 give lngCount 5. With none
            ' checked, the same list gives 12.
            If blnChecked = False Then              'チェックなしの時
                ' Nothing is checked, so every row gets a tag. Both branches add intDummyPos for
                ' the leading blank positions.
                lngCount = frmMain.ListView1.Items.Count + intDummyPos
            Else                                    'チェックありの時
                ' lngCount only sizes the arrays. The fill loops below run over the list's rows,
                ' not up to lngCount.
                lngCount = lngCount + intDummyPos
            End If

            ' Each array's upper bound is lngCount + intBunkatsuW, so it holds one more slot than
            ' that. Slots past the last product are not filled here and stay Nothing, as ReDim
            ' without Preserve leaves them.
            ReDim strHinban(lngCount + intBunkatsuW)
            ' All seven arrays get the same bound, so one index j names one tag across every
            ' array. Example: lngCount 5 and intBunkatsuW 2 give bound 7, which is slots 0 to 7.
            ReDim strHinmei(lngCount + intBunkatsuW)
            ' strKakaku is written first for each row and then read back by the tax-note cases.
            ' The price must therefore be stored before the note is built.
            ReDim strKakaku(lngCount + intBunkatsuW)
            ReDim strZeihyouji(lngCount + intBunkatsuW)
            ' strSonota holds column 4 or an empty string, depending on bytAlt.
            ReDim strSonota(lngCount + intBunkatsuW)
            ' strJanCode holds whatever GetBarCodeIMG returns for the row's column 5 text.
            ReDim strJanCode(lngCount + intBunkatsuW)
            ' strJanNum holds the raw column 5 text, which is shown with the barcode.
            ReDim strJanNum(lngCount + intBunkatsuW)

            ' The first intDummyPos slots are set to empty strings so the tags start that many
            ' positions in. Product rows are written from index intDummyPos onward.
            If intDummyPos > 0 Then
                ' Example: intDummyPos 2 blanks slots 0 and 1, and the first product goes to slot
                ' 2.
                For i = 0 To intDummyPos - 1
                    ' These leading slots get empty strings, while slots past the last product
                    ' stay Nothing, so the two kinds of unused slot hold different values.
                    strHinban(i) = ""
                    strHinmei(i) = ""
                    strKakaku(i) = ""
                    strZeihyouji(i) = ""
                    strSonota(i) = ""
                    strJanCode(i) = ""
                    strJanNum(i) = ""
                Next i
            End If

            ' Only 0 and 1 are handled. Any other bytHeader keeps the previous strSaleString and
            ' strSaleBColor.
            Select Case bytHeader
                ' Case 1 shows the header, taking its text from strHeadString and its colour from
                ' strBackColorH.
                Case 1
                    strSaleString = strHeadString
                    strSaleBColor = strBackColorH
                Case 0
                    ' Case 0 gives the header no text and a white background.
                    strSaleString = ""
                    strSaleBColor = "#FFFFFF"
            End Select

            ' bytLogo decides whether strLogoString carries an image tag. Any value other than 0
            ' or 1 keeps the previous strLogoString.
            Select Case bytLogo
                Case 1
                    ' Builds an HTML IMG tag that points at the logo file, with its width and
                    ' height quoted. Example: width 120 gives width="120".
                    strLogoString = "<IMG SRC=" & vbWQ & "file://" & strLogoName & vbWQ & " width=" & vbWQ & lngLogoWidth & vbWQ & " height=" & vbWQ & lngLogoHeight & vbWQ & ">"
                    ' Turns Windows path separators into forward slashes for the file URL. Only
                    ' the path part of this string contains backslashes.
                    strLogoString = Replace(strLogoString, "\", "/")
                Case 0
                    strLogoString = ""
            End Select

            ' Both branches below apply the same per-row rules. They differ only in which rows
            ' they take, and so in how j relates to i.
            With frmMain.ListView1
                ' blnChecked was set by the counting loop above, so this choice matches the way
                ' lngCount was sized.
                If blnChecked Then
                    '商品リストがチェックされている時
                    Dim j As Integer = intDummyPos
                    ' i walks every row, but j moves only when a checked row is written.
                    For i = 0 To .Items.Count - 1
                        If .Items(i).Checked Then
                            ' bytGoodNum 1 copies column 1 and 0 stores an empty string. Any other
                            ' value leaves the slot Nothing.
                            Select Case bytGoodNum
                                Case 1
                                    strHinban(j) = .Items(i).SubItems(1).Text           '品番セット
                                Case 0
                                    strHinban(j) = ""
                            End Select

                            ' Column 2 is always copied. There is no setting that blanks the name.
                            strHinmei(j) = .Items(i).SubItems(2).Text           '品名セット

                            '価格の設定
                            Select Case bytZeikomi
                                ' Case 1 produces the price with tax included. bytIndicate says
                                ' what column 3 holds. With 0 it is the base price, and tax is
                                ' added to it. With 1 it is already the final price and only gets
                                ' separators.
                                Case 1

                                    Select Case bytIndicate
                                        ' CInt rounds a fractional entry to the nearest whole
                                        ' number, with halves going to even, before tax is
                                        ' applied. So 98.5 becomes 98 and 99.5 becomes 100.
                                        Case 0
                                            '値引き指定
                                            If IsNumeric(.Items(i).SubItems(3).Text) Then
                                                Select Case bytKirisute
                                                    Case 0
                                                        ' bytKirisute picks the rounding of the tax-added
                                                        ' price. Int floors, so Case 0 drops the fraction.
                                                        ' Any value other than 0, 1 or 2 leaves strKakaku(j)
                                                        ' unset.
                                                        strKakaku(j) = VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * (1 + curTax)), "#,##0")
                                                    Case 1
                                                        ' Adding 0.5 before Int rounds half up. Example with
                                                        ' curTax 0.1: 105 gives 115.5, which becomes 116;
                                                        ' truncation (Case 0) gives 115.
                                                        strKakaku(j) = VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * (1 + curTax) + 0.5), "#,##0")
                                                    Case 2
                                                        ' Adding 0.99 before Int rounds up any fraction
                                                        ' above 0.01, and a smaller fraction is dropped.
                                                        ' Example with curTax 0.1: 98 gives 107.8, which
                                                        ' becomes 108; truncation gives 107.
                                                        strKakaku(j) = VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * (1 + curTax) + 0.99), "#,##0")
                                                End Select
                                            Else
                                                ' A non-numeric entry becomes "0". The tax-note
                                                ' cases below read that "0" as a cue to write their
                                                ' zero note.
                                                strKakaku(j) = "0"
                                            End If

                                        ' Column 3 already holds the final price, so no tax is
                                        ' applied and only separators are added. For example,
                                        ' "1100" becomes "1,100".
                                        Case 1
                                            '本体価格
                                            If IsNumeric(.Items(i).SubItems(3).Text) Then
                                                strKakaku(j) = VB6.Format(.Items(i).SubItems(3).Text, "#,##0")
                                            Else
                                                strKakaku(j) = "0"
                                            End If
                                    End Select

                                    ' bytTaxStyle picks the note shown in this mode. Values
                                    ' outside 0 to 4 leave strZeihyouji(j) as ReDim left it.
                                    Select Case bytTaxStyle             '税込価格の時           
                                        Case 0
                                            strZeihyouji(j) = ""                '何もしない
                                        Case 1
                                            ' curTax is a fraction, and this shows it as a percent
                                            ' with up to two decimals. Example: 0.1 gives "10" and
                                            ' 0.085 gives "8.5".
                                            strZeihyouji(j) = "(税込 " & Format(curTax * 100, "###,###,##0.##") & "%)"
                                        Case 2
                                            '(本体価格　＊＊＊円)
                                            If IsNumeric(strKakaku(j)) Then
                                                ' strKakaku(j) holds formatted text such as "1,100".
                                                ' A zero or non-numeric price was stored as "0", and
                                                ' that "0" selects the zero note.
                                                If strKakaku(j) <> "0" Then
                                                    ' bytIndicate decides the base price shown. With 0
                                                    ' it is the entered text; with 1 it must be worked
                                                    ' back from the final price.
                                                    Select Case bytIndicate
                                                        Case 0
                                                            ' With bytIndicate 0 the base price shown is the
                                                            ' entered text itself, not a recomputed value.
                                                            strZeihyouji(j) = "(本体価格 " & VB6.Format(.Items(i).SubItems(3).Text, "#,##0") & "円)"
                                                        Case 1
                                                            ' The base price is worked back from the
                                                            ' tax-included price, always rounding up a fraction
                                                            ' above 0.01, whatever bytKirisute says. Example
                                                            ' with curTax 0.1: 110 gives 100 and 108 gives 99.
                                                            strZeihyouji(j) = "(本体価格 " & VB6.Format(Int(CInt(strKakaku(j)) / (1 + curTax) + 0.99), "#,##0") & "円)"
                                                    End Select

                                                Else
                                                    ' This branch is reached for a "0" price, which
                                                    ' covers zero and non-numeric entries alike.
                                                    strZeihyouji(j) = "(本体価格 0円)"
                                                End If
                                            Else
                                                ' The same zero note is used when strKakaku(j) is
                                                ' not numeric.
                                                strZeihyouji(j) = "(本体価格 0円)"
                                            End If

                                        ' Case 3 shows only the tax part, together with the rate.
                                        Case 3
                                            '(うち消費税 ％ ***円)

                                            If IsNumeric(strKakaku(j)) Then
                                                ' Only the exact text "0" takes the zero note. A
                                                ' price such as "1,100" takes the computed path.
                                                If strKakaku(j) <> "0" Then
                                                    Select Case bytIndicate
                                                        Case 0
                                                            ' The tax amount is rounded with the same
                                                            ' bytKirisute rule as the price above. Example with
                                                            ' curTax 0.1 and 98 entered: 9.8 gives 9, 10 or 10.
                                                            If bytKirisute = 0 Then
                                                                strZeihyouji(j) = "(うち消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax), "#,##0") & "円)"
                                                            ElseIf bytKirisute = 1 Then
                                                                strZeihyouji(j) = "(うち消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.5), "#,##0") & "円)"
                                                            Else
                                                                strZeihyouji(j) = "(うち消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.99), "#,##0") & "円)"
                                                            End If
                                                        Case 1
                                                            ' Here the tax is the tax-included price minus the
                                                            ' worked-back base price, so base plus tax always
                                                            ' equals the shown price. Example: 108 gives 108 -
                                                            ' 99 = 9.
                                                            strZeihyouji(j) = "(うち消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(CInt(strKakaku(j)) - Int(CInt(strKakaku(j)) / (1 + curTax) + 0.99), "#,##0") & "円)"
                                                    End Select

                                                Else
                                                    ' The zero note here ends with a trailing space,
                                                    ' unlike the computed notes above it.
                                                    strZeihyouji(j) = "(うち消費税 0円) "
                                                End If
                                            Else
                                                strZeihyouji(j) = "(うち消費税 0円) "
                                            End If

                                        ' This case has no branch for a non-numeric strKakaku(j).
                                        ' That cannot arise here, because strKakaku(j) is always
                                        ' formatted numeric text or "0" in this block.
                                        Case 4
                                            If IsNumeric(strKakaku(j)) Then
                                                If strKakaku(j) <> "0" Then
                                                    Select Case bytIndicate
                                                        ' This case combines the base-price note and the tax
                                                        ' note. Example with curTax 0.1, 98 entered and
                                                        ' bytKirisute 1: (本体価格 98円、消費税 10% 10円).
                                                        Case 0
                                                            If bytKirisute = 0 Then
                                                                strZeihyouji(j) = "(本体価格 " & VB6.Format(.Items(i).SubItems(3).Text, "#,##0") & "円、消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax), "#,##0") & "円)"
                                                            ElseIf bytKirisute = 1 Then
                                                                strZeihyouji(j) = "(本体価格 " & VB6.Format(.Items(i).SubItems(3).Text, "#,##0") & "円、消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.5), "#,##0") & "円)"
                                                            Else
                                                                strZeihyouji(j) = "(本体価格 " & VB6.Format(.Items(i).SubItems(3).Text, "#,##0") & "円、消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.99), "#,##0") & "円)"
                                                            End If
                                                        ' Base and tax are both worked back from the final
                                                        ' price. Example with curTax 0.1 and 108 entered:
                                                        ' (本体価格 99円、消費税 10% 9円).
                                                        Case 1
                                                            strZeihyouji(j) = "(本体価格 " & VB6.Format(Int(CInt(strKakaku(j)) / (1 + curTax) + 0.99), "#,##0") & "円、消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(CInt(strKakaku(j)) - Int(CInt(strKakaku(j)) / (1 + curTax) + 0.99), "#,##0") & "円)"
                                                    End Select

                                                Else
                                                    ' One zero note covers both parts, and it also ends
                                                    ' with a trailing space.
                                                    strZeihyouji(j) = "(本体価格 0円、消費税 0円) "
                                                End If
                                            End If
                                    End Select

                                ' In the tax-excluded mode a price that is not a number counts as 0,
                                ' as above. A value outside the Integer range ends in the Catch block.
                                Case 0
                                    ' In Case 0, bytIndicate keeps the same meaning. With 0,
                                    ' column 3 is the base price and is shown as it is. With 1,
                                    ' column 3 is the final price, and the base is worked back
                                    ' from it and shown.
                                    Select Case bytIndicate
                                        Case 0
                                            '値引き指定
                                            strKakaku(j) = VB6.Format(.Items(i).SubItems(3).Text, "#,##0")

                                        ' Example with curTax 0.1: 1100 entered gives Int(1000 +
                                        ' 0.99) = 1,000, and 105 gives Int(95.45 + 0.99) = 96.
                                        Case 1
                                            '本体価格
                                            If IsNumeric(.Items(i).SubItems(3).Text) Then
                                                strKakaku(j) = VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) / (1 + curTax) + 0.99), "#,##0")
                                            Else
                                                strKakaku(j) = "0"
                                            End If
                                    End Select

                                    ' bytTaxStyle2 picks the note shown in this mode. Values
                                    ' outside 0 to 5 leave strZeihyouji(j) unset.
                                    Select Case bytTaxStyle2            '税抜価格の時
                                        Case 0
                                            strZeihyouji(j) = ""                '何もしない
                                        ' Example: curTax 0.08 gives (別途消費税 8%).
                                        Case 1
                                            strZeihyouji(j) = "(別途消費税 " & Format(curTax * 100, "###,###,##0.##") & "%)"
                                        ' Case 2 appends the tax amount, followed by 円. If
                                        ' strKakaku(j) is not numeric, this case writes no note
                                        ' and the slot keeps its ReDim value.
                                        Case 2
                                            '＋消費税 ？？ ％ ＊＊＊円
                                            If IsNumeric(strKakaku(j)) Then
                                                If strKakaku(j) <> "0" Then
                                                    Select Case bytIndicate
                                                        Case 0
                                                            If bytKirisute = 0 Then
                                                                ' Example with curTax 0.1 and 250 entered: the tax
                                                                ' is 25 under all three rounding modes, giving ＋消費税
                                                                ' 10% 25円.
                                                                strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax), "#,##0") & "円"
                                                            ElseIf bytKirisute = 1 Then
                                                                strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.5), "#,##0") & "円"
                                                            Else
                                                                strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.99), "#,##0") & "円"
                                                            End If
                                                        Case 1
                                                            ' The tax is the entered tax-included price minus
                                                            ' the stored base. CInt reads the formatted base
                                                            ' text, for example "1,000".
                                                            strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(CInt(.Items(i).SubItems(3).Text) - CInt(strKakaku(j)), "#,##0") & "円"
                                                    End Select

                                                Else
                                                    ' This branch is reached when the stored price is
                                                    ' exactly "0".
                                                    strZeihyouji(j) = "＋消費税 0円"
                                                End If
                                            End If

                                        ' Case 3 matches Case 2, except that the amount follows a
                                        ' backslash instead of being followed by 円.
                                        Case 3
                                            '＋消費税 ？？ ％ ＊＊＊円
                                            If IsNumeric(strKakaku(j)) Then
                                                If strKakaku(j) <> "0" Then
                                                    Select Case bytIndicate
                                                        Case 0
                                                            If bytKirisute = 0 Then
                                                                ' The backslash is written as the currency mark
                                                                ' before the amount, the same mark strYMark uses
                                                                ' when bytYMark is 0.
                                                                strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% \" & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax), "#,##0")
                                                            ElseIf bytKirisute = 1 Then
                                                                strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% \" & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.5), "#,##0")
                                                            Else
                                                                strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% \" & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.99), "#,##0")
                                                            End If
                                                        ' Example with curTax 0.1: 1100 entered with the
                                                        ' stored base "1,000" gives ＋消費税 10% \100.
                                                        Case 1
                                                            strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% \" & VB6.Format(CInt(.Items(i).SubItems(3).Text) - CInt(strKakaku(j)), "#,##0")
                                                    End Select

                                                Else
                                                    strZeihyouji(j) = "＋消費税 \0"
                                                End If
                                            End If

                                        ' Case 4 shows the tax-included price as a note beside the
                                        ' tax-excluded price.
                                        Case 4
                                            '税込価格(税込表示)
                                            If IsNumeric(strKakaku(j)) Then
                                                If strKakaku(j) <> "0" Then
                                                    Select Case bytIndicate
                                                        Case 0
                                                            If bytKirisute = 0 Then
                                                                ' The tax-included price is the base plus the
                                                                ' rounded tax in one Int. Example with curTax 0.1
                                                                ' and 98 entered: 107.8 gives 107, 108 or 108 by
                                                                ' bytKirisute.
                                                                strZeihyouji(j) = "税込価格  " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) + (CInt(.Items(i).SubItems(3).Text) * curTax)), "#,##0") & "円"
                                                            ElseIf bytKirisute = 1 Then
                                                                strZeihyouji(j) = "税込価格  " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) + (CInt(.Items(i).SubItems(3).Text) * curTax + 0.5)), "#,##0") & "円"
                                                            Else
                                                                strZeihyouji(j) = "税込価格  " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) + (CInt(.Items(i).SubItems(3).Text) * curTax + 0.99)), "#,##0") & "円"
                                                            End If
                                                        Case 1
                                                            ' The back-calculated base is multiplied up again
                                                            ' and truncated, ignoring bytKirisute. Example: 108
                                                            ' entered gives base 99, then 108.9, which becomes
                                                            ' 108.
                                                            strZeihyouji(j) = "税込価格  " & VB6.Format(Int(CInt(strKakaku(j)) * (1 + curTax)), "#,##0") & "円"
                                                    End Select

                                                Else
                                                    strZeihyouji(j) = "税込価格 0円"
                                                End If
                                            End If

                                        ' Case 5 matches Case 4, except that a backslash comes
                                        ' before the amount and 円 is dropped.
                                        Case 5
                                            '税込価格(￥付)
                                            If IsNumeric(strKakaku(j)) Then
                                                If strKakaku(j) <> "0" Then
                                                    Select Case bytIndicate
                                                        Case 0
                                                            If bytKirisute = 0 Then
                                                                strZeihyouji(j) = "税込価格  \" & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) + (CInt(.Items(i).SubItems(3).Text) * curTax)), "#,##0")
                                                            ElseIf bytKirisute = 1 Then
                                                                strZeihyouji(j) = "税込価格  \" & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) + (CInt(.Items(i).SubItems(3).Text) * curTax + 0.5)), "#,##0")
                                                            Else
                                                                strZeihyouji(j) = "税込価格  \" & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) + (CInt(.Items(i).SubItems(3).Text) * curTax + 0.99)), "#,##0")
                                                            End If
                                                        ' Example with curTax 0.1: base "99" gives 税込価格
                                                        ' \108, because 99 × 1.1 = 108.9 is truncated.
                                                        Case 1
                                                            strZeihyouji(j) = "税込価格  \" & VB6.Format(Int(CInt(strKakaku(j)) * (1 + curTax)), "#,##0")
                                                    End Select

                                                Else
                                                    strZeihyouji(j) = "税込価格 \0"
                                                End If
                                            End If


                                    End Select

                            End Select

                            ' Only 1 and 2 are handled. Any other bytAlt leaves strSonota(j) as
                            ' ReDim left it.
                            Select Case bytAlt                                  '商品番号の選択
                                Case 1                                          '別名
                                    strSonota(j) = .Items(i).SubItems(4).Text
                                Case 2
                                    strSonota(j) = ""
                            End Select

                            Select Case bytBarCode
                                Case 1
                                    ' The JAN code text in column 5 is passed with
                                    ' intJanImageHeight, and the result is stored as this tag's
                                    ' barcode.
                                    strJanCode(j) = GetBarCodeIMG(.Items(i).SubItems(5).Text, intJanImageHeight)        'JANコードイメージをセット
                                    ' The barcode number is printed only when both bytBarCode and
                                    ' bytJanNumber are 1.
                                    Select Case bytJanNumber
                                        Case 1
                                            strJanNum(j) = .Items(i).SubItems(5).Text
                                        Case 0
                                            strJanNum(j) = ""
                                    End Select
                                ' With bytBarCode 0, both the image and the number are empty,
                                ' whatever bytJanNumber says.
                                Case 0
                                    strJanCode(j) = ""
                                    strJanNum(j) = ""
                            End Select

                            ' j advances only for checked rows, so the filled slots follow each
                            ' other without gaps after the leading blanks.
                            j = j + 1
                        End If

                        ' DoEvents lets the form repaint and respond while a long list is
                        ' processed. It runs for every row, checked or not.
                        Windows.Forms.Application.DoEvents()       '処理を渡す
                    Next i

                Else
                    '商品リストがチェックされていない時
                    Dim j As Integer = intDummyPos
                    ' Every row is used, so j is always i + intDummyPos. The rules below match the
                    ' checked-row branch above.
                    For i = 0 To .Items.Count - 1

                        ' Here slot j always equals i + intDummyPos. With intDummyPos 2, row 0
                        ' fills slot 2 and row 5 fills slot 7.
                        Select Case bytGoodNum
                            Case 1
                                strHinban(j) = .Items(i).SubItems(1).Text           '品番セット
                            Case 0
                                strHinban(j) = ""
                        End Select

                        strHinmei(j) = .Items(i).SubItems(2).Text           '品名セット

                        '価格の設定
                        Select Case bytZeikomi
                            ' The price and note rules repeat the checked branch step for step. A
                            ' change to either branch needs the same change in the other to keep
                            ' the two outputs alike.
                            Case 1

                                Select Case bytIndicate
                                    Case 0
                                        '値引き指定
                                        If IsNumeric(.Items(i).SubItems(3).Text) Then
                                            Select Case bytKirisute
                                                Case 0
                                                    ' Same rounding as the checked-row branch. Example
                                                    ' with curTax 0.1: 105 gives 115, 116 or 116 for
                                                    ' bytKirisute 0, 1 or 2.
                                                    strKakaku(j) = VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * (1 + curTax)), "#,##0")
                                                Case 1
                                                    strKakaku(j) = VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * (1 + curTax) + 0.5), "#,##0")
                                                Case 2
                                                    strKakaku(j) = VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * (1 + curTax) + 0.99), "#,##0")
                                            End Select
                                        Else
                                            ' Non-numeric input again stores "0", which the note
                                            ' cases below read as the zero case.
                                            strKakaku(j) = "0"
                                        End If

                                    ' Example: "2480" is stored as "2,480", with no tax applied.
                                    Case 1
                                        '本体価格
                                        If IsNumeric(.Items(i).SubItems(3).Text) Then
                                            strKakaku(j) = VB6.Format(.Items(i).SubItems(3).Text, "#,##0")
                                        Else
                                            strKakaku(j) = "0"
                                        End If
                                End Select

                                ' Values of bytTaxStyle outside 0 to 4 leave the note as ReDim
                                ' left it.
                                Select Case bytTaxStyle             '税込価格の時           
                                    Case 0
                                        strZeihyouji(j) = ""                '何もしない
                                    ' Example: curTax 0.1 gives (税込 10%).
                                    Case 1
                                        strZeihyouji(j) = "(税込 " & Format(curTax * 100, "###,###,##0.##") & "%)"
                                    ' Case 2 prints the base price. With bytIndicate 0 the base is
                                    ' the entered text; with 1 it is worked back from the stored
                                    ' price.
                                    Case 2
                                        '(本体価格　＊＊＊円)
                                        If IsNumeric(strKakaku(j)) Then
                                            If strKakaku(j) <> "0" Then
                                                Select Case bytIndicate
                                                    Case 0
                                                        strZeihyouji(j) = "(本体価格 " & VB6.Format(.Items(i).SubItems(3).Text, "#,##0") & "円)"
                                                    Case 1
                                                        ' Worked-back base price, rounding up, as in the
                                                        ' checked-row branch. Example: 108 gives 99.
                                                        strZeihyouji(j) = "(本体価格 " & VB6.Format(Int(CInt(strKakaku(j)) / (1 + curTax) + 0.99), "#,##0") & "円)"
                                                End Select

                                            Else
                                                strZeihyouji(j) = "(本体価格 0円)"
                                            End If
                                        Else
                                            strZeihyouji(j) = "(本体価格 0円)"
                                        End If

                                    ' Case 3 prints only the tax part. Example with curTax 0.1,
                                    ' bytIndicate 0 and 250 entered: (うち消費税 10% 25円).
                                    Case 3
                                        '(うち消費税 ％ ***円)

                                        If IsNumeric(strKakaku(j)) Then
                                            If strKakaku(j) <> "0" Then
                                                Select Case bytIndicate
                                                    Case 0
                                                        If bytKirisute = 0 Then
                                                            strZeihyouji(j) = "(うち消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax), "#,##0") & "円)"
                                                        ElseIf bytKirisute = 1 Then
                                                            strZeihyouji(j) = "(うち消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.5), "#,##0") & "円)"
                                                        Else
                                                            strZeihyouji(j) = "(うち消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.99), "#,##0") & "円)"
                                                        End If
                                                    Case 1
                                                        ' The tax is the shown price minus the worked-back
                                                        ' base. Example: 108 gives 9.
                                                        strZeihyouji(j) = "(うち消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(CInt(strKakaku(j)) - Int(CInt(strKakaku(j)) / (1 + curTax) + 0.99), "#,##0") & "円)"
                                                End Select

                                            Else
                                                ' In this branch the zero note reads 消費税等 and ends
                                                ' with a space, while the checked branch writes 消費税.
                                                strZeihyouji(j) = "(うち消費税等 0円) "
                                            End If
                                        Else
                                            strZeihyouji(j) = "(うち消費税等 0円) "
                                        End If

                                    ' Case 4 combines base and tax. Example with curTax 0.1,
                                    ' bytIndicate 1 and 1100 entered: the base is Int(1000 + 0.99)
                                    ' = 1000, and the tax is 1100 - 1000 = 100.
                                    Case 4
                                        If IsNumeric(strKakaku(j)) Then
                                            If strKakaku(j) <> "0" Then
                                                Select Case bytIndicate
                                                    Case 0
                                                        If bytKirisute = 0 Then
                                                            strZeihyouji(j) = "(本体価格 " & VB6.Format(.Items(i).SubItems(3).Text, "#,##0") & "円、消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax), "#,##0") & "円)"
                                                        ElseIf bytKirisute = 1 Then
                                                            strZeihyouji(j) = "(本体価格 " & VB6.Format(.Items(i).SubItems(3).Text, "#,##0") & "円、消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.5), "#,##0") & "円)"
                                                        Else
                                                            strZeihyouji(j) = "(本体価格 " & VB6.Format(.Items(i).SubItems(3).Text, "#,##0") & "円、消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.99), "#,##0") & "円)"
                                                        End If
                                                    Case 1
                                                        strZeihyouji(j) = "(本体価格 " & VB6.Format(Int(CInt(strKakaku(j)) / (1 + curTax) + 0.99), "#,##0") & "円、消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(CInt(strKakaku(j)) - Int(CInt(strKakaku(j)) / (1 + curTax) + 0.99), "#,##0") & "円)"
                                                End Select

                                            Else
                                                ' The combined zero note in this branch also reads
                                                ' 消費税等 and ends with a space.
                                                strZeihyouji(j) = "(本体価格 0円、消費税等 0円) "
                                            End If
                                        End If
                                End Select

                            ' These are the same tax-excluded rules as in the checked branch, with
                            ' the price stored before the note reads it.
                            Case 0
                                Select Case bytIndicate
                                    Case 0
                                        '値引き指定
                                        strKakaku(j) = VB6.Format(.Items(i).SubItems(3).Text, "#,##0")

                                    Case 1
                                        '本体価格
                                        If IsNumeric(.Items(i).SubItems(3).Text) Then
                                            ' Example with curTax 0.08: 1080 entered gives
                                            ' Int(1000 + 0.99) = 1,000.
                                            strKakaku(j) = VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) / (1 + curTax) + 0.99), "#,##0")
                                        Else
                                            strKakaku(j) = "0"
                                        End If
                                End Select

                                Select Case bytTaxStyle2            '税抜価格の時
                                    Case 0
                                        strZeihyouji(j) = ""                '何もしない
                                    Case 1
                                        strZeihyouji(j) = "(別途消費税 " & Format(curTax * 100, "###,###,##0.##") & "%)"
                                    Case 2
                                        '＋消費税 ？？ ％ ＊＊＊円
                                        If IsNumeric(strKakaku(j)) Then
                                            If strKakaku(j) <> "0" Then
                                                Select Case bytIndicate
                                                    Case 0
                                                        If bytKirisute = 0 Then
                                                            ' Example with curTax 0.08, 105 entered and
                                                            ' bytKirisute 0: Int(8.4) = 8, giving ＋消費税 8% 8円.
                                                            strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax), "#,##0") & "円"
                                                        ElseIf bytKirisute = 1 Then
                                                            ' With bytKirisute 1, the same 105 gives Int(8.4 +
                                                            ' 0.5) = Int(8.9) = 8.
                                                            strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.5), "#,##0") & "円"
                                                        Else
                                                            ' With bytKirisute 2, the same 105 gives Int(8.4 +
                                                            ' 0.99) = Int(9.39) = 9.
                                                            strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.99), "#,##0") & "円"
                                                        End If
                                                    Case 1
                                                        ' Example with curTax 0.08: 1080 entered with the
                                                        ' stored base "1,000" gives a tax of 80.
                                                        strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% " & VB6.Format(CInt(.Items(i).SubItems(3).Text) - CInt(strKakaku(j)), "#,##0") & "円"
                                                End Select

                                            Else
                                                strZeihyouji(j) = "＋消費税 0円"
                                            End If
                                        End If

                                    Case 3
                                        '＋消費税 ？？ ％ ＊＊＊円
                                        If IsNumeric(strKakaku(j)) Then
                                            If strKakaku(j) <> "0" Then
                                                Select Case bytIndicate
                                                    Case 0
                                                        If bytKirisute = 0 Then
                                                            ' This is the same amount as Case 2, written after a
                                                            ' backslash. Example with curTax 0.08 and 105
                                                            ' entered: ＋消費税 8% \8.
                                                            strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% \" & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax), "#,##0")
                                                        ElseIf bytKirisute = 1 Then
                                                            strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% \" & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.5), "#,##0")
                                                        Else
                                                            strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% \" & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) * curTax + 0.99), "#,##0")
                                                        End If
                                                    Case 1
                                                        strZeihyouji(j) = "＋消費税 " & Format(curTax * 100, "###,###,##0.##") & "% \" & VB6.Format(CInt(.Items(i).SubItems(3).Text) - CInt(strKakaku(j)), "#,##0")
                                                End Select

                                            Else
                                                strZeihyouji(j) = "＋消費税 \0"
                                            End If
                                        End If

                                    Case 4
                                        '税込価格(税込表示)
                                        If IsNumeric(strKakaku(j)) Then
                                            If strKakaku(j) <> "0" Then
                                                Select Case bytIndicate
                                                    Case 0
                                                        If bytKirisute = 0 Then
                                                            ' Example with curTax 0.08 and 105 entered: Int(105
                                                            ' + 8.4) = 113 for bytKirisute 0. With 1 it is
                                                            ' Int(113.9) = 113, and with 2 it is Int(114.39) =
                                                            ' 114.
                                                            strZeihyouji(j) = "税込価格  " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) + (CInt(.Items(i).SubItems(3).Text) * curTax)), "#,##0") & "円"
                                                        ElseIf bytKirisute = 1 Then
                                                            strZeihyouji(j) = "税込価格  " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) + (CInt(.Items(i).SubItems(3).Text) * curTax + 0.5)), "#,##0") & "円"
                                                        Else
                                                            strZeihyouji(j) = "税込価格  " & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) + (CInt(.Items(i).SubItems(3).Text) * curTax + 0.99)), "#,##0") & "円"
                                                        End If
                                                    Case 1
                                                        ' Base times (1 + curTax), truncated, ignoring
                                                        ' bytKirisute. Example: base 99 at 0.1 gives 108.
                                                        strZeihyouji(j) = "税込価格  " & VB6.Format(Int(CInt(strKakaku(j)) * (1 + curTax)), "#,##0") & "円"
                                                End Select

                                            Else
                                                strZeihyouji(j) = "税込価格 0円"
                                            End If
                                        End If

                                    Case 5
                                        '税込価格(\￥付)
                                        If IsNumeric(strKakaku(j)) Then
                                            If strKakaku(j) <> "0" Then
                                                Select Case bytIndicate
                                                    Case 0
                                                        If bytKirisute = 0 Then
                                                            strZeihyouji(j) = "税込価格  \" & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) + (CInt(.Items(i).SubItems(3).Text) * curTax)), "#,##0")
                                                        ElseIf bytKirisute = 1 Then
                                                            strZeihyouji(j) = "税込価格  \" & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) + (CInt(.Items(i).SubItems(3).Text) * curTax + 0.5)), "#,##0")
                                                        Else
                                                            strZeihyouji(j) = "税込価格  \" & VB6.Format(Int(CInt(.Items(i).SubItems(3).Text) + (CInt(.Items(i).SubItems(3).Text) * curTax + 0.99)), "#,##0")
                                                        End If
                                                    Case 1
                                                        ' Example with curTax 0.08: base "1,000" gives 税込価格
                                                        ' \1,080.
                                                        strZeihyouji(j) = "税込価格  \" & VB6.Format(Int(CInt(strKakaku(j)) * (1 + curTax)), "#,##0")
                                                End Select

                                            Else
                                                strZeihyouji(j) = "税込価格 \0"
                                            End If
                                        End If


                                End Select

                        End Select

                        ' Any bytAlt other than 1 or 2 leaves strSonota(j) as ReDim left it.
                        Select Case bytAlt                                  '商品番号の選択
                            Case 1                                          '別名
                                strSonota(j) = .Items(i).SubItems(4).Text
                            Case 2
                                strSonota(j) = ""
                        End Select

                        Select Case bytBarCode
                            Case 1
                                ' Same barcode rule as the checked-row branch. The number is shown
                                ' only when bytJanNumber is 1.
                                strJanCode(j) = GetBarCodeIMG(.Items(i).SubItems(5).Text, intJanImageHeight)        'JANコードイメージをセット
                                Select Case bytJanNumber
                                    Case 1
                                        strJanNum(j) = .Items(i).SubItems(5).Text
                                    Case 0
                                        strJanNum(j) = ""
                                End Select
                            ' With no barcode there is no number either, whatever bytJanNumber
                            ' holds.
                            Case 0
                                strJanCode(j) = ""
                                strJanNum(j) = ""
                        End Select

                        ' Each row takes one slot in list order after the leading blank positions.
                        j = j + 1

                        ' As in the checked branch, the form gets a chance to repaint after each
                        ' row.
                        Windows.Forms.Application.DoEvents()       '処理を渡す
                    Next i

                End If

            End With


            ' Case 0 puts the mark before the price and a full-width space after it, and Case 1
            ' does the opposite with 円. Case 2 and other values keep the earlier strYMark and
            ' strEnMark.
            Select Case bytYMark
                Case 0
                    strYMark = "\"
                    strEnMark = "　"

                Case 1
                    strEnMark = "円"
                    strYMark = "　"

                Case 2
            End Select

            ' The cursor is restored here on success and in the Catch block on failure.
            Windows.Forms.Cursor.Current = Cursors.Default   'カーソルを元に戻す

        Catch ex As Exception

            ' On failure the arrays may be only partly filled. The create button is re-enabled
            ' only when blnExistData says data exists, and no exception is rethrown.
            If blnExistData Then
                ' The success path never changes cmd作成.Enabled. Only this failure path sets it,
                ' and only when blnExistData is true.
                cmd作成.Enabled = True
            End If

            Windows.Forms.Cursor.Current = Cursors.Default
            ' Err.Number and Err.Description reflect the caught exception, so the message shows
            ' its number and text. Err.Clear then resets Err for later code.
            MsgBox("エラーが発生しました(frmTanafuda.SetSyouhin)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()

        End Try

    End Sub

End Class
