' Shared settings state, Windows registry and INI access, colour and date conversion, and HTML
' barcode building for the rest of the program. Most of the Public fields are plain storage that
' other modules fill and read. GetReg/SetReg and the INI helpers do the persistence, and
' DecBGR/HexColor convert between "#RRGGBB" text and integer colours. String2Date and Date2String
' are an encode/decode pair. GetBarCodeIMG turns a 13- or 8-digit code into a row of image tags
' and fills the shared strBarName array as it goes.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Module mdlCapricorn
    ''' <summary>
    ''' A string holding one double-quote character, for building quoted text such as HTML
    ''' attributes.
    ''' </summary>
    Public Const vbWQ As String = """"
    Public Const vbWindowBackground As Integer = &H80000005
    Public Const vbButtonFace As Integer = &H8000000F
	''' <summary>
	''' Standard Win32 predefined root-key handle values. GetReg and SetReg accept a root argument,
	''' but both always work under HKEY_CURRENT_USER regardless.
	''' </summary>
	Public Const HKEY_CLASSES_ROOT As Integer = -2147483648
	Public Const HKEY_CURRENT_CONFIG As Integer = -2147483643
	Public Const HKEY_CURRENT_USER As Integer = -2147483647
	Public Const HKEY_DYN_DATA As Integer = -2147483642
	Public Const HKEY_LOCAL_MACHINE As Integer = -2147483646
	Public Const HKEY_PERFORMANCE_DATA As Integer = -2147483644
	Public Const HKEY_USERS As Integer = -2147483645
	''' <summary>
	''' Win32 registry value type codes.
	''' </summary>
	Public Const REG_DWORD As Short = 4
	Public Const REG_SZ As Short = 1
	Public WinPath As String
	Public MyIniPath As String
	Public ProgramFilesPath As String
	Public strTaxIniPath As String
	Public strApplicationDataPath As String
	Public strAppDataPath As String
	Public strMyDocumentPath As String
	Public strMyDocPath As String
	Public curTax As Decimal
	Public blnRegisted As Boolean
	Public strFind As String
	Public blnEndFind As Boolean
	Public intWhichColor As Short
	Public intWhichFont As Short
	Public strBackColorH As String
	Public strBackColorB As String
	Public strHeadString As String
	Public intBunkatsuW As Short
	Public intBunkatsuH As Short
	Public bytLine As Byte
	Public strLineColor As String
	Public strWakuStyle As String
	Public strWakuWidth As String
	Public strWakuColor As String
	Public strLogoName As String
	Public lngLogoWidth As Integer
	Public lngLogoHeight As Integer
	Public bytLogo As Byte
	Public strLogoAlign As String
	Public bytYMark As Byte
	Public bytTaxStyle As Byte
	Public bytTaxStyle2 As Byte
	Public bytIndicate As Byte
	Public bytZeikomi As Byte
	Public bytKirisute As Byte
	Public bytExcelInfoDialog As Byte
	Public bytHeader As Byte
	Public bytGoodNum As Byte
	Public bytAlt As Byte
	Public bytBarCode As Byte
	Public bytJanNumber As Byte
	Public intJanImageHeight As Short
	Public intCJanImageHeight As Short
	Public intDJanImageHeight As Short
	Public blnExistData As Boolean
	Public blnChanged As Boolean
	Public strBarCodePath As String
	Public intGridFontSize As Short
	Public strCardHeight As String
	Public bytCardHeightStyle As Byte
	Public strCardWidth As String
	Public bytCardWidthStyle As Byte
	Public bytStyle As Byte
	Public bytCYMark As Byte
	Public bytCZeikomi As Byte
	Public bytCZeihyouji As Byte
	Public bytCHontai As Byte
	Public bytCZeiKakaku As Byte
    Public intCBunkatuW As Short
    Public intCBunkatuH As Short
    Public bytCLogo As Byte
	Public bytCGoodNum As Byte
	Public bytCGoodName As Byte
	Public bytCPrice As Byte
	Public bytCBarCode As Byte
	Public bytCJanNumber As Byte
	Public bytCLine As Byte
	Public strCLineColor As String
	Public strCLogoName As String
	Public strCLogoAlign As String
	Public lngCLogoWidth As Integer
	Public lngCLogoHeight As Integer
	Public bytCStyle As Byte
	Public strCCardHeight As String
	Public bytCCardHeightStyle As Byte
	Public strCCardWidth As String
	Public bytCCardWidthStyle As Byte
	Public strBrowserPath As String
	Public bytUsedBrowser As Byte
	Public intDCLinesInPage As Short
	Public strDCLineColor As String
	Public strDCBackColor As String
	Public bytDCPageNum As Byte
	Public strDCFontName As String
	Public strDCFontSize As String
	Public strDCPadding As String
	Public bytCTaxDouble As Byte
    ''' <summary>
    ''' ShowWindow codes; f_OpenUrl passes SW_SHOWNORMAL to ShellExecute.
    ''' </summary>
    Public Const SW_SHOWNORMAL As Short = 1
    Private Const SW_SHOWMINIMIZED As Short = 2
    Private Const SW_SHOWMAXIMIZED As Short = 3
    ''' <summary>
    ''' A record of two strings, an integer price field and a code string; its fields are only
    ''' declared here.
    ''' </summary>
    Public Structure dataType
        Dim strDTHinban As String
        Dim strDTHinmei As String
        Dim lngDTPrice As Integer
        Dim strDTJanCode As String
    End Structure
	Public blnOneTime As Boolean
	''' <summary>
	''' Fifteen slots (indexes 0 to 14), overwritten by GetBarCodeIMG on each call. An 8-digit call
	''' fills only slots 0 to 10, so slots 11 to 14 keep values from any earlier 13-digit call.
	''' </summary>
	Public strBarName(14) As String
	Public strCardPadding(3) As String
	Public strMFontName(6) As String
	Public strMFontSize(6) As String
	Public strMFontStyle(6) As String
	Public strMFontColor(5) As String
	Public strMFontAlign(5) As String
	Public strCFontName(4) As String
	Public strCFontSize(4) As String
	Public strCFontStyle(4) As String
	Public strCFontColor(4) As String
	Public strCFontAlign(4) As String
	Public strCPadding(3) As String
	Public blnInTrial As Boolean = False
	''' <summary>
	''' Default tax rate as a fraction, so 0.1 means 10 percent.
	''' </summary>
	Public curDefaultTax As Decimal = 0.1D

	''' <summary>
	''' Reads a value under HKEY_CURRENT_USER\key. A missing key or value yields Nothing rather than
	''' "". Only an exception gives "".
	''' </summary>
	Public Function GetReg(ByRef root As Integer, ByRef key As String, ByRef nm As String) As String
		Try
			GetReg = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & key, nm, Nothing)
		Catch ex As Exception
			GetReg = ""
		End Try
	End Function

	''' <summary>
	''' Writes data as a string value under HKEY_CURRENT_USER\key. Returns True on success and False
	''' on any exception.
	''' </summary>
	Public Function SetReg(ByRef root As Integer, ByRef key As String, ByRef nm As String, ByRef data As String) As Boolean
		Try
			Dim obj As Object
			obj = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & key, nm, Nothing)
			' The value is read first. When it is absent, the subkey is created before SetValue
			' writes to it.
			If obj Is Nothing Then
				My.Computer.Registry.CurrentUser.CreateSubKey(key)
			End If
			My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & key, nm, data)
			SetReg = True
		Catch ex As Exception
			SetReg = False
		End Try
    End Function
    ''' <summary>
    ''' Asks the shell to open the trimmed URL or path with the "Open" verb in a normal window owned
    ''' by p_Form. Blank input exits before any shell call.
    ''' </summary>
    Public Function f_OpenUrl(ByRef p_URL As String, ByRef p_Form As System.Windows.Forms.Form) As Boolean
        Dim lErr As Integer
        Dim sParameter As String
        Dim sDirectory As String
        If (IsDBNull(p_URL) Or (Trim(p_URL) = "")) Then Exit Function

        sParameter = Trim(p_URL)
        sDirectory = Nothing

        ' The ShellExecute result is held in lErr but does not affect the Boolean returned.
        lErr = ShellExecute(p_Form.Handle.ToInt32, "Open", sParameter, sDirectory, "", SW_SHOWNORMAL)

    End Function
    ''' <summary>
    ''' Reads a key from an INI section, with "" as the default when it is absent. The 255-character
    ''' buffer caps the length of the value returned.
    ''' </summary>
    Public Function GetIniFile(ByVal sFileName As String, ByVal sSection As String, ByVal sKeyName As String)
		Dim str As String
		Dim sNil As String
		str = Space(255)
		sNil = ""
		GetPrivateProfileString(sSection, sKeyName, sNil, str, Len(str), sFileName)
		' GetPrivateProfileString writes a null-terminated string into the space-filled buffer, so
		' the text before the first Chr(0) is the value.
		GetIniFile = Left(str, InStr(str, Chr(0)) - 1)
	End Function
	''' <summary>
	''' Same as GetIniFile, but the caller supplies the default returned for a missing section or
	''' key.
	''' </summary>
	Public Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String
		Dim str As String = Space(255)
		GetPrivateProfileString(ApName, KeyName, Defaults, str, Len(str), Filename)
		GetIni = Left(str, InStr(str, Chr(0)) - 1)
	End Function

	''' <summary>
	''' Returns the Win32 WritePrivateProfileString result, which is nonzero on success.
	''' </summary>
	Public Function SetIniFile(ByVal sFileName As String, ByVal sSection As String, ByVal sKeyName As String, ByVal sValue As String) As Integer
		SetIniFile = WritePrivateProfileString(sSection, sKeyName, sValue, sFileName)
	End Function

	''' <summary>
	''' Converts "#RRGGBB" text into an integer with the blue pair highest and the red pair lowest.
	''' For example, "#FF8000" gives 0*1048576 + 0*65536 + 8*4096 + 0*256 + 15*16 + 15 = 33023
	''' (&amp;H80FF). Any error returns 0.
	''' </summary>
	Public Function DecBGR(ByVal HexColor As String) As Integer
		Dim StrHex(6) As String
		Dim i As Short

		On Error GoTo ErrGo

		' Characters 2 to 7 are taken, so the leading "#" is skipped. Missing or non-hex
		' characters become "" or stay as they are, and Val turns them into 0.
		StrHex(0) = Mid(HexColor, 2, 1)
		StrHex(1) = Mid(HexColor, 3, 1)
		StrHex(2) = Mid(HexColor, 4, 1)
		StrHex(3) = Mid(HexColor, 5, 1)
		StrHex(4) = Mid(HexColor, 6, 1)
		StrHex(5) = Mid(HexColor, 7, 1)

		' Each hex letter, in either case, is replaced by its decimal text so that Val returns its
		' digit value.
		For i = 0 To 5
			If StrHex(i) = "A" Or StrHex(i) = "a" Then
				StrHex(i) = "10"
			End If
			If StrHex(i) = "B" Or StrHex(i) = "b" Then
				StrHex(i) = "11"
			End If
			If StrHex(i) = "C" Or StrHex(i) = "c" Then
				StrHex(i) = "12"
			End If
			If StrHex(i) = "D" Or StrHex(i) = "d" Then
				StrHex(i) = "13"
			End If
			If StrHex(i) = "E" Or StrHex(i) = "e" Then
				StrHex(i) = "14"
			End If
			If StrHex(i) = "F" Or StrHex(i) = "f" Then
				StrHex(i) = "15"
			End If
		Next 
		' The pairs are weighted in reverse order: the last pair becomes the top byte and the
		' first pair the bottom byte.
		DecBGR = CInt(Val(StrHex(4)) * 1048576 + Val(StrHex(5)) * 65536 + Val(StrHex(2)) * 4096 + Val(StrHex(3)) * 256 + Val(StrHex(0)) * 16 + Val(StrHex(1)))

		Exit Function

ErrGo: 
		Err.Clear()
	End Function

	''' <summary>
	''' Inverse of DecBGR. 33023 becomes Hex "80FF", is padded to "0080FF", and the pairs are
	''' reversed to give "#FF8000". Any error returns "".
	''' </summary>
	Public Function HexColor(ByVal DecBGR As Integer) As String
		Dim h As String
		Dim strHexColor(5) As String

		On Error GoTo ErrGo

		h = Hex(DecBGR)

		' Padding up to six digits keeps each pair in a fixed position. Values needing more than
		' six hex digits, such as the system colour constants above, are not padded, and only
		' their first six digits are reordered.
		If Len(h) = 5 Then
			h = "0" & h
		End If
		If Len(h) = 4 Then
			h = "00" & h
		End If
		If Len(h) = 3 Then
			h = "000" & h
		End If
		If Len(h) = 2 Then
			h = "0000" & h
		End If
		If Len(h) = 1 Then
			h = "00000" & h
		End If

		strHexColor(0) = Left(h, 1)
		strHexColor(1) = Mid(h, 2, 1)
		strHexColor(2) = Mid(h, 3, 1)
		strHexColor(3) = Mid(h, 4, 1)
		strHexColor(4) = Mid(h, 5, 1)
		strHexColor(5) = Mid(h, 6, 1)

		HexColor = "#" & strHexColor(4) & strHexColor(5) & strHexColor(2) & strHexColor(3) & strHexColor(0) & strHexColor(1)

		Exit Function

ErrGo: 
		Err.Clear()
		HexColor = ""
	End Function

	''' <summary>
	''' Decodes text made by Date2String. "18" is prepended, and the number must divide by 9 into
	''' exactly eight digits read as yyyyMMdd. For example, "1801035" becomes 181801035, and
	''' 181801035 / 9 = 20200115, which gives 2020-01-15.
	''' </summary>
	Public Function String2Date(ByVal n As String)
		On Error GoTo ErrGo
		Dim intYear As Short, intMonth As Short, intDay As Short
		Dim lngMod As Integer

		n = "18" & n

		' A non-integer quotient converts with decimal places, and a quotient with other than
		' eight digits has the wrong length, so either case returns 0.
		If Len(CStr(CInt(n) / 9)) <> 8 Then
			Return 0
		End If

		' Any failure returns 0 rather than a Date, so callers must check the type or value.
		lngMod = CInt(n) Mod 9
		If lngMod = 0 Then
			intYear = Left(n / 9, 4)
			intMonth = Mid((n / 9), 5, 2)
			intDay = Right(n / 9, 2)
			String2Date = DateSerial(intYear, intMonth, intDay)
		Else
			Return 0
		End If
		Exit Function
ErrGo:
		Err.Clear()
		Return 0
	End Function

	''' <summary>
	''' Encodes a date as yyyyMMdd * 9 with the first two digits removed. For example, 2020-01-15
	''' gives 181801035, which becomes "1801035". String2Date always restores "18", so the round
	''' trip holds only while the product starts with 18, which means dates from 2000 up to
	''' 2111-11-11.
	''' </summary>
	Public Function Date2String(ByVal d As Date) As String
		On Error GoTo ErrGo
		Dim strY As String, strM As String, strD As String, str As String

		str = VB6.Format(d, "yyyy/MM/dd")
		strY = Left(str, 4)
		strM = Mid(str, 6, 2)
		strD = Right(str, 2)
		str = CInt(strY & strM & strD) * 9
		Date2String = Mid(str, 3, Len(str) - 2)
		Exit Function
ErrGo:
		Err.Clear()
		Date2String = ""
	End Function

	''' <summary>
	''' Shortens a path longer than 40 characters for display. The first 23 characters, then
	''' ".....\", then the file name are kept.
	''' </summary>
	Public Function SetLogoString(ByRef s As String) As String
		On Error GoTo ErrGo
		If Len(s) = 0 Then
			SetLogoString = ""
			Exit Function
		End If
		If s.Length > 40 Then
			' Dir returns the file name only when the file exists. Otherwise the result ends in a
			' bare "\".
			SetLogoString = Left(s, 23) & "....." & "\" & Dir(s, vbNormal)
		Else
			SetLogoString = s
		End If
		Exit Function
ErrGo:
		SetLogoString = ""
		Exit Function
	End Function

	''' <summary>
	''' Twips to pixels, rounded down by Int. At 15 twips per pixel, 1500 twips gives 100 pixels.
	''' Any error returns 0.
	''' </summary>
	Public Function PicW2Pixel(ByRef w As Integer) As Integer
		On Error GoTo ErrGo
		PicW2Pixel = Int(w / VB6.TwipsPerPixelX)
		Exit Function
ErrGo:
		PicW2Pixel = 0
		Exit Function
	End Function

	Public Function PicH2Pixel(ByRef h As Integer) As Integer
		On Error GoTo ErrGo
		PicH2Pixel = Int(h / VB6.TwipsPerPixelY)
		Exit Function
ErrGo:
		PicH2Pixel = 0
		Exit Function
	End Function

	''' <summary>
	''' Pixels to twips, the inverse of PicW2Pixel apart from the rounding.
	''' </summary>
	Public Function Pixel2PicW(ByRef p As Integer) As Integer
		On Error GoTo ErrGo
		Pixel2PicW = p * VB6.TwipsPerPixelX
		Exit Function
ErrGo:
		Pixel2PicW = 0
		Exit Function
	End Function

	Public Function Pixel2PicH(ByRef p As Integer) As Integer
		On Error GoTo ErrGo
		Pixel2PicH = p * VB6.TwipsPerPixelY
		Exit Function
ErrGo:
		Pixel2PicH = 0
		Exit Function
	End Function

	''' <summary>
	''' Builds a run of HTML image tags that draw the code t at height h. It returns "" unless t has
	''' exactly 13 or 8 characters, and digits are used as given, without checking the final check
	''' digit.
	''' </summary>
	Public Function GetBarCodeIMG(ByVal t As String, ByVal h As Short) As String
		On Error GoTo ErrGo
		Dim i As Short, s As String, strAry(12) As String

		If Len(t) = 13 Then
			strAry(0) = Left(t, 1)
			For i = 1 To 12
				strAry(i) = Mid(t, i + 1, 1)
			Next
			strBarName(0) = "BarCode/LB.bmp"
			' The first digit is not drawn itself. It chooses the L1/L2 set for the six left-hand
			' digits following the EAN-13 first-digit parity table, where L1 is the odd set and L2
			' the even set.
			Select Case strAry(0)
				Case "0"
					For i = 1 To 6
						strBarName(i) = "BarCode/" & strAry(i) & "_L1.bmp"
					Next 
				Case "1"
					strBarName(1) = "BarCode/" & strAry(1) & "_L1.bmp"
					strBarName(2) = "BarCode/" & strAry(2) & "_L1.bmp"
					strBarName(3) = "BarCode/" & strAry(3) & "_L2.bmp"
					strBarName(4) = "BarCode/" & strAry(4) & "_L1.bmp"
					strBarName(5) = "BarCode/" & strAry(5) & "_L2.bmp"
					strBarName(6) = "BarCode/" & strAry(6) & "_L2.bmp"
				Case "2"
					strBarName(1) = "BarCode/" & strAry(1) & "_L1.bmp"
					strBarName(2) = "BarCode/" & strAry(2) & "_L1.bmp"
					strBarName(3) = "BarCode/" & strAry(3) & "_L2.bmp"
					strBarName(4) = "BarCode/" & strAry(4) & "_L2.bmp"
					strBarName(5) = "BarCode/" & strAry(5) & "_L1.bmp"
					strBarName(6) = "BarCode/" & strAry(6) & "_L2.bmp"
				Case "3"
					strBarName(1) = "BarCode/" & strAry(1) & "_L1.bmp"
					strBarName(2) = "BarCode/" & strAry(2) & "_L1.bmp"
					strBarName(3) = "BarCode/" & strAry(3) & "_L2.bmp"
					strBarName(4) = "BarCode/" & strAry(4) & "_L2.bmp"
					strBarName(5) = "BarCode/" & strAry(5) & "_L2.bmp"
					strBarName(6) = "BarCode/" & strAry(6) & "_L1.bmp"
				Case "4"
					strBarName(1) = "BarCode/" & strAry(1) & "_L1.bmp"
					strBarName(2) = "BarCode/" & strAry(2) & "_L2.bmp"
					strBarName(3) = "BarCode/" & strAry(3) & "_L1.bmp"
					strBarName(4) = "BarCode/" & strAry(4) & "_L1.bmp"
					strBarName(5) = "BarCode/" & strAry(5) & "_L2.bmp"
					strBarName(6) = "BarCode/" & strAry(6) & "_L2.bmp"
				Case "5"
					strBarName(1) = "BarCode/" & strAry(1) & "_L1.bmp"
					strBarName(2) = "BarCode/" & strAry(2) & "_L2.bmp"
					strBarName(3) = "BarCode/" & strAry(3) & "_L2.bmp"
					strBarName(4) = "BarCode/" & strAry(4) & "_L1.bmp"
					strBarName(5) = "BarCode/" & strAry(5) & "_L1.bmp"
					strBarName(6) = "BarCode/" & strAry(6) & "_L2.bmp"
				Case "6"
					strBarName(1) = "BarCode/" & strAry(1) & "_L1.bmp"
					strBarName(2) = "BarCode/" & strAry(2) & "_L2.bmp"
					strBarName(3) = "BarCode/" & strAry(3) & "_L2.bmp"
					strBarName(4) = "BarCode/" & strAry(4) & "_L2.bmp"
					strBarName(5) = "BarCode/" & strAry(5) & "_L1.bmp"
					strBarName(6) = "BarCode/" & strAry(6) & "_L1.bmp"
				Case "7"
					strBarName(1) = "BarCode/" & strAry(1) & "_L1.bmp"
					strBarName(2) = "BarCode/" & strAry(2) & "_L2.bmp"
					strBarName(3) = "BarCode/" & strAry(3) & "_L1.bmp"
					strBarName(4) = "BarCode/" & strAry(4) & "_L2.bmp"
					strBarName(5) = "BarCode/" & strAry(5) & "_L1.bmp"
					strBarName(6) = "BarCode/" & strAry(6) & "_L2.bmp"
				Case "8"
					strBarName(1) = "BarCode/" & strAry(1) & "_L1.bmp"
					strBarName(2) = "BarCode/" & strAry(2) & "_L2.bmp"
					strBarName(3) = "BarCode/" & strAry(3) & "_L1.bmp"
					strBarName(4) = "BarCode/" & strAry(4) & "_L2.bmp"
					strBarName(5) = "BarCode/" & strAry(5) & "_L2.bmp"
					strBarName(6) = "BarCode/" & strAry(6) & "_L1.bmp"
				Case "9"
					strBarName(1) = "BarCode/" & strAry(1) & "_L1.bmp"
					strBarName(2) = "BarCode/" & strAry(2) & "_L2.bmp"
					strBarName(3) = "BarCode/" & strAry(3) & "_L2.bmp"
					strBarName(4) = "BarCode/" & strAry(4) & "_L1.bmp"
					strBarName(5) = "BarCode/" & strAry(5) & "_L2.bmp"
					strBarName(6) = "BarCode/" & strAry(6) & "_L1.bmp"
			End Select
			' Centre guard, then the six right-hand digits (characters 8 to 13), then the end
			' guard.
			strBarName(7) = "BarCode/CB.bmp"
			For i = 8 To 13
				strBarName(i) = "BarCode/" & strAry(i - 1) & "_R.bmp"
			Next 
			strBarName(14) = "BarCode/RB.bmp"
			s = ""
			' Widths are 4 for each outer guard, 7 per digit and 5 for the centre guard, so a
			' 13-digit row totals 4+42+5+42+4 = 97 pixels. The src paths are relative, so the
			' BarCode folder must sit beside the page that embeds this HTML.
			s = "<img src=""" & strBarName(0) & """ border=""0"" width=""4"" height=""" & CStr(h) & """>"
			For i = 1 To 6
				s = s & "<img src=""" & strBarName(i) & """ border=""0"" width=""7"" height=""" & CStr(h) & """>"
				' DoEvents lets the window keep processing messages while the string is built.
				System.Windows.Forms.Application.DoEvents()

			Next 
            s = s & "<img src=""" & strBarName(7) & """ border=""0"" width=""5"" height=""" & CStr(h) & """>"
			For i = 8 To 13
				s = s & "<img src=""" & strBarName(i) & """ border=""0"" width=""7"" height=""" & CStr(h) & """>"
				System.Windows.Forms.Application.DoEvents()

			Next 
			Return s & "<img src=""" & strBarName(14) & """ border=""0"" width=""4"" height=""" & CStr(h) & """>"

		ElseIf Len(t) = 8 Then
            For i = 0 To 7
                strAry(i) = Mid(t, i + 1, 1)
            Next
            strBarName(0) = "BarCode/LB.bmp"
			For i = 1 To 4
				strBarName(i) = "BarCode/" & strAry(i - 1) & "_L1.bmp"
			Next 
			strBarName(5) = "BarCode/CB.bmp"
			For i = 6 To 9
				strBarName(i) = "BarCode/" & strAry(i - 2) & "_R.bmp"
			Next 
			strBarName(10) = "BarCode/RB.bmp"

			s = ""
			s = "<img src=""" & strBarName(0) & """ border=""0"" width=""4"" height=""" & CStr(h) & """>"

			For i = 1 To 4
				s = s & "<img src=""" & strBarName(i) & """ border=""0"" width=""7"" height=""" & CStr(h) & """>"
				System.Windows.Forms.Application.DoEvents()

			Next 

			s = s & "<img src=""" & strBarName(5) & """ border=""0"" width=""5"" height=""" & CStr(h) & """>"

			For i = 6 To 9
				s = s & "<img src=""" & strBarName(i) & """ border=""0"" width=""7"" height=""" & CStr(h) & """>"
				System.Windows.Forms.Application.DoEvents()

			Next 
			Return s & "<img src=""" & strBarName(10) & """ border=""0"" width=""4"" height=""" & CStr(h) & """>"

		End If

		Return ""

ErrGo: 
		GetBarCodeIMG = ""
		Err.Clear()
	End Function

    ''' <summary>
    ''' Returns the default value of the App Paths key for IEXPLORE.EXE under HKEY_LOCAL_MACHINE,
    ''' opened read-only. Any exception produces "".
    ''' </summary>
    Public Function GetIEPath() As String
        Try
            'Explorer.exeへのパス get path to Explorer.exe
            Dim appPath As String
            'Explorer.exeへのパスを取得する get the key for Explorer
            Dim regHandle As Microsoft.Win32.RegistryKey = _
                Microsoft.Win32.Registry.LocalMachine.OpenSubKey( _
                    "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\IEXPLORE.EXE", _
                    False)
            If regHandle Is Nothing Then
                GetIEPath = ""
                regHandle.Close()
                Exit Function
            End If
            'Explorer.exeへのパスを取得 get the path to Explorer.exe
            appPath = CType(regHandle.GetValue("", ""), String)

            regHandle.Close()

            Return appPath

        Catch ex As Exception
            Return ""
        End Try
    End Function
End Module
