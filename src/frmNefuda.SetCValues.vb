' Copies the current state of the settings controls into form-level fields. These cover five font
' slots, the yen-mark choice, tax and display flags, grid division counts, the logo, card size and
' padding, layout style, start position and barcode image height. Colors become strings through
' ColorTranslator.ToOle and HexColor. Fields are filled in a fixed order, and a runtime error
' jumps to a single handler. After a failure, fields assigned before the faulting line hold new
' values and later ones keep their old values.
Partial Friend Class frmNefuda
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------------------
    ' Procedure : SetCValues
    ' DateTime  : 08/05/15 14:33
    '---------------------------------------------------------------------------------------
    '
    Private Sub SetCValues()

        ' This runs before On Error is set, so an exception here propagates to the caller instead
        ' of reaching HandleError.
        bytCZeiKakaku = ComboBox消費税.SelectedIndex

        On Error GoTo HandleError
        ' 設定値を変数に格納
        strCFontName(0) = lblCFontName_0.Text
        ' Slots 0 to 4 each take the label texts as shown, with no parsing, so size and style stay
        ' strings.
        strCFontSize(0) = lblCFontSize_0.Text
        strCFontStyle(0) = lblCFontStyle_0.Text
        strCFontColor(0) = HexColor(ColorTranslator.ToOle(picCFontColor_0.BackColor))
        strCFontAlign(0) = lblCAlign_0.Text

        strCFontName(1) = lblCFontName_1.Text
        strCFontSize(1) = lblCFontSize_1.Text
        strCFontStyle(1) = lblCFontStyle_1.Text
        strCFontColor(1) = HexColor(ColorTranslator.ToOle(picCFontColor_1.BackColor))
        strCFontAlign(1) = lblCAlign_1.Text

        strCFontName(2) = lblCFontName_2.Text
        strCFontSize(2) = lblCFontSize_2.Text
        strCFontStyle(2) = lblCFontStyle_2.Text
        strCFontColor(2) = HexColor(ColorTranslator.ToOle(picCFontColor_2.BackColor))
        strCFontAlign(2) = lblCAlign_2.Text

        strCFontName(3) = lblCFontName_3.Text
        strCFontSize(3) = lblCFontSize_3.Text
        strCFontStyle(3) = lblCFontStyle_3.Text
        strCFontColor(3) = HexColor(ColorTranslator.ToOle(picCFontColor_3.BackColor))
        strCFontAlign(3) = lblCAlign_3.Text

        strCFontName(4) = lblCFontName_4.Text
        strCFontSize(4) = lblCFontSize_4.Text
        strCFontStyle(4) = lblCFontStyle_4.Text
        strCFontColor(4) = HexColor(ColorTranslator.ToOle(picCFontColor_4.BackColor))
        strCFontAlign(4) = lblCAlign_4.Text

        ' 円記号
        ' Only these exact strings match. Any other text, including empty, stores 2.
        Select Case cmbYMark.Text
            Case "\ マーク"
                bytCYMark = 0
            Case "円マーク"
                bytCYMark = 1
            Case Else
                bytCYMark = 2
        End Select

        ' CheckState converts to 0 (unchecked), 1 (checked) or 2 (indeterminate), and that number
        ' is what gets stored.
        bytCZeikomi = CheckCZeikomi.CheckState
        bytCZeihyouji = CheckBoxCZeihyuji.CheckState
        bytCHontai = CheckCHontai.CheckState

        ' Either box being non-numeric resets both counts, so "4" and "abc" store 5 and 9. A
        ' numeric value outside the Short range raises an error and goes to HandleError.
        If IsNumeric(cmbCountW.Text) And IsNumeric(cmbCountH.Text) Then
            intCBunkatuW = CType(cmbCountW.Text, Short)
            intCBunkatuH = CType(cmbCountH.Text, Short)
        Else
            intCBunkatuW = 5
            intCBunkatuH = 9
        End If

        bytCLogo = CheckLogo.CheckState
        bytCGoodNum = CheckHinban.CheckState
        bytCGoodName = CheckName.CheckState
        bytCPrice = CheckBoxCKakaku.CheckState
        bytCBarCode = CheckJanCode.CheckState
        bytCTaxDouble = Check2Dan.CheckState

        ' When neither option is checked, bytCJanNumber keeps its previous value.
        If OptionNum_0.Checked = True Then
            bytCJanNumber = 0
        ElseIf OptionNum_1.Checked = True Then
            bytCJanNumber = 1
        End If

        bytCLine = CheckCLine.CheckState

        strCLineColor = HexColor(ColorTranslator.ToOle(lblCBorderColor.BackColor))

        strCLogoName = tempCLogoName
        strCLogoAlign = cmbCLogoAlign.Text

        ' Both sizes must be positive or both are stored as zero, so width 50 with height 0 stores
        ' 0 and 0.
        If NUDLogoWidth.Value > 0 And NUDLogoHeight.Value > 0 Then
            lngCLogoWidth = NUDLogoWidth.Value
            lngCLogoHeight = NUDLogoHeight.Value
        Else
            lngCLogoWidth = 0
            lngCLogoHeight = 0
        End If

        bytCCardWidthStyle = CheckCardWidth.CheckState
        bytCCardHeightStyle = CheckCardHeight.CheckState

        If IsNumeric(NUDCardWidth.Value) Then
            strCCardWidth = CType(NUDCardWidth.Value, String)
        Else
            strCCardWidth = "30"
        End If

        If IsNumeric(NUDCardHeight.Value) Then
            strCCardHeight = CType(NUDCardHeight.Value, String)
        Else
            strCCardHeight = "24"
        End If

        strCPadding(0) = CType(NUDCardPaddingTop.Value, String)
        strCPadding(1) = CType(NUDCardPaddingBottom.Value, String)
        strCPadding(2) = CType(NUDCardPaddingLeft.Value, String)
        strCPadding(3) = CType(NUDCardPaddingRight.Value, String)

        If OptionStyle_0.Checked = True Then
            bytCStyle = 0
        Else
            bytCStyle = 1
        End If

        ' Converts the one-based start position to zero-based, so "1" becomes 0. Non-numeric text
        ' raises an error here, which skips the barcode height below.
        intDummyPos = CType(cmbStartPos.Text, Short) - 1

        intCJanImageHeight = cmbJanImageHeight.Text

        Exit Sub
' The command button is re-enabled only when blnExistData is True.
HandleError:
        If blnExistData = True Then
            cmd作成.Enabled = True
        End If
        MsgBox("エラーが発生しました(SetCValue)" & vbCrLf & _
            "エラー番号: " & Str(Err.Number) & vbCrLf & _
            "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        ' The error is cleared before exiting, so the caller sees a normal return.
        Err.Clear()
        Exit Sub
    End Sub

End Class
