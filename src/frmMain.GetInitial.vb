' Loads the program's settings from an INI file in the application data folder into form-level
' fields that hold fonts, colours, tax options, barcode heights, card sizes, logo, browser and
' column widths. If the file is missing, MakeMyIni creates it before any read. If certain marker
' keys are blank, Plus130MyIni, Plus132ini and Plus142ini are called before the keys they cover
' are read. Most values get a fallback when blank or not numeric, but some are assigned straight
' from the string, relying on Option Strict Off. Any runtime error jumps to one handler, which
' stops loading, so later fields keep their previous values.
Option Strict Off
Option Explicit On
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	
	
	Private Sub GetInitial()
		
		On Error GoTo ErrorHandler
		
		Dim IniDefCnt As Short
		Dim Hw As String
		
		MyIniPath = strAppDataPath & "\hpcmaker-ex.ini"
		' Dir returns an empty string when the path does not exist, so the file is created here;
		' this has to happen before the first GetIniFile call.
		If Dir(MyIniPath) = "" Then MakeMyIni()
		
		' Font sizes without "mm" are taken as points, so "10" becomes "10pt" while "3mm" is kept;
		' the Text compare also matches "MM", and a blank size becomes just "pt".
		For IniDefCnt = 0 To 5 Step 1
			strMFontName(IniDefCnt) = GetIniFile(MyIniPath, "FontName", CStr(IniDefCnt))
			Hw = GetIniFile(MyIniPath, "FontSize", CStr(IniDefCnt))
			If InStr(1, Hw, "mm", CompareMethod.Text) = 0 Then
				strMFontSize(IniDefCnt) = Hw & "pt"
			Else
				strMFontSize(IniDefCnt) = Hw
			End If
			strMFontStyle(IniDefCnt) = GetIniFile(MyIniPath, "FontStyle", CStr(IniDefCnt))
			strMFontColor(IniDefCnt) = GetIniFile(MyIniPath, "FontColor", CStr(IniDefCnt))
			strMFontAlign(IniDefCnt) = GetIniFile(MyIniPath, "FontAlign", CStr(IniDefCnt))
		Next 
		
		' Index 6 gets only a name, size and style; its colour and alignment are not loaded here.
		strMFontName(6) = GetIniFile(MyIniPath, "FontName", "6")
		Hw = GetIniFile(MyIniPath, "FontSize", "6")
		If InStr(1, Hw, "mm", CompareMethod.Text) = 0 Then
			strMFontSize(6) = Hw & "pt"
		Else
			strMFontSize(6) = Hw
		End If
		strMFontStyle(6) = GetIniFile(MyIniPath, "FontStyle", "6")
		
		strBackColorH = GetIniFile(MyIniPath, "BackColor", "H")
		strBackColorB = GetIniFile(MyIniPath, "BackColor", "B")
		
		strHeadString = GetIniFile(MyIniPath, "Header", "string")
		
		' This relies on an implicit string-to-number conversion, so a blank or non-numeric value
		' raises an error and ends loading at this point through ErrorHandler; the same applies to
		' the other unguarded numeric assignments below.
		bytLine = GetIniFile(MyIniPath, "Line", "line")
		
		intBunkatsuH = GetIniFile(MyIniPath, "Bunkatsu", "H")
		intBunkatsuW = GetIniFile(MyIniPath, "Bunkatsu", "W")
		
		bytYMark = GetIniFile(MyIniPath, "YMark", "Y")
		
		bytTaxStyle = GetIniFile(MyIniPath, "Tax", "Style")
		Hw = GetIniFile(MyIniPath, "Tax", "Style2")
		' A blank Style2 defaults to 1; otherwise the key is read a second time and converted.
		If Hw <> "" Then
			bytTaxStyle2 = GetIniFile(MyIniPath, "Tax", "Style2")
		Else
			bytTaxStyle2 = 1
		End If
		
		' The tax rate comes from curDefaultTax, not from the INI file.
		curTax = curDefaultTax
		
		bytHeader = GetIniFile(MyIniPath, "Header", "check")
		bytIndicate = GetIniFile(MyIniPath, "Tax", "Indicate")
		bytZeikomi = GetIniFile(MyIniPath, "Tax", "Zeikomi")
		
		Hw = GetIniFile(MyIniPath, "Tax", "CZeikomi")
		' IsNumeric does not check the range, so a value such as "300" passes here but overflows
		' CByte and goes to ErrorHandler.
		If IsNumeric(Hw) Then
			bytCZeiKakaku = CByte(Hw)
		Else
			bytCZeiKakaku = 1
		End If
		
		Hw = GetIniFile(MyIniPath, "JAN", "TH")
		If Hw = "" Then Hw = "40"
		' Heights of 14 or less, or text that is not a number, fall back to 40.
		If IsNumeric(Hw) AndAlso CShort(Hw) > 14 Then
			intJanImageHeight = CShort(Hw)
		Else
			intJanImageHeight = 40
		End If
		
		Hw = GetIniFile(MyIniPath, "JAN", "CH")
		If Hw = "" Then Hw = "40"
		' Unlike TH, the CH and DH heights have no lower limit; any numeric value is accepted.
		If IsNumeric(Hw) Then
			intCJanImageHeight = CShort(Hw)
		Else
			intCJanImageHeight = 40
		End If
		
		Hw = GetIniFile(MyIniPath, "JAN", "DH")
		If Hw = "" Then Hw = "40"
		If IsNumeric(Hw) Then
			intDJanImageHeight = CShort(Hw)
		Else
			intDJanImageHeight = 40
		End If
		
		If GetIniFile(MyIniPath, "Style", "M") <> "" Then
			bytStyle = GetIniFile(MyIniPath, "Style", "M")
		Else
			bytStyle = 0
		End If
		If GetIniFile(MyIniPath, "Style", "C") <> "" Then
			bytCStyle = GetIniFile(MyIniPath, "Style", "C")
		Else
			bytCStyle = 0
		End If
		
		' These calls come before the reads of the CMake, Border and CHeight keys further down, so
		' those reads see any keys the calls add.
		If GetIniFile(MyIniPath, "CMake", "LG") = "" Then Call Plus130MyIni(MyIniPath)
		If GetIniFile(MyIniPath, "Border", "S") = "" Then Call Plus132ini(MyIniPath)
		If GetIniFile(MyIniPath, "CHeight", "S") = "" Then Call Plus142ini(MyIniPath)
		
		Hw = GetIniFile(MyIniPath, "Make", "GN")
		If IsNumeric(Hw) Then
			bytGoodNum = CByte(Hw)
		Else
			bytGoodNum = 0
		End If
		
		Hw = GetIniFile(MyIniPath, "Make", "ALT")
		If IsNumeric(Hw) Then
			bytAlt = CByte(Hw)
		Else
			bytAlt = 0
		End If
		
		Hw = GetIniFile(MyIniPath, "Make", "BC")
		If IsNumeric(Hw) Then
			bytBarCode = CByte(Hw)
		Else
			bytBarCode = 1
		End If
		
		Hw = GetIniFile(MyIniPath, "Make", "JN")
		If IsNumeric(Hw) Then
			bytJanNumber = CByte(Hw)
		Else
			bytJanNumber = 1
		End If
		
		Hw = GetIniFile(MyIniPath, "Tax", "KS")
		If IsNumeric(Hw) Then
			bytKirisute = CByte(Hw)
		Else
			bytKirisute = 0
		End If
		
		Hw = GetIniFile(MyIniPath, "Excel", "EX")
		If IsNumeric(Hw) Then
			bytExcelInfoDialog = CByte(Hw)
		Else
			bytExcelInfoDialog = 0
		End If
		
		
		
		
		Hw = GetIniFile(MyIniPath, "Size", "GridFont")
		If IsNumeric(Hw) Then
			' Zero or negative sizes fall back to 9, the same as non-numeric text.
			If CShort(Hw) > 0 Then
				intGridFontSize = CShort(Hw)
			Else
				intGridFontSize = 9
			End If
		Else
			intGridFontSize = 9
		End If
		
		Hw = GetIniFile(MyIniPath, "Line", "Color")
		If Hw <> "" Then
			strLineColor = Hw
		Else
			strLineColor = "#808080"
		End If
		
		Hw = GetIniFile(MyIniPath, "Make", "LG")
		If IsNumeric(Hw) Then
			bytLogo = CByte(Hw)
		Else
			bytLogo = 0
		End If
		
		' The logo is used only if the named file exists; otherwise the name is cleared and
		' bytLogo is forced to 0, overriding the LG value read above, so that read must come
		' first.
		Hw = GetIniFile(MyIniPath, "Logo", "Name")
		If Hw <> "" Then
			If Dir(Hw) <> "" Then
				strLogoName = Hw
			Else
				strLogoName = ""
				bytLogo = 0
			End If
		Else
			strLogoName = ""
			bytLogo = 0
		End If
		
		Hw = GetIniFile(MyIniPath, "Logo", "W")
		If IsNumeric(Hw) Then
			lngLogoWidth = CInt(Hw)
		Else
			lngLogoWidth = 0
		End If
		
		Hw = GetIniFile(MyIniPath, "Logo", "H")
		If IsNumeric(Hw) Then
			lngLogoHeight = CInt(Hw)
		Else
			lngLogoHeight = 0
		End If
		
		Hw = GetIniFile(MyIniPath, "Logo", "Align")
		If Hw <> "" Then
			strLogoAlign = Hw
		Else
			strLogoAlign = "中央"
		End If
		
		' Card fonts 0 to 2 take the INI values as they are, with no fallback; fonts 3 and 4 below
		' get a fallback for each blank key.
		For IniDefCnt = 0 To 2 Step 1
			strCFontName(IniDefCnt) = GetIniFile(MyIniPath, "CFontName", CStr(IniDefCnt))
			Hw = GetIniFile(MyIniPath, "CFontSize", CStr(IniDefCnt))
			If InStr(1, Hw, "mm", CompareMethod.Text) = 0 Then
				strCFontSize(IniDefCnt) = Hw & "pt"
			Else
				strCFontSize(IniDefCnt) = Hw
			End If
			strCFontStyle(IniDefCnt) = GetIniFile(MyIniPath, "CFontStyle", CStr(IniDefCnt))
			strCFontColor(IniDefCnt) = GetIniFile(MyIniPath, "CFontColor", CStr(IniDefCnt))
			strCFontAlign(IniDefCnt) = GetIniFile(MyIniPath, "CFontAlign", CStr(IniDefCnt))
		Next 
		
		Hw = GetIniFile(MyIniPath, "CFontName", CStr(3))
		If Hw <> "" Then
			strCFontName(3) = Hw
		Else
			strCFontName(3) = "ＭＳ Ｐゴシック"
		End If
		
		Hw = GetIniFile(MyIniPath, "CFontSize", CStr(3))
		If Hw <> "" Then
			If InStr(1, Hw, "mm", CompareMethod.Text) = 0 Then
				strCFontSize(3) = Hw & "pt"
			Else
				strCFontSize(3) = Hw
			End If
		Else
			strCFontSize(3) = "9pt"
		End If
		
		Hw = GetIniFile(MyIniPath, "CFontStyle", CStr(3))
		If Hw <> "" Then
			strCFontStyle(3) = Hw
		Else
			strCFontStyle(3) = "通常"
		End If
		
		Hw = GetIniFile(MyIniPath, "CFontColor", CStr(3))
		If Hw <> "" Then
			strCFontColor(3) = Hw
		Else
			strCFontColor(3) = "#000000"
		End If
		
		Hw = GetIniFile(MyIniPath, "CFontAlign", CStr(3))
		If Hw <> "" Then
			strCFontAlign(3) = Hw
		Else
			strCFontAlign(3) = "左"
		End If
		
		
		
		
		
		Hw = GetIniFile(MyIniPath, "CMake", "ZW")
		' This checks only for a blank value, so non-numeric text fails in CByte and goes to
		' ErrorHandler.
		If Hw <> "" Then
			bytCTaxDouble = CByte(Hw)
		Else
			bytCTaxDouble = 0
		End If
		
		Hw = GetIniFile(MyIniPath, "CFontName", CStr(4))
		If Hw <> "" Then
			strCFontName(4) = Hw
		Else
			strCFontName(4) = "ＭＳ Ｐゴシック"
		End If
		
		Hw = GetIniFile(MyIniPath, "CFontSize", CStr(4))
		If Hw <> "" Then
			If InStr(1, Hw, "mm", CompareMethod.Text) = 0 Then
				strCFontSize(4) = Hw & "pt"
			Else
				strCFontSize(4) = Hw
			End If
		Else
			strCFontSize(4) = "9pt"
		End If
		
		Hw = GetIniFile(MyIniPath, "CFontStyle", CStr(4))
		If Hw <> "" Then
			strCFontStyle(4) = Hw
		Else
			strCFontStyle(4) = "通常"
		End If
		
		Hw = GetIniFile(MyIniPath, "CFontColor", CStr(4))
		If Hw <> "" Then
			strCFontColor(4) = Hw
		Else
			strCFontColor(4) = "#000000"
		End If
		
		Hw = GetIniFile(MyIniPath, "CFontAlign", CStr(4))
		If Hw <> "" Then
			strCFontAlign(4) = Hw
		Else
			strCFontAlign(4) = "中央"
		End If
		
		' bytCLogo can later be reset to 0 if the card logo file named under CLogo does not exist.
		bytCLogo = GetIniFile(MyIniPath, "CMake", "LG")
		bytCGoodNum = GetIniFile(MyIniPath, "CMake", "HB")
		bytCGoodName = GetIniFile(MyIniPath, "CMake", "HM")
		Hw = GetIniFile(MyIniPath, "CMake", "PR")
		If IsNumeric(Hw) Then
			bytCPrice = CByte(Hw)
		Else
			bytCPrice = 1
		End If
		bytCBarCode = GetIniFile(MyIniPath, "CMake", "JC")
		bytCJanNumber = GetIniFile(MyIniPath, "CMake", "JN")
		bytCYMark = GetIniFile(MyIniPath, "CMake", "YM")
		bytCZeikomi = GetIniFile(MyIniPath, "CMake", "ZK")
		
		Hw = GetIniFile(MyIniPath, "CMake", "ZH")
		If IsNumeric(Hw) Then
			bytCZeihyouji = CByte(Hw)
		Else
			bytCZeihyouji = 0
		End If
		
		Hw = GetIniFile(MyIniPath, "CMake", "HT")
		If IsNumeric(Hw) Then
			bytCHontai = CByte(Hw)
		Else
			bytCHontai = 0
		End If
		
		bytCLine = GetIniFile(MyIniPath, "CMake", "Line")
		
		Hw = GetIniFile(MyIniPath, "CBun", "W")
		If IsNumeric(Hw) Then
			' The key is read again rather than reusing Hw; the result is the same value.
			intCBunkatuW = CShort(GetIniFile(MyIniPath, "CBun", "W"))
		Else
			intCBunkatuW = 5
		End If
		
		Hw = GetIniFile(MyIniPath, "CBun", "H")
		If IsNumeric(Hw) Then
			intCBunkatuH = CShort(GetIniFile(MyIniPath, "CBun", "H"))
		Else
			intCBunkatuH = 9
		End If
		
		Hw = GetIniFile(MyIniPath, "CMake", "LC")
		If Hw <> "" Then
			strCLineColor = Hw
		Else
			strCLineColor = "#808080"
		End If
		
		
		Hw = GetIniFile(MyIniPath, "CLogo", "Name")
		' AndAlso means Dir is not called on an empty name, and a missing file clears the name and
		' turns off bytCLogo.
		If Hw <> "" AndAlso Dir(Hw) <> "" Then
			strCLogoName = Hw
		Else
			strCLogoName = ""
			bytCLogo = 0
		End If
		
		' Width, height and alignment are loaded even when the card logo has just been switched
		' off.
		lngCLogoWidth = GetIniFile(MyIniPath, "CLogo", "W")
		lngCLogoHeight = GetIniFile(MyIniPath, "CLogo", "H")
		
		strCLogoAlign = GetIniFile(MyIniPath, "CLogo", "Align")
		
		strWakuStyle = GetIniFile(MyIniPath, "Border", "S")
		strWakuWidth = GetIniFile(MyIniPath, "Border", "W")
		strWakuColor = GetIniFile(MyIniPath, "Border", "C")
		
		bytCardHeightStyle = GetIniFile(MyIniPath, "CHeight", "S")
		strCardHeight = GetIniFile(MyIniPath, "CHeight", "H")
		
		' A blank style defaults to 1 and a blank height defaults to "28"; the CCWidth keys below
		' follow the same pattern with 1 and "32".
		If GetIniFile(MyIniPath, "CCHeight", "S") <> "" Then
			bytCCardHeightStyle = GetIniFile(MyIniPath, "CCHeight", "S")
		Else
			bytCCardHeightStyle = 1
		End If
		
		Hw = GetIniFile(MyIniPath, "CCHeight", "H")
		If Hw <> "" Then
			strCCardHeight = Hw
		Else
			strCCardHeight = "28"
		End If
		
		
		bytCardWidthStyle = GetIniFile(MyIniPath, "CWidth", "S")
		strCardWidth = GetIniFile(MyIniPath, "CWidth", "W")
		
		Hw = GetIniFile(MyIniPath, "CCWidth", "S")
		If Hw <> "" Then
			bytCCardWidthStyle = Hw
		Else
			bytCCardWidthStyle = 1
		End If
		
		Hw = GetIniFile(MyIniPath, "CCWidth", "W")
		If Hw <> "" Then
			strCCardWidth = Hw
		Else
			strCCardWidth = "32"
		End If
		
		For IniDefCnt = 0 To 3 Step 1
			strCardPadding(IniDefCnt) = GetIniFile(MyIniPath, "CPadding", "P" & CStr(IniDefCnt))
		Next 
		' Only P0 is tested, so if P0 is blank all four paddings become "2", overwriting any
		' non-blank P1 to P3.
		If strCardPadding(0) = "" Then
			For IniDefCnt = 0 To 3 Step 1
				strCardPadding(IniDefCnt) = "2"
			Next 
		End If
		
		For IniDefCnt = 0 To 3 Step 1
			' Unlike CPadding, each CCPadding side falls back to "1" on its own.
			If GetIniFile(MyIniPath, "CCPadding", "P" & CStr(IniDefCnt)) <> "" Then
				strCPadding(IniDefCnt) = GetIniFile(MyIniPath, "CCPadding", "P" & CStr(IniDefCnt))
			Else
				strCPadding(IniDefCnt) = "1"
			End If
		Next 
		
		Hw = GetIniFile(MyIniPath, "BR", "Used")
		If Hw <> "" Then
			bytUsedBrowser = CByte(Hw)
		Else
			bytUsedBrowser = 0
		End If
		
		Hw = GetIniFile(MyIniPath, "BR", "Path")
		' The browser choice is kept only when the stored path exists; otherwise it is reset to 0,
		' the same as when Used is blank.
		If Hw <> "" AndAlso Dir(Hw) <> "" Then
			strBrowserPath = Hw
		Else
			strBrowserPath = ""
			bytUsedBrowser = 0
		End If
		
		Hw = GetIniFile(MyIniPath, "DC", "LIP")
		If IsNumeric(Hw) Then
			intDCLinesInPage = CShort(Hw)
		Else
			intDCLinesInPage = 12
		End If
		
		Hw = GetIniFile(MyIniPath, "DC", "LC")
		If Hw <> "" Then
			strDCLineColor = Hw
		Else
			strDCLineColor = "#000000"
		End If
		
		Hw = GetIniFile(MyIniPath, "DC", "BC")
		If Hw <> "" Then
			strDCBackColor = Hw
		Else
			strDCBackColor = "#FFFF00"
		End If
		
		Hw = GetIniFile(MyIniPath, "DC", "PN")
		If IsNumeric(Hw) Then
			bytDCPageNum = CByte(Hw)
		Else
			bytDCPageNum = 0
		End If
		
		Hw = GetIniFile(MyIniPath, "DC", "FN")
		If Hw <> "" Then
			strDCFontName = Hw
		Else
			strDCFontName = "ＭＳ Ｐゴシック"
		End If
		
		Hw = GetIniFile(MyIniPath, "DC", "FS")
		' Font size and padding stay strings but are accepted only when numeric; for example,
		' "12px" falls back to "11".
		If IsNumeric(Hw) Then
			strDCFontSize = Hw
		Else
			strDCFontSize = "11"
		End If
		
		Hw = GetIniFile(MyIniPath, "DC", "PD")
		If IsNumeric(Hw) Then
			strDCPadding = Hw
		Else
			strDCPadding = "2"
		End If
		
		' Indexes run from 1 to 6, so element 0 is not set here; a missing width gives 900 for
		' columns 1 and 4 and 1700 for the others.
		For IniDefCnt = 1 To 6 Step 1
			Hw = GetIniFile(MyIniPath, "ColumnWidth", CStr(IniDefCnt))
			If IsNumeric(Hw) Then
				lngColumnWidth(IniDefCnt) = CInt(Hw)
			Else
				Select Case IniDefCnt
					Case 1, 4
						lngColumnWidth(IniDefCnt) = 900
					Case Else
						lngColumnWidth(IniDefCnt) = 1700
				End Select
			End If
		Next 
		
		' Leaves before the handler so that a successful load shows no message.
		Exit Sub
ErrorHandler: 
		' Shows the error number and description, then clears the error and returns; fields after
		' the failing line keep their earlier values.
		MsgBox("エラーが発生しました(main.GetInitial)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
		Err.Clear()
	End Sub
	
	
End Class
