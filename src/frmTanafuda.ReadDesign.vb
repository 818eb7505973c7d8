' Loads one saved tag design from the settings file named by the form field strDesignName into
' this form's editing controls. ReadDesign reads each key with GetIniFile and puts the text into
' labels, combos and numeric boxes, and turns color strings into control colors through DecBGR and
' ColorTranslator.FromOle. After each on/off setting is loaded, the rows of font controls that
' depend on it are enabled or greyed, so each state must be set before its styling step. Optional
' keys that are missing or not numeric fall back to fixed defaults. Several other keys go through
' CByte and must hold numbers, because any exception ends the load in the error handler.
Option Strict Off
Option Explicit On

Partial Friend Class frmTanafuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from the current design file. It reads nothing when no such file exists, and
    ''' it returns to the first tab only after every key has loaded.
    ''' </summary>
    Private Sub ReadDesign()

        ' Every read below is inside this Try, so a bad value stops the remaining assignments and
        ' goes straight to the handler.
        Try
            ' When Dir finds no matching file, the method leaves before touching any control, so
            ' the form keeps whatever it showed before.
            If Dir(strDesignName) = "" Then
                Exit Sub
            End If

            ' Keys "0" to "6" of FontName, FontSize and FontStyle map in the same order to the
            ' Header, Hinban, Hinmei, Kingaku, Tax, Alt and YMark rows. FontAlign and FontColor
            ' stop at "5" and have no YMark entry.
            lblFontName_Header.Text = GetIniFile(strDesignName, "FontName", "0")
            lblFontName_Hinban.Text = GetIniFile(strDesignName, "FontName", "1")
            lblFontName_Hinmei.Text = GetIniFile(strDesignName, "FontName", "2")
            lblFontName_Kingaku.Text = GetIniFile(strDesignName, "FontName", "3")
            lblFontName_Tax.Text = GetIniFile(strDesignName, "FontName", "4")
            lblFontName_Alt.Text = GetIniFile(strDesignName, "FontName", "5")
            lblFontName_YMark.Text = GetIniFile(strDesignName, "FontName", "6")
            ' A size with no "mm" in it is taken as points and gets "pt" appended. For example,
            ' "12" shows as "12pt" and "3.5mm" stays as it is. CompareMethod.Text ignores case, so
            ' "5MM" is also kept unchanged.
            Dim tempFont As String = GetIniFile(strDesignName, "FontSize", "0")
            If InStr(1, tempFont, "mm", CompareMethod.Text) = 0 Then
                lblFontSize_Header.Text = tempFont & "pt"
            Else
                lblFontSize_Header.Text = tempFont
            End If
            tempFont = GetIniFile(strDesignName, "FontSize", "1")
            If InStr(1, tempFont, "mm", CompareMethod.Text) = 0 Then
                lblFontSize_Hinban.Text = tempFont & "pt"
            Else
                lblFontSize_Hinban.Text = tempFont
            End If
            tempFont = GetIniFile(strDesignName, "FontSize", "2")
            If InStr(1, tempFont, "mm", CompareMethod.Text) = 0 Then
                lblFontSize_Hinmei.Text = tempFont & "pt"
            Else
                lblFontSize_Hinmei.Text = tempFont
            End If
            tempFont = GetIniFile(strDesignName, "FontSize", "3")
            If InStr(1, tempFont, "mm", CompareMethod.Text) = 0 Then
                lblFontSize_Kingaku.Text = tempFont & "pt"
            Else
                lblFontSize_Kingaku.Text = tempFont
            End If
            tempFont = GetIniFile(strDesignName, "FontSize", "4")
            If InStr(1, tempFont, "mm", CompareMethod.Text) = 0 Then
                lblFontSize_Tax.Text = tempFont & "pt"
            Else
                lblFontSize_Tax.Text = tempFont
            End If
            tempFont = GetIniFile(strDesignName, "FontSize", "5")
            If InStr(1, tempFont, "mm", CompareMethod.Text) = 0 Then
                lblFontSize_Alt.Text = tempFont & "pt"
            Else
                lblFontSize_Alt.Text = tempFont
            End If
            tempFont = GetIniFile(strDesignName, "FontSize", "6")
            If InStr(1, tempFont, "mm", CompareMethod.Text) = 0 Then
                lblFontSize_YMark.Text = tempFont & "pt"
            Else
                lblFontSize_YMark.Text = tempFont
            End If
            lblAlign_Header.Text = GetIniFile(strDesignName, "FontAlign", "0")
            lblAlign_Hinban.Text = GetIniFile(strDesignName, "FontAlign", "1")
            lblAlign_Hinmei.Text = GetIniFile(strDesignName, "FontAlign", "2")
            lblAlign_Kingaku.Text = GetIniFile(strDesignName, "FontAlign", "3")
            lblAlign_Tax.Text = GetIniFile(strDesignName, "FontAlign", "4")
            lblAlign_Alt.Text = GetIniFile(strDesignName, "FontAlign", "5")
            lblFontStyle_Header.Text = GetIniFile(strDesignName, "FontStyle", "0")
            lblFontStyle_Hinban.Text = GetIniFile(strDesignName, "FontStyle", "1")
            lblFontStyle_Hinmei.Text = GetIniFile(strDesignName, "FontStyle", "2")
            lblFontStyle_Kingaku.Text = GetIniFile(strDesignName, "FontStyle", "3")
            lblFontStyle_Tax.Text = GetIniFile(strDesignName, "FontStyle", "4")
            lblFontStyle_Alt.Text = GetIniFile(strDesignName, "FontStyle", "5")
            lblFontStyle_Ymark.Text = GetIniFile(strDesignName, "FontStyle", "6")
            ' Each stored color string goes through DecBGR. FromOle then reads the number it
            ' returns as an OLE color and gives the swatch its BackColor.
            picFontColor_Header.BackColor = ColorTranslator.FromOle(DecBGR(GetIniFile(strDesignName, "FontColor", "0")))
            picFontColor_Hinban.BackColor = ColorTranslator.FromOle(DecBGR(GetIniFile(strDesignName, "FontColor", "1")))
            picFontColor_Hinmei.BackColor = ColorTranslator.FromOle(DecBGR(GetIniFile(strDesignName, "FontColor", "2")))
            picFontColor_Kingaku.BackColor = ColorTranslator.FromOle(DecBGR(GetIniFile(strDesignName, "FontColor", "3")))
            picFontColor_Tax.BackColor = ColorTranslator.FromOle(DecBGR(GetIniFile(strDesignName, "FontColor", "4")))
            picFontColor_Alt.BackColor = ColorTranslator.FromOle(DecBGR(GetIniFile(strDesignName, "FontColor", "5")))
            ' Checking the box reloads the last-used header, so the design's own follows it.
            CheckHeader.CheckState = CByte(GetIniFile(strDesignName, "Header", "check"))
            PicColorH.BackColor = ColorTranslator.FromOle(DecBGR(GetIniFile(strDesignName, "BackColor", "H")))
            txtSale.Text = GetIniFile(strDesignName, "Header", "string")
            ' Option Strict Off lets CByte's result be assigned straight to the CheckState enum: 0
            ' is unchecked and 1 is checked. A key that is empty or not numeric makes CByte throw,
            ' and the load ends in the handler.
            Check罫線.CheckState = CByte(GetIniFile(strDesignName, "Line", "line"))
            cmbCountW.Text = GetIniFile(strDesignName, "Bunkatsu", "W")
            cmbCountH.Text = GetIniFile(strDesignName, "Bunkatsu", "H")

            ' Values 0 and 1 both enable the YMark font row and differ only in the combo text. A
            ' value of 2 greys the row out with the button-face color and disables its font
            ' button. Any other number matches no case and leaves the row as it was.
            Select Case CByte(GetIniFile(strDesignName, "YMark", "Y"))
                Case 0
                    cmbYMark.Text = "「\」を付ける"
                    cmdFont_Ymark.Enabled = True
                    lblFontName_YMark.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                    lblFontSize_YMark.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                    lblFontStyle_Ymark.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                Case 1
                    cmbYMark.Text = "「円」を付ける"
                    cmdFont_Ymark.Enabled = True
                    lblFontName_YMark.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                    lblFontSize_YMark.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                    lblFontStyle_Ymark.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                Case 2
                    cmbYMark.Text = "何も付けない"
                    lblFontName_YMark.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    lblFontSize_YMark.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    lblFontStyle_Ymark.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    cmdFont_Ymark.Enabled = False
            End Select
            ' An unknown or empty tax style selects option 2, the same as a stored "2".
            Select Case CStr(GetIniFile(strDesignName, "Tax", "Style"))
                Case "0"
                    Option税表示_0.Checked = True
                Case "1"
                    Option税表示_1.Checked = True
                Case "2"
                    Option税表示_2.Checked = True
                Case "3"
                    Option税表示_3.Checked = True
                Case "4"
                    Option税表示_4.Checked = True
                Case Else
                    Option税表示_2.Checked = True
            End Select
            ' An unknown or empty Style2 value selects RadioButton3, the same result as a stored
            ' "1".
            Select Case CStr(GetIniFile(strDesignName, "Tax", "Style2"))
                Case "0"
                    RadioButton5.Checked = True
                Case "1"
                    RadioButton3.Checked = True
                Case "2"
                    RadioButton1.Checked = True
                Case "3"
                    RadioButton2.Checked = True
                Case "4"
                    RadioButton4.Checked = True
                Case "5"
                    RadioButton6.Checked = True
                Case Else
                    RadioButton3.Checked = True
            End Select
            ' This runs after CheckHeader was loaded above, so the header row's look follows the
            ' design. An indeterminate state of 2 matches neither case and changes nothing.
            Select Case CheckHeader.CheckState
                Case 1
                    cmdFont_Header.Enabled = True
                    lblFontName_Header.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                    lblFontSize_Header.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                    lblFontStyle_Header.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                    lblAlign_Header.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                Case 0
                    lblFontName_Header.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    lblFontSize_Header.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    lblFontStyle_Header.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    lblAlign_Header.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    cmdFont_Header.Enabled = False
            End Select
            ' The stored number becomes the combo index directly, so it must be below the item
            ' count. Index 1 shows Frame消費税表示 and any other index shows GroupBox税表示 in its place.
            ComboBox税込.SelectedIndex = CByte(GetIniFile(strDesignName, "Tax", "Zeikomi"))
            If ComboBox税込.SelectedIndex = 1 Then
                Frame消費税表示.Visible = True
                GroupBox税表示.Visible = False
            Else
                Frame消費税表示.Visible = False
                GroupBox税表示.Visible = True
            End If
            ' This uses the same pattern as the header: set the check box first, then style the
            ' Hinban row from its state.
            CheckGoodNum.CheckState = CByte(GetIniFile(strDesignName, "Make", "GN"))
            Select Case CheckGoodNum.CheckState
                Case 1
                    cmdFont_Hinban.Enabled = True
                    lblFontName_Hinban.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                    lblFontSize_Hinban.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                    lblFontStyle_Hinban.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                    lblAlign_Hinban.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                Case 0
                    lblFontName_Hinban.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    lblFontSize_Hinban.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    lblFontStyle_Hinban.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    lblAlign_Hinban.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    cmdFont_Hinban.Enabled = False
            End Select

            ' The Alt row follows CheckAlt in the same way. An indeterminate state again leaves
            ' the row untouched.
            CheckAlt.CheckState = CByte(GetIniFile(strDesignName, "Make", "ALT"))
            Select Case CheckAlt.CheckState
                Case 1
                    cmdFont_Alt.Enabled = True
                    lblFontName_Alt.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                    lblFontSize_Alt.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                    lblFontStyle_Alt.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                    lblAlign_Alt.BackColor = ColorTranslator.FromOle(vbWindowBackground)
                Case 0
                    lblFontName_Alt.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    lblFontSize_Alt.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    lblFontStyle_Alt.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    lblAlign_Alt.BackColor = ColorTranslator.FromOle(vbButtonFace)
                    cmdFont_Alt.Enabled = False
            End Select

            CheckBarCode.CheckState = CByte(GetIniFile(strDesignName, "Make", "BC"))
            ' Only an exact "0" selects OptionJanNum_0. Any other text, including an empty value,
            ' selects OptionJanNum_1.
            If GetIniFile(strDesignName, "Make", "JN") = "0" Then
                OptionJanNum_0.Checked = True
            Else
                OptionJanNum_1.Checked = True
            End If
            ' An empty LG key means the design holds no logo settings, and the Else branch resets
            ' every logo control to fixed defaults.
            If GetIniFile(strDesignName, "Make", "LG") <> "" Then
                CheckLogo.CheckState = CByte(GetIniFile(strDesignName, "Make", "LG"))
                ' tempLogoName keeps the raw stored name and is the path passed to Image.FromFile.
                ' The label shows only what SetLogoString returns for it.
                tempLogoName = GetIniFile(strDesignName, "Logo", "Name")
                lblLogoName.Text = SetLogoString(tempLogoName)
                cmbLogoAlign.Text = GetIniFile(strDesignName, "Logo", "Align")
                ' The string is converted implicitly to Decimal. A value outside the control's
                ' Minimum/Maximum makes NumericUpDown throw, which ends the load.
                NUDLogoWidth.Value = GetIniFile(strDesignName, "Logo", "W")
                NUDLogoHeight.Value = GetIniFile(strDesignName, "Logo", "H")
                If lblLogoName.Text <> "" Then
                    Me.ImageLogo.SizeMode = PictureBoxSizeMode.StretchImage
                    Me.ImageLogo.Width = NUDLogoWidth.Value
                    Me.ImageLogo.Height = NUDLogoHeight.Value
                    ' The previous image is disposed before a new one is loaded so its file and
                    ' GDI handle are released. Image.FromFile keeps the new file open for as long
                    ' as the image lives.
                    If Me.ImageLogo.Image IsNot Nothing Then Me.ImageLogo.Image.Dispose() : Me.ImageLogo.Image = Nothing
                    Me.ImageLogo.Image = Image.FromFile(tempLogoName)
                Else
                    If Me.ImageLogo.Image IsNot Nothing Then Me.ImageLogo.Image.Dispose()
                    Me.ImageLogo.Image = Nothing
                End If
            Else
                CheckLogo.CheckState = CheckState.Unchecked
                lblLogoName.Text = ""
                tempLogoName = ""
                cmbLogoAlign.Text = "中央"
                NUDLogoWidth.Value = "0"
                NUDLogoHeight.Value = "0"
                If Me.ImageLogo.Image IsNot Nothing Then Me.ImageLogo.Image.Dispose()
                Me.ImageLogo.Image = Nothing
            End If

            ' A missing line color falls back to a fixed string passed through the same DecBGR
            ' path as stored colors.
            Dim tempStr As String = GetIniFile(strDesignName, "Line", "Color")
            If tempStr <> "" Then
                PicColorLine.BackColor = ColorTranslator.FromOle(DecBGR(tempStr))
            Else
                PicColorLine.BackColor = ColorTranslator.FromOle(DecBGR("#808080"))
            End If

            ' Stored CSS border-style keywords map to the matching combo entries. Anything else,
            ' including an empty value, selects the no-decoration entry.
            Select Case GetIniFile(strDesignName, "Border", "S")
                Case "solid"
                    Me.cmbBorderStyle.Text = "実線"
                Case "double"
                    Me.cmbBorderStyle.Text = "二重線"
                Case "dotted"
                    Me.cmbBorderStyle.Text = "点線"
                Case "dashed"
                    Me.cmbBorderStyle.Text = "破線"
                Case "ridge"
                    Me.cmbBorderStyle.Text = "稜線"
                Case "groove"
                    Me.cmbBorderStyle.Text = "溝線"
                Case "outset"
                    Me.cmbBorderStyle.Text = "凸線"
                Case "inset"
                    Me.cmbBorderStyle.Text = "凹線"
                Case Else
                    Me.cmbBorderStyle.Text = "(枠飾りなし)"
            End Select

            ' Both tests call GetIniFile. An empty or non-numeric width becomes 0.
            If GetIniFile(strDesignName, "Border", "W") <> "" And IsNumeric(GetIniFile(strDesignName, "Border", "W")) = True Then
                Me.NUDBorderWidth.Value = GetIniFile(strDesignName, "Border", "W")
            Else
                Me.NUDBorderWidth.Value = "0"
            End If

            If GetIniFile(strDesignName, "Border", "C") <> "" Then
                Me.picBorderColor.BackColor = ColorTranslator.FromOle(DecBGR(GetIniFile(strDesignName, "Border", "C")))
            Else
                ' A missing border color uses a fixed default string, converted the same way as
                ' stored colors.
                Me.picBorderColor.BackColor = ColorTranslator.FromOle(DecBGR("#FFFFFF"))
            End If
            ' Only "1" checks the card height box. Otherwise the height box is unchecked and its
            ' number box is disabled, but the stored height is still loaded below.
            If GetIniFile(strDesignName, "CHeight", "S") = "1" Then
                CheckCardHeight.CheckState = CheckState.Checked
            Else
                CheckCardHeight.CheckState = CheckState.Unchecked
                NUDCardHeight.Enabled = False
            End If

            ' Non-numeric or missing heights default to 45. Widths default to 60 and each padding
            ' to 2 in the same way.
            If IsNumeric(GetIniFile(strDesignName, "CHeight", "H")) = True Then
                NUDCardHeight.Value = GetIniFile(strDesignName, "CHeight", "H")
            Else
                NUDCardHeight.Value = "45"
            End If
            If GetIniFile(strDesignName, "CWidth", "S") = "1" Then
                CheckCardWidth.CheckState = CheckState.Checked
            Else
                CheckCardWidth.CheckState = CheckState.Unchecked
                NUDCardWidth.Enabled = False
            End If
            If IsNumeric(GetIniFile(strDesignName, "CWidth", "W")) = True Then
                NUDCardWidth.Value = GetIniFile(strDesignName, "CWidth", "W")
            Else
                NUDCardWidth.Value = "60"
            End If

            If IsNumeric(GetIniFile(strDesignName, "CPadding", "P0")) = True Then
                NUDPaddingTop.Value = GetIniFile(strDesignName, "CPadding", "P0")
            Else
                NUDPaddingTop.Value = 2
            End If

            If IsNumeric(GetIniFile(strDesignName, "CPadding", "P1")) = True Then
                NUDPaddingBottom.Value = GetIniFile(strDesignName, "CPadding", "P1")
            Else
                NUDPaddingBottom.Value = 2
            End If

            If IsNumeric(GetIniFile(strDesignName, "CPadding", "P2")) = True Then
                NUDPaddingLeft.Value = GetIniFile(strDesignName, "CPadding", "P2")
            Else
                NUDPaddingLeft.Value = 2
            End If

            If IsNumeric(GetIniFile(strDesignName, "CPadding", "P3")) = True Then
                NUDPaddingRight.Value = GetIniFile(strDesignName, "CPadding", "P3")
            Else
                NUDPaddingRight.Value = 2
            End If


            If GetIniFile(strDesignName, "Style", "M") <> "" Then
                ' Option Strict Off compares the string with the number 1 numerically, so "1"
                ' selects style 1 and other numbers select style 0. Text that is not numeric
                ' throws and goes to the handler.
                Select Case GetIniFile(strDesignName, "Style", "M")
                    Case 1
                        OptionStyle_1.Checked = True
                    Case Else
                        OptionStyle_0.Checked = True
                End Select
            Else
                OptionStyle_0.Checked = True
            End If
            ' The JAN image height is shown as stored only when it is numeric. Otherwise it is
            ' "40".
            tempStr = GetIniFile(strDesignName, "JAN", "TH")
            If IsNumeric(tempStr) Then
                cmbJanImageHeight.Text = tempStr
            Else
                cmbJanImageHeight.Text = "40"
            End If

            ' This is reached only when every read succeeded, and it puts the editor back on its
            ' first tab.
            TabControl1.SelectedIndex = 0

        Catch ex As System.Exception
            ' Err holds the caught exception's number and description. Str adds a leading space
            ' for non-negative numbers. Controls set before the failure keep their new values,
            ' and the design is left unnamed, as after a standard design is chosen.
            MsgBox("エラーが発生しました(frmTanafuda.ReadDesign)" & ControlChars.CrLf _
                & "エラー番号: " & Str(Err.Number) & ControlChars.CrLf _
                & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            ' Clearing Err stops later code that checks Err.Number from seeing this failure again.
            Err.Clear()
            strDesignName = ""
            ' The title goes back to the fixed base text.
            Me.Text = "棚札作成ツール"
        End Try

    End Sub

End Class
