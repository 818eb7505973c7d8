' Copies the saved tag-layout settings, held in variables outside this method, onto the controls
' of the form. The font arrays are read by a fixed index, 0 to 6, for header, part number, name,
' price, tax, remark and currency mark. Each stored colour string goes through DecBGR and then
' ColorTranslator.FromOle. Each on/off flag both sets its checkbox and either enables that
' section's font button with window-coloured labels or greys the labels with the button-face
' colour. Any exception goes to one handler: error 53 clears the logo file name and ends quietly,
' and every other error shows a message.
Option Strict Off
Option Explicit On


Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmTanafuda
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Runs straight through with no return value; a step that throws skips every step after it, so
	''' the controls below it keep their designer values.
	''' </summary>
	Private Sub GetDInitial()
		'フォントの設定を表示する
		Try
		
		'-----------------------------------------
		'ラベルに各種設定を表示するコード１
		'-----------------------------------------
		lblFontName_Header.Text = strMFontName(0)
		' Each column of labels uses the same index order, so slot 1 is always the part-number
		' font, slot 2 the name font, and so on.
		lblFontName_Hinban.Text = strMFontName(1)
		lblFontName_Hinmei.Text = strMFontName(2)
		lblFontName_Kingaku.Text = strMFontName(3)
		lblFontName_Tax.Text = strMFontName(4)
		lblFontName_Alt.Text = strMFontName(5)
		lblFontName_YMark.Text = strMFontName(6)
		
		lblFontSize_Header.Text = strMFontSize(0)
		lblFontSize_Hinban.Text = strMFontSize(1)
		lblFontSize_Hinmei.Text = strMFontSize(2)
		lblFontSize_Kingaku.Text = strMFontSize(3)
		lblFontSize_Tax.Text = strMFontSize(4)
		lblFontSize_Alt.Text = strMFontSize(5)
		lblFontSize_YMark.Text = strMFontSize(6)
		
		lblFontStyle_Header.Text = strMFontStyle(0)
		lblFontStyle_Hinban.Text = strMFontStyle(1)
		lblFontStyle_Hinmei.Text = strMFontStyle(2)
		lblFontStyle_Kingaku.Text = strMFontStyle(3)
		lblFontStyle_Tax.Text = strMFontStyle(4)
		lblFontStyle_Alt.Text = strMFontStyle(5)
		lblFontStyle_Ymark.Text = strMFontStyle(6)
		
		' Only slots 0 to 5 are shown for alignment; the currency mark has no alignment label
		' here.
		lblAlign_Header.Text = strMFontAlign(0)
		lblAlign_Hinban.Text = strMFontAlign(1)
		lblAlign_Hinmei.Text = strMFontAlign(2)
		lblAlign_Kingaku.Text = strMFontAlign(3)
		lblAlign_Tax.Text = strMFontAlign(4)
		lblAlign_Alt.Text = strMFontAlign(5)
		
		' DecBGR turns the stored string into the integer that FromOle reads as an OLE colour.
		picFontColor_Header.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strMFontColor(0)))
		picFontColor_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strMFontColor(1)))
		picFontColor_Hinmei.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strMFontColor(2)))
		picFontColor_Kingaku.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strMFontColor(3)))
		picFontColor_Tax.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strMFontColor(4)))
		' Only colour slots 0 to 5 are shown; slot 6, the currency mark, gets no colour box here.
		picFontColor_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strMFontColor(5)))
		
		'題名ピクチャボックスの設定を表示
		PicColorH.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strBackColorH))
		
		'---------------------------------------------------
		' 題名の文字列を表示
		'---------------------------------------------------
		txtSale.Text = strHeadString
		
		'---------------------------------------------------
		' 罫線スタイルを表示
		'---------------------------------------------------
		Check罫線.CheckState = bytLine
		' Option Strict Off lets the byte flag convert straight to CheckState, so 0 is Unchecked,
		' 1 Checked and 2 Indeterminate.
		PicColorLine.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strLineColor))
		
		'---------------------------------------------------
		' 罫線コンボボックスの設定を表示
		'---------------------------------------------------
		cmbCountW.Text = CStr(intBunkatsuW)
		cmbCountH.Text = CStr(intBunkatsuH)
		
		'---------------------------------------------------
		' 金額表示方法の設定を表示
		'---------------------------------------------------
		Select Case bytYMark
			' Values 0 and 1 both add a mark and keep its font settings editable; value 2 adds
			' nothing and greys them. Any other value leaves the combo and the buttons unchanged.
			Case 0
				cmbYMark.Text = "「\」を付ける"
				cmdFont_Ymark.Enabled = True
				lblFontName_YMark.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblFontSize_YMark.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblFontStyle_Ymark.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
			Case 1
				cmbYMark.Text = "「円」を付ける"
				cmdFont_Ymark.Enabled = True
				lblFontName_YMark.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblFontSize_YMark.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblFontStyle_Ymark.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
			Case 2
				cmbYMark.Text = "何も付けない"
				lblFontName_YMark.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblFontSize_YMark.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblFontStyle_Ymark.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				cmdFont_Ymark.Enabled = False
		End Select
		
		'---------------------------------------------------
		' 消費税額の表示位置を表示
		'---------------------------------------------------
		Select Case bytTaxStyle
			' A value outside 0 to 4 leaves every tax-position button as the designer set it.
			Case 0
				Option税表示_0.Checked = True
			Case 1
				Option税表示_1.Checked = True
			Case 2
				Option税表示_2.Checked = True
			Case 3
				Option税表示_3.Checked = True
			Case 4
				Option税表示_4.Checked = True
		End Select
		' The numbers do not follow the button names, so 0 selects RadioButton5 and 1 selects
		' RadioButton3. An unknown value falls back to the same button as 1.
		Select Case bytTaxStyle2
			Case 0
				RadioButton5.Checked = True
			Case 1
				RadioButton3.Checked = True
			Case 2
				RadioButton1.Checked = True
			Case 3
				RadioButton2.Checked = True
			Case 4
				RadioButton4.Checked = True
			Case 5
				RadioButton6.Checked = True
			Case Else
				RadioButton3.Checked = True
		End Select
		
		'---------------------------------------------------
		' タイトル文字を表示
		'---------------------------------------------------
		CheckHeader.CheckState = bytHeader
		
		' Only 0 and 1 are handled; a stored 2 shows an indeterminate checkbox but leaves the font
		' button and labels untouched.
		Select Case bytHeader
			Case 1
				cmdFont_Header.Enabled = True
				lblFontName_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblFontSize_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblFontStyle_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblAlign_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
			Case 0
				lblFontName_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblFontSize_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblFontStyle_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblAlign_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				cmdFont_Header.Enabled = False
		End Select
		'---------------------------------------------------
		' 消費税の表示方法を表示
		'---------------------------------------------------
		ComboBox税込.SelectedIndex = bytZeikomi
		' The test reads the index back rather than the stored byte. An index outside the combo's
		' item range throws ArgumentOutOfRangeException at the line above, and the Catch block
		' takes over. Index 1 shows the tax-inclusive frame and hides the tax-position group; any
		' other index does the reverse.
		If ComboBox税込.SelectedIndex = 1 Then
			Frame消費税表示.Visible = True
			GroupBox税表示.Visible = False
		Else
			Frame消費税表示.Visible = False
			GroupBox税表示.Visible = True
		End If
		
		'---------------------------------------------------
		' 品番を表示
		'---------------------------------------------------
		CheckGoodNum.CheckState = bytGoodNum
		
		Select Case bytGoodNum
			Case 1
				cmdFont_Hinban.Enabled = True
				lblFontName_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblFontSize_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblFontStyle_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblAlign_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
			Case 0
				lblFontName_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblFontSize_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblFontStyle_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblAlign_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				cmdFont_Hinban.Enabled = False
		End Select
		
		'---------------------------------------------------
		' 品番備考を表示
		'---------------------------------------------------
		CheckAlt.CheckState = bytAlt
		Select Case bytAlt
			Case 1
				cmdFont_Alt.Enabled = True
				lblFontName_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblFontSize_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblFontStyle_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblAlign_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
			Case 0
				lblFontName_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblFontSize_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblFontStyle_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblAlign_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				cmdFont_Alt.Enabled = False
		End Select
		
		'---------------------------------------------------
		' バーコードマークを表示
		'---------------------------------------------------
		CheckBarCode.CheckState = bytBarCode
		
		'---------------------------------------------------
		' ＪＡＮコードの表示方法を表示
		'---------------------------------------------------
		Select Case bytJanNumber
			' Any other value leaves both JAN options unchecked.
			Case 0
				OptionJanNum_0.Checked = True
			Case 1
				OptionJanNum_1.Checked = True
		End Select
		'---------------------------------------------------
		' 罫線種類コンボボックスの設定を表示
		'---------------------------------------------------
		Select Case strWakuStyle
			' Unknown or empty style strings fall back to no decoration, the same as "none".
			Case "none"
				cmbBorderStyle.Text = "(枠飾りなし)"
			Case "solid"
				cmbBorderStyle.Text = "実線"
			Case "double"
				cmbBorderStyle.Text = "二重線"
			Case "dotted"
				cmbBorderStyle.Text = "点線"
			Case "dashed"
				cmbBorderStyle.Text = "破線"
			Case "ridge"
				cmbBorderStyle.Text = "稜線"
			Case "groove"
				cmbBorderStyle.Text = "溝線"
			Case "outset"
				cmbBorderStyle.Text = "凸線"
			Case "inset"
				cmbBorderStyle.Text = "凹線"
			Case Else
				cmbBorderStyle.Text = "(枠飾りなし)"
		End Select
		' This branch only disables the width and colour controls. When a real style is shown,
		' they keep whatever Enabled state they already had.
		If cmbBorderStyle.Text = "(枠飾りなし)" Then
			NUDBorderWidth.Enabled = False
			cmdBorderColor.Enabled = False
		End If
		' CDec throws on a non-numeric string, and Value throws ArgumentOutOfRangeException
		' outside the control's Minimum and Maximum. Either one ends the whole method in the Catch
		' block.
		NUDBorderWidth.Value = CDec(strWakuWidth)
		picBorderColor.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strWakuColor))
		
		' Only 1 means a fixed height; any other value unchecks the box and locks the number box.
		If bytCardHeightStyle = 1 Then
			CheckCardHeight.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			CheckCardHeight.CheckState = System.Windows.Forms.CheckState.Unchecked
			NUDCardHeight.Enabled = False
		End If
		' The number is loaded even while its box is disabled, so re-enabling it later shows the
		' saved height.
		NUDCardHeight.Value = CDec(strCardHeight)
		
		If bytCardWidthStyle = 1 Then
			CheckCardWidth.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			CheckCardWidth.CheckState = System.Windows.Forms.CheckState.Unchecked
			NUDCardWidth.Enabled = False
		End If
		
		' The width is loaded whether or not its box is enabled, as with the height.
		NUDCardWidth.Value = CDec(strCardWidth)
		
		' The padding array is ordered top, bottom, left, right; setting the sides in another
		' order would put them in the wrong boxes.
		NUDPaddingTop.Value = CDec(strCardPadding(0))
		NUDPaddingBottom.Value = CDec(strCardPadding(1))
		NUDPaddingLeft.Value = CDec(strCardPadding(2))
		NUDPaddingRight.Value = CDec(strCardPadding(3))
		'---------------------------------------------------
		' 配置コマンドボタンプレビュー
		'---------------------------------------------------
		
		Select Case bytStyle
			Case 0
				OptionStyle_0.Checked = True
			Case 1
				OptionStyle_1.Checked = True
        End Select

        Dim intPosCount As Short
        Dim intPos As Short

		' Positions run from 1 to rows times columns. For example, 3 rows by 4 columns gives start
		' positions 1 to 12. The counts are read back from the combo text set above. Short
		' arithmetic throws OverflowException on a product above 32767. The list is emptied first:
		' setting the counts above may already have filled it (SetStartPos), and a form opened
		' again keeps its old items.
		intPosCount = CShort(cmbCountH.Text) * CShort(cmbCountW.Text)
		cmbStartPos.Items.Clear()
		For intPos = 1 To intPosCount
			cmbStartPos.Items.Add(CStr(intPos))
		Next intPos
		' Option Strict Off turns the integer into the text "1", so the start position always
		' resets to the first cell and does not come from a saved value.
		cmbStartPos.Text = 1
		
		'---------------------------------------------------
		' ロゴの設定を表示
		'---------------------------------------------------
		CheckLogo.CheckState = bytLogo
		cmbLogoAlign.Text = strLogoAlign
		' tempLogoName holds the working copy of the logo path, and strLogoName stays the stored
		' one. The label shows whatever SetLogoString returns for that path.
		tempLogoName = strLogoName
		lblLogoName.Text = SetLogoString(strLogoName)
        ' These are Long values, so the same Minimum and Maximum range check applies as for the
        ' border width.
        NUDLogoWidth.Value = lngLogoWidth
        NUDLogoHeight.Value = lngLogoHeight

		'---------------------------------------------------
		' JANコードの大きさ
		'---------------------------------------------------
		cmbJanImageHeight.Text = CStr(intJanImageHeight)
		
		Catch ex As Exception
		' Inside the Catch block, Err.Number is filled from the caught exception; 53 is the Visual
		' Basic file-not-found code named beside it.
		Select Case VB.Err.Number
			Case 53 'ファイルNotFound
				MsgBox("ロゴ用の画像" & vbCrLf & strLogoName & vbCrLf & "が見つかりませんでした.", MsgBoxStyle.Critical, "エラー情報")
				' Both copies of the name are cleared so that neither the form nor the stored
				' setting keeps pointing at the missing file.
				strLogoName = ""
				tempLogoName = ""
                ' Logo size is set again because the failure can come before it was applied, and
                ' so is the JAN height, the one step after it, before Exit Sub.
                NUDLogoWidth.Value = lngLogoWidth
                NUDLogoHeight.Value = lngLogoHeight
                cmbJanImageHeight.Text = CStr(intJanImageHeight)
                ' Leaving here skips the general error message, so a missing logo gives only the
                ' specific warning.
                Exit Sub
		End Select
		' Every other error reaches here, including bad numbers and out-of-range values. The
		' message shows the number and description, and the controls after the failing step keep
		' their earlier values.
		MsgBox("エラーが発生しました(frmTanafuda.GetDInitial)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
		End Try
	End Sub
	
End Class
