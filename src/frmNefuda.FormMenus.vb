' Drives the price-tag form: one button checks the inputs and runs the tag generation, and the
' other handlers deal with loading, closing, the logo preview and the design-file menus.
' Generation checks three things in order: the logo size, then the start position against the card
' size, then the total count (1 to 1000). Only then does it disable the form and call SetCValues,
' SetSyouhin and MakeCHtml in sequence. Every handler shares strCDesignName and blnDChanged. When
' a design is named and changed, actions that replace or close it first offer to save. Those
' actions also reset the flag and disable mnuCSave.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmNefuda
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' On a rejected logo size the handler rebuilds the preview and exits without generating
    ''' anything. It reloads tempCLogoName into Image1 at normal size mode and copies the picture
    ''' box's width and height back into the two size boxes.
    ''' </summary>
    Private Sub cmd作成_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd作成.Click
        On Error GoTo ErrorHandler

        If NUDLogoHeight.Value < 0 Or NUDLogoWidth.Value < 0 Then
            MsgBox("画像のサイズの値が不正です.", MsgBoxStyle.Critical, "画像の拡大/縮小")
            '縮小率を元の値に戻す
            Image1.SizeMode = PictureBoxSizeMode.Normal
            ' Disposing the old image before loading the next releases its memory and the file
            ' lock that Image.FromFile keeps on its source file.
            If Image1.Image IsNot Nothing Then Image1.Image.Dispose() : Image1.Image = Nothing
            Image1.Image = Image.FromFile(tempCLogoName)
            NUDLogoWidth.Value = Image1.Width
            NUDLogoHeight.Value = Image1.Height

            Exit Sub
        End If

        ' The start position is compared as text. Any entry other than the exact string "1"
        ' requires both card height and card width to be checked. If either is missing, the size
        ' tab opens and the handler stops.
        If cmbStartPos.Text <> "1" Then
            If CheckCardHeight.CheckState = System.Windows.Forms.CheckState.Unchecked Or CheckCardWidth.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                MsgBox("出力の開始位置を 1 以外に指定するときは、" & vbCrLf & "カードの縦横のサイズを指定してください.", MsgBoxStyle.Information, "貼付用値札作成")
                '「縦横のサイズ」タブを表示
                TabControl1.SelectedIndex = 1
                CheckCardHeight.Focus()
                Exit Sub
            End If
        End If

        ' The total is the sum of the ten count boxes and must be between 1 and 1000. For example,
        ' counts of 400, 400 and 300 give 1100, which is refused. All zeros give 0, which is also
        ' refused. Either way the first tab is shown.
        lngCount = 0
        lngCount = lngCount + NUDCCount_0.Value
        lngCount = lngCount + NUDCCount_1.Value
        lngCount = lngCount + NUDCCount_2.Value
        lngCount = lngCount + NUDCCount_3.Value
        lngCount = lngCount + NUDCCount_4.Value
        lngCount = lngCount + NUDCCount_5.Value
        lngCount = lngCount + NUDCCount_6.Value
        lngCount = lngCount + NUDCCount_7.Value
        lngCount = lngCount + NUDCCount_8.Value
        lngCount = lngCount + NUDCCount_9.Value

        If lngCount = 0 Then
            MsgBox("作成枚数が設定されていません.", MsgBoxStyle.Information, "貼付用値札作成")
            TabControl1.SelectedIndex = 0
            Exit Sub
        End If

        If lngCount > 1000 Then
            MsgBox("作成枚数の合計は1,000枚以下でお願いします.", MsgBoxStyle.Information, "貼付用値札作成")
            TabControl1.SelectedIndex = 0
            Exit Sub
        End If

        ' The button, the viewer button and the whole form are disabled so nothing can be changed
        ' while the three generation routines run in order.
        cmd作成.Enabled = False
        cmdExplorer.Enabled = False
        Enabled = False

        SetCValues()
        SetSyouhin()
        MakeCHtml()

        ' The create button comes back only when blnExistData is True. The viewer button and the
        ' form are always re-enabled.
        If blnExistData = True Then
            cmd作成.Enabled = True
        End If
        cmdExplorer.Enabled = True
        Enabled = True
        MsgBox("貼付用値札を作成しました." & vbCrLf & "「表示」ボタンでブラウザが起動します.", MsgBoxStyle.Information, "はいぱー値札作成 EX")
        cmdExplorer.Focus()

        Exit Sub

' Any run-time error lands here. This path repeats the success path's re-enabling, so the form is
' never left disabled, and it resets the cursor before reporting the error number and text.
ErrorHandler:
        If blnExistData = True Then
            cmd作成.Enabled = True
        End If
        cmdExplorer.Enabled = True
        Enabled = True
        Cursor.Current = System.Windows.Forms.Cursors.Default
        MsgBox("エラーが発生しました(CMain.作成)" _
        & vbCrLf & "エラー番号: " & Str(Err.Number) _
        & vbCrLf & "内容: " & Err.Description, _
        MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Sets up the form's initial state: it zeroes the ten count boxes, fills the JAN height
    ''' choices and calls GetCInitial. It then sets the logo and tax controls from the checkbox
    ''' states as they stand after that call.
    ''' </summary>
    Private Sub frmNefuda_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        '値札枚数を０に初期化
        NUDCCount_0.Value = 0
        NUDCCount_1.Value = 0
        NUDCCount_2.Value = 0
        NUDCCount_3.Value = 0
        NUDCCount_4.Value = 0
        NUDCCount_5.Value = 0
        NUDCCount_6.Value = 0
        NUDCCount_7.Value = 0
        NUDCCount_8.Value = 0
        NUDCCount_9.Value = 0

        ' Adds the values 15 through 40 inclusive as text, which is 26 entries.
        For i As Short = 15 To 40
            cmbJanImageHeight.Items.Add(CStr(i))
        Next

        GetCInitial()

        intDummyPos = 0

        ' The logo resize controls are enabled only when CheckLogo is checked and tempCLogoName is
        ' non-empty. If the logo is checked but has no file, the sizes are zeroed and the controls
        ' locked. If the logo is unchecked, the controls are locked without zeroing the sizes.
        Select Case CheckLogo.CheckState
            Case System.Windows.Forms.CheckState.Checked
                'ロゴマーク前処理
                If tempCLogoName <> "" Then
                    Frameリサイズ.Enabled = True
                    NUDLogoWidth.Enabled = True
                    NUDLogoHeight.Enabled = True
                    Check比率.Enabled = True
                    cmdResize.Enabled = True
                    cmbCLogoAlign.Enabled = True
                Else
                    NUDLogoWidth.Value = 0
                    NUDLogoHeight.Value = 0
                    'ロゴマークがないときはリサイズコントロールをロック
                    Frameリサイズ.Enabled = False
                    NUDLogoWidth.Enabled = False
                    NUDLogoHeight.Enabled = False
                    Check比率.Enabled = False
                    cmdResize.Enabled = False
                    cmbCLogoAlign.Enabled = False
                End If
            Case Else
                'ロゴマークを使用しないときはリサイズコントロールをロック
                Frameリサイズ.Enabled = False
                NUDLogoWidth.Enabled = False
                NUDLogoHeight.Enabled = False
                Check比率.Enabled = False
                cmdResize.Enabled = False
                cmbCLogoAlign.Enabled = False
        End Select

        ' With a stored logo file, the preview is stretched to lngCLogoWidth by lngCLogoHeight,
        ' and tempCLogoName is set to the same file. SetComp then runs after the resize, so the
        ' ratios come from those stored dimensions. For example, 120 by 60 gives dblLogoComp 0.5
        ' and dblLogoCompRev 2, provided neither size box is 0.
        If strCLogoName <> "" Then
            Image1.SizeMode = PictureBoxSizeMode.StretchImage
            Image1.Width = lngCLogoWidth
            Image1.Height = lngCLogoHeight
            If Image1.Image IsNot Nothing Then Image1.Image.Dispose() : Image1.Image = Nothing
            Image1.Image = Image.FromFile(strCLogoName)
            tempCLogoName = strCLogoName
            SetComp()
            boolPicLoaded = True
        Else
            Image1.SizeMode = PictureBoxSizeMode.Normal
            If Image1.Image IsNot Nothing Then Image1.Image.Dispose()
            Image1.Image = Nothing
            NUDLogoHeight.Value = 0
            NUDLogoWidth.Value = 0
            boolPicLoaded = False
        End If


        '消費税の表示のチェックボックスに対する処理
        If CheckCZeikomi.CheckState = System.Windows.Forms.CheckState.Checked Then
            FrameTax.Enabled = True
            Check2Dan.Enabled = True
        Else
            FrameTax.Enabled = False
            Check2Dan.Enabled = False
        End If

        '内税のチェックボックスに対する処理
        If CheckBoxCKakaku.CheckState = System.Windows.Forms.CheckState.Checked Then
            CheckBoxCZeihyuji.Enabled = True
            CheckCHontai.Enabled = True
        Else
            CheckBoxCZeihyuji.Enabled = False
            CheckCHontai.Enabled = False
        End If

        ' A freshly loaded form counts as unchanged, so the save menu starts disabled.
        blnDChanged = False
        mnuCSave.Enabled = False

        ' Generation is possible only once blnExistData is True.
        If blnExistData = True Then
            cmd作成.Enabled = True
        Else
            cmd作成.Enabled = False
        End If

        '効率化のために「はじめに」タブを表示
        TabControl1.SelectedIndex = 0

        Exit Sub

ErrorHandler:
        MsgBox("エラーが発生しました(CMain.Load)" _
        & vbCrLf & "エラー番号: " & Str(Err.Number) _
        & vbCrLf & "内容: " & Err.Description, _
        MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub


    ''' <summary>
    ''' A save prompt with Yes/No/Cancel appears only when a design file is named and blnDChanged is
    ''' True. Dir$ supplies the file's bare name for the message.
    ''' </summary>
    Private Sub frmNefuda_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        Dim intAns As Short

        'フォームを閉じるとき
        If strCDesignName <> "" And blnDChanged = True Then
            intAns = MsgBox(Dir$(strCDesignName) & " は更新されています." & vbCrLf & "更新を保存しますか?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "デザインの変更確認")

            'はいなら更新を保存
            If intAns = MsgBoxResult.Yes Then
                ' Yes saves and then closing continues. No skips saving and closing continues.
                Call WriteCDesign()
            ElseIf intAns = MsgBoxResult.Cancel Then
                'キャンセルならフォームを閉じない
                Cancel = True
                ' Cancel keeps the form open and returns before CheckBrowserClosed runs.
                eventArgs.Cancel = Cancel
                Exit Sub
            End If
        End If
        ' On every other path the event's original Cancel value is written back, then
        ' CheckBrowserClosed is called.
        eventArgs.Cancel = Cancel
        Call CheckBrowserClosed()
        'デザインを開かずに終了する場合、ここは何もしない
    End Sub

    ''' <summary>
    ''' After the form has closed, SetCValues and ClearList are called to reset the values and item
    ''' list the form held.
    ''' </summary>
    Private Sub frmNefuda_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '保持していた値札の値を初期化する(FROM,TOデータは表示するならこっちでクリア)
        SetCValues()

        '保持していた商品情報を初期化する
        Call ClearList()
    End Sub

    ''' <summary>
    ''' Switches the same six resize-related controls that Load handles, based on whether the logo
    ''' label is empty. It also fires when the default presets clear lblCLogo.
    ''' </summary>
    Private Sub lblCLogo_Change() Handles lblCLogo.TextChanged
        On Error GoTo ErrorHandler

        If lblCLogo.Text = "" Then
            '写真がない場合リサイズコントロールロック
            NUDLogoHeight.Enabled = False
            NUDLogoWidth.Enabled = False
            Check比率.Enabled = False
            cmdResize.Enabled = False
            Frameリサイズ.Enabled = False
            cmbCLogoAlign.Enabled = False
        Else
            'リサイズコントロールロック解除
            NUDLogoHeight.Enabled = True
            NUDLogoWidth.Enabled = True
            Check比率.Enabled = True
            cmdResize.Enabled = True
            Frameリサイズ.Enabled = True
            cmbCLogoAlign.Enabled = True
        End If

        Exit Sub

ErrorHandler:
        MsgBox("エラーが発生しました(lblCLogo.Change)" _
        & vbCrLf & "エラー番号: " & Str(Err.Number) _
        & vbCrLf & "内容: " & Err.Description, _
        MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opening this menu disables Save when no design file is named. It never re-enables Save.
    ''' </summary>
    Public Sub mnuC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuC.Click
        If strCDesignName = "" Then
            'デザインを選択していなかったら「上書き保存」は使用不可に
            mnuCSave.Enabled = False
        Else
        End If
    End Sub

    ''' <summary>
    ''' Applies preset A, which has style option 0, count boxes 9 and 5, and card height 28 with
    ''' width 32. Its save prompt offers only Yes/No, so the preset always replaces the current
    ''' design.
    ''' </summary>
    Public Sub mnuDefaultA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDefaultA.Click
        On Error GoTo ErrorHandler

        Dim intAns As Short

        'デフォルト
        '現在値札デザインが開かれていて，内容がすでに変更されていれば確認を行う
        'キャンセルなし
        If strCDesignName <> "" And blnDChanged = True Then
            intAns = MsgBox(Dir$(strCDesignName) & " は更新されています." & vbCrLf & "更新を保存しますか?", MsgBoxStyle.YesNo, "デザインの変更確認")

            'はいなら更新を保存
            If intAns = MsgBoxResult.Yes Then
                Call WriteCDesign()
            End If
        End If

        ' The logo is turned off and the item-number field is unchecked. Name, price and JAN code
        ' are switched on.
        CheckLogo.CheckState = System.Windows.Forms.CheckState.Unchecked

        cmbCLogoAlign.Enabled = False

        CheckHinban.CheckState = System.Windows.Forms.CheckState.Unchecked
        cmdCFont_0.Enabled = False
        CheckName.CheckState = System.Windows.Forms.CheckState.Checked
        CheckBoxCKakaku.CheckState = System.Windows.Forms.CheckState.Checked
        CheckJanCode.CheckState = System.Windows.Forms.CheckState.Checked

        OptionNum_1.Checked = True

        CheckCLine.CheckState = System.Windows.Forms.CheckState.Checked

        cmbCountH.Text = "9"
        cmbCountW.Text = "5"

        lblCFontName_0.Text = "ＭＳ Ｐゴシック"
        lblCFontStyle_0.Text = "通常"
        lblCAlign_0.Text = "左"
        ' Each of the four text lines gets a font, style, alignment and color. Colors go through
        ' DecBGR, and the result is read by ColorTranslator.FromOle as an OLE color value.
        picCFontColor_0.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#000000"))

        lblCFontName_1.Text = "ＭＳ Ｐゴシック"
        lblCFontStyle_1.Text = "通常"
        lblCAlign_1.Text = "左"
        picCFontColor_1.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#000000"))

        lblCFontName_2.Text = "ＭＳ Ｐゴシック"
        lblCFontStyle_2.Text = "太字"
        lblCAlign_2.Text = "中央"
        picCFontColor_2.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#000000"))

        lblCFontName_3.Text = "ＭＳ Ｐゴシック"
        lblCFontStyle_3.Text = "通常"
        lblCAlign_3.Text = "左"
        picCFontColor_3.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#000000"))

        lblCFontSize_0.Text = "9pt"
        lblCFontSize_1.Text = "9pt"
        lblCFontSize_2.Text = "12pt"
        lblCFontSize_3.Text = "9pt"

        CheckCLine.CheckState = System.Windows.Forms.CheckState.Checked

        lblCBorderColor.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#808080"))

        ' Clearing the label and tempCLogoName drops the logo. The explicit disables that follow
        ' match what lblCLogo_Change does for an empty label.
        lblCLogo.Text = ""
        tempCLogoName = ""

        cmbCLogoAlign.Text = "中央"
        cmbCLogoAlign.Enabled = False

        Frameリサイズ.Enabled = False

        NUDLogoWidth.Value = 0
        NUDLogoHeight.Value = 0
        NUDLogoWidth.Enabled = False
        NUDLogoHeight.Enabled = False

        Check比率.CheckState = System.Windows.Forms.CheckState.Unchecked
        Check比率.Enabled = False
        cmdResize.Enabled = False
        Image1.SizeMode = PictureBoxSizeMode.Normal
        If Image1.Image IsNot Nothing Then Image1.Image.Dispose()
        Image1.Image = Nothing
        cmbYMark.Text = "\ マーク"
        CheckCZeikomi.CheckState = System.Windows.Forms.CheckState.Checked
        Check2Dan.CheckState = System.Windows.Forms.CheckState.Unchecked
        CheckBoxCZeihyuji.CheckState = System.Windows.Forms.CheckState.Unchecked
        CheckCHontai.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Text = "貼付用値札作成ツール"
        ' Clearing the design name makes the preset an unnamed design. Later prompts that check
        ' strCDesignName therefore stay silent, and Save has no file to target.
        strCDesignName = ""

        OptionStyle_0.Checked = True
        ' All four card paddings are 1. Both card dimensions are checked and set, which also meets
        ' the start-position rule in the create button's handler.
        NUDCardPaddingTop.Value = 1
        NUDCardPaddingBottom.Value = 1
        NUDCardPaddingLeft.Value = 1
        NUDCardPaddingRight.Value = 1

        CheckCardHeight.CheckState = System.Windows.Forms.CheckState.Checked
        CheckCardWidth.CheckState = System.Windows.Forms.CheckState.Checked
        NUDCardHeight.Value = 28
        NUDCardWidth.Value = 32

        ' The size tab is shown, and the changed flag and save menu are reset after the
        ' assignments above.
        TabControl1.SelectedIndex = 1
        blnDChanged = False
        mnuCSave.Enabled = False

        'デフォルトデザインでは，JANコード高さを40に設定
        cmbJanImageHeight.Text = "40"

        'デフォルトデザインでは，含む軽減税率に対応した加工をOFF
        ComboBox消費税.SelectedIndex = 1

        Exit Sub

ErrorHandler:
        MsgBox("エラーが発生しました(mnuCDefault)" _
        & vbCrLf & "エラー番号: " & Str(Err.Number) _
        & vbCrLf & "内容: " & Err.Description, _
        MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Applies preset B. It performs the same resets as preset A, except for style option 1, count
    ''' boxes 14 and 3, and card height 18 with width 56.
    ''' </summary>
    Public Sub mnuDefaultB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDefaultB.Click
        On Error GoTo ErrorHandler

        Dim intAns As Short

        'デフォルト
        '現在値札デザインが開かれていて，内容がすでに変更されていれば確認を行う
        'キャンセルなし
        If strCDesignName <> "" And blnDChanged = True Then
            intAns = MsgBox(Dir$(strCDesignName) & " は更新されています." & vbCrLf & "更新を保存しますか?", MsgBoxStyle.YesNo, "デザインの変更確認")

            'はいなら更新を保存
            If intAns = MsgBoxResult.Yes Then
                Call WriteCDesign()
            End If
        End If

        CheckLogo.CheckState = System.Windows.Forms.CheckState.Unchecked

        cmbCLogoAlign.Enabled = False

        CheckHinban.CheckState = System.Windows.Forms.CheckState.Unchecked
        cmdCFont_0.Enabled = False
        CheckName.CheckState = System.Windows.Forms.CheckState.Checked
        CheckBoxCKakaku.CheckState = System.Windows.Forms.CheckState.Checked
        CheckJanCode.CheckState = System.Windows.Forms.CheckState.Checked

        OptionNum_1.Checked = True

        CheckCLine.CheckState = System.Windows.Forms.CheckState.Checked
        lblCBorderColor.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#808080"))

        ' These two count values and the card size further down are what set this preset apart
        ' from preset A.
        cmbCountH.Text = "14"
        cmbCountW.Text = "3"

        lblCFontName_0.Text = "ＭＳ Ｐゴシック"
        lblCFontStyle_0.Text = "通常"
        lblCAlign_0.Text = "左"
        picCFontColor_0.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#000000"))

        lblCFontName_1.Text = "ＭＳ Ｐゴシック"
        lblCFontStyle_1.Text = "通常"
        lblCAlign_1.Text = "左"
        picCFontColor_1.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#000000"))

        lblCFontName_2.Text = "ＭＳ Ｐゴシック"
        lblCFontStyle_2.Text = "太字"
        lblCAlign_2.Text = "中央"
        picCFontColor_2.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#000000"))

        lblCFontName_3.Text = "ＭＳ Ｐゴシック"
        lblCFontStyle_3.Text = "通常"
        lblCAlign_3.Text = "左"
        picCFontColor_3.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR("#000000"))

        lblCFontSize_0.Text = "9pt"
        lblCFontSize_1.Text = "9pt"
        lblCFontSize_2.Text = "12pt"
        lblCFontSize_3.Text = "9pt"

        CheckCLine.CheckState = System.Windows.Forms.CheckState.Checked

        lblCLogo.Text = ""
        tempCLogoName = ""

        cmbCLogoAlign.Text = "中央"
        cmbCLogoAlign.Enabled = False

        Frameリサイズ.Enabled = False

        NUDLogoWidth.Value = 0
        NUDLogoHeight.Value = 0
        NUDLogoWidth.Enabled = False
        NUDLogoHeight.Enabled = False

        Check比率.CheckState = System.Windows.Forms.CheckState.Unchecked
        Check比率.Enabled = False
        cmdResize.Enabled = False
        Image1.SizeMode = PictureBoxSizeMode.Normal
        If Image1.Image IsNot Nothing Then Image1.Image.Dispose()
        Image1.Image = Nothing
        cmbYMark.Text = "\ マーク"
        CheckCZeikomi.CheckState = System.Windows.Forms.CheckState.Checked
        Check2Dan.CheckState = System.Windows.Forms.CheckState.Unchecked
        CheckBoxCZeihyuji.CheckState = System.Windows.Forms.CheckState.Unchecked
        CheckCHontai.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Text = "貼付用値札作成ツール"
        strCDesignName = ""

        ' Selecting style option 1 here is the other difference from preset A, which selects
        ' option 0.
        OptionStyle_1.Checked = True
        NUDCardPaddingTop.Value = 1
        NUDCardPaddingBottom.Value = 1
        NUDCardPaddingLeft.Value = 1
        NUDCardPaddingRight.Value = 1

        CheckCardHeight.CheckState = System.Windows.Forms.CheckState.Checked
        CheckCardWidth.CheckState = System.Windows.Forms.CheckState.Checked
        NUDCardHeight.Value = 18
        NUDCardWidth.Value = 56

        TabControl1.SelectedIndex = 1
        blnDChanged = False
        mnuCSave.Enabled = False

        'デフォルトデザインでは，JANコード高さを40に設定
        cmbJanImageHeight.Text = "40"

        'デフォルトデザインでは，含む軽減税率に対応した加工をOFF
        ComboBox消費税.SelectedIndex = 1

        Exit Sub

ErrorHandler:
        MsgBox("エラーが発生しました(mnuCDefault)" _
        & vbCrLf & "エラー番号: " & Str(Err.Number) _
        & vbCrLf & "内容: " & Err.Description, _
        MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Opens a .cdn design file. It first offers to save a changed named design, with no cancel
    ''' option. It then shows the file dialog, which starts in strMyDocPath.
    ''' </summary>
    Public Sub mnuCOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCOpen.Click
        On Error GoTo ErrorHandler

        Dim intAns As Short

        '現在値札デザインが開かれていて，内容がすでに変更されていれば確認を行う
        'キャンセルなし
        If strCDesignName <> "" And blnDChanged = True Then
            intAns = MsgBox(Dir$(strCDesignName) & " は更新されています." & vbCrLf & "更新を保存しますか?", MsgBoxStyle.YesNo, "デザインの変更確認")

            'はいなら更新を保存
            If intAns = MsgBoxResult.Yes Then
                Call WriteCDesign()
            End If
        End If


        With OpenFileDialog1
            .FileName = ""
            .InitialDirectory = strMyDocPath
            .Filter = "デザインファイル(*.cdn)|*.cdn"
            .Title = "ファイルを開く"
            .CheckFileExists = True
            .CheckPathExists = True
            .ShowReadOnly = False
        End With
        ' strCDesignName is set before ReadCDesign, which takes no arguments. If the dialog is
        ' cancelled, the name, title and flags stay as they were.
        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            strCDesignName = OpenFileDialog1.FileName
            Call ReadCDesign()
            ' The title shows the opened file's bare name. The changed flag is cleared because the
            ' form now matches the file.
            Me.Text = "貼付用値札作成ツール [" & Dir$(strCDesignName) & "]"
            '「縦横のサイズ」タブを表示
            TabControl1.SelectedIndex = 1
            blnDChanged = False
            mnuCSave.Enabled = False
        End If

        Exit Sub

ErrorHandler:
        MsgBox("エラーが発生しました(mnuCOpen)" _
        & vbCrLf & "エラー番号: " & Str(Err.Number) _
        & vbCrLf & "内容: " & Err.Description, _
        MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Writes to the current strCDesignName with no dialog. The menu item is meant to be available
    ''' only when a design is named. This handler has no error trap, so a failing write is not
    ''' caught here.
    ''' </summary>
    Public Sub mnuCSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCSave.Click
        Call WriteCDesign()
        '「縦横のサイズ」タブを表示
        TabControl1.SelectedIndex = 1
        blnDChanged = False
        mnuCSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Asks for a target .cdn file, with an overwrite prompt. DefaultExt adds .cdn when the user
    ''' types a name without an extension.
    ''' </summary>
    Public Sub mnuCSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCSaveAs.Click
        On Error GoTo ErrorHandler

        '初期設定
        With SaveFileDialog1
            .InitialDirectory = strMyDocPath
            .Filter = "デザインファイル(*.cdn)|*.cdn"
            .DefaultExt = "cdn"
            .FileName = ""
            .Title = "ファイルの保存"
            .OverwritePrompt = True
        End With
        'キャンセルすれば抜ける
        If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' The new name must be stored before WriteCDesign, since that routine takes no path
            ' argument. If the dialog is cancelled, nothing is written.
            strCDesignName = SaveFileDialog1.FileName
            Call WriteCDesign()
            Me.Text = "貼付用値札作成ツール [" & Dir$(strCDesignName) & "]"
            '「縦横のサイズ」タブを表示
            TabControl1.SelectedIndex = 1
            blnDChanged = False
            mnuCSave.Enabled = False
        End If

        Exit Sub

ErrorHandler:
        MsgBox("エラーが発生しました(mnuCSaveAs)" _
        & vbCrLf & "エラー番号: " & Str(Err.Number) _
        & vbCrLf & "内容: " & Err.Description, _
        MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Stores the logo's height-to-width ratio and its inverse from the picture box's current size.
    ''' If either size box is 0 or the box has no positive size, it skips the update and the earlier
    ''' ratios remain.
    ''' </summary>
    Private Sub SetComp()
        On Error GoTo ErrorHandler

        If NUDLogoWidth.Value = 0 Or NUDLogoHeight.Value = 0 Then
            Exit Sub
        End If

        If Image1.Width <= 0 Or Image1.Height <= 0 Then
            Exit Sub
        End If

        If NUDLogoWidth.Value > 0 And NUDLogoHeight.Value > 0 Then
            ' Dividing with "/" yields a Double even for integer sizes. For example, a 200 by 50
            ' box gives dblLogoComp 0.25 and dblLogoCompRev 4.
            dblLogoComp = Image1.Height / Image1.Width
            dblLogoCompRev = Image1.Width / Image1.Height
        End If

        Exit Sub

ErrorHandler:
        MsgBox("エラーが発生しました(CMain.SetComp)" _
        & vbCrLf & "エラー番号: " & Str(Err.Number) _
        & vbCrLf & "内容: " & Err.Description, _
        MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub


End Class
