' Loads a saved card-layout design from the INI-style file named by strCDesignName into this
' form's controls, then sets which controls are enabled from the check states it just loaded.
' Every value comes from GetIniFile by section and key. It fills five text blocks (suffix 0 to 4)
' with font name, size, style, alignment and colour, then the option flags, logo, card size,
' padding, layout style, JAN image height and tax choice. The logo path is kept in the shared
' field tempCLogoName for other code on the form. If a conversion fails, the controls already set
' keep their new values, the rest keep their old ones, and a message box reports the error.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmNefuda
	Inherits System.Windows.Forms.Form
	
	Private Sub ReadCDesign()
		' Several keys go through CByte or CDec with no check first, so a non-numeric value stops
		' the load here and jumps to LocalErr.
		On Error GoTo LocalErr
		
		Dim strTemp As String
		Dim strFile As String
		
		' Dir returns an empty string when no such file exists, so a missing design file leaves
		' the form exactly as it was.
		If Dir(strCDesignName) = "" Then Exit Sub
		
		strFile = strCDesignName
		' A CheckState stored as a number: 0 is Unchecked, 1 Checked and 2 Indeterminate.
		CheckHinban.CheckState = CByte(GetIniFile(strFile, "CMake", "HB"))
		CheckName.CheckState = CByte(GetIniFile(strFile, "CMake", "HM"))
		
		
		'価格
		strTemp = GetIniFile(strFile, "CMake", "PR")
		' PR, ZK, ZH and HT are checked with IsNumeric first, so a bad value falls back to a
		' default instead of raising an error. Price defaults to Checked; the other three default
		' to Unchecked.
		If IsNumeric(strTemp) = True Then
			CheckBoxCKakaku.CheckState = CByte(GetIniFile(strFile, "CMake", "PR"))
		Else
			CheckBoxCKakaku.CheckState = System.Windows.Forms.CheckState.Checked
		End If
		
		'税込
		strTemp = GetIniFile(strFile, "CMake", "ZK")
		If IsNumeric(strTemp) = True Then
			CheckCZeikomi.CheckState = CByte(GetIniFile(strFile, "CMake", "ZK"))
		Else
			CheckCZeikomi.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		'税表示
		strTemp = GetIniFile(strFile, "CMake", "ZH")
		If IsNumeric(strTemp) = True Then
			CheckBoxCZeihyuji.CheckState = CByte(GetIniFile(strFile, "CMake", "ZH"))
		Else
			CheckBoxCZeihyuji.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		'本体
		strTemp = GetIniFile(strFile, "CMake", "HT")
		If IsNumeric(strTemp) = True Then
			CheckCHontai.CheckState = CByte(GetIniFile(strFile, "CMake", "HT"))
		Else
			CheckCHontai.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		lblCFontName_0.Text = GetIniFile(strFile, "CFontName", CStr(0))
		strTemp = GetIniFile(strFile, "CFontSize", CStr(0))
		' The Text compare ignores case. A size without "mm" is taken as points, so "10" shows as
		' "10pt", while "3mm" or "3MM" is shown unchanged. For blocks 0 to 2 an empty value
		' becomes just "pt".
		If InStr(1, strTemp, "mm", CompareMethod.Text) = 0 Then
			lblCFontSize_0.Text = strTemp & "pt"
		Else
			lblCFontSize_0.Text = strTemp
		End If
		lblCFontStyle_0.Text = GetIniFile(strFile, "CFontStyle", CStr(0))
		lblCAlign_0.Text = GetIniFile(strFile, "CFontAlign", CStr(0))
		' The stored colour string goes through DecBGR into an OLE colour for FromOle. Blocks 0 to
		' 2 have no fallback here, unlike blocks 3 and 4.
		picCFontColor_0.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(GetIniFile(strFile, "CFontColor", CStr(0))))
		
		lblCFontName_1.Text = GetIniFile(strFile, "CFontName", CStr(1))
		strTemp = GetIniFile(strFile, "CFontSize", CStr(1))
		If InStr(1, strTemp, "mm", CompareMethod.Text) = 0 Then
			lblCFontSize_1.Text = strTemp & "pt"
		Else
			lblCFontSize_1.Text = strTemp
		End If
		lblCFontStyle_1.Text = GetIniFile(strFile, "CFontStyle", CStr(1))
		lblCAlign_1.Text = GetIniFile(strFile, "CFontAlign", CStr(1))
		picCFontColor_1.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(GetIniFile(strFile, "CFontColor", CStr(1))))
		
		lblCFontName_2.Text = GetIniFile(strFile, "CFontName", CStr(2))
		strTemp = GetIniFile(strFile, "CFontSize", CStr(2))
		If InStr(1, strTemp, "mm", CompareMethod.Text) = 0 Then
			lblCFontSize_2.Text = strTemp & "pt"
		Else
			lblCFontSize_2.Text = strTemp
		End If
		lblCFontStyle_2.Text = GetIniFile(strFile, "CFontStyle", CStr(2))
		lblCAlign_2.Text = GetIniFile(strFile, "CFontAlign", CStr(2))
		picCFontColor_2.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(GetIniFile(strFile, "CFontColor", CStr(2))))
		
		' Blocks 3 and 4 give each field its own default when the key is empty, so a file without
		' these keys still loads. The defaults are the font named here, 9pt, regular style, black
		' and left alignment for block 3.
		strTemp = GetIniFile(strFile, "CFontName", CStr(3))
		If strTemp <> "" Then
			lblCFontName_3.Text = strTemp
		Else
			lblCFontName_3.Text = "ＭＳ Ｐゴシック"
		End If
		strTemp = GetIniFile(strFile, "CFontSize", CStr(3))
		If strTemp <> "" Then
			If InStr(1, strTemp, "mm", CompareMethod.Text) = 0 Then
				lblCFontSize_3.Text = strTemp & "pt"
			Else
				lblCFontSize_3.Text = strTemp
			End If
		Else
			lblCFontSize_3.Text = "9pt"
		End If
		strTemp = GetIniFile(strFile, "CFontStyle", CStr(3))
		If strTemp <> "" Then
			lblCFontStyle_3.Text = strTemp
		Else
			lblCFontStyle_3.Text = "通常"
		End If
		strTemp = GetIniFile(strFile, "CFontColor", CStr(3))
		If strTemp <> "" Then
			picCFontColor_3.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strTemp))
		Else
			picCFontColor_3.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#000000"))
		End If
		
		strTemp = GetIniFile(strFile, "CFontAlign", CStr(3))
		If strTemp <> "" Then
			lblCAlign_3.Text = strTemp
		Else
			lblCAlign_3.Text = "左"
		End If
		
		' ZW is only tested for emptiness. A non-empty, non-numeric value still fails in CByte and
		' ends the load.
		strTemp = GetIniFile(strFile, "CMake", "ZW")
		If strTemp <> "" Then
			Check2Dan.CheckState = CByte(strTemp)
		Else
			Check2Dan.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		strTemp = GetIniFile(strFile, "CFontName", CStr(4))
		If strTemp <> "" Then
			lblCFontName_4.Text = strTemp
		Else
			lblCFontName_4.Text = "ＭＳ Ｐゴシック"
		End If
		strTemp = GetIniFile(strFile, "CFontSize", CStr(4))
		If strTemp <> "" Then
			If InStr(1, strTemp, "mm", CompareMethod.Text) = 0 Then
				lblCFontSize_4.Text = strTemp & "pt"
			Else
				lblCFontSize_4.Text = strTemp
			End If
		Else
			lblCFontSize_4.Text = "9pt"
		End If
		strTemp = GetIniFile(strFile, "CFontStyle", CStr(4))
		If strTemp <> "" Then
			lblCFontStyle_4.Text = strTemp
		Else
			lblCFontStyle_4.Text = "通常"
		End If
		strTemp = GetIniFile(strFile, "CFontColor", CStr(4))
		If strTemp <> "" Then
			picCFontColor_4.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strTemp))
		Else
			picCFontColor_4.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#000000"))
		End If
		
		strTemp = GetIniFile(strFile, "CFontAlign", CStr(4))
		If strTemp <> "" Then
			lblCAlign_4.Text = strTemp
		Else
			' Block 4 defaults to centred alignment, where block 3 defaults to left.
			lblCAlign_4.Text = "中央"
		End If
		
		' YM 1 and 2 pick the second and third yen-mark choices. Both 0 and any other number pick
		' the first.
		Select Case CByte(GetIniFile(strFile, "CMake", "YM"))
			Case 0
				cmbYMark.Text = "\ マーク"
			Case 1
				cmbYMark.Text = "円マーク"
			Case 2
				cmbYMark.Text = "付けない"
			Case Else
				cmbYMark.Text = "\ マーク"
		End Select
		
		'JANCode
		CheckJanCode.CheckState = CByte(GetIniFile(strFile, "CMake", "JC"))
		' With Option Strict Off, the string from the file is compared numerically with 0. "0"
		' selects OptionNum_0, and a value such as "1" selects OptionNum_1.
		Select Case GetIniFile(strFile, "CMake", "JN")
			Case 0
				OptionNum_0.Checked = True
			Case Else
				OptionNum_1.Checked = True
		End Select
		
		cmbCountW.Text = GetIniFile(strFile, "CBun", "W")
		cmbCountH.Text = GetIniFile(strFile, "CBun", "H")
		CheckCLine.CheckState = CByte(GetIniFile(strFile, "CMake", "Line"))
		
		'枠線色
		strTemp = GetIniFile(strFile, "CMake", "LC")
		If strTemp <> "" Then
			lblCBorderColor.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strTemp))
		Else
			lblCBorderColor.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#808080"))
		End If
		
		'ロゴ
		If GetIniFile(strFile, "CMake", "LG") <> "" Then
			CheckLogo.CheckState = CByte(GetIniFile(strFile, "CMake", "LG"))
			
			tempCLogoName = GetIniFile(strFile, "CLogo", "Name")
			' The picture is loaded only when SetLogoString returns non-empty text. CheckLogo
			' still takes its state from LG either way.
			lblCLogo.Text = SetLogoString(tempCLogoName)
			cmbCLogoAlign.Text = GetIniFile(strFile, "CLogo", "Align")
			' Setting NumericUpDown.Value outside its Minimum to Maximum range throws, which also
			' goes to LocalErr.
			NUDLogoWidth.Value = CDec(GetIniFile(strFile, "CLogo", "W"))
			NUDLogoHeight.Value = CDec(GetIniFile(strFile, "CLogo", "H"))
			If lblCLogo.Text <> "" Then
				Image1.SizeMode = Windows.Forms.PictureBoxSizeMode.StretchImage
				Image1.Width = CInt(NUDLogoWidth.Value)
				Image1.Height = CInt(NUDLogoHeight.Value)
				' The old image is disposed before it is replaced, because Image.FromFile keeps
				' its source file locked and holds graphics resources while the image lives.
				If Image1.Image IsNot Nothing Then Image1.Image.Dispose() : Image1.Image = Nothing
				' A missing or unreadable logo file throws here, so every step after this one is
				' skipped.
				Image1.Image = System.Drawing.Image.FromFile(tempCLogoName)
			Else
				Image1.SizeMode = Windows.Forms.PictureBoxSizeMode.Normal
				If Image1.Image IsNot Nothing Then Image1.Image.Dispose()
				Image1.Image = Nothing
			End If
		Else
			CheckLogo.CheckState = System.Windows.Forms.CheckState.Unchecked
			lblCLogo.Text = ""
			tempCLogoName = ""
			cmbCLogoAlign.Text = "中央"
			NUDLogoWidth.Value = 0
			NUDLogoHeight.Value = 0
			If Image1.Image IsNot Nothing Then Image1.Image.Dispose()
			Image1.Image = Nothing
		End If
		
		' Enabling runs only after all values are loaded, so it matches the file's states. A check
		' box set to Indeterminate matches neither Case, which leaves its button and label colours
		' unchanged.
		Select Case CheckHinban.CheckState
			Case System.Windows.Forms.CheckState.Checked
				cmdCFont_0.Enabled = True
				' FromOle reads values with the high bit set as system color indices: vbWindowBackground
				' (&H80000005) is the window background and vbButtonFace (&H8000000F) the button face, so
				' enabled labels look editable and disabled ones greyed.
				lblCFontName_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCFontSize_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCFontStyle_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCAlign_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
			Case System.Windows.Forms.CheckState.Unchecked
				cmdCFont_0.Enabled = False
				lblCFontName_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCFontSize_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCFontStyle_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCAlign_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
		End Select
		
		Select Case CheckName.CheckState
			Case System.Windows.Forms.CheckState.Checked
				cmdCFont_1.Enabled = True
				lblCFontName_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCFontSize_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCFontStyle_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCAlign_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
			Case System.Windows.Forms.CheckState.Unchecked
				cmdCFont_1.Enabled = False
				lblCFontName_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCFontSize_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCFontStyle_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCAlign_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
		End Select
		
		' The price check also decides whether the yen mark, tax-included and tax-display controls
		' can be used.
		Select Case CheckBoxCKakaku.CheckState
			Case System.Windows.Forms.CheckState.Checked
				cmdCFont_2.Enabled = True
				lblCFontName_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCFontSize_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCFontStyle_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCAlign_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				cmbYMark.Enabled = True
				CheckCZeikomi.Enabled = True
				CheckBoxCZeihyuji.Enabled = True
			Case System.Windows.Forms.CheckState.Unchecked
				cmdCFont_2.Enabled = False
				lblCFontName_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCFontSize_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCFontStyle_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCAlign_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				cmbYMark.Enabled = False
				CheckCZeikomi.Enabled = False
				CheckBoxCZeihyuji.Enabled = False
		End Select
		
		' The tax-included check governs block 3 and the body check governs block 4.
		Select Case CheckCZeikomi.CheckState
			Case System.Windows.Forms.CheckState.Checked
				cmdCFont_3.Enabled = True
				lblCFontName_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCFontSize_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCFontStyle_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCAlign_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
			Case System.Windows.Forms.CheckState.Unchecked
				cmdCFont_3.Enabled = False
				lblCFontName_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCFontSize_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCFontStyle_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCAlign_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
		End Select
		
		Select Case CheckCHontai.CheckState
			Case System.Windows.Forms.CheckState.Checked
				cmdCFont_4.Enabled = True
				lblCFontName_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCFontSize_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCFontStyle_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
				lblCAlign_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
			Case System.Windows.Forms.CheckState.Unchecked
				cmdCFont_4.Enabled = False
				lblCFontName_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCFontSize_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCFontStyle_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
				lblCAlign_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
		End Select
		
		' The two JAN number options are usable only while the JAN code check is Checked.
		If CheckJanCode.CheckState = System.Windows.Forms.CheckState.Checked Then
			OptionNum_0.Enabled = True
			OptionNum_1.Enabled = True
		Else
			OptionNum_0.Enabled = False
			OptionNum_1.Enabled = False
		End If
		
		'カードサイズ
		If GetIniFile(strFile, "CHeight", "S") = "1" Then
			CheckCardHeight.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			CheckCardHeight.CheckState = System.Windows.Forms.CheckState.Unchecked
			NUDCardHeight.Enabled = False
		End If
		
		' The height defaults to 28 and the width to 32 when the stored value is missing or not
		' numeric.
		If IsNumeric(GetIniFile(strFile, "CHeight", "H")) Then
			NUDCardHeight.Value = CDec(GetIniFile(strFile, "CHeight", "H"))
		Else
			NUDCardHeight.Value = New Decimal(28)
		End If
		
		If GetIniFile(strFile, "CWidth", "S") = "1" Then
			CheckCardWidth.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			CheckCardWidth.CheckState = System.Windows.Forms.CheckState.Unchecked
			NUDCardWidth.Enabled = False
		End If
		
		If IsNumeric(GetIniFile(strFile, "CWidth", "W")) Then
			NUDCardWidth.Value = CDec(GetIniFile(strFile, "CWidth", "W"))
		Else
			NUDCardWidth.Value = New Decimal(32)
		End If
		
		' P0 to P3 map in turn to top, bottom, left and right padding, each defaulting to 1 when
		' not numeric.
		strTemp = GetIniFile(strFile, "CPadding", "P0")
		If IsNumeric(strTemp) = True Then
			NUDCardPaddingTop.Value = CDec(strTemp)
		Else
			NUDCardPaddingTop.Value = 1
		End If
		strTemp = GetIniFile(strFile, "CPadding", "P1")
		If IsNumeric(strTemp) = True Then
			NUDCardPaddingBottom.Value = CDec(strTemp)
		Else
			NUDCardPaddingBottom.Value = 1
		End If
		strTemp = GetIniFile(strFile, "CPadding", "P2")
		If IsNumeric(strTemp) = True Then
			NUDCardPaddingLeft.Value = CDec(strTemp)
		Else
			NUDCardPaddingLeft.Value = 1
		End If
		strTemp = GetIniFile(strFile, "CPadding", "P3")
		If IsNumeric(strTemp) = True Then
			NUDCardPaddingRight.Value = CDec(strTemp)
		Else
			NUDCardPaddingRight.Value = 1
		End If
		
		strTemp = GetIniFile(strFile, "Style", "M")
		' Only "1" selects the second style. Anything else, including an empty value, selects the
		' first.
		If strTemp = "1" Then
			OptionStyle_1.Checked = True
		Else
			OptionStyle_0.Checked = True
		End If
		
		strTemp = GetIniFile(strFile, "JAN", "CH")
		If IsNumeric(strTemp) = True Then
			' The JAN image height is copied as text into the combo box, with "40" as the default.
			cmbJanImageHeight.Text = strTemp
		Else
			cmbJanImageHeight.Text = "40"
		End If
		
		strTemp = GetIniFile(strFile, "Tax", "CZeikomi")
		If IsNumeric(strTemp) Then
			' The stored number becomes the list position, so "0" selects the first tax entry. A
			' number past the last item throws and goes to LocalErr. The default is index 1.
			ComboBox消費税.SelectedIndex = CByte(strTemp)
		Else
			ComboBox消費税.SelectedIndex = 1
		End If
		
		' Without this exit, a successful load would fall through into the error handler and show
		' the message.
		Exit Sub
		
		'**********************************
		'    エラー時の処理
		'**********************************
		
		LocalErr: 
		' Str puts a leading space before a non-negative number, so the error number appears after
		' a space.
		MsgBox("エラーが発生しました(ReadCDesign)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "エラー情報")
		' After the error is cleared the procedure ends, and the form is left partly loaded from
		' the file.
		Err.Clear()
		
	End Sub
End Class
