' Fills the price-tag settings controls on the form from the bytC…, strC…, intC… and lngC… fields,
' then sets which controls are enabled or greyed out based on those same fields. The steps run in
' a set order: check boxes and the five font rows first, then the enable rules, then the spin
' boxes, then the start-position list built from the grid counts, and the logo and barcode height
' last. Any runtime error goes to one handler. For error 53 the handler also clears the shared
' logo name and size fields.
Partial Class frmNefuda
    Inherits System.Windows.Forms.Form

    'アイテムへの初期値設定（コンボボックスなど）
    ''' <summary>
    ''' Copies the saved price-tag settings into the controls. The handler ends without Resume, so
    ''' an error at any step skips every step after it, and those controls keep their designer
    ''' values.
    ''' </summary>
    Private Sub GetCInitial()
        ' Every later step runs under this handler, including failed CInt/CDec conversions and
        ' values a control rejects.
        On Error GoTo ErrorHandler

        '消費税
        ComboBox消費税.SelectedIndex = bytCZeiKakaku

        '品番・品名・値段
        CheckHinban.CheckState = bytCGoodNum            '品番
        ' The Byte flags map onto the CheckState enum: 0 is Unchecked, 1 is Checked and 2 is
        ' Indeterminate. A larger value is rejected by the control and goes to the handler.
        CheckName.CheckState = bytCGoodName             '品名
        CheckBoxCKakaku.CheckState = bytCPrice             '値段

        '品番・品名・値段のフォント設定
        lblCFontName_0.Text = strCFontName(0)
        ' Font rows are indexed by element: 0 is item number, 1 is item name, 2 is price, 3 is
        ' tax-included price and 4 is base price. The Select Case blocks below use the same order.
        lblCFontSize_0.Text = strCFontSize(0)
        lblCFontStyle_0.Text = strCFontStyle(0)
        lblCAlign_0.Text = strCFontAlign(0)
        ' FromOle reads the integer as an OLE colour, with red in the low byte. Index 0 of
        ' strCFontColor feeds this swatch, and each later row uses its own index in the same way.
        picCFontColor_0.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strCFontColor(0)))

        lblCFontName_1.Text = strCFontName(1)
        lblCFontSize_1.Text = strCFontSize(1)
        lblCFontStyle_1.Text = strCFontStyle(1)
        lblCAlign_1.Text = strCFontAlign(1)
        picCFontColor_1.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strCFontColor(1)))

        lblCFontName_2.Text = strCFontName(2)
        lblCFontSize_2.Text = strCFontSize(2)
        lblCFontStyle_2.Text = strCFontStyle(2)
        lblCAlign_2.Text = strCFontAlign(2)
        picCFontColor_2.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strCFontColor(2)))

        lblCFontName_3.Text = strCFontName(3)
        lblCFontSize_3.Text = strCFontSize(3)
        lblCFontStyle_3.Text = strCFontStyle(3)
        lblCAlign_3.Text = strCFontAlign(3)
        picCFontColor_3.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strCFontColor(3)))

        lblCFontName_4.Text = strCFontName(4)
        lblCFontSize_4.Text = strCFontSize(4)
        lblCFontStyle_4.Text = strCFontStyle(4)
        lblCAlign_4.Text = strCFontAlign(4)
        picCFontColor_4.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strCFontColor(4)))


        '値段欄のフォント設定
        CheckCZeikomi.CheckState = bytCZeikomi              '税込表示
        ' These flags later drive the enable rules for font rows 3 and 4, and for the options that
        ' depend on the price.
        CheckBoxCZeihyuji.CheckState = bytCZeihyouji            '税表示
        Check2Dan.CheckState = bytCTaxDouble                '税2段
        CheckCHontai.CheckState = bytCHontai               '本体表示

        ComboBox消費税.SelectedIndex = bytCZeiKakaku             '税率
        ' The yen-mark style is stored as a number but shown as combo text. 0 gives the backslash
        ' mark, 1 gives the yen sign, 2 means no mark, and any other value falls back to the same
        ' text as 0.
        Select Case bytCYMark                   '￥マーク種別
            Case 0 : cmbYMark.Text = "\ マーク"
            Case 1 : cmbYMark.Text = "円マーク"
            Case 2 : cmbYMark.Text = "付けない"
            Case Else : cmbYMark.Text = "\ マーク"
        End Select

        'JANコード表示
        CheckJanCode.CheckState = bytCBarCode
        ' A JAN digit setting of 0 selects OptionNum_0. Every other value selects OptionNum_1.
        If bytCJanNumber = 0 Then
            OptionNum_0.Checked = True
        Else
            OptionNum_1.Checked = True
        End If

        '分割
        cmbCountW.Text = intCBunkatuW
        ' The integer counts are converted to combo text here and read back with CInt when the
        ' start-position list is built.
        cmbCountH.Text = intCBunkatuH
        CheckCLine.CheckState = bytCLine

        '枠線
        lblCBorderColor.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strCLineColor))


        '品番・品名・値段のフォント表示設定
        Select Case bytCGoodNum             '品番
            ' A flag of 1 enables the row's font button and gives its labels the window
            ' background. A flag of 0 disables the button and gives the labels the button-face
            ' colour. Any other value leaves the row exactly as it was.
            Case 1
                cmdCFont_0.Enabled = True
                lblCFontName_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontSize_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontStyle_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCAlign_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
            Case 0
                cmdCFont_0.Enabled = False
                lblCFontName_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontSize_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontStyle_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCAlign_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
        End Select

        Select Case bytCGoodName             '品名
            Case 1
                cmdCFont_1.Enabled = True
                lblCFontName_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontSize_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontStyle_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCAlign_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
            Case 0
                cmdCFont_1.Enabled = False
                lblCFontName_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontSize_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontStyle_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCAlign_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
        End Select

        Select Case bytCPrice             '値段
            Case 1
                cmdCFont_2.Enabled = True
                lblCFontName_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontSize_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontStyle_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCAlign_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                ' When price is on, the yen-mark combo and the tax-included check box are enabled.
                ' The Case 0 branch disables both, and CheckBoxCZeihyuji as well.
                cmbYMark.Enabled = True
                CheckCZeikomi.Enabled = True
            Case 0
                cmdCFont_2.Enabled = False
                lblCFontName_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontSize_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontStyle_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCAlign_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                cmbYMark.Enabled = False
                CheckCZeikomi.Enabled = False
                CheckBoxCZeihyuji.Enabled = False
        End Select

        '値段欄のフォント表示設定
        Select Case bytCZeikomi              '税込み
            ' Tax-included display controls the two-line option and the tax frame along with font
            ' row 3.
            Case 1
                cmdCFont_3.Enabled = True
                lblCFontName_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontSize_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontStyle_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCAlign_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                Check2Dan.Enabled = True
                FrameTax.Enabled = True
            Case 0
                cmdCFont_3.Enabled = False
                lblCFontName_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontSize_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontStyle_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCAlign_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                Check2Dan.Enabled = False
                FrameTax.Enabled = False
        End Select

        Select Case bytCHontai             '値段
            Case 1
                cmdCFont_4.Enabled = True
                lblCFontName_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontSize_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontStyle_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCAlign_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
            Case 0
                cmdCFont_4.Enabled = False
                lblCFontName_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontSize_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontStyle_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCAlign_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
        End Select


        'JANコードが選択されていなかったら数値菜単の選択を不可にする
        If CheckJanCode.CheckState = System.Windows.Forms.CheckState.Checked Then
            OptionNum_0.Enabled = True
            OptionNum_1.Enabled = True
        Else
            OptionNum_0.Enabled = False
            OptionNum_1.Enabled = False
        End If


        ' A style of 1 ticks the fixed-width box and enables its spin box. Any other value unticks
        ' the box and disables the spin box. Height below follows the same rule.
        If bytCCardWidthStyle = 1 Then
            Me.CheckCardWidth.CheckState = System.Windows.Forms.CheckState.Checked
            Me.NUDCardWidth.Enabled = True
        Else
            Me.CheckCardWidth.CheckState = System.Windows.Forms.CheckState.Unchecked
            Me.NUDCardWidth.Enabled = False
        End If

        If bytCCardHeightStyle = 1 Then
            Me.CheckCardHeight.CheckState = System.Windows.Forms.CheckState.Checked
            Me.NUDCardHeight.Enabled = True
        Else
            Me.CheckCardHeight.CheckState = System.Windows.Forms.CheckState.Unchecked
            Me.NUDCardHeight.Enabled = False
        End If

        ''スピンコントロールにデータ設定
        If IsNumeric(strCCardWidth) Then
            ' A numeric string is used as the width. Otherwise the default is 32, and 28 for
            ' height. A value outside the spin box's Minimum..Maximum range is rejected and goes
            ' to the handler.
            Me.NUDCardWidth.Value = CDec(strCCardWidth)
        Else
            Me.NUDCardWidth.Value = 32
        End If

        If IsNumeric(strCCardHeight) Then
            Me.NUDCardHeight.Value = CDec(strCCardHeight)
        Else
            Me.NUDCardHeight.Value = 28
        End If

        ' The padding array is ordered top, bottom, left, right. Any non-numeric entry falls back
        ' to 1.
        If IsNumeric(strCPadding(0)) Then
            Me.NUDCardPaddingTop.Value = CDec(strCPadding(0))
        Else
            Me.NUDCardPaddingTop.Value = 1
        End If

        If IsNumeric(strCPadding(1)) Then
            Me.NUDCardPaddingBottom.Value = CDec(strCPadding(1))
        Else
            Me.NUDCardPaddingBottom.Value = 1
        End If

        If IsNumeric(strCPadding(2)) Then
            Me.NUDCardPaddingLeft.Value = CDec(strCPadding(2))
        Else
            Me.NUDCardPaddingLeft.Value = 1
        End If

        If IsNumeric(strCPadding(3)) Then
            Me.NUDCardPaddingRight.Value = CDec(strCPadding(3))
        Else
            Me.NUDCardPaddingRight.Value = 1
        End If

        ' A style of 1 selects OptionStyle_1. Every other value selects OptionStyle_0.
        If bytCStyle = 1 Then
            OptionStyle_1.Checked = True
        Else
            OptionStyle_0.Checked = True
        End If

        'カーソル位置のコンボボックスに追加
        Dim lngCount As Int16
        Dim lngTemp As Int16
        ' The number of cells is rows times columns. For example, 3 rows and 4 columns gives 12,
        ' so the list holds "1" to "12". If either count is not numeric, CInt fails and the
        ' handler runs. A product above 32767 overflows Int16.
        lngTemp = CInt(cmbCountH.Text) * CInt(cmbCountW.Text)

        ' The list is emptied first: setting the counts above has already filled it (SetStartPos).
        Me.cmbStartPos.Items.Clear()
        For lngCount = 1 To lngTemp
            Call Me.cmbStartPos.Items.Add(CStr(lngCount))
        Next
        ' The start position always resets to the first cell, whatever the list holds.
        Me.cmbStartPos.Text = 1


        'ロゴの設定()
        Me.CheckLogo.CheckState = bytCLogo

        ' tempCLogoName keeps a working copy of the logo name. The error 53 branch clears both
        ' names together.
        tempCLogoName = strCLogoName
        Me.lblCLogo.Text = SetLogoString(strCLogoName)
        Me.cmbCLogoAlign.Text = strCLogoAlign
        ' The stored logo sizes must fit the spin boxes' ranges, or the handler runs and the
        ' barcode height is not set.
        Me.NUDLogoWidth.Value = CDec(lngCLogoWidth)
        Me.NUDLogoHeight.Value = CDec(lngCLogoHeight)

        'バーコードの高さ
        cmbJanImageHeight.Text = intCJanImageHeight

        ' Leaves here so that a run with no error does not fall into the handler.
        Exit Sub

ErrorHandler:
        ' Err.Number 53 is Visual Basic's "file not found" error. It is handled as a missing logo
        ' image, and every other number gets a generic message.
        Select Case Err.Number
            Case 53
                ' The message is built before strCLogoName is cleared, so it shows the file that
                ' was not found.
                MsgBox("ロゴ用の画像" & vbNewLine & strCLogoName & vbNewLine & "が見つかりませんでした.", MsgBoxStyle.Critical, "エラー情報")
                strCLogoName = ""
                tempCLogoName = ""
                ' The logo size fields are set to 0 along with the names, so no logo is kept after
                ' the error.
                lngCLogoWidth = 0
                lngCLogoHeight = 0

            Case Else
                ' Every other error shows its number and description, and nothing else is reset.
                MsgBox("エラーが発生しました(CMain.GetInitial)" & vbNewLine & "エラー番号: " _
                & Str(Err.Number) & vbNewLine _
                & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        End Select
        ' Clears the error so that its number and description do not remain visible to code that
        ' runs after this method.
        Err.Clear()

    End Sub

End Class
