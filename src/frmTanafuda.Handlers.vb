' These are the event handlers for a form that edits a printable label design: fonts, colours, an
' optional second font block, a logo image, a barcode and a preview tab. Nearly every handler ends
' with the same rule. When strDesignName is non-empty, it sets blnDChanged and enables
' mnuDsgnSave, so edits count as unsaved only once a design has a name. Font and colour buttons
' write a slot number into intWhichFont or intWhichColor before opening the shared dlgFont or
' dlgPalete dialog. The logo handlers keep ImageLogo, the two size boxes, boolPicLoaded and the
' two ratio fields in step, and the width and height boxes can drive each other.
Option Strict Off
Option Explicit On

Partial Friend Class frmTanafuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ticking the box sets bytAlt to 1, enables the font button and gives the four font labels the
    ''' window background colour. Unticking sets bytAlt to 0, disables the button and gives the
    ''' labels the button-face colour, so the labels look editable only while the option is on.
    ''' </summary>
    Private Sub CheckAlt_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAlt.CheckedChanged
        Try

            If CheckAlt.CheckState = System.Windows.Forms.CheckState.Checked Then
                bytAlt = 1
                cmdFont_Alt.Enabled = True
                lblFontName_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblFontSize_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblFontStyle_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblAlign_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
            Else
                bytAlt = 0
                lblFontName_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblFontSize_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblFontStyle_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblAlign_Alt.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                cmdFont_Alt.Enabled = False
            End If


            ' Edits made before the design has a name neither set blnDChanged nor enable the save
            ' menu. This check recurs in almost every handler below.
            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If

        Catch ex As Exception
            ' Inside a Catch block, Visual Basic fills the Err object from the caught exception,
            ' so Err.Number and Err.Description describe ex. Str puts a leading space before a
            ' non-negative number.
            MsgBox("エラーが発生しました(frmTanafuda.CheckAlt_Click)" & vbCrLf & _
            "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            ' The error is cleared and the handler returns, so any change already applied to the
            ' controls stays in place.
            Err.Clear()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Sets intWhichFont to 0 before opening dlgFont, so the value is already in the shared field
    ''' while the dialog is open. The design is marked changed whatever the dialog returns,
    ''' including a cancel.
    ''' </summary>
    Private Sub cmdFont_Header_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFont_Header.Click

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' The font buttons use slot numbers 0 to 6: 0 here, then 1 to 5 for the next five
            ' buttons and 6 for the currency-mark button. Reusing a number would make two buttons
            ' share a slot.
            intWhichFont = 0
            dlgFont.ShowDialog()
            ' The cursor is reset only after the modal dialog closes, because ShowDialog blocks
            ' until then.
            Cursor.Current = System.Windows.Forms.Cursors.Default

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If

            Exit Sub
        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.cmdFontHeader)" & vbCrLf & _
             "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as the header button, with slot 1.
    ''' </summary>
    Private Sub cmdFont_Hinban_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFont_Hinban.Click
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            intWhichFont = 1
            dlgFont.ShowDialog()
            Cursor.Current = System.Windows.Forms.Cursors.Default

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If

            Exit Sub
        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.cmdFontHinban)" & vbCrLf & _
             "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence with slot 2.
    ''' </summary>
    Private Sub cmdFont_Hinmei_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFont_Hinmei.Click
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            intWhichFont = 2
            dlgFont.ShowDialog()
            Cursor.Current = System.Windows.Forms.Cursors.Default

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If

            Exit Sub
        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.cmdFontHinmei)" & vbCrLf & _
             "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence with slot 3.
    ''' </summary>
    Private Sub cmdFont_Kingaku_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFont_Kingaku.Click
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            intWhichFont = 3
            dlgFont.ShowDialog()
            Cursor.Current = System.Windows.Forms.Cursors.Default

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If

            Exit Sub
        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.cmdFontKingaku)" & vbCrLf & _
             "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence with slot 4.
    ''' </summary>
    Private Sub cmdFont_Tax_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFont_Tax.Click
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            intWhichFont = 4
            dlgFont.ShowDialog()
            Cursor.Current = System.Windows.Forms.Cursors.Default

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If
            Exit Sub
        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.cmdFontTax)" & vbCrLf & _
             "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence with slot 5. This button is enabled only while CheckAlt is ticked.
    ''' </summary>
    Private Sub cmdFont_Alt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFont_Alt.Click
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            intWhichFont = 5
            dlgFont.ShowDialog()
            Cursor.Current = System.Windows.Forms.Cursors.Default

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If
            Exit Sub
        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.cmdFontAlt)" & vbCrLf & _
             "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' When the ratio box is ticked and a picture is loaded, a new width sets the height to
    ''' Int(width * dblLogoComp + 0.5), which rounds half up. Example: width 101 with a ratio of 0.5
    ''' gives Int(50.5 + 0.5) = 51.
    ''' </summary>
    Private Sub NUDLogoWidth_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NUDLogoWidth.ValueChanged
        Try

            If Check比率.CheckState = System.Windows.Forms.CheckState.Checked Then
                If boolPicLoaded = True Then
                    ' Setting the height raises NUDLogoHeight_ValueChanged, which writes the width
                    ' back from dblLogoCompRev. NumericUpDown raises ValueChanged only when the
                    ' value really changes, so the back-and-forth stops once a computed value
                    ' equals the one already held. A result outside the box's Minimum or Maximum
                    ' throws and ends up in the Catch.
                    NUDLogoHeight.Value = Int(NUDLogoWidth.Value * dblLogoComp + 0.5)
                End If
            End If

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If

        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.NUDLogoWidth)" & vbCrLf & _
           "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the width handler. With the ratio box ticked and a picture loaded, the width
    ''' becomes Int(height * dblLogoCompRev + 0.5). Example: height 40 with a ratio of 2 gives
    ''' Int(80.5) = 80.
    ''' </summary>
    Private Sub NUDLogoHeight_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NUDLogoHeight.ValueChanged
        Try

            If Check比率.CheckState = System.Windows.Forms.CheckState.Checked Then
                If boolPicLoaded = True Then
                    NUDLogoWidth.Value = Int(NUDLogoHeight.Value * dblLogoCompRev + 0.5)
                End If

            End If

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If

        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.NUDLogoHeight)" & vbCrLf & _
           "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Ticking the logo box always enables the file button. The resize controls are enabled only if
    ''' a logo file name is already shown, so they never turn on with no image behind them.
    ''' Unticking disables all of them.
    ''' </summary>
    Private Sub CheckLogo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLogo.CheckedChanged
        Try


            Select Case CheckLogo.CheckState
                Case System.Windows.Forms.CheckState.Checked
                    cmdLogoName.Enabled = True

                    ' lblLogoName.Text is the test for whether a logo is present. cmdLogoName sets
                    ' it and cmdLogoClear empties it.
                    If lblLogoName.Text <> "" Then
                        Frameリサイズ.Enabled = True
                        NUDLogoWidth.Enabled = True
                        NUDLogoHeight.Enabled = True
                        Check比率.Enabled = True
                        cmdResize.Enabled = True
                        cmbLogoAlign.Enabled = True
                    End If

                Case Else
                    cmdLogoName.Enabled = False
                    Frameリサイズ.Enabled = False
                    NUDLogoWidth.Enabled = False
                    NUDLogoHeight.Enabled = False
                    Check比率.Enabled = False
                    cmdResize.Enabled = False
                    cmbLogoAlign.Enabled = False

            End Select

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If

        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.CheckLogo_Click)" & vbCrLf & _
           "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Asks for an image file. On OK it shows the name, loads the image at its natural size, copies
    ''' that size into the two boxes, then calls SetComp. Any failure returns the logo section to
    ''' its empty state.
    ''' </summary>
    Private Sub cmdLogoName_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLogoName.Click
        Try
            With OpenFileDialog1
                ' FileName is cleared so the dialog does not open with the previously chosen file.
                .FileName = ""
                .InitialDirectory = strMyDocPath
                .Filter = "画像ファイル(GIF,JPG,BMP)|*.gif;*.bmp;*.jpg;*.jpeg"
                .Title = "画像を開く"
                .CheckFileExists = True
                .CheckPathExists = True
                .ShowReadOnly = False
            End With

            'コモンダイアログ[開く]表示
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                tempLogoName = OpenFileDialog1.FileName
                ' tempLogoName keeps the full path for later reloads by cmdResize, while the label
                ' shows the string returned by SetLogoString.
                lblLogoName.Text = SetLogoString(tempLogoName)
                '縮小、拡大の処理
                ImageLogo.SizeMode = PictureBoxSizeMode.AutoSize
                ' The previous image is disposed before the new load, because an Image from
                ' FromFile keeps its file open and holds GDI resources until it is disposed.
                If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose() : ImageLogo.Image = Nothing
                ' With AutoSize set just before, the picture box takes the image's pixel size, so
                ' the Width and Height read on the next lines are the image's own dimensions.
                ImageLogo.Image = System.Drawing.Image.FromFile(tempLogoName)
                '画像をロードした
                ' Until both size boxes hold the new image size, the previous logo's ratio must
                ' not drive one box from the other.
                boolPicLoaded = False
                ' If an exception happens between clearing and setting boolPicLoaded, the flag
                ' stays False and the ratio link stays off until a later load succeeds.
                NUDLogoWidth.Value = ImageLogo.Width
                NUDLogoHeight.Value = ImageLogo.Height
                ' SetComp runs after the next line, once both boxes hold the new image size.
                boolPicLoaded = True
                '大きさのチェック
                SetComp()

                ' Reached only after a successful load, so the resize controls are turned on even
                ' if the logo box was unticked.
                If lblLogoName.Text <> "" Then
                    Frameリサイズ.Enabled = True
                    NUDLogoWidth.Enabled = True
                    NUDLogoHeight.Enabled = True
                    Check比率.Enabled = True
                    cmdResize.Enabled = True
                    cmbLogoAlign.Enabled = True
                End If

                If strDesignName <> "" Then
                    blnDChanged = True
                    mnuDsgnSave.Enabled = True
                End If

            End If

        Catch ex As Exception
            ' On failure the picture, both size boxes, the resize controls and the label are
            ' reset. tempLogoName keeps the path that failed.
            MsgBox("エラーが発生しました(frmTanafuda.cmdLogoName)" & vbCrLf & _
              "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            ImageLogo.SizeMode = PictureBoxSizeMode.Normal
            If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose()
            ImageLogo.Image = Nothing
            ' With Option Strict Off, the string "0" is converted to the box's Decimal value 0.
            NUDLogoWidth.Value = "0"
            NUDLogoHeight.Value = "0"
            Frameリサイズ.Enabled = False
            NUDLogoWidth.Enabled = False
            NUDLogoHeight.Enabled = False
            Check比率.Enabled = False
            cmdResize.Enabled = False
            cmbLogoAlign.Enabled = False
            lblLogoName.Text = ""

            Err.Clear()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Has no Try block. It resets the name, the stored path, both sizes, the image, the resize
    ''' controls and the alignment, so the logo section matches a form with no logo chosen.
    ''' </summary>
    Private Sub cmdLogoClear_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLogoClear.Click
        lblLogoName.Text = ""
        tempLogoName = ""
        ' The boxes are zeroed while boolPicLoaded still has its old value, so the ratio handlers
        ' may run. A width of 0 gives Int(0 * ratio + 0.5) = 0, so both boxes end at 0.
        NUDLogoWidth.Value = "0"
        NUDLogoHeight.Value = "0"
        ImageLogo.SizeMode = PictureBoxSizeMode.Normal
        If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose()
        ImageLogo.Image = Nothing
        Frameリサイズ.Enabled = False
        NUDLogoWidth.Enabled = False
        NUDLogoHeight.Enabled = False
        Check比率.Enabled = False
        cmdResize.Enabled = False
        cmbLogoAlign.Enabled = False
        ' Alignment goes back to the 中央 entry.
        cmbLogoAlign.Text = "中央"
        ' Unticking the ratio box raises Check比率_CheckedChanged, which acts only on a tick, so
        ' SetComp is not called here.
        Check比率.CheckState = System.Windows.Forms.CheckState.Unchecked

        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same sequence as the other font buttons, with slot 6. This button is enabled only while
    ''' cmbYMark is not set to 何も付けない.
    ''' </summary>
    Private Sub cmdFont_Ymark_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFont_Ymark.Click
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            intWhichFont = 6
            dlgFont.ShowDialog()
            Cursor.Current = System.Windows.Forms.Cursors.Default

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If
            Exit Sub
        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.cmdFontYMark)" & vbCrLf & _
             "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' bytBarCode mirrors the tick as 1 or 0. The two number options and the image height combo are
    ''' enabled only while it is 1.
    ''' </summary>
    Private Sub CheckBarCode_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBarCode.CheckedChanged
        Try
            If CheckBarCode.CheckState = System.Windows.Forms.CheckState.Checked Then
                bytBarCode = 1
                OptionJanNum_0.Enabled = True
                OptionJanNum_1.Enabled = True
                cmbJanImageHeight.Enabled = True
            Else
                bytBarCode = 0
                OptionJanNum_0.Enabled = False
                OptionJanNum_1.Enabled = False
                cmbJanImageHeight.Enabled = False
            End If

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If

        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.CheckBarCode_Click)" & vbCrLf & _
           "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Calls SetComp only when the box becomes ticked. Unticking leaves the ratio fields as they
    ''' are, and the size handlers then ignore them.
    ''' </summary>
    Private Sub Check比率_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check比率.CheckedChanged
        'チェック　チェンジド
        If Check比率.CheckState = System.Windows.Forms.CheckState.Checked Then
            SetComp()
        End If
    End Sub

    ''' <summary>
    ''' The option buttons here and below only mark the design changed. A switch within a group
    ''' raises CheckedChanged on both buttons, so the marking runs twice, which has no further
    ''' effect.
    ''' </summary>
    Private Sub OptionJanNum_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionJanNum_0.CheckedChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub OptionJanNum_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionJanNum_1.CheckedChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub OptionStyle_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionStyle_0.CheckedChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub OptionStyle_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionStyle_1.CheckedChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub Option税表示_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option税表示_0.CheckedChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub Option税表示_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option税表示_1.CheckedChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub Option税表示_2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option税表示_2.CheckedChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub Option税表示_3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option税表示_3.CheckedChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub Option税表示_4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option税表示_4.CheckedChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The entry 何も付けない disables the font button and greys its three labels. Any other entry
    ''' enables them, following the same colour convention as CheckAlt.
    ''' </summary>
    Private Sub cmbYMark_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbYMark.SelectedIndexChanged
        Try
            ' Compares the displayed text, so renaming that list entry would make this branch
            ' unreachable.
            If cmbYMark.Text = "何も付けない" Then
                lblFontName_YMark.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblFontSize_YMark.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblFontStyle_Ymark.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                cmdFont_Ymark.Enabled = False
            Else
                cmdFont_Ymark.Enabled = True
                lblFontName_YMark.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblFontSize_YMark.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblFontStyle_Ymark.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
            End If

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If
            Exit Sub
        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.cmbYMark_Click)" & vbCrLf & _
             "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Applies the sizes in the two boxes to the logo. For the rejected cases it reloads the image
    ''' with Normal mode and copies the picture box's own Width and Height back into the boxes. An
    ''' empty tempLogoName makes FromFile throw, which lands in the Catch.
    ''' </summary>
    Private Sub cmdResize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResize.Click
        'リサイズボタン
        Try

            ' Uses Or, not OrElse, so both IsNumeric calls always run. The negative-size branch
            ' below handles the same way as this one.
            If Not (IsNumeric(NUDLogoWidth.Value)) Or Not (IsNumeric(NUDLogoHeight.Value)) Then
                MsgBox("画像のサイズの値が不正です.", MsgBoxStyle.Critical, "画像の拡大/縮小")
                ImageLogo.SizeMode = PictureBoxSizeMode.Normal
                If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose() : ImageLogo.Image = Nothing
                ImageLogo.Image = System.Drawing.Image.FromFile(tempLogoName)
                ' In Normal mode the picture box does not resize to the image, so these values are
                ' the box's current size and not necessarily the image's.
                NUDLogoWidth.Value = ImageLogo.Width
                NUDLogoHeight.Value = ImageLogo.Height
                Exit Sub
            ElseIf NUDLogoHeight.Value < 0 Or NUDLogoWidth.Value < 0 Then
                MsgBox("画像のサイズの値が不正です.", MsgBoxStyle.Critical, "画像の拡大/縮小")
                ImageLogo.SizeMode = PictureBoxSizeMode.Normal
                If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose() : ImageLogo.Image = Nothing
                ImageLogo.Image = System.Drawing.Image.FromFile(tempLogoName)
                NUDLogoWidth.Value = ImageLogo.Width
                NUDLogoHeight.Value = ImageLogo.Height
                Exit Sub
            Else
                ' StretchImage draws the image scaled to the control, so the size set next decides
                ' how the logo appears.
                ImageLogo.SizeMode = PictureBoxSizeMode.StretchImage
                ' CInt rounds a Decimal halfway value to the nearest even integer. For example 2.5
                ' becomes 2 and 3.5 becomes 4.
                ImageLogo.Width = CInt(NUDLogoWidth.Value)
                ImageLogo.Height = CInt(NUDLogoHeight.Value)
                If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose() : ImageLogo.Image = Nothing
                ' The image is reloaded from the stored path rather than kept, so each resize
                ' starts from the file on disk.
                ImageLogo.Image = System.Drawing.Image.FromFile(tempLogoName)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.cmdResize)" & vbCrLf & _
             "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Fires on every text change, including each keystroke, so any edit to the sale text marks the
    ''' design changed.
    ''' </summary>
    Private Sub txtSale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSale.TextChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Colour slots follow the font pattern: 3 here, 1 for cmdColorH and 2 for cmdColorLine. The
    ''' slot is set before dlgPalete opens, and the design is marked changed whatever the dialog
    ''' returns.
    ''' </summary>
    Private Sub cmdBorderColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBorderColor.Click
        intWhichColor = 3
        dlgPalete.ShowDialog()

        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Colour slot 1.
    ''' </summary>
    Private Sub cmdColorH_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdColorH.Click
        intWhichColor = 1
        dlgPalete.ShowDialog()

        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Colour slot 2.
    ''' </summary>
    Private Sub cmdColorLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdColorLine.Click
        intWhichColor = 2
        dlgPalete.ShowDialog()

        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only selecting the tab at index 6, the seventh tab counting from zero, starts the preview.
    ''' Adding or reordering tabs would change which tab does this.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        'プレビュー
        If TabControl1.SelectedIndex = 6 Then
            ' The three preview calls run in this order each time the tab is entered, so the
            ' preview is redone on every visit.
            SetValues()
            MakePreviewHtml()
            ShowPreview()
        End If

    End Sub

    ''' <summary>
    ''' Changing the logo alignment only marks the design changed. This also fires when cmdLogoClear
    ''' resets the text to 中央.
    ''' </summary>
    Private Sub cmbLogoAlign_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLogoAlign.SelectedIndexChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

End Class
