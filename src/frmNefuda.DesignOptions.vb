Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Class frmNefuda
    Inherits System.Windows.Forms.Form
    Private Sub cmdCFont_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCFont_0.Click
        'Sets global varable that tells dlgFont which font is being manipulated
        'and shows dialogue
        Try
            Cursor.Current = Cursors.WaitCursor
            ' intWhichFont 10 to 14 pairs with cmdCFont_0 to cmdCFont_4 in that order. It must be
            ' set before ShowForm, because dlgFont reads it.
            intWhichFont = 10
            'Shows form
            ShowForm(dlgFont, FormShowConstants.Modal, Me)
            ' The cursor is reset here and again in Catch, so a failure in ShowForm does not leave
            ' the wait cursor showing.
            Cursor.Current = System.Windows.Forms.Cursors.Default
            'Sets changed flag if there is a loaded design
            If strCDesignName <> "" Then
                blnDChanged = True
                'If there is a loaded design allows saving
                mnuCSave.Enabled = True
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' VB fills Err.Number and Err.Description for an exception caught in a Catch block, so
            ' this message has the same form as the On Error handlers.
            MsgBox("エラーが発生しました(cmdCFont)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdCFont_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCFont_1.Click
        'Sets global varable that tells dlgFont which font is being manipulated
        'and shows dialogue
        Try
            Cursor.Current = Cursors.WaitCursor
            ' 11 goes with cmdCFont_1. See cmdCFont_0 for the mapping.
            intWhichFont = 11
            'Show form
            ShowForm(dlgFont, FormShowConstants.Modal, Me)
            Cursor.Current = System.Windows.Forms.Cursors.Default
            'Sets changed flag if there is a loaded design
            If strCDesignName <> "" Then
                blnDChanged = True
                'If there is a loaded design allows saving
                mnuCSave.Enabled = True
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox("エラーが発生しました(cmdCFont)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdCFont_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCFont_2.Click
        'Sets global varable that tells dlgFont which font is being manipulated
        'and shows dialogue
        Try
            Cursor.Current = Cursors.WaitCursor
            ' 12 goes with cmdCFont_2.
            intWhichFont = 12
            'Show form
            ShowForm(dlgFont, FormShowConstants.Modal, Me)
            Cursor.Current = System.Windows.Forms.Cursors.Default
            'Sets changed flag if there is a loaded design
            If strCDesignName <> "" Then
                blnDChanged = True
                'If there is a loaded design allows saving
                mnuCSave.Enabled = True
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox("エラーが発生しました(cmdCFont)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdCFont_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCFont_3.Click
        'Sets global varable that tells dlgFont which font is being manipulated
        'and shows dialogue
        Try
            Cursor.Current = Cursors.WaitCursor
            ' 13 goes with cmdCFont_3, whose use is switched by CheckCZeikomi.
            intWhichFont = 13
            'Show form
            ShowForm(dlgFont, FormShowConstants.Modal, Me)
            Cursor.Current = System.Windows.Forms.Cursors.Default
            'Sets changed flag if there is a loaded design
            If strCDesignName <> "" Then
                blnDChanged = True
                'If there is a loaded design allows saving
                mnuCSave.Enabled = True
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox("エラーが発生しました(cmdCFont)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    Private Sub CheckJanCode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckJanCode.CheckedChanged
        'When turned to checked, enables option buttons that
        'determine if text or barcode, and disables those for
        'removing barcode
        On Error GoTo ErrorHandler
        ' Only Checked enables the two options. Unchecked and Indeterminate both disable them.
        If CheckJanCode.CheckState = System.Windows.Forms.CheckState.Checked Then
            OptionNum_0.Enabled = True
            OptionNum_1.Enabled = True
        Else
            OptionNum_0.Enabled = False
            OptionNum_1.Enabled = False
        End If
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
        Exit Sub
ErrorHandler:
        MsgBox("エラーが発生しました(CMain.CheckJC)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    Private Sub OptionNum_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionNum_0.CheckedChanged
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub OptionNum_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionNum_1.CheckedChanged
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub cmbYMark_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbYMark.SelectedIndexChanged
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub cmbJanImageHeight_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbJanImageHeight.SelectedIndexChanged
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub Check2Dan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check2Dan.CheckedChanged
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub CheckHinban_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckHinban.CheckedChanged
        'Used to know whether or not to print the Nefuda GoodNum.  If checked,
        'then set global variable bytCGoodNum to 1 and enable option to set font
        'Otherwise disable font option and set variable to 0
        On Error GoTo ErrorHandler
        ' Only Checked and Unchecked are handled. In the Indeterminate state, bytCGoodNum and the
        ' font controls keep their last values, but the design is still marked changed.
        Select Case CheckHinban.CheckState
            Case System.Windows.Forms.CheckState.Checked
                bytCGoodNum = 1
                cmdCFont_0.Enabled = True
                lblCFontName_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontSize_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontStyle_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCAlign_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
            Case System.Windows.Forms.CheckState.Unchecked
                bytCGoodNum = 0
                cmdCFont_0.Enabled = False
                lblCFontName_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontSize_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontStyle_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCAlign_0.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
        End Select
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
        Exit Sub
ErrorHandler:
        MsgBox("エラーが発生しました(CMain.CheckHinban)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    Private Sub CheckName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckName.CheckedChanged
        'Used to know whether or not to print the Nefuda seizou name.  If checked,
        'then set global variable to 1 and enable option to set font
        'Otherwise disable font option and set variable to 0
        On Error GoTo ErrorHandler
        ' Same pattern as CheckHinban, for bytCGoodName and cmdCFont_1. Indeterminate leaves both
        ' as they were.
        Select Case CheckName.CheckState
            Case System.Windows.Forms.CheckState.Checked
                bytCGoodName = 1
                cmdCFont_1.Enabled = True
                lblCFontName_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontSize_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontStyle_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCAlign_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
            Case System.Windows.Forms.CheckState.Unchecked
                bytCGoodName = 0
                cmdCFont_1.Enabled = False
                lblCFontName_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontSize_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontStyle_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCAlign_1.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
        End Select
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
        Exit Sub
ErrorHandler:
        MsgBox("エラーが発生しました(CMain.CheckName)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    Private Sub CheckCZeikomi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckCZeikomi.CheckedChanged
        'Used to know whether or not to print the Nefuda zeikomi.  If checked,
        'then set global variable to 1 and enable option to set font
        'Otherwise disable font option and set variable to 0
        On Error GoTo ErrorHandler
        ' Indeterminate is skipped by this Select but counts as unchecked in the If below. In that
        ' state FrameTax and Check2Dan are disabled while the font controls keep their last state.
        Select Case CheckCZeikomi.CheckState
            Case System.Windows.Forms.CheckState.Checked
                bytCZeikomi = 1
                ' cmdCFont_3 and its labels follow this box, not CheckCZeikomi's own font row
                ' number.
                cmdCFont_3.Enabled = True
                lblCFontName_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontSize_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontStyle_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCAlign_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
            Case System.Windows.Forms.CheckState.Unchecked
                bytCZeikomi = 0
                cmdCFont_3.Enabled = False
                lblCFontName_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontSize_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontStyle_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCAlign_3.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
        End Select
        'If checked, also enables modify tax and border
        If CheckCZeikomi.CheckState = System.Windows.Forms.CheckState.Checked Then
            FrameTax.Enabled = True
            Check2Dan.Enabled = True
        Else
            FrameTax.Enabled = False
            Check2Dan.Enabled = False
        End If
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
        Exit Sub
ErrorHandler:
        MsgBox("エラーが発生しました(CMain.CheckCZeikomi)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' SelectedIndexChanged also fires when code sets the index, so filling these combos from a
    ''' design runs SetStartPos and may set the changed flag.
    ''' </summary>
    Private Sub cmbCountW_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCountW.SelectedIndexChanged
        'Sets start position
        SetStartPos()
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub cmbCountH_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCountH.SelectedIndexChanged
        'Sets start position
        SetStartPos()
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
    End Sub

    Private Sub NUDLogoWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDLogoWidth.ValueChanged
        'If checked selected keep height/width ratio
        'Alter accordingly to ratio and based on which is selected
        'Then added 0.5 and trunctates to round decimal up when appropriate.
        On Error GoTo ErrorHandler
        ' bytWhichtxt picks the driving box: width drives height only when it is 0, and height
        ' drives width only when it is 1. When one handler sets the other's Value, the other
        ' handler does not write back, so the two do not loop.
        If Check比率.CheckState = System.Windows.Forms.CheckState.Checked And bytWhichtxt = 0 Then
            ' With no picture loaded the ratio is not applied, and the two boxes move on their
            ' own.
            If boolPicLoaded Then
                ' Int(x + 0.5) rounds half up for positive x. For example, width 101 with
                ' dblLogoComp 0.5 gives 50.5 + 0.5 = 51. CInt first rounds a fractional Value to
                ' even (2.5 becomes 2). A result outside NUDLogoHeight's Minimum..Maximum raises
                ' an error and goes to ErrorHandler.
                NUDLogoHeight.Value = CDec(Int(CInt(NUDLogoWidth.Value) * dblLogoComp + 0.5))
            End If
        End If
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
        Exit Sub
ErrorHandler:
        MsgBox("エラーが発生しました(CMain.nudLogoWidth)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    ' The box that the user goes into drives the other one. GotFocus comes after the box that
    ' was left has taken its typed value, where Enter may come before it.
    Private Sub NUDLogoWidth_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDLogoWidth.GotFocus
        bytWhichtxt = 0
    End Sub

    Private Sub NUDLogoHeight_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDLogoHeight.GotFocus
        bytWhichtxt = 1
    End Sub

    Private Sub NUDLogoHeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDLogoHeight.ValueChanged
        'If checked selected keep height/width ratio
        'Alter accordingly to ratio and based on which is selected
        'Then added 0.5 and trunctates to round decimal up when appropriate.
        On Error GoTo ErrorHandler
        If Check比率.CheckState = System.Windows.Forms.CheckState.Checked And bytWhichtxt = 1 Then
            If boolPicLoaded Then
                ' Mirror of the width handler. For example, height 50 with dblLogoCompRev 2 gives
                ' Int(100.5) = 100.
                NUDLogoWidth.Value = CDec(Int(CInt(NUDLogoHeight.Value) * dblLogoCompRev + 0.5))
            End If
        End If
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
        Exit Sub
ErrorHandler:
        MsgBox("エラーが発生しました(CMain.nudLogoHeight)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    Private Sub CheckLogo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckLogo.CheckedChanged
        'This option is used to control whether or not to print the
        'Company logo.  If button is checked enable option to set align
        'and set value of bytCLogo to 1
        'If not then disable everything and set bytCLogo to 0.
        On Error GoTo ErrorHandler
        ' Only Checked and Unchecked are handled. Indeterminate leaves bytCLogo and the logo
        ' controls as they were.
        Select Case CheckLogo.CheckState
            Case System.Windows.Forms.CheckState.Checked
                bytCLogo = 1
                cmbCLogoAlign.Enabled = True
                Frameリサイズ.Enabled = True
                NUDLogoWidth.Enabled = True
                NUDLogoHeight.Enabled = True
                Check比率.Enabled = True
                cmdResize.Enabled = True
            Case System.Windows.Forms.CheckState.Unchecked
                bytCLogo = 0
                cmbCLogoAlign.Enabled = False
                Frameリサイズ.Enabled = False
                NUDLogoWidth.Enabled = False
                NUDLogoHeight.Enabled = False
                Check比率.Enabled = False
                cmdResize.Enabled = False
        End Select
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
        Exit Sub
ErrorHandler:
        MsgBox("エラーが発生しました(CMain.CheckCLogo)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    Private Sub cmdCLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCLogo.Click
        'Used to choose Company logo.  It gives you option to load and then
        'displays full name in the box next to the Company logo button. If you 
        'cancel it just retains current name.
        'Then sets the name using SetLogoString giving it the file name.
        'This procedure then returns the shorten file name ready to display.
        'Then sizes are enabled and values set.  Sets changed flag if there is a loaded design.
        On Error GoTo ErrorHandler
        With OpenFileDialog1
            ' Clearing FileName stops the last chosen file from being offered again.
            .FileName = ""
            .InitialDirectory = strMyDocPath
            .Filter = "画像ファイル(GIF,JPG,BMP)|*.gif;*.bmp;*.jpg;*.jpeg"
            .Title = "画像を開く"
            .CheckFileExists = True
            .CheckPathExists = True
            .ShowReadOnly = False
        End With
        ' On Cancel the current logo, sizes and flags stay as they are.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tempCLogoName = OpenFileDialog1.FileName
            lblCLogo.Text = SetLogoString(tempCLogoName)
            ' AutoSize makes Image1 take the picture's pixel size, which the next lines copy into
            ' the size boxes.
            Image1.SizeMode = PictureBoxSizeMode.AutoSize
            ' Image.FromFile keeps the file open for the life of the Image. An unreadable or
            ' non-image file raises an error and goes to ErrorHandler.
            If Image1.Image IsNot Nothing Then Image1.Image.Dispose() : Image1.Image = Nothing
            Image1.Image = System.Drawing.Image.FromFile(tempCLogoName)
            ' Setting Value fires ValueChanged. With the ratio box checked, an earlier picture's
            ' ratio would drive one box from the other, so it is set aside until both boxes hold
            ' the new size. A picture larger than a box's Maximum raises an error here.
            boolPicLoaded = False
            NUDLogoWidth.Value = CDec(Image1.Width)
            NUDLogoHeight.Value = CDec(Image1.Height)
            boolPicLoaded = True
            ' SetComp runs only after both boxes hold the new picture's size and boolPicLoaded is
            ' True.
            SetComp()
            ' The resize controls are enabled only when SetLogoString returned non-empty text.
            If lblCLogo.Text <> "" Then
                Frameリサイズ.Enabled = True
                NUDLogoWidth.Enabled = True
                NUDLogoHeight.Enabled = True
                Check比率.Enabled = True
                cmdResize.Enabled = True
                cmbCLogoAlign.Enabled = True
            End If
            'Sets changed flag if there is a loaded design
            If strCDesignName <> "" Then
                blnDChanged = True
                'If there is a loaded design allows saving
                mnuCSave.Enabled = True
            End If

        End If
        Exit Sub
ErrorHandler:
        MsgBox("エラーが発生しました(cmdCLogo)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        ' Any failure drops the logo and disables every resize control. Setting 0 below needs both
        ' boxes' Minimum to allow 0, or this handler itself raises.
        Image1.SizeMode = PictureBoxSizeMode.Normal
        If Image1.Image IsNot Nothing Then Image1.Image.Dispose()
        Image1.Image = Nothing
        NUDLogoWidth.Value = CDec(0)
        NUDLogoHeight.Value = CDec(0)
        lblCLogo.Text = ""
        Frameリサイズ.Enabled = False
        NUDLogoWidth.Enabled = False
        NUDLogoHeight.Enabled = False
        Check比率.Enabled = False
        cmdResize.Enabled = False
        cmbCLogoAlign.Enabled = False
        strCLogoName = ""
        Err.Clear()
    End Sub

    Private Sub cmdCClear_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCClear.Click
        'Used to clear things
        On Error GoTo ErrorHandler
        lblCLogo.Text = ""
        tempCLogoName = ""
        ' The sizes are zeroed before the ratio box is unchecked. A ratio handler that fires here
        ' still yields 0, because zero times any ratio is zero.
        NUDLogoWidth.Value = CDec(0)
        NUDLogoHeight.Value = CDec(0)
        Image1.SizeMode = PictureBoxSizeMode.Normal
        If Image1.Image IsNot Nothing Then Image1.Image.Dispose()
        Image1.Image = Nothing
        Frameリサイズ.Enabled = False
        NUDLogoWidth.Enabled = False
        NUDLogoHeight.Enabled = False
        Check比率.Enabled = False
        cmdResize.Enabled = False
        cmbCLogoAlign.Enabled = False
        ' Alignment is put back to 中央 along with the other logo settings.
        cmbCLogoAlign.Text = "中央"
        ' Unchecking does not call SetComp, so the stored ratio stays until the box is checked
        ' again.
        Check比率.CheckState = System.Windows.Forms.CheckState.Unchecked
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
        Exit Sub
ErrorHandler:
        MsgBox("エラーが発生しました(CMain.cmdCClear)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    Private Sub cmdResize_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResize.Click
        'Used to resize the logo.  Checks for non-numeric or negative values
        On Error GoTo ErrorHandler
        If Not IsNumeric(NUDLogoWidth.Value) Or Not IsNumeric(NUDLogoHeight.Value) Then
            MsgBox("画像のサイズの値が不正です.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "画像の拡大/縮小")
            Image1.SizeMode = PictureBoxSizeMode.Normal
            If Image1.Image IsNot Nothing Then Image1.Image.Dispose() : Image1.Image = Nothing
            Image1.Image = System.Drawing.Image.FromFile(tempCLogoName)
            NUDLogoWidth.Value = CDec(Image1.Width)
            NUDLogoHeight.Value = CDec(Image1.Height)
            Exit Sub
        End If
        ' Only negative sizes are rejected here. Zero passes through to the stretch below. On
        ' rejection the picture is reloaded in Normal mode and the boxes are refilled from Image1.
        If NUDLogoHeight.Value < CDec(0) Or NUDLogoWidth.Value < CDec(0) Then
            MsgBox("画像のサイズの値が不正です.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "画像の拡大/縮小")
            Image1.SizeMode = PictureBoxSizeMode.Normal
            If Image1.Image IsNot Nothing Then Image1.Image.Dispose() : Image1.Image = Nothing
            Image1.Image = System.Drawing.Image.FromFile(tempCLogoName)
            NUDLogoWidth.Value = CDec(Image1.Width)
            NUDLogoHeight.Value = CDec(Image1.Height)
            Exit Sub
        End If
        ' StretchImage scales the picture to Image1's own Width and Height, so the control size
        ' set next becomes the shown size. CInt rounds a fractional Value to even.
        Image1.SizeMode = PictureBoxSizeMode.StretchImage
        Image1.Width = CInt(NUDLogoWidth.Value)
        Image1.Height = CInt(NUDLogoHeight.Value)
        ' The picture is reloaded from tempCLogoName on every resize. An empty name after
        ' cmdCClear raises an error and goes to ErrorHandler.
        If Image1.Image IsNot Nothing Then Image1.Image.Dispose() : Image1.Image = Nothing
        Image1.Image = System.Drawing.Image.FromFile(tempCLogoName)
        Exit Sub
ErrorHandler:
        MsgBox("エラーが発生しました(CMain.cmdResize)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    Private Sub cmbCLogoAlign_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCLogoAlign.SelectedIndexChanged
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only checking the box refreshes the ratio through SetComp. Unchecking keeps the last one.
    ''' </summary>
    Private Sub Check比率_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check比率.CheckedChanged
        'If box checked then get ratio
        If Check比率.CheckState = System.Windows.Forms.CheckState.Checked Then SetComp()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        'Only when the preview tab is chosen does it actually set
        'the variables and show the preview.
        Select Case TabControl1.SelectedIndex
            ' 4 is the preview tab's position. Moving or adding tabs means changing this number.
            ' The preview is rebuilt each time the tab is entered, and nothing is built on the
            ' other tabs.
            Case 4
                SetCValues()
                MakeCPrevHtml()
                ShowPreview()
        End Select
    End Sub

    Private Sub cmdCFont_4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCFont_4.Click
        'Sets global varable that tells dlgFont which font is being manipulated
        'and shows dialogue
        Try
            Cursor.Current = Cursors.WaitCursor
            ' 14 goes with cmdCFont_4, whose use is switched by CheckCHontai.
            intWhichFont = 14
            'Shows form
            ShowForm(dlgFont, FormShowConstants.Modal, Me)
            Cursor.Current = Cursors.Default
            'Sets changed flag if there is a loaded design
            If strCDesignName <> "" Then
                blnDChanged = True
                'If there is a loaded design allows saving
                mnuCSave.Enabled = True
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox("エラーが発生しました(cmdCFont)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    Private Sub CheckCHontai_CheckedChanged(sender As Object, e As EventArgs) Handles CheckCHontai.CheckedChanged
        'Used to know whether or not to print the Nefuda seizou Hontai.  If checked,
        'then set global variable to 1 and enable option to set font
        'Otherwise disable font option and set variable to 0
        On Error GoTo ErrorHandler
        ' Same pattern as CheckHinban, for bytCHontai and cmdCFont_4. Indeterminate leaves both as
        ' they were.
        Select Case CheckCHontai.CheckState
            Case System.Windows.Forms.CheckState.Checked
                bytCHontai = 1
                cmdCFont_4.Enabled = True
                lblCFontName_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontSize_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCFontStyle_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblCAlign_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
            Case System.Windows.Forms.CheckState.Unchecked
                bytCHontai = 0
                cmdCFont_4.Enabled = False
                lblCFontName_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontSize_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontStyle_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCAlign_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
        End Select
        'Sets changed flag if there is a loaded design
        If strCDesignName <> "" Then
            blnDChanged = True
            'If there is a loaded design allows saving
            mnuCSave.Enabled = True
        End If
        Exit Sub
ErrorHandler:
        MsgBox("エラーが発生しました(CMain.CheckCHontai)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub
End Class
