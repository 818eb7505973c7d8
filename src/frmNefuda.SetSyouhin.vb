' Fills the form's per-slot arrays (product number, name, price, body price, bar code image and
' bar code digits) from the ten product rows on the form. Each row's label text is repeated as
' many times as its count spinner says. Slots run in row order after intDummyPos leading blank
' slots, and every enabled field walks the same slots, so the arrays line up index by index. The
' byt* option flags decide which fields are filled, emptied or swapped, and they set the shared
' logo tag, tax note and currency mark strings. Any runtime error is caught in the sub, shown in a
' message box and cleared.
Option Strict Off
Option Explicit On

Partial Friend Class frmNefuda
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	' このフォームは Windows フォーム デザイナで必要です。
	' Windows フォーム デザイナを使用して変更できます。  
	' コード エディタを使って変更しないでください。
#End Region 



	''' <summary>
	''' Expects lngCount to hold the total number of slots to fill. The sizing step adds intDummyPos
	''' to it in place, so a second call without resetting lngCount grows it again.
	''' </summary>
	Private Sub SetSyouhin()

		Dim intSlot As Integer


		' Holds one repeat count per product row, 0 to 9, taken from the matching NUDCCount_
		' spinners. Option Strict Off lets each Decimal Value convert to Integer without a cast. A
		' count of zero makes every fill loop skip that row.
		Dim intCGoodNum(9) As Integer

		' From here on, any error jumps to the handler at the end. The handler reports and clears
		' the error instead of passing it to the caller.
		On Error GoTo lbl_CMain_SetSyouhin


		intCGoodNum(0) = NUDCCount_0.Value
		intCGoodNum(1) = NUDCCount_1.Value
		intCGoodNum(2) = NUDCCount_2.Value
		intCGoodNum(3) = NUDCCount_3.Value
		intCGoodNum(4) = NUDCCount_4.Value
		intCGoodNum(5) = NUDCCount_5.Value
		intCGoodNum(6) = NUDCCount_6.Value
		intCGoodNum(7) = NUDCCount_7.Value
		intCGoodNum(8) = NUDCCount_8.Value
		intCGoodNum(9) = NUDCCount_9.Value

		'lngを現在の必要手数に指定
		lngCount = lngCount + intDummyPos
		'strc?()の配列を適正値化
		ReDim strCHinban(lngCount + intCBunkatuW)
		' ReDim without Preserve drops earlier contents, so each element starts as Nothing. The
		' upper bound lngCount + intCBunkatuW leaves intCBunkatuW extra slots beyond the 0 to
		' lngCount range that the clear loops reach. Example: 5 slots, intDummyPos 2 and
		' intCBunkatuW 3 give lngCount 7 and indexes 0 to 10.
		ReDim strCHinmei(lngCount + intCBunkatuW)
		ReDim strCPrice(lngCount + intCBunkatuW)
		ReDim strCHontai(lngCount + intCBunkatuW)
		ReDim strCJanCode(lngCount + intCBunkatuW)
		ReDim strCJanNum(lngCount + intCBunkatuW)

		'dummyがあれば初期化
		If intDummyPos > 0 Then
			' Puts empty text into the leading blank slots of these five arrays, so those slots
			' hold "" instead of Nothing.
			For intSlot = 0 To intDummyPos - 1

				strCHinban(intSlot) = ""

				strCHinmei(intSlot) = ""

				strCPrice(intSlot) = ""

				strCJanCode(intSlot) = ""

				strCJanNum(intSlot) = ""

			Next 
		End If

		' bytCLogo 1 builds an HTML IMG tag for the logo file, and 0 empties it. Any other value
		' keeps the tag from the previous run.
		Select Case bytCLogo
			Case 1
				strCLogoString = "<IMG SRC=""file://" & strCLogoName & """" & " width=""" & CStr(lngCLogoWidth) & """" & " height=""" & CStr(lngCLogoHeight) & """>"
				'パス区切りの逆転

				strCLogoString = Replace(strCLogoString, "\", "/")

			Case 0
				strCLogoString = ""

		End Select


		' Every field block from here follows one pattern. Flag 1 fills slots from the row labels
		' in row order. Flag 0 writes empty text to slots 0 to lngCount. Any other value leaves
		' the freshly sized array holding Nothing.
		Select Case bytCGoodNum

			' The first row starts at intDummyPos, not at intSlot, because intSlot still holds
			' what the blank-slot loop or an earlier block left in it. Example: counts 2, 0 and 1
			' with intDummyPos 1 give row 0 slots 1 and 2, and row 2 slot 3. A total past the
			' array's upper bound raises an out-of-range error and ends in the handler.
			Case 1

				'品番

				For intSlot = intDummyPos To intDummyPos + intCGoodNum(0) - 1

					strCHinban(intSlot) = lblHinban_0.Text

					' Lets the form process pending window messages between slots, so it keeps
					' responding during large counts.
					System.Windows.Forms.Application.DoEvents()

				Next 

				' A finished For leaves intSlot one past its last value, and the start and end are
				' fixed on entry, so each product continues where the previous one stopped.
				' Example: two blank slots and counts 3 and 1 give slots 2 to 4, then intSlot is 5
				' and the next product gets slot 5 only. A count of 0 runs no pass and leaves
				' intSlot unchanged.
				For intSlot = intSlot To intSlot + intCGoodNum(1) - 1

					strCHinban(intSlot) = lblHinban_1.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(2) - 1

					strCHinban(intSlot) = lblHinban_2.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(3) - 1

					strCHinban(intSlot) = lblHinban_3.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(4) - 1

					strCHinban(intSlot) = lblHinban_4.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(5) - 1

					strCHinban(intSlot) = lblHinban_5.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(6) - 1

					strCHinban(intSlot) = lblHinban_6.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(7) - 1

					strCHinban(intSlot) = lblHinban_7.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(8) - 1

					strCHinban(intSlot) = lblHinban_8.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(9) - 1

					strCHinban(intSlot) = lblHinban_9.Text

					System.Windows.Forms.Application.DoEvents()

				Next 


			' Empties slots 0 to lngCount, which includes the leading blank slots.
			Case 0

				For intSlot = 0 To lngCount
					strCHinban(intSlot) = ""
					System.Windows.Forms.Application.DoEvents()
				Next 

		End Select

		' Uses the same slot walk as the product numbers, with the name labels.
		Select Case bytCGoodName

			Case 1

				'品名

				For intSlot = intDummyPos To intDummyPos + intCGoodNum(0) - 1

					strCHinmei(intSlot) = lblName_0.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(1) - 1

					strCHinmei(intSlot) = lblName_1.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(2) - 1

					strCHinmei(intSlot) = lblName_2.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(3) - 1

					strCHinmei(intSlot) = lblName_3.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(4) - 1

					strCHinmei(intSlot) = lblName_4.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(5) - 1

					strCHinmei(intSlot) = lblName_5.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(6) - 1

					strCHinmei(intSlot) = lblName_6.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(7) - 1

					strCHinmei(intSlot) = lblName_7.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(8) - 1

					strCHinmei(intSlot) = lblName_8.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(9) - 1

					strCHinmei(intSlot) = lblName_9.Text

					System.Windows.Forms.Application.DoEvents()

				Next 


			Case 0

				For intSlot = 0 To lngCount
					strCHinmei(intSlot) = ""
					System.Windows.Forms.Application.DoEvents()
				Next 

		End Select
		' Flag 1 fills strCPrice from the price labels and, if bytCHontai is 1, fills strCHontai
		' from the body price labels. Flag 0 puts the body price labels into strCPrice and empties
		' strCHontai. The tax note follows the same choice.
		Select Case bytCZeiKakaku

			Case 1

				'金額
				For intSlot = intDummyPos To intDummyPos + intCGoodNum(0) - 1

					strCPrice(intSlot) = lblPrice_0.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(1) - 1

					strCPrice(intSlot) = lblPrice_1.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(2) - 1

					strCPrice(intSlot) = lblPrice_2.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(3) - 1

					strCPrice(intSlot) = lblPrice_3.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(4) - 1

					strCPrice(intSlot) = lblPrice_4.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(5) - 1

					strCPrice(intSlot) = lblPrice_5.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(6) - 1

					strCPrice(intSlot) = lblPrice_6.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(7) - 1

					strCPrice(intSlot) = lblPrice_7.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(8) - 1

					strCPrice(intSlot) = lblPrice_8.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(9) - 1

					strCPrice(intSlot) = lblPrice_9.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				' bytCZeikomi 1 adds a tax-included note, and bytCZeihyouji 1 also shows the rate.
				' Example: curTax 0.08 gives 8 and the note (税込 8%), while 0.075 gives (税込 7.5%).
				' A bytCZeihyouji outside 0 and 1 leaves strCZeikomi as it was.
				Select Case bytCZeikomi

					Case 1

						Select Case bytCZeihyouji
							Case 0
								strCZeikomi = "(税込)"
							Case 1
								strCZeikomi = "(税込 " & Format(curTax * 100, "###,###,##0.##") & "%)"
						End Select

					Case Else

						strCZeikomi = ""

				End Select

				' bytCHontai is read only in this branch. With tax-included prices it decides
				' whether body prices are stored alongside them.
				Select Case bytCHontai

					Case 1

						For intSlot = intDummyPos To intDummyPos + intCGoodNum(0) - 1

							strCHontai(intSlot) = lblHontai_0.Text

							System.Windows.Forms.Application.DoEvents()

						Next 

						For intSlot = intSlot To intSlot + intCGoodNum(1) - 1

							strCHontai(intSlot) = lblHontai_1.Text

							System.Windows.Forms.Application.DoEvents()

						Next 

						For intSlot = intSlot To intSlot + intCGoodNum(2) - 1

							strCHontai(intSlot) = lblHontai_2.Text

							System.Windows.Forms.Application.DoEvents()

						Next 

						For intSlot = intSlot To intSlot + intCGoodNum(3) - 1

							strCHontai(intSlot) = lblHontai_3.Text

							System.Windows.Forms.Application.DoEvents()

						Next 

						For intSlot = intSlot To intSlot + intCGoodNum(4) - 1

							strCHontai(intSlot) = lblHontai_4.Text

							System.Windows.Forms.Application.DoEvents()

						Next 

						For intSlot = intSlot To intSlot + intCGoodNum(5) - 1

							strCHontai(intSlot) = lblHontai_5.Text

							System.Windows.Forms.Application.DoEvents()

						Next 

						For intSlot = intSlot To intSlot + intCGoodNum(6) - 1

							strCHontai(intSlot) = lblHontai_6.Text

							System.Windows.Forms.Application.DoEvents()

						Next 

						For intSlot = intSlot To intSlot + intCGoodNum(7) - 1

							strCHontai(intSlot) = lblHontai_7.Text

							System.Windows.Forms.Application.DoEvents()

						Next 

						For intSlot = intSlot To intSlot + intCGoodNum(8) - 1

							strCHontai(intSlot) = lblHontai_8.Text

							System.Windows.Forms.Application.DoEvents()

						Next 

						For intSlot = intSlot To intSlot + intCGoodNum(9) - 1

							strCHontai(intSlot) = lblHontai_9.Text

							System.Windows.Forms.Application.DoEvents()

						Next 


					Case 0

						For intSlot = 0 To lngCount
							strCHontai(intSlot) = ""
							System.Windows.Forms.Application.DoEvents()
						Next 

				End Select


			' With bytCZeiKakaku 0, the body price label text goes into strCPrice. In this mode
			' strCPrice holds body prices, using the same slot walk as above.
			Case 0

				For intSlot = intDummyPos To intDummyPos + intCGoodNum(0) - 1

					strCPrice(intSlot) = lblHontai_0.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(1) - 1

					strCPrice(intSlot) = lblHontai_1.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(2) - 1

					strCPrice(intSlot) = lblHontai_2.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(3) - 1

					strCPrice(intSlot) = lblHontai_3.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(4) - 1

					strCPrice(intSlot) = lblHontai_4.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(5) - 1

					strCPrice(intSlot) = lblHontai_5.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(6) - 1

					strCPrice(intSlot) = lblHontai_6.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(7) - 1

					strCPrice(intSlot) = lblHontai_7.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(8) - 1

					strCPrice(intSlot) = lblHontai_8.Text

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(9) - 1

					strCPrice(intSlot) = lblHontai_9.Text

					System.Windows.Forms.Application.DoEvents()

				Next 


				' strCHontai is emptied for slots 0 to lngCount, because the body price already
				' sits in strCPrice.
				For intSlot = 0 To lngCount
					strCHontai(intSlot) = ""
					System.Windows.Forms.Application.DoEvents()
				Next 


				' Builds the same note as the tax-included branch, but worded 税別. Example: curTax
				' 0.1 gives (税別 10%).
				Select Case bytCZeikomi


					Case 1

						Select Case bytCZeihyouji
							Case 0

								strCZeikomi = "(税別)"
							Case 1

								strCZeikomi = "(税別 " & Format(curTax * 100, "###,###,##0.##") & "%)"
						End Select

					Case Else

						strCZeikomi = ""

				End Select

		End Select

		' Case 0 sets only strCYMark, case 1 sets only strCEnMark to 円, and case 2 empties both.
		' Any other value leaves both strings as they were.
		Select Case bytCYMark

			Case 0

				strCYMark = "\"

				strCEnMark = ""

			Case 1

				strCYMark = ""

				strCEnMark = "円"

			Case 2

				strCYMark = ""

				strCEnMark = ""

		End Select

		' bytCBarCode 1 turns each row's JAN label into a bar code image string through
		' GetBarCodeIMG at height intCJanImageHeight. With bytCJanNumber 1 it also stores the
		' digits, and with 0 it stores empty text. Any other bytCJanNumber value leaves the digit
		' slot as Nothing.
		Select Case bytCBarCode

			Case 1

				For intSlot = intDummyPos To intDummyPos + intCGoodNum(0) - 1

					' GetBarCodeIMG is called once per slot, not once per row, so a row with count
					' 5 builds the same image string five times.
					strCJanCode(intSlot) = GetBarCodeIMG(lblJanCode_0.Text, intCJanImageHeight)

					Select Case bytCJanNumber

						Case 1

							strCJanNum(intSlot) = lblJanCode_0.Text

						Case 0

							strCJanNum(intSlot) = ""

					End Select

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(1) - 1

					strCJanCode(intSlot) = GetBarCodeIMG(lblJanCode_1.Text, intCJanImageHeight)

					Select Case bytCJanNumber

						Case 1

							strCJanNum(intSlot) = lblJanCode_1.Text

						Case 0

							strCJanNum(intSlot) = ""

					End Select

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(2) - 1

					strCJanCode(intSlot) = GetBarCodeIMG(lblJanCode_2.Text, intCJanImageHeight)

					Select Case bytCJanNumber

						Case 1

							strCJanNum(intSlot) = lblJanCode_2.Text

						Case 0

							strCJanNum(intSlot) = ""

					End Select

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(3) - 1

					strCJanCode(intSlot) = GetBarCodeIMG(lblJanCode_3.Text, intCJanImageHeight)

					Select Case bytCJanNumber

						Case 1

							strCJanNum(intSlot) = lblJanCode_3.Text

						Case 0

							strCJanNum(intSlot) = ""

					End Select

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(4) - 1

					strCJanCode(intSlot) = GetBarCodeIMG(lblJanCode_4.Text, intCJanImageHeight)

					Select Case bytCJanNumber

						Case 1

							strCJanNum(intSlot) = lblJanCode_4.Text

						Case 0

							strCJanNum(intSlot) = ""

					End Select

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(5) - 1

					strCJanCode(intSlot) = GetBarCodeIMG(lblJanCode_5.Text, intCJanImageHeight)

					Select Case bytCJanNumber

						Case 1

							strCJanNum(intSlot) = lblJanCode_5.Text

						Case 0

							strCJanNum(intSlot) = ""

					End Select

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(6) - 1

					strCJanCode(intSlot) = GetBarCodeIMG(lblJanCode_6.Text, intCJanImageHeight)

					Select Case bytCJanNumber

						Case 1

							strCJanNum(intSlot) = lblJanCode_6.Text

						Case 0

							strCJanNum(intSlot) = ""

					End Select

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(7) - 1

					strCJanCode(intSlot) = GetBarCodeIMG(lblJanCode_7.Text, intCJanImageHeight)

					Select Case bytCJanNumber

						Case 1

							strCJanNum(intSlot) = lblJanCode_7.Text

						Case 0

							strCJanNum(intSlot) = ""

					End Select

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(8) - 1

					strCJanCode(intSlot) = GetBarCodeIMG(lblJanCode_8.Text, intCJanImageHeight)

					Select Case bytCJanNumber

						Case 1

							strCJanNum(intSlot) = lblJanCode_8.Text

						Case 0

							strCJanNum(intSlot) = ""

					End Select

					System.Windows.Forms.Application.DoEvents()

				Next 

				For intSlot = intSlot To intSlot + intCGoodNum(9) - 1

					strCJanCode(intSlot) = GetBarCodeIMG(lblJanCode_9.Text, intCJanImageHeight)

					Select Case bytCJanNumber

						Case 1

							strCJanNum(intSlot) = lblJanCode_9.Text

						Case 0

							strCJanNum(intSlot) = ""

					End Select

					System.Windows.Forms.Application.DoEvents()

				Next 

			' Flag 0 jumps to the clear block. Values other than 0 and 1 fall through to Exit Sub
			' and leave the bar code arrays as the blank-slot loop set them.
			Case 0

				GoTo lbl_CMain_SetSyouhin_Clear


		End Select

		' Ends the normal path so it does not run into the labelled blocks below.
		Exit Sub

lbl_CMain_SetSyouhin_Clear: 

		' Empties the bar code images and digits for slots 0 to lngCount, then leaves before
		' reaching the error handler.
		For intSlot = 0 To lngCount

			strCJanCode(intSlot) = ""

			strCJanNum(intSlot) = ""

			System.Windows.Forms.Application.DoEvents()

		Next 

		Exit Sub


lbl_CMain_SetSyouhin: 

		' Re-enables cmd作成 only when blnExistData is True; otherwise its state is left unchanged.
		If blnExistData = True Then cmd作成.Enabled = True

		' Str puts a leading space before a non-negative number, so the error number appears with
		' an extra space after the colon.
		MsgBox("エラーが発生しました(CMain.SetSyouhin)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")

		' Clears Err so that no pending error remains once the sub ends after the handler.
		Err.Clear()

	End Sub
End Class
