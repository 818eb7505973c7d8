' Handles the label tool's design menu: starting from defaults, opening a design file, saving it
' and saving it under a new name. It also copies every setting control into the form's shared
' fields and resets those controls to one fixed set of defaults. strDesignName, blnDChanged and
' the Save menu's Enabled state are kept in step. Before a design is replaced, a named, changed
' design prompts the user to save. A new file name is stored in strDesignName before ReadDesign or
' WriteDesign runs. Clearing the name turns the form back into an unnamed design with the plain
' title.
Partial Class frmTanafuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty logo label means no logo is loaded, so the size, ratio, resize and alignment
    ''' controls are greyed out. Any other text enables them. SetDefaultA clears the label, which
    ''' raises this handler when the label held a name before.
    ''' </summary>
    Private Sub lblLogoName_Change() Handles lblLogoName.TextChanged
        If lblLogoName.Text = "" Then
            NUDLogoHeight.Enabled = False
            NUDLogoWidth.Enabled = False
            Check比率.Enabled = False
            cmdResize.Enabled = False
            Frameリサイズ.Enabled = False
            cmbLogoAlign.Enabled = False
        Else
            NUDLogoHeight.Enabled = True
            NUDLogoWidth.Enabled = True
            Check比率.Enabled = True
            cmdResize.Enabled = True
            Frameリサイズ.Enabled = True
            cmbLogoAlign.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Resets every setting through SetDefaultA and makes the design unnamed. The save prompt
    ''' appears only when a design has a name and blnDChanged is set, so an unnamed design is
    ''' replaced without asking. Answering No goes on with the reset.
    ''' </summary>
    Public Sub mnuDafaultAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDafaultAll.Click
        If strDesignName <> "" And blnDChanged = True Then
            Dim iAns As Short = MsgBox(Dir(strDesignName) & " は更新されています." & vbCrLf & "更新を保存しますか?", MsgBoxStyle.YesNo, "デザインの変更確認")
            If iAns = MsgBoxResult.Yes Then WriteDesign()
        End If
        ' The reset runs after any save, so WriteDesign still sees the old control values.
        SetDefaultA()
        Me.Text = "棚札作成ツール"
        mnuDsgnSave.Enabled = False
        ' With the name cleared, later Save and Open handlers treat the form as unnamed until Open
        ' or Save As sets a path.
        strDesignName = ""
    End Sub

    ''' <summary>
    ''' Same flow as mnuDafaultAll_Click, except that the reset is done by SetDefaultB.
    ''' </summary>
    Public Sub mnuDefaultTab_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDefaultTab.Click
        If strDesignName <> "" And blnDChanged = True Then
            Dim iAns As Short = MsgBox(Dir(strDesignName) & " は更新されています." & vbCrLf & "更新を保存しますか?", MsgBoxStyle.YesNo, "デザインの変更確認")
            If iAns = MsgBoxResult.Yes Then WriteDesign()
        End If
        SetDefaultB()
        Me.Text = "棚札作成ツール"
        mnuDsgnSave.Enabled = False
        strDesignName = ""
    End Sub

    ''' <summary>
    ''' Offers to save the current changed design, then shows an .hdn open dialog rooted at
    ''' strMyDocPath. On OK it loads the chosen file, puts its name into the title bar and marks the
    ''' design unchanged. Cancelling the dialog changes nothing.
    ''' </summary>
    Public Sub mnuDsgnOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDsgnOpen.Click
        Try
            Dim iAns As Short
            If strDesignName <> "" And blnDChanged = True Then
                iAns = MsgBox(Dir(strDesignName) & " は更新されています." & vbCrLf & "更新を保存しますか?", MsgBoxStyle.YesNo, "デザインの変更確認")
                If iAns = MsgBoxResult.Yes Then WriteDesign()
            End If
            With OpenFileDialog1
                ' Clearing FileName stops the dialog from preselecting the previous design.
                .FileName = ""
                .InitialDirectory = strMyDocPath
                .Filter = "デザインファイル(*.hdn)|*.hdn"
                .Title = "ファイルを開く"
                '[ファイルが存在しない場合、エラーメッセージを表示する]をオンへ
                .CheckFileExists = True
                '[存在しないパスが指定されたとき警告を表示する]をオンへ(CheckFileExistsを変更すると連動する)
                .CheckPathExists = True
                '[読み取り専用ファイルを開く]チェックボックスを表示する場合はTrue,しない場合はFalse
                .ShowReadOnly = False
            End With
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The name is assigned before ReadDesign is called. If reading fails, ReadDesign
                ' reports it and drops the name, so that Save can't write what was half read over
                ' that file.
                strDesignName = OpenFileDialog1.FileName
                ReadDesign()
                ' When the name has been dropped, the title, the changed flag and the Save menu
                ' keep their earlier state.
                If strDesignName = "" Then Exit Sub
                Me.Text = "棚札作成ツール [" & Dir(strDesignName) & "]"
                ' A freshly loaded design counts as unchanged, so the Save menu starts disabled.
                blnDChanged = False
                mnuDsgnSave.Enabled = False
            End If
        Catch ex As Exception
            ' The Err object carries the number and text of the caught exception for the message.
            MsgBox("エラーが発生しました(" & "frmTanafuda.mnuDesignOpen" & ")" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Writes to the current strDesignName with no dialog, then marks the design unchanged and
    ''' disables Save until something changes again.
    ''' </summary>
    Public Sub mnuDsgnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDsgnSave.Click
        WriteDesign()
        blnDChanged = False
        mnuDsgnSave.Enabled = False

    End Sub


    ''' <summary>
    ''' Asks for an .hdn path and then writes the design there. DefaultExt adds ".hdn" when the
    ''' typed name has no extension, and OverwritePrompt asks before an existing file is replaced.
    ''' </summary>
    Public Sub mnuDsgnSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDsgnSaveAs.Click
        Try
            With SaveFileDialog1
                .InitialDirectory = strMyDocPath
                .Filter = "デザインファイル(*.hdn)|*.hdn"
                .DefaultExt = "hdn"
                .FileName = ""
                .Title = "ファイルの保存"
                .OverwritePrompt = True
            End With
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The chosen path becomes the current design name before WriteDesign runs, so the
                ' write, the title and later plain saves all use that path.
                strDesignName = SaveFileDialog1.FileName
                WriteDesign()
                Me.Text = "棚札作成ツール [" & Dir(strDesignName) & "]"
                blnDChanged = False
                mnuDsgnSave.Enabled = False
            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました(" & "frmTanafuda.mnuDesignSaveAs" & ")" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub


    ''' <summary>
    ''' When the menu opens with no design name, Save is disabled because there is no file to write
    ''' to. A named design leaves the item as it is.
    ''' </summary>
    Public Sub mnuOperate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOperate.Click
        If strDesignName = "" Then
            mnuDsgnSave.Enabled = False
            Exit Sub
        Else
        End If

    End Sub

    ''' <summary>
    ''' Copies the state of every settings control into the form's shared fields. Text fields with
    ''' bad values fall back to the same numbers that SetDefaultA sets. A conversion that throws
    ''' jumps to the Catch, so fields after that line keep their old values.
    ''' </summary>
    Private Sub SetValues()
        Try
            '全体設定タブ
            '消費税表示スタイル
            If OptionStyle_0.Checked = True Then
                bytStyle = 0
            Else
                bytStyle = 1
            End If
            'フォント枠設定タブ
            'フォント設定部位[*]
            strMFontName(0) = lblFontName_Header.Text
            strMFontName(1) = lblFontName_Hinban.Text
            strMFontName(2) = lblFontName_Hinmei.Text
            strMFontName(3) = lblFontName_Kingaku.Text
            strMFontName(4) = lblFontName_Tax.Text
            strMFontName(5) = lblFontName_Alt.Text
            strMFontSize(0) = lblFontSize_Header.Text
            strMFontSize(1) = lblFontSize_Hinban.Text
            strMFontSize(2) = lblFontSize_Hinmei.Text
            strMFontSize(3) = lblFontSize_Kingaku.Text
            strMFontSize(4) = lblFontSize_Tax.Text
            strMFontSize(5) = lblFontSize_Alt.Text
            strMFontStyle(0) = lblFontStyle_Header.Text
            strMFontStyle(1) = lblFontStyle_Hinban.Text
            strMFontStyle(2) = lblFontStyle_Hinmei.Text
            strMFontStyle(3) = lblFontStyle_Kingaku.Text
            strMFontStyle(4) = lblFontStyle_Tax.Text
            strMFontStyle(5) = lblFontStyle_Alt.Text
            ' ToOle packs each swatch colour into an OLE colour integer before HexColor turns it
            ' into text.
            strMFontColor(0) = HexColor(ColorTranslator.ToOle(picFontColor_Header.BackColor))
            strMFontColor(1) = HexColor(ColorTranslator.ToOle(picFontColor_Hinban.BackColor))
            strMFontColor(2) = HexColor(ColorTranslator.ToOle(picFontColor_Hinmei.BackColor))
            strMFontColor(3) = HexColor(ColorTranslator.ToOle(picFontColor_Kingaku.BackColor))
            strMFontColor(4) = HexColor(ColorTranslator.ToOle(picFontColor_Tax.BackColor))
            strMFontColor(5) = HexColor(ColorTranslator.ToOle(picFontColor_Alt.BackColor))
            strMFontAlign(0) = lblAlign_Header.Text
            strMFontAlign(1) = lblAlign_Hinban.Text
            strMFontAlign(2) = lblAlign_Hinmei.Text
            strMFontAlign(3) = lblAlign_Kingaku.Text
            strMFontAlign(4) = lblAlign_Tax.Text
            strMFontAlign(5) = lblAlign_Alt.Text
            'フォント設定部位[<円マーク>]
            strMFontName(6) = lblFontName_YMark.Text
            strMFontSize(6) = lblFontSize_YMark.Text
            strMFontStyle(6) = lblFontStyle_Ymark.Text
            'HTMLタグ設定部位[*]
            strBackColorH = HexColor(ColorTranslator.ToOle(PicColorH.BackColor))
            ' The body background is always white, whatever the controls hold.
            strBackColorB = "#FFFFFF"
            strHeadString = txtSale.Text
            ' A CheckState is 0 for unchecked, 1 for checked and 2 for indeterminate, and that
            ' number is stored as is. The same holds for the other check boxes below.
            bytLine = Check罫線.CheckState
            '幅高さ設定部位[*]
            If IsNumeric(cmbCountH.Text) Then
                intBunkatsuH = cmbCountH.Text
            Else
                intBunkatsuH = 4
            End If
            If IsNumeric(cmbCountW.Text) Then
                intBunkatsuW = cmbCountW.Text
            Else
                intBunkatsuW = 3
            End If
            '商品表記設定部位[*]
            If cmbYMark.Text = "「\」を付ける" Then
                bytYMark = 0
            ElseIf cmbYMark.Text = "「円」を付ける" Then
                bytYMark = 1
            ElseIf cmbYMark.Text = "何も付けない" Then
                bytYMark = 2
            Else : End If
            '消費税表示設定部位[*]
            '消費税表示スタイル
            If Option税表示_0.Checked = True Then
                bytTaxStyle = 0
            ElseIf Option税表示_1.Checked = True Then
                bytTaxStyle = 1
            ElseIf Option税表示_2.Checked = True Then
                bytTaxStyle = 2
            ElseIf Option税表示_3.Checked = True Then
                bytTaxStyle = 3
            Else
                bytTaxStyle = 4
            End If
            ' The button numbers do not follow the stored codes: RadioButton5 is 0, RadioButton3
            ' is 1, RadioButton1 is 2, RadioButton2 is 3, RadioButton4 is 4 and RadioButton6 is 5.
            ' With none checked the value is 1, the same as RadioButton3.
            If RadioButton5.Checked = True Then
                bytTaxStyle2 = 0
            ElseIf RadioButton3.Checked = True Then
                bytTaxStyle2 = 1
            ElseIf RadioButton1.Checked = True Then
                bytTaxStyle2 = 2
            ElseIf RadioButton2.Checked = True Then
                bytTaxStyle2 = 3
            ElseIf RadioButton4.Checked = True Then
                bytTaxStyle2 = 4
            ElseIf RadioButton6.Checked = True Then
                bytTaxStyle2 = 5
            Else
                bytTaxStyle2 = 1
            End If

            'その他設定部位
            'その他設定
            bytHeader = CheckHeader.CheckState
            bytZeikomi = ComboBox税込.SelectedIndex
            bytGoodNum = CheckGoodNum.CheckState
            bytAlt = CheckAlt.CheckState
            bytBarCode = CheckBarCode.CheckState
            If OptionJanNum_0.Checked = True Then
                bytJanNumber = 0
            Else
                bytJanNumber = 1
            End If
            '棚札ロゴ
            '背景色設定部位[*]
            'その他設定
            strLineColor = HexColor(ColorTranslator.ToOle(PicColorLine.BackColor))
            bytLogo = CheckLogo.CheckState
            strLogoAlign = cmbLogoAlign.Text
            ' The label text only signals that a logo is present, and the stored name comes from
            ' tempLogoName. With no logo, the width and height are stored as 0.
            If lblLogoName.Text <> "" Then
                strLogoName = tempLogoName
                lngLogoWidth = Convert.ToInt32(NUDLogoWidth.Value)
                lngLogoHeight = Convert.ToInt32(NUDLogoHeight.Value)
            Else
                strLogoName = ""
                lngLogoWidth = 0
                lngLogoHeight = 0
            End If
            '棚札枠設定部位[*]
            Select Case Me.cmbBorderStyle.Text
                Case "実線"
                    strWakuStyle = "solid"
                Case "二重線"
                    strWakuStyle = "double"
                Case "点線"
                    strWakuStyle = "dotted"
                Case "破線"
                    strWakuStyle = "dashed"
                Case "稜線"
                    strWakuStyle = "ridge"
                Case "溝線"
                    strWakuStyle = "groove"
                Case "凸線"
                    strWakuStyle = "outset"
                Case "凹線"
                    strWakuStyle = "inset"
                Case Else
                    strWakuStyle = "none"
            End Select
            If IsNumeric(NUDBorderWidth.Value) = False Then NUDBorderWidth.Value = "0"
            ' The spinner's Decimal value is stored as a string, so a width of 2 becomes "2".
            strWakuWidth = NUDBorderWidth.Value
            strWakuColor = HexColor(ColorTranslator.ToOle(picBorderColor.BackColor))
            '棚札サイズ設定部位[*]
            'セルの高さ
            If CheckCardHeight.CheckState = CheckState.Checked Then
                bytCardHeightStyle = 1
            Else
                bytCardHeightStyle = 0
            End If
            If IsNumeric(NUDCardHeight.Value) = True Then
                strCardHeight = NUDCardHeight.Value
            Else
                strCardHeight = "45"
            End If
            'セルの幅
            If CheckCardWidth.CheckState = CheckState.Checked Then
                bytCardWidthStyle = 1
            Else
                bytCardWidthStyle = 0
            End If
            If IsNumeric(NUDCardWidth.Value) = True Then
                strCardWidth = NUDCardWidth.Value
            Else
                strCardWidth = "60"
            End If
            'パディング
            If IsNumeric(NUDPaddingTop.Value) = True Then
                strCardPadding(0) = NUDPaddingTop.Value
            Else
                strCardPadding(0) = "2"
            End If
            If IsNumeric(NUDPaddingBottom.Value) = True Then
                strCardPadding(1) = NUDPaddingBottom.Value
            Else
                strCardPadding(1) = "2"
            End If
            If IsNumeric(NUDPaddingLeft.Value) = True Then
                strCardPadding(2) = NUDPaddingLeft.Value
            Else
                strCardPadding(2) = "2"
            End If
            If IsNumeric(NUDPaddingRight.Value) = True Then
                strCardPadding(3) = NUDPaddingRight.Value
            Else
                strCardPadding(3) = "2"
            End If
            'フォーマット（オープン／クローズでちょっとだけ使用)
            intDummyPos = CShort(cmbStartPos.Text) - 1

            'その他設定
            'JANコードイメージの高さ
            intJanImageHeight = cmbJanImageHeight.Text
        Catch ex As Exception
            MsgBox("エラーが発生しました(" & "frmTanafuda.SetValues" & ")" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Puts every settings control back to one fixed default design and returns to the first tab.
    ''' Read back by SetValues, these give, for example, 3 columns, 4 rows, tax style 2,
    ''' tax-included index 1 and JAN number option 1.
    ''' </summary>
    Private Sub SetDefaultA()
        Try
            lblFontName_Header.Text = "ＭＳ Ｐゴシック"
            lblFontName_Hinban.Text = "ＭＳ Ｐゴシック"
            lblFontName_Hinmei.Text = "ＭＳ Ｐゴシック"
            lblFontName_Kingaku.Text = "ＭＳ Ｐゴシック"
            lblFontName_Tax.Text = "ＭＳ Ｐゴシック"
            lblFontName_Alt.Text = "ＭＳ Ｐゴシック"
            lblFontSize_Header.Text = "20pt"
            lblFontSize_Hinban.Text = "12pt"
            lblFontSize_Hinmei.Text = "12pt"
            lblFontSize_Kingaku.Text = "34pt"
            lblFontSize_Tax.Text = "12pt"
            lblFontSize_Alt.Text = "12pt"
            lblFontStyle_Header.Text = "太字"
            lblFontStyle_Hinban.Text = "通常"
            lblFontStyle_Hinmei.Text = "太字"
            lblFontStyle_Kingaku.Text = "太字"
            lblFontStyle_Tax.Text = "通常"
            lblFontStyle_Alt.Text = "通常"
            picFontColor_Header.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
            picFontColor_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
            picFontColor_Hinmei.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
            picFontColor_Kingaku.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            picFontColor_Tax.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
            picFontColor_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
            lblAlign_Header.Text = "中央"
            lblAlign_Hinban.Text = "左"
            lblAlign_Hinmei.Text = "左"
            lblAlign_Kingaku.Text = "中央"
            lblAlign_Tax.Text = "右"
            lblAlign_Alt.Text = "左"
            ' Assigning a number to Text stores its string form, so the combo shows "3". SetValues
            ' reads that string back as a number.
            cmbCountW.Text = 3
            cmbCountH.Text = 4
            ' The hex string goes through DecBGR, and its result is used as an OLE colour by
            ' FromOle.
            PicColorH.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#FF0000"))
            txtSale.Text = "SALE"
            cmbYMark.Text = "「\」を付ける"
            lblFontName_YMark.Text = "ＭＳ Ｐゴシック"
            lblFontSize_YMark.Text = "34pt"
            lblFontStyle_Ymark.Text = "太字"
            Option税表示_2.Checked = True
            CheckHeader.CheckState = CheckState.Unchecked
            CheckGoodNum.CheckState = CheckState.Unchecked
            CheckAlt.CheckState = CheckState.Unchecked
            CheckBarCode.CheckState = CheckState.Checked
            OptionJanNum_1.Checked = True
            Check罫線.CheckState = CheckState.Checked
            PicColorLine.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#808080"))
            ComboBox税込.SelectedIndex = 1
            ' The tax display frame is shown and the alternative tax group is hidden.
            Frame消費税表示.Visible = True
            GroupBox税表示.Visible = False
            CheckLogo.CheckState = CheckState.Unchecked
            cmbLogoAlign.Text = "中央"
            ' Clearing the label disables the logo sizing controls through lblLogoName_Change.
            ' tempLogoName is cleared as well, so SetValues stores no logo.
            lblLogoName.Text = ""
            tempLogoName = ""
            NUDLogoWidth.Value = "0"
            NUDLogoHeight.Value = "0"
            Check比率.CheckState = CheckState.Unchecked
            ' The old bitmap is disposed before the reference is dropped, so its handle is freed
            ' now rather than at collection time.
            If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose()
            ImageLogo.Image = Nothing
            ' This text is not one of the border names in SetValues, so it maps to "none".
            cmbBorderStyle.Text = "(枠飾りなし)"
            NUDBorderWidth.Value = "0"
            picBorderColor.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#FFFFFF"))
            CheckCardHeight.CheckState = CheckState.Checked
            NUDCardHeight.Value = "45"
            CheckCardWidth.CheckState = CheckState.Checked
            NUDCardWidth.Value = "60"
            NUDPaddingTop.Value = 2
            NUDPaddingBottom.Value = 2
            NUDPaddingLeft.Value = 2
            NUDPaddingRight.Value = 2
            OptionStyle_0.Checked = True
            cmbJanImageHeight.Text = "40"
            ' Returns the user to the first tab after the reset.
            TabControl1.SelectedIndex = 0
        Catch ex As Exception
            MsgBox("エラーが発生しました(" & "frmTanafuda.SetDefaultA" & ")" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

End Class
