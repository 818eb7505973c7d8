' Keeps the main form's settings in the INI file at MyIniPath and checks per-user registry values
' at startup. MakeMyIni writes a complete default file in one pass of fixed lines. SetInitial
' instead rewrites individual keys one at a time from the form's current setting fields through
' SetIniFile, so it updates an existing file rather than replacing it. GetWinIni adds four
' registry values when the first is absent. It then reads two of them to decide whether to show
' dlgInfo, disable mnuReg or call GetTrialDate, and ends the application when either value is
' unexpected.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the default file by filling a string array with section headers and key=value lines
    ''' in file order, then writing every element as one line, which replaces any existing file.
    ''' </summary>
    Private Sub MakeMyIni()
        ' ファイルから作成するケース

        Const ARRAYMAX As Short = 127

        Dim s(0 To ARRAYMAX) As String
        Dim fn As Short
        On Error GoTo err_EXIT_Renamed
        '1
        s(0) = "[FontName]"
        ' Keys 0 to 6 under the font sections are indexes of separate text elements, and
        ' SetInitial later writes the same indexes back.
        s(1) = "0=ＭＳ Ｐゴシック"
        s(2) = "1=ＭＳ Ｐゴシック"
        s(3) = "2=ＭＳ Ｐゴシック"
        s(4) = "3=ＭＳ Ｐゴシック"
        s(5) = "4=ＭＳ Ｐゴシック"
        s(6) = "5=ＭＳ Ｐゴシック"
        s(7) = "6=ＭＳ Ｐゴシック"
        '2
        s(8) = "[FontSize]"
        s(9) = "0=20"
        s(10) = "1=12"
        s(11) = "2=12"
        s(12) = "3=34"
        s(13) = "4=12"
        s(14) = "5=12"
        s(15) = "6=34"
        '3
        s(16) = "[FontStyle]"
        s(17) = "0=太字"
        s(18) = "1=通常"
        s(19) = "2=太字"
        s(20) = "3=太字"
        s(21) = "4=通常"
        s(22) = "5=通常"
        s(23) = "6=太字"
        '4
        s(24) = "[FontColor]"
        ' Only keys 0 to 5 appear under color and align. Index 6 gets name, size and style only,
        ' which matches what SetInitial writes for index 6.
        s(25) = "0=#FFFFFF"
        s(26) = "1=#000000"
        s(27) = "2=#000000"
        s(28) = "3=#FF0000"
        s(29) = "4=#000000"
        s(30) = "5=#000000"
        '5
        s(31) = "[FontAlign]"
        s(32) = "0=中央"
        s(33) = "1=左"
        s(34) = "2=左"
        s(35) = "3=中央"
        s(36) = "4=右"
        s(37) = "5=左"
        '6
        s(38) = "[BackColor]"
        s(39) = "H=#FF0000"
        s(40) = "B=#FFFFFF"
        '7
        s(41) = "[Header]"
        s(42) = "string=SALE"
        s(43) = "check=0"
        '8
        s(44) = "[Line]"
        s(45) = "line=1"
        s(46) = "Color=#808080"
        '9
        s(47) = "[Bunkatsu]"
        s(48) = "W=3"
        s(49) = "H=4"
        '10
        s(50) = "[YMark]"
        s(51) = "Y=0"
        '11
        s(52) = "[Tax]"
        s(53) = "Style=2"
        s(54) = "Tax=0.1"
        s(55) = "Indicate=0"
        s(56) = "Zeikomi=1"
        s(57) = "KS=0"
        s(58) = "[Make]"
        s(59) = "GN=0"
        s(60) = "Alt=0"
        s(61) = "BC=1"
        s(62) = "JN=1"
        s(63) = "LG=0"
        '12
        s(64) = "[FDR]"
        s(65) = CStr(Format(Today, "yyMMdd"))
        '13
        s(66) = "[Excel]"
        s(67) = "EX=0"
        '14
        s(68) = "[Logo]"
        s(69) = "Name="
        s(70) = "W=0"
        s(71) = "H=0"
        s(72) = "Align=中央"
        '15
        s(73) = "[Size]"
        s(74) = "GridFont=9"
        '16
        s(75) = "[CFontName]"
        s(76) = "0=ＭＳ Ｐゴシック"
        s(77) = "1=ＭＳ Ｐゴシック"
        s(78) = "2=ＭＳ Ｐゴシック"
        '17
        s(79) = "[CFontSize]"
        s(80) = "0=9"
        s(81) = "1=9"
        s(82) = "2=12"
        '18
        s(83) = "[CFontStyle]"
        s(84) = "0=通常"
        s(85) = "1=通常"
        s(86) = "2=太字"
        '19
        s(87) = "[CFontColor]"
        s(88) = "0=#000000"
        s(89) = "1=#000000"
        s(90) = "2=#000000"
        '20
        s(91) = "[CFontAlign]"
        s(92) = "0=左"
        s(93) = "1=左"
        s(94) = "2=中央"
        '21
        s(95) = "[CMake]"
        s(96) = "LG=0"
        s(97) = "HB=0"
        s(98) = "HM=1"
        s(99) = "PR=1"
        s(100) = "YM=1"
        s(101) = "ZK=1"
        s(102) = "JC=1"
        s(103) = "JN=1"
        s(104) = "Line=1"
        '22
        s(105) = "[CBun]"
        s(106) = "W=5"
        s(107) = "H=9"
        '23
        s(108) = "[CLogo]"
        s(109) = "Name="
        s(110) = "W=0"
        s(111) = "H=0"
        s(112) = "Align=中央"
        '24
        s(113) = "[Border]"
        s(114) = "S=none"
        s(115) = "W=0"
        s(116) = "C=#FFFFFF"
        '25
        s(117) = "[CHeight]"
        s(118) = "S=1"
        s(119) = "H=45"
        '26
        s(120) = "[CWidth]"
        s(121) = "S=1"
        s(122) = "W=60"
        '27
        s(123) = "[CPadding]"
        s(124) = "P=0"
        '28
        s(125) = "[Status]"
        s(126) = "W=9492"
        s(127) = "H=6444"

        ' FreeFile returns a file number not currently in use, so this write does not collide with
        ' other open files.
        fn = CShort(FreeFile())

        ' Output mode creates the file or truncates an existing one, so the loop below leaves
        ' exactly these 128 lines.
        FileOpen(fn, MyIniPath, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        For i As Short = 0 To ARRAYMAX
            ' Each element becomes one line. An element left unassigned would print as an empty
            ' line.
            PrintLine(fn, s(i))
        Next i
        FileClose(fn)
        Exit Sub

err_EXIT_Renamed:
        MsgBox("初期化ファイルの作成に失敗しました", MsgBoxStyle.OkOnly, "エラー情報(MakeMyIni)")
        ' Resume Next lets FileClose run even when the error came before the file was opened, so
        ' the handler itself cannot raise again.
        On Error Resume Next
        FileClose(fn)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Saves each current setting field as text with one SetIniFile call per section and key.
    ''' Numeric fields pass through VB6.Format first. A runtime error stops the sequence where it
    ''' happens and shows the error number and description, and keys written before that point stay
    ''' written.
    ''' </summary>
    Private Sub SetInitial()
        Dim i As Integer
        Dim j As Short

        On Error GoTo err_EXIT_Renamed

        ' j is a Short passed as the key; under Option Strict Off it converts to text, so the keys
        ' become "0" to "5".
        For j = 0 To 5
            i = SetIniFile(MyIniPath, "FontName", j, strMFontName(j))
            ' The size is stored without its unit, so "12pt" is written as "12".
            i = SetIniFile(MyIniPath, "FontSize", j, Replace(strMFontSize(j), "pt", ""))
            i = SetIniFile(MyIniPath, "FontStyle", j, strMFontStyle(j))
            i = SetIniFile(MyIniPath, "FontColor", j, strMFontColor(j))
            i = SetIniFile(MyIniPath, "FontAlign", j, strMFontAlign(j))
        Next
        ' Index 6 is written outside the loop and gets only name, size and style.
        i = SetIniFile(MyIniPath, "FontName", "6", strMFontName(6))
        i = SetIniFile(MyIniPath, "FontSize", "6", Replace(strMFontSize(6), "pt", ""))
        i = SetIniFile(MyIniPath, "FontStyle", "6", strMFontStyle(6))

        i = SetIniFile(MyIniPath, "BackColor", "H", strBackColorH)
        i = SetIniFile(MyIniPath, "BackColor", "B", strBackColorB)

        i = SetIniFile(MyIniPath, "Header", "string", strHeadString)
        i = SetIniFile(MyIniPath, "Line", "line", VB6.Format(bytLine))
        i = SetIniFile(MyIniPath, "Line", "Color", strLineColor)

        i = SetIniFile(MyIniPath, "Bunkatsu", "H", VB6.Format(intBunkatsuH))
        i = SetIniFile(MyIniPath, "Bunkatsu", "W", VB6.Format(intBunkatsuW))

        i = SetIniFile(MyIniPath, "YMark", "Y", VB6.Format(bytYMark))

        i = SetIniFile(MyIniPath, "Tax", "Style", VB6.Format(bytTaxStyle))
        i = SetIniFile(MyIniPath, "Tax", "Style2", VB6.Format(bytTaxStyle2))
        i = SetIniFile(MyIniPath, "Tax", "Tax", VB6.Format(curTax))

        i = SetIniFile(MyIniPath, "Header", "check", VB6.Format(bytHeader))

        i = SetIniFile(MyIniPath, "Tax", "Indicate", VB6.Format(bytIndicate))
        i = SetIniFile(MyIniPath, "Tax", "Zeikomi", VB6.Format(bytZeikomi))
        i = SetIniFile(MyIniPath, "Tax", "KS", VB6.Format(bytKirisute))

        i = SetIniFile(MyIniPath, "Make", "GN", VB6.Format(bytGoodNum))
        i = SetIniFile(MyIniPath, "Make", "ALT", VB6.Format(bytAlt))
        i = SetIniFile(MyIniPath, "Make", "BC", VB6.Format(bytBarCode))
        i = SetIniFile(MyIniPath, "Make", "JN", VB6.Format(bytJanNumber))
        i = SetIniFile(MyIniPath, "Excel", "EX", VB6.Format(bytExcelInfoDialog))

        i = SetIniFile(MyIniPath, "Size", "GridFont", VB6.Format(intGridFontSize))

        i = SetIniFile(MyIniPath, "Make", "LG", VB6.Format(bytLogo))
        i = SetIniFile(MyIniPath, "Logo", "Name", strLogoName)
        i = SetIniFile(MyIniPath, "Logo", "W", VB6.Format(lngLogoWidth))
        i = SetIniFile(MyIniPath, "Logo", "H", VB6.Format(lngLogoHeight))
        i = SetIniFile(MyIniPath, "Logo", "Align", strLogoAlign)

        For j = 0 To 4
            i = SetIniFile(MyIniPath, "CFontName", j, strCFontName(j))
            i = SetIniFile(MyIniPath, "CFontSize", j, Replace(strCFontSize(j), "pt", ""))
            i = SetIniFile(MyIniPath, "CFontStyle", j, strCFontStyle(j))
            i = SetIniFile(MyIniPath, "CFontColor", j, strCFontColor(j))
            i = SetIniFile(MyIniPath, "CFontAlign", j, strCFontAlign(j))
            ' DoEvents lets the form process pending window messages between card font groups, so
            ' the UI keeps responding during the writes.
            Application.DoEvents()
        Next

        i = SetIniFile(MyIniPath, "CMake", "LG", VB6.Format(bytCLogo))
        i = SetIniFile(MyIniPath, "CMake", "HB", VB6.Format(bytCGoodNum))
        i = SetIniFile(MyIniPath, "CMake", "HM", VB6.Format(bytCGoodName))
        i = SetIniFile(MyIniPath, "CMake", "PR", VB6.Format(bytCPrice))
        i = SetIniFile(MyIniPath, "CMake", "YM", VB6.Format(bytCYMark))
        i = SetIniFile(MyIniPath, "CMake", "ZK", VB6.Format(bytCZeikomi))
        i = SetIniFile(MyIniPath, "CMake", "ZH", VB6.Format(bytCZeihyouji))
        i = SetIniFile(MyIniPath, "CMake", "HT", VB6.Format(bytCHontai))
        i = SetIniFile(MyIniPath, "CMake", "JC", VB6.Format(bytCBarCode))
        i = SetIniFile(MyIniPath, "CMake", "JN", VB6.Format(bytCJanNumber))
        i = SetIniFile(MyIniPath, "CMake", "Line", VB6.Format(bytCLine))
        i = SetIniFile(MyIniPath, "CMake", "LC", strCLineColor)
        i = SetIniFile(MyIniPath, "CMake", "ZW", VB6.Format(bytCTaxDouble))

        i = SetIniFile(MyIniPath, "CBun", "W", VB6.Format(intCBunkatuW))
        i = SetIniFile(MyIniPath, "CBun", "H", VB6.Format(intCBunkatuH))


        i = SetIniFile(MyIniPath, "CLogo", "Name", strCLogoName)
        i = SetIniFile(MyIniPath, "CLogo", "W", VB6.Format(lngCLogoWidth))
        i = SetIniFile(MyIniPath, "CLogo", "H", VB6.Format(lngCLogoHeight))
        i = SetIniFile(MyIniPath, "CLogo", "Align", strCLogoAlign)

        i = SetIniFile(MyIniPath, "Border", "S", strWakuStyle)
        i = SetIniFile(MyIniPath, "Border", "W", strWakuWidth)
        i = SetIniFile(MyIniPath, "Border", "C", strWakuColor)

        i = SetIniFile(MyIniPath, "CHeight", "S", VB6.Format(bytCardHeightStyle))
        i = SetIniFile(MyIniPath, "CHeight", "H", strCardHeight)

        i = SetIniFile(MyIniPath, "CWidth", "S", VB6.Format(bytCardWidthStyle))
        i = SetIniFile(MyIniPath, "CWidth", "W", strCardWidth)

        For j = 0 To 3
            ' The key is built from the index, so the four padding values go under P0, P1, P2 and
            ' P3.
            i = SetIniFile(MyIniPath, "CPadding", "P" & VB6.Format(j), strCardPadding(j))
        Next


        '----------------------------------------------
        i = SetIniFile(MyIniPath, "CCHeight", "S", VB6.Format(bytCCardHeightStyle))
        i = SetIniFile(MyIniPath, "CCHeight", "H", strCCardHeight)

        i = SetIniFile(MyIniPath, "CCWidth", "S", VB6.Format(bytCCardWidthStyle))
        i = SetIniFile(MyIniPath, "CCWidth", "W", strCCardWidth)

        For j = 0 To 3
            ' This section takes its values from strCPadding, a different array from the
            ' strCardPadding used for CPadding above.
            i = SetIniFile(MyIniPath, "CCPadding", "P" & VB6.Format(j), strCPadding(j))
        Next
        '-----------------------------------------------

        i = SetIniFile(MyIniPath, "Style", "M", VB6.Format(bytStyle))
        i = SetIniFile(MyIniPath, "Style", "C", VB6.Format(bytCStyle))

        '1.2.2.104 52→37
        i = SetIniFile(MyIniPath, "BR", "Used", VB6.Format(bytUsedBrowser))
        i = SetIniFile(MyIniPath, "BR", "Path", strBrowserPath)

        '1.2.4.116 Add
        i = SetIniFile(MyIniPath, "DC", "LIP", VB6.Format(intDCLinesInPage))
        i = SetIniFile(MyIniPath, "DC", "LC", strDCLineColor)
        i = SetIniFile(MyIniPath, "DC", "BC", strDCBackColor)
        i = SetIniFile(MyIniPath, "DC", "PN", VB6.Format(bytDCPageNum))
        i = SetIniFile(MyIniPath, "DC", "FN", strDCFontName)
        i = SetIniFile(MyIniPath, "DC", "FS", strDCFontSize)
        i = SetIniFile(MyIniPath, "DC", "PD", strDCPadding)
        '--------------------------

        '================

        'ADD Oct. 7 ,2020
        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            With ListView1
                For j = 0 To 5
                    ' Widths are converted from pixels to twips and truncated by CInt. At 96 DPI,
                    ' a 100-pixel column is stored as 1500. Fewer than six columns raise an error
                    ' that goes to the handler.
                    i = SetIniFile(MyIniPath, "ColumnWidth", Format(j), CStr(CInt(VB6.PixelsToTwipsX(.Columns(j).Width))))
                Next j
            End With
        End If
        '--------------------------

        '================
        'ADD Jul.28 ,2021 1.0.13.54
        i = SetIniFile(MyIniPath, "JAN", "TH", Format(intJanImageHeight))
        i = SetIniFile(MyIniPath, "JAN", "CH", Format(intCJanImageHeight))
        i = SetIniFile(MyIniPath, "JAN", "DH", Format(intDJanImageHeight))

        i = SetIniFile(MyIniPath, "Tax", "CZeikomi", Format(bytCZeiKakaku))
        '================

        Exit Sub

err_EXIT_Renamed:
        MsgBox("エラーが発生しました(main.SetInitial)" & ControlChars.CrLf & "エラー番号: " & Str(Err.Number) & ControlChars.CrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs the startup registry checks. Each unexpected value shows a message, closes the form and
    ''' ends the process, and any exception in the block does the same.
    ''' </summary>
    Private Sub GetWinIni()

        Dim ret As String
        Dim setRet As Boolean

        Try
            ' A missing F value is taken to mean none of the four values exist yet, so all four
            ' are created together.
            If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\BelleTo\HpcMaker", "F", Nothing) Is Nothing Then
                ' Every value starts as "0", which sends the checks below to the dialog branch and
                ' the GetTrialDate branch.
                setRet = SetReg(-2147483647, "Software\BelleTo\HpcMaker", "F", "0")
                setRet = SetReg(-2147483647, "Software\BelleTo\HpcMaker", "S", "0")
                setRet = SetReg(-2147483647, "Software\BelleTo\HpcMaker", "D", "0")
                setRet = SetReg(-2147483647, "Software\BelleTo\HpcMaker", "R", "0")
            End If

            '現在のユーザーのレジストリに保存された設定を取得する 
            ret = GetReg(-2147483647, "Software\BelleTo\HpcMaker", "R")
            ' Only "1" or "0" are accepted. "1" continues without action, "0" shows dlgInfo
            ' modally, and anything else, including an empty read, ends the application.
            If ret = "1" Or ret = "0" Then
                Select Case ret
                    Case "1"
                    Case "0"
                        My.Forms.dlgInfo.ShowDialog()
                End Select
            Else
                MsgBox("初期化ファイルの読み込みに失敗しました", MsgBoxStyle.OkOnly, "登 録")
                Err.Clear()
                ' End runs right after Close and terminates the process at once, so the rest of
                ' this method and any later startup code do not run.
                Me.Close()
                End
            End If

            '現在のユーザーのレジストリに保存された設定を取得する 
            ret = GetReg(-2147483647, "Software\BelleTo\HpcMaker", "F")
            ' Only the one fixed string or "0" is accepted. The string disables mnuReg, "0" calls
            ' GetTrialDate, and any other value ends the application.
            If ret = "FRTS4D4L8" Or ret = "0" Then
                Select Case ret
                    Case "FRTS4D4L8"
                        mnuReg.Enabled = False
                    Case "0"
                        '以前の登録情報を取得
                        GetTrialDate()
                End Select
            Else
                MsgBox("初期化に失敗しました", MsgBoxStyle.OkOnly, "エラー情報(GetReg2)")
                Err.Clear()
                Me.Close()
                End
            End If
        Catch ex As Exception
            ' Any exception from the registry calls, the dialog or GetTrialDate lands here and
            ' ends the application with the same outcome as the value checks.
            Err.Clear()
            MsgBox("初期化に失敗しました", MsgBoxStyle.Critical, "エラー情報(GetReg3)")
            Me.Close()
            End
        End Try
    End Sub
End Class
