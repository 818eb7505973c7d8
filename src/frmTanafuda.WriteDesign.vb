' Saves the design settings shown on this form and derives the logo's aspect ratios. WriteDesign
' reads each control's current value and passes it to SetIniFile as a section/key/value triple
' under the design named by the shared field strDesignName, so that field must be set before the
' call. Font rows use keys "0" to "6" as indexes, and radio groups and combo boxes are turned into
' short codes before storage. SetComp reads the ImageLogo dimensions and caches height/width and
' width/height in two fields. Both methods catch any exception and report it in a critical message
' box instead of rethrowing.
Partial Class frmTanafuda
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' All writes run in sequence inside one Try, so an exception part way stops the remaining
    ''' writes while the earlier values have already been handed to SetIniFile.
    ''' </summary>
    Private Sub WriteDesign()
        Try
            Dim i As Integer
            ' The font keys share one index scheme across FontStyle, FontSize, FontName, FontAlign
            ' and FontColor: 0 Header, 1 Hinban, 2 Hinmei, 3 Kingaku, 4 Tax, 5 Alt, 6 Ymark.
            i = SetIniFile(strDesignName, "FontStyle", "0", Me.lblFontStyle_Header.Text)
            i = SetIniFile(strDesignName, "FontStyle", "1", Me.lblFontStyle_Hinban.Text)
            i = SetIniFile(strDesignName, "FontStyle", "2", Me.lblFontStyle_Hinmei.Text)
            i = SetIniFile(strDesignName, "FontStyle", "3", Me.lblFontStyle_Kingaku.Text)
            i = SetIniFile(strDesignName, "FontStyle", "4", Me.lblFontStyle_Tax.Text)
            i = SetIniFile(strDesignName, "FontStyle", "5", Me.lblFontStyle_Alt.Text)
            i = SetIniFile(strDesignName, "FontStyle", "6", Me.lblFontStyle_Ymark.Text)
            ' The size labels carry a "pt" suffix that is stripped before storage, so a label
            ' showing "12pt" is saved as "12".
            i = SetIniFile(strDesignName, "FontSize", "0", Replace(Me.lblFontSize_Header.Text, "pt", ""))
            i = SetIniFile(strDesignName, "FontSize", "1", Replace(Me.lblFontSize_Hinban.Text, "pt", ""))
            i = SetIniFile(strDesignName, "FontSize", "2", Replace(Me.lblFontSize_Hinmei.Text, "pt", ""))
            i = SetIniFile(strDesignName, "FontSize", "3", Replace(Me.lblFontSize_Kingaku.Text, "pt", ""))
            i = SetIniFile(strDesignName, "FontSize", "4", Replace(Me.lblFontSize_Tax.Text, "pt", ""))
            i = SetIniFile(strDesignName, "FontSize", "5", Replace(Me.lblFontSize_Alt.Text, "pt", ""))
            i = SetIniFile(strDesignName, "FontSize", "6", Replace(Me.lblFontSize_YMark.Text, "pt", ""))
            i = SetIniFile(strDesignName, "FontName", "0", Me.lblFontName_Header.Text)
            i = SetIniFile(strDesignName, "FontName", "1", Me.lblFontName_Hinban.Text)
            i = SetIniFile(strDesignName, "FontName", "2", Me.lblFontName_Hinmei.Text)
            i = SetIniFile(strDesignName, "FontName", "3", Me.lblFontName_Kingaku.Text)
            i = SetIniFile(strDesignName, "FontName", "4", Me.lblFontName_Tax.Text)
            i = SetIniFile(strDesignName, "FontName", "5", Me.lblFontName_Alt.Text)
            i = SetIniFile(strDesignName, "FontName", "6", Me.lblFontName_YMark.Text)
            i = SetIniFile(strDesignName, "FontAlign", "0", Me.lblAlign_Header.Text)
            i = SetIniFile(strDesignName, "FontAlign", "1", Me.lblAlign_Hinban.Text)
            i = SetIniFile(strDesignName, "FontAlign", "2", Me.lblAlign_Hinmei.Text)
            i = SetIniFile(strDesignName, "FontAlign", "3", Me.lblAlign_Kingaku.Text)
            i = SetIniFile(strDesignName, "FontAlign", "4", Me.lblAlign_Tax.Text)
            i = SetIniFile(strDesignName, "FontAlign", "5", Me.lblAlign_Alt.Text)
            ' Colors come from the BackColor of picture boxes used as swatches.
            ' ColorTranslator.ToOle packs a color as an OLE integer with red in the low byte, so
            ' pure red becomes 255, and HexColor turns that integer into the stored text.
            i = SetIniFile(strDesignName, "FontColor", "0", HexColor(ColorTranslator.ToOle(Me.picFontColor_Header.BackColor)))
            i = SetIniFile(strDesignName, "FontColor", "1", HexColor(ColorTranslator.ToOle(Me.picFontColor_Hinban.BackColor)))
            i = SetIniFile(strDesignName, "FontColor", "2", HexColor(ColorTranslator.ToOle(Me.picFontColor_Hinmei.BackColor)))
            i = SetIniFile(strDesignName, "FontColor", "3", HexColor(ColorTranslator.ToOle(Me.picFontColor_Kingaku.BackColor)))
            i = SetIniFile(strDesignName, "FontColor", "4", HexColor(ColorTranslator.ToOle(Me.picFontColor_Tax.BackColor)))
            i = SetIniFile(strDesignName, "FontColor", "5", HexColor(ColorTranslator.ToOle(Me.picFontColor_Alt.BackColor)))
            i = SetIniFile(strDesignName, "BackColor", "H", HexColor(ColorTranslator.ToOle(Me.PicColorH.BackColor)))
            i = SetIniFile(strDesignName, "Header", "string", Me.txtSale.Text)
            ' CStr of a CheckState stores its numeric value: "0" for Unchecked, "1" for Checked,
            ' "2" for Indeterminate. The Header check and the Make flags below use the same
            ' encoding.
            i = SetIniFile(strDesignName, "Line", "line", CStr(Me.Check罫線.CheckState))
            i = SetIniFile(strDesignName, "Bunkatsu", "H", Me.cmbCountH.Text)
            i = SetIniFile(strDesignName, "Bunkatsu", "W", Me.cmbCountW.Text)
            ' The mark is chosen by matching the combo's displayed text: "0" for the backslash/yen
            ' mark, "1" for the 円 character, "2" for none. If the text matches none of the three,
            ' no YMark value is written in this call.
            Select Case Me.cmbYMark.Text
                Case "「\」を付ける"
                    i = SetIniFile(strDesignName, "YMark", "Y", "0")
                Case "「円」を付ける"
                    i = SetIniFile(strDesignName, "YMark", "Y", "1")
                Case "何も付けない"
                    i = SetIniFile(strDesignName, "YMark", "Y", "2")
            End Select

            ' Style is the index of the first checked option among Option税表示_0 to _3. Any other
            ' state, including none checked, is stored as "4".
            If Me.Option税表示_0.Checked = True Then
                i = SetIniFile(strDesignName, "Tax", "Style", "0")
            ElseIf Me.Option税表示_1.Checked = True Then
                i = SetIniFile(strDesignName, "Tax", "Style", "1")
            ElseIf Me.Option税表示_2.Checked = True Then
                i = SetIniFile(strDesignName, "Tax", "Style", "2")
            ElseIf Me.Option税表示_3.Checked = True Then
                i = SetIniFile(strDesignName, "Tax", "Style", "3")
            Else
                i = SetIniFile(strDesignName, "Tax", "Style", "4")
            End If

            ' Codes follow the order RadioButton5, 3, 1, 2, 4, 6 for 0 through 5, not the control
            ' numbers. With none checked, the fallback writes "1", the same code as RadioButton3.
            If Me.RadioButton5.Checked = True Then
                i = SetIniFile(strDesignName, "Tax", "Style2", "0")
            ElseIf Me.RadioButton3.Checked = True Then
                i = SetIniFile(strDesignName, "Tax", "Style2", "1")
            ElseIf Me.RadioButton1.Checked = True Then
                i = SetIniFile(strDesignName, "Tax", "Style2", "2")
            ElseIf Me.RadioButton2.Checked = True Then
                i = SetIniFile(strDesignName, "Tax", "Style2", "3")
            ElseIf Me.RadioButton4.Checked = True Then
                i = SetIniFile(strDesignName, "Tax", "Style2", "4")
            ElseIf Me.RadioButton6.Checked = True Then
                i = SetIniFile(strDesignName, "Tax", "Style2", "5")
            Else
                i = SetIniFile(strDesignName, "Tax", "Style2", "1")
            End If

            i = SetIniFile(strDesignName, "Header", "check", CStr(Me.CheckHeader.CheckState))
            ' SelectedIndex is stored as it is, so a combo with no selection is saved as "-1".
            i = SetIniFile(strDesignName, "Tax", "Zeikomi", CStr(Me.ComboBox税込.SelectedIndex))
            i = SetIniFile(strDesignName, "Make", "GN", CStr(Me.CheckGoodNum.CheckState))
            i = SetIniFile(strDesignName, "Make", "ALT", CStr(Me.CheckAlt.CheckState))
            i = SetIniFile(strDesignName, "Make", "BC", CStr(Me.CheckBarCode.CheckState))

            ' JN is "0" only when OptionJanNum_0 is checked, and "1" in every other state.
            If Me.OptionJanNum_0.Checked = True Then
                i = SetIniFile(strDesignName, "Make", "JN", "0")
            Else
                i = SetIniFile(strDesignName, "Make", "JN", "1")
            End If

            i = SetIniFile(strDesignName, "Make", "LG", CStr(Me.CheckLogo.CheckState))
            i = SetIniFile(strDesignName, "Logo", "Name", Me.tempLogoName)
            i = SetIniFile(strDesignName, "Logo", "Align", Me.cmbLogoAlign.Text)
            i = SetIniFile(strDesignName, "Logo", "W", CStr(Me.NUDLogoWidth.Value))
            i = SetIniFile(strDesignName, "Logo", "H", CStr(Me.NUDLogoHeight.Value))
            i = SetIniFile(strDesignName, "Line", "Color", HexColor(ColorTranslator.ToOle(Me.PicColorLine.BackColor)))

            ' The Japanese border names are mapped to CSS border-style keywords. Any other text,
            ' including an empty combo, is stored as "none".
            Select Case Me.cmbBorderStyle.Text
                Case "実線"
                    i = SetIniFile(strDesignName, "Border", "S", "solid")
                Case "二重線"
                    i = SetIniFile(strDesignName, "Border", "S", "double")
                Case "点線"
                    i = SetIniFile(strDesignName, "Border", "S", "dotted")
                Case "破線"
                    i = SetIniFile(strDesignName, "Border", "S", "dashed")
                Case "稜線"
                    i = SetIniFile(strDesignName, "Border", "S", "ridge")
                Case "溝線"
                    i = SetIniFile(strDesignName, "Border", "S", "groove")
                Case "凸線"
                    i = SetIniFile(strDesignName, "Border", "S", "outset")
                Case "凹線"
                    i = SetIniFile(strDesignName, "Border", "S", "inset")
                Case Else
                    i = SetIniFile(strDesignName, "Border", "S", "none")
            End Select

            i = SetIniFile(strDesignName, "Border", "W", CStr(Me.NUDBorderWidth.Value))
            i = SetIniFile(strDesignName, "Border", "C", HexColor(ColorTranslator.ToOle(Me.picBorderColor.BackColor)))

            ' Only a fully Checked state counts as on; Indeterminate is stored as "0", like
            ' Unchecked.
            If Me.CheckCardHeight.CheckState = CheckState.Checked Then
                i = SetIniFile(strDesignName, "CHeight", "S", "1")
            Else
                i = SetIniFile(strDesignName, "CHeight", "S", "0")
            End If

            ' The Else branch writes a fixed 45 as the card height, and the width block below uses
            ' 60 the same way.
            If IsNumeric(Me.NUDCardHeight.Value) = True Then
                i = SetIniFile(strDesignName, "CHeight", "H", CStr(Me.NUDCardHeight.Value))
            Else
                i = SetIniFile(strDesignName, "CHeight", "H", "45")
            End If

            If Me.CheckCardWidth.CheckState = CheckState.Checked Then
                i = SetIniFile(strDesignName, "CWidth", "S", "1")
            Else
                i = SetIniFile(strDesignName, "CWidth", "S", "0")
            End If

            If IsNumeric(Me.NUDCardWidth.Value) = True Then
                i = SetIniFile(strDesignName, "CWidth", "W", CStr(Me.NUDCardWidth.Value))
            Else
                i = SetIniFile(strDesignName, "CWidth", "W", "60")
            End If

            ' Padding keys P0 to P3 are ordered top, bottom, left, right.
            i = SetIniFile(strDesignName, "CPadding", "P0", CStr(Me.NUDPaddingTop.Value))
            i = SetIniFile(strDesignName, "CPadding", "P1", CStr(Me.NUDPaddingBottom.Value))
            i = SetIniFile(strDesignName, "CPadding", "P2", CStr(Me.NUDPaddingLeft.Value))
            i = SetIniFile(strDesignName, "CPadding", "P3", CStr(Me.NUDPaddingRight.Value))

            ' Style M is "0" only for OptionStyle_0, otherwise "1".
            If Me.OptionStyle_0.Checked = True Then
                i = SetIniFile(strDesignName, "Style", "M", "0")
            Else
                i = SetIniFile(strDesignName, "Style", "M", "1")
            End If

            i = SetIniFile(strDesignName, "JAN", "TH", Me.cmbJanImageHeight.Text)
        Catch ex As Exception
            ' Err.Number and Err.Description are filled from the caught exception. Str puts a
            ' leading space before a non-negative number, and Err.Clear resets the Err object
            ' after the message is shown.
            MsgBox("エラーが発生しました(frmTanafuda.WriteDesign)" + vbCrLf + "エラー番号: " + Str(Err.Number) + vbCrLf + "内容: " + Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Stores the logo image's aspect ratios in dblLogoComp (height divided by width) and
    ''' dblLogoCompRev (width divided by height). Both fields stay unchanged when either guard exits
    ''' early.
    ''' </summary>
    Private Sub SetComp()
        Try
            ' A zero logo width or height in the numeric boxes skips the update, so the previously
            ' cached ratios stay in effect.
            If Me.NUDLogoWidth.Value = 0 Or Me.NUDLogoHeight.Value = 0 Then
                Exit Sub
            End If

            ' Zero image dimensions also exit, so neither division can have a zero divisor.
            If Me.ImageLogo.Width = 0 Or Me.ImageLogo.Height = 0 Then
                Exit Sub
            End If

            ' For an image 200 wide and 100 high, dblLogoComp becomes 0.5 and dblLogoCompRev
            ' becomes 2. The "/" operator yields a Double, so uneven sizes keep their fraction: 3
            ' wide by 2 high gives 0.666… and 1.5.
            Me.dblLogoComp = Me.ImageLogo.Height / Me.ImageLogo.Width
            Me.dblLogoCompRev = Me.ImageLogo.Width / Me.ImageLogo.Height
        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.SetComp)" + vbCrLf + "エラー番号: " + Str(Err.Number) + vbCrLf + "内容: " + Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try

    End Sub

End Class
