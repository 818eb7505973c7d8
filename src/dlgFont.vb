''' <summary>
''' Font-settings dialog that reads one text target's font name, size, unit, style, alignment and
''' colour from labels on frmTanafuda, frmNefuda or frmDaicyo, lets the user change them, and writes
''' them back. The shared value intWhichFont picks the target in both dlgFont_Load and
''' OKButton_Click, so the two Select Case blocks must keep the same case numbers. Load calls
''' SetList first to fill the font list, then copies the target's values into the controls. Picking
''' a list entry refreshes the preview box and the name label. Only OK writes back; Cancel closes
''' without touching the target.
''' </summary>
Friend Class dlgFont
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes without writing anything back, because the target form's labels are changed only in
    ''' OKButton_Click.
    ''' </summary>
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        Me.Close()
    End Sub

    Private Sub cmbAlign_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbAlign.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Delete Then
            KeyCode = System.Windows.Forms.Keys.Back
        End If
    End Sub
    ''' <summary>
    ''' Every character typed into the alignment box is replaced by Chr(0) and marked handled, so
    ''' the text can be changed only by choosing an entry from the list.
    ''' </summary>
    Private Sub cmbAlign_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlign.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub cmbStyle_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbStyle.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Delete Then
            KeyCode = System.Windows.Forms.Keys.Back
        End If
    End Sub
    ''' <summary>
    ''' Same blocking as cmbAlign_KeyPress, so the style can only be picked, not typed.
    ''' </summary>
    Private Sub cmbStyle_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbStyle.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets intWhichColor to 0 before opening dlgPalete, so the value is in place for the whole
    ''' time the palette is open; ShowDialog is modal, so this handler resumes only after the
    ''' palette closes.
    ''' </summary>
    Private Sub cmdColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdColor.Click
        intWhichColor = 0
        dlgPalete.ShowDialog()
    End Sub

    Private Sub dlgFont_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim w_size As String

        ' The list must be filled before the Select Case below, because each case assigns
        ' List1.Text, which can only select a name already among the items; a selection change
        ' runs List1_SelectedIndexChanged and redraws the preview.
        Call SetList()

        Try

            ' Cases 0 to 6 read labels on frmTanafuda, 10 to 14 read frmNefuda, and 20 reads
            ' frmDaicyo; any other value leaves every control at its designer default.
            Select Case intWhichFont

                Case 0

                    ' The swatch's BackColor holds the chosen colour for the dialog's lifetime,
                    ' and OKButton_Click copies it back to the same target's colour box.
                    picColor.BackColor = frmTanafuda.picFontColor_Header.BackColor
                    cmdColor.Enabled = True
                    cmbAlign.Enabled = True

                    lblFontName.Text = frmTanafuda.lblFontName_Header.Text

                    ' Sizes are stored as a number followed by a two-letter unit, e.g. "10.5pt":
                    ' Left drops the last two characters, giving 10.5 for the spin box, and Right
                    ' yields "pt". Any suffix other than "mm" is shown as pt. A text shorter than
                    ' two characters makes Left throw, which lands in the Catch below.
                    w_size = frmTanafuda.lblFontSize_Header.Text
                    NUDFontSize.Value = CDec(Strings.Left(w_size, Len(w_size) - 2))
                    If Strings.Right(w_size, 2) = "mm" Then
                        cmbTani.Text = "mm"
                    Else
                        cmbTani.Text = "pt"
                    End If

                    cmbStyle.Text = frmTanafuda.lblFontStyle_Header.Text
                    cmbAlign.Text = frmTanafuda.lblAlign_Header.Text

                    ' Assigned after lblFontName is set; when this selects a list entry, the
                    ' selection handler writes List1.Text back into lblFontName, so the label
                    ' stays equal to the chosen family name.
                    List1.Text = lblFontName.Text

                Case 1

                    picColor.BackColor = frmTanafuda.picFontColor_Hinban.BackColor
                    cmdColor.Enabled = True
                    cmbAlign.Enabled = True

                    lblFontName.Text = frmTanafuda.lblFontName_Hinban.Text

                    w_size = frmTanafuda.lblFontSize_Hinban.Text
                    NUDFontSize.Value = CDec(Strings.Left(w_size, Len(w_size) - 2))
                    If Strings.Right(w_size, 2) = "mm" Then
                        cmbTani.Text = "mm"
                    Else
                        cmbTani.Text = "pt"
                    End If

                    cmbStyle.Text = frmTanafuda.lblFontStyle_Hinban.Text
                    cmbAlign.Text = frmTanafuda.lblAlign_Hinban.Text

                    List1.Text = lblFontName.Text

                Case 2

                    picColor.BackColor = frmTanafuda.picFontColor_Hinmei.BackColor
                    cmdColor.Enabled = True
                    cmbAlign.Enabled = True

                    lblFontName.Text = frmTanafuda.lblFontName_Hinmei.Text

                    w_size = frmTanafuda.lblFontSize_Hinmei.Text
                    NUDFontSize.Value = CDec(Strings.Left(w_size, Len(w_size) - 2))
                    If Strings.Right(w_size, 2) = "mm" Then
                        cmbTani.Text = "mm"
                    Else
                        cmbTani.Text = "pt"
                    End If

                    cmbStyle.Text = frmTanafuda.lblFontStyle_Hinmei.Text
                    cmbAlign.Text = frmTanafuda.lblAlign_Hinmei.Text

                    List1.Text = lblFontName.Text

                Case 3

                    picColor.BackColor = frmTanafuda.picFontColor_Kingaku.BackColor
                    cmdColor.Enabled = True
                    cmbAlign.Enabled = True

                    lblFontName.Text = frmTanafuda.lblFontName_Kingaku.Text

                    w_size = frmTanafuda.lblFontSize_Kingaku.Text
                    NUDFontSize.Value = CDec(Strings.Left(w_size, Len(w_size) - 2))
                    If Strings.Right(w_size, 2) = "mm" Then
                        cmbTani.Text = "mm"
                    Else
                        cmbTani.Text = "pt"
                    End If

                    cmbStyle.Text = frmTanafuda.lblFontStyle_Kingaku.Text
                    cmbAlign.Text = frmTanafuda.lblAlign_Kingaku.Text

                    List1.Text = lblFontName.Text

                Case 4

                    picColor.BackColor = frmTanafuda.picFontColor_Tax.BackColor
                    cmdColor.Enabled = True
                    cmbAlign.Enabled = True

                    lblFontName.Text = frmTanafuda.lblFontName_Tax.Text

                    w_size = frmTanafuda.lblFontSize_Tax.Text
                    NUDFontSize.Value = CDec(Strings.Left(w_size, Len(w_size) - 2))
                    If Strings.Right(w_size, 2) = "mm" Then
                        cmbTani.Text = "mm"
                    Else
                        cmbTani.Text = "pt"
                    End If

                    cmbStyle.Text = frmTanafuda.lblFontStyle_Tax.Text
                    cmbAlign.Text = frmTanafuda.lblAlign_Tax.Text

                    List1.Text = lblFontName.Text

                Case 5

                    picColor.BackColor = frmTanafuda.picFontColor_Alt.BackColor
                    cmdColor.Enabled = True
                    cmbAlign.Enabled = True

                    lblFontName.Text = frmTanafuda.lblFontName_Alt.Text

                    w_size = frmTanafuda.lblFontSize_Alt.Text
                    NUDFontSize.Value = CDec(Strings.Left(w_size, Len(w_size) - 2))
                    If Strings.Right(w_size, 2) = "mm" Then
                        cmbTani.Text = "mm"
                    Else
                        cmbTani.Text = "pt"
                    End If

                    cmbStyle.Text = frmTanafuda.lblFontStyle_Alt.Text
                    cmbAlign.Text = frmTanafuda.lblAlign_Alt.Text

                    List1.Text = lblFontName.Text

                Case 6

                    ' This target has no colour or alignment: the swatch shows the system button
                    ' face colour, both controls are disabled, and OKButton_Click writes back only
                    ' name, size and style for case 6.
                    picColor.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                    cmdColor.Enabled = False
                    cmbAlign.Enabled = False

                    lblFontName.Text = frmTanafuda.lblFontName_YMark.Text
                    List1.Text = lblFontName.Text

                    w_size = frmTanafuda.lblFontSize_YMark.Text
                    NUDFontSize.Value = CDec(Strings.Left(w_size, Len(w_size) - 2))
                    If Strings.Right(w_size, 2) = "mm" Then
                        cmbTani.Text = "mm"
                    Else
                        cmbTani.Text = "pt"
                    End If

                    cmbStyle.Text = frmTanafuda.lblFontStyle_Ymark.Text

                Case 10

                    ' The five frmNefuda targets follow the same steps as the frmTanafuda ones,
                    ' reading from controls suffixed _0 to _4 for cases 10 to 14.
                    picColor.BackColor = frmNefuda.picCFontColor_0.BackColor
                    cmdColor.Enabled = True
                    cmbAlign.Enabled = True

                    lblFontName.Text = frmNefuda.lblCFontName_0.Text

                    w_size = frmNefuda.lblCFontSize_0.Text
                    NUDFontSize.Value = CDec(Strings.Left(w_size, Len(w_size) - 2))
                    If Strings.Right(w_size, 2) = "mm" Then
                        cmbTani.Text = "mm"
                    Else
                        cmbTani.Text = "pt"
                    End If

                    cmbStyle.Text = frmNefuda.lblCFontStyle_0.Text
                    cmbAlign.Text = frmNefuda.lblCAlign_0.Text

                    List1.Text = lblFontName.Text

                Case 11

                    picColor.BackColor = frmNefuda.picCFontColor_1.BackColor
                    cmdColor.Enabled = True
                    cmbAlign.Enabled = True

                    lblFontName.Text = frmNefuda.lblCFontName_1.Text

                    w_size = frmNefuda.lblCFontSize_1.Text
                    NUDFontSize.Value = CDec(Strings.Left(w_size, Len(w_size) - 2))
                    If Strings.Right(w_size, 2) = "mm" Then
                        cmbTani.Text = "mm"
                    Else
                        cmbTani.Text = "pt"
                    End If

                    cmbStyle.Text = frmNefuda.lblCFontStyle_1.Text
                    cmbAlign.Text = frmNefuda.lblCAlign_1.Text

                    List1.Text = lblFontName.Text

                Case 12

                    picColor.BackColor = frmNefuda.picCFontColor_2.BackColor
                    cmdColor.Enabled = True
                    cmbAlign.Enabled = True

                    lblFontName.Text = frmNefuda.lblCFontName_2.Text

                    w_size = frmNefuda.lblCFontSize_2.Text
                    NUDFontSize.Value = CDec(Strings.Left(w_size, Len(w_size) - 2))
                    If Strings.Right(w_size, 2) = "mm" Then
                        cmbTani.Text = "mm"
                    Else
                        cmbTani.Text = "pt"
                    End If

                    cmbStyle.Text = frmNefuda.lblCFontStyle_2.Text
                    cmbAlign.Text = frmNefuda.lblCAlign_2.Text

                    List1.Text = lblFontName.Text

                Case 13

                    picColor.BackColor = frmNefuda.picCFontColor_3.BackColor
                    cmdColor.Enabled = True
                    cmbAlign.Enabled = True

                    lblFontName.Text = frmNefuda.lblCFontName_3.Text

                    w_size = frmNefuda.lblCFontSize_3.Text
                    NUDFontSize.Value = CDec(Strings.Left(w_size, Len(w_size) - 2))
                    If Strings.Right(w_size, 2) = "mm" Then
                        cmbTani.Text = "mm"
                    Else
                        cmbTani.Text = "pt"
                    End If

                    cmbStyle.Text = frmNefuda.lblCFontStyle_3.Text
                    cmbAlign.Text = frmNefuda.lblCAlign_3.Text

                    List1.Text = lblFontName.Text

                Case 14

                    picColor.BackColor = frmNefuda.picCFontColor_4.BackColor
                    cmdColor.Enabled = True
                    cmbAlign.Enabled = True

                    lblFontName.Text = frmNefuda.lblCFontName_4.Text

                    w_size = frmNefuda.lblCFontSize_4.Text
                    NUDFontSize.Value = CDec(Strings.Left(w_size, Len(w_size) - 2))
                    If Strings.Right(w_size, 2) = "mm" Then
                        cmbTani.Text = "mm"
                    Else
                        cmbTani.Text = "pt"
                    End If

                    cmbStyle.Text = frmNefuda.lblCFontStyle_4.Text
                    cmbAlign.Text = frmNefuda.lblCAlign_4.Text

                    List1.Text = lblFontName.Text

                ' This target keeps only a font name and a bare number: style is forced to 通常 and
                ' locked, the unit box is blanked and disabled, and the size label is read with
                ' CDec directly because it carries no unit suffix.
                Case 20

                    picColor.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                    cmdColor.Enabled = False
                    cmbAlign.Enabled = False

                    cmbStyle.Text = "通常"
                    cmbStyle.Enabled = False

                    lblFontName.Text = frmDaicyo.lblFont.Text
                    List1.Text = lblFontName.Text

                    NUDFontSize.Value = CDec(frmDaicyo.lblFontSize.Text)

                    cmbTani.Text = ""
                    cmbTani.Enabled = False

            End Select

            ' Resets the cursor on the success path; the Catch below does the same, so the cursor
            ' is reset on both paths.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception

            ' Reports the error through the VB Err object, which the runtime fills from the caught
            ' exception; the dialog stays open with whatever fields were loaded before the
            ' failure.
            MsgBox("エラーが発生しました(font.Load)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        End Try

    End Sub

    '--------------------------------------------------------------------------------
    '    機能      :フォントの一覧設定
    '
    '    返り値    :なし
    '--------------------------------------------------------------------------------
    Private Sub SetList()

        Try

            ' Clears first so a repeated call does not duplicate names. Families that cannot
            ' render the Regular style are skipped, so a font offering only bold or italic never
            ' appears, and a saved name for such a family cannot be selected by the List1.Text
            ' assignment in Load.
            List1.Items.Clear()
            ' InstalledFontCollection reports the fonts installed on this machine when it is
            ' created, so the list reflects the system at the time the dialog loads.
            Dim ifcFamilies As New System.Drawing.Text.InstalledFontCollection()
            Dim rgfmFamilies As System.Drawing.FontFamily() = ifcFamilies.Families

            ' Display each font family. 
            Dim fmFamily As System.Drawing.FontFamily
            For Each fmFamily In rgfmFamilies
                If fmFamily.IsStyleAvailable(System.Drawing.FontStyle.Regular) Then

                    List1.Items.Add(fmFamily.Name)

                End If
            Next

        Catch ex As Exception

            ' On failure the list keeps whatever names were added before the error, and Load
            ' carries on with its Select Case.
            MsgBox("エラーが発生しました(font.SetList)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()

        End Try

    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged

        Try

            With rtxSample
                ' Each FontChange helper returns a new Font copied from the current one with one
                ' property replaced, so every line feeds the next. The name is first set to System
                ' and then to the chosen family.
                .Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeName(.Font, "System")
                .Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeName(.Font, List1.Text)
                ' The sample mixes a backslash, the full-width yen sign, Latin letters, digits,
                ' hiragana, katakana and a kanji, so the user can see how the family draws each
                ' kind of character.
                .Text = "\￥Aa123あア円"
                ' The preview is always 12 point, upright and not bold, whatever size and style
                ' the dialog holds, so it shows only the family.
                .Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeSize(.Font, 12)
                .Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeItalic(.Font, False)
                .Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeBold(.Font, False)
            End With

            ' lblFontName holds the name that OKButton_Click writes back, so picking an entry is
            ' what changes the saved family.
            lblFontName.Text = List1.Text

        Catch ex As Exception

            ' Error 380 is the VB invalid-property-value code, and here it is reported to the user
            ' as the chosen font not being present on the system.
            If Err.Number = "380" Then
                MsgBox("指定されたフォントがシステム内にないようです.", MsgBoxStyle.Information, "フォントの指定")
            Else
                MsgBox("エラーが発生しました(font.List_Click)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            End If
            Err.Clear()

        End Try

    End Sub

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        ' On a failed check the value is reset to 12 and the handler exits, so the dialog stays
        ' open and nothing is written to the target.
        If Not IsNumeric(NUDFontSize.Value) Then
            MsgBox("フォントサイズが不正です.", MsgBoxStyle.Critical, "入力値チェック")
            NUDFontSize.Value = "12"
            Exit Sub
        End If

        ' Convert.ToInt16 rounds a Decimal to the nearest whole number, ties to even, before the
        ' comparison: 0.6 becomes 1 and passes, while 0.5 becomes 0 and is rejected with the value
        ' reset to 12.
        If Convert.ToInt16(NUDFontSize.Value) < 1 Then
            MsgBox("フォントサイズが不正です.", MsgBoxStyle.Critical, "入力値チェック")
            NUDFontSize.Value = "12"
            Exit Sub
        End If

        Try

            ' The With covers only the frmTanafuda cases; the frmNefuda and frmDaicyo cases name
            ' their form in full.
            With frmTanafuda
                Select Case intWhichFont

                    Case 0

                        .lblFontName_Header.Text = lblFontName.Text
                        ' Value and unit are joined into the same number-plus-suffix form that
                        ' dlgFont_Load splits, e.g. 10.5 with "pt" gives "10.5pt", so the label
                        ' round-trips through the dialog.
                        .lblFontSize_Header.Text = NUDFontSize.Value & cmbTani.Text
                        .lblFontStyle_Header.Text = cmbStyle.Text
                        .picFontColor_Header.BackColor = picColor.BackColor
                        .lblAlign_Header.Text = cmbAlign.Text

                    Case 1

                        .lblFontName_Hinban.Text = lblFontName.Text
                        .lblFontSize_Hinban.Text = NUDFontSize.Value & cmbTani.Text
                        .lblFontStyle_Hinban.Text = cmbStyle.Text
                        .picFontColor_Hinban.BackColor = picColor.BackColor
                        .lblAlign_Hinban.Text = cmbAlign.Text

                    Case 2

                        .lblFontName_Hinmei.Text = lblFontName.Text
                        .lblFontSize_Hinmei.Text = NUDFontSize.Value & cmbTani.Text
                        .lblFontStyle_Hinmei.Text = cmbStyle.Text
                        .picFontColor_Hinmei.BackColor = picColor.BackColor
                        .lblAlign_Hinmei.Text = cmbAlign.Text

                    Case 3

                        .lblFontName_Kingaku.Text = lblFontName.Text
                        .lblFontSize_Kingaku.Text = NUDFontSize.Value & cmbTani.Text
                        .lblFontStyle_Kingaku.Text = cmbStyle.Text
                        .picFontColor_Kingaku.BackColor = picColor.BackColor
                        .lblAlign_Kingaku.Text = cmbAlign.Text

                    Case 4

                        .lblFontName_Tax.Text = lblFontName.Text
                        .lblFontSize_Tax.Text = NUDFontSize.Value & cmbTani.Text
                        .lblFontStyle_Tax.Text = cmbStyle.Text
                        .picFontColor_Tax.BackColor = picColor.BackColor
                        .lblAlign_Tax.Text = cmbAlign.Text

                    Case 5

                        .lblFontName_Alt.Text = lblFontName.Text
                        .lblFontSize_Alt.Text = NUDFontSize.Value & cmbTani.Text
                        .lblFontStyle_Alt.Text = cmbStyle.Text
                        .picFontColor_Alt.BackColor = picColor.BackColor
                        .lblAlign_Alt.Text = cmbAlign.Text

                    Case 6

                        ' Only name, size and style are written here, matching the controls that
                        ' Load left enabled for case 6.
                        .lblFontName_YMark.Text = lblFontName.Text
                        .lblFontSize_YMark.Text = NUDFontSize.Value & cmbTani.Text
                        .lblFontStyle_Ymark.Text = cmbStyle.Text

                    Case 10

                        frmNefuda.lblCFontName_0.Text = lblFontName.Text
                        frmNefuda.lblCFontSize_0.Text = NUDFontSize.Value & cmbTani.Text
                        frmNefuda.lblCFontStyle_0.Text = cmbStyle.Text
                        frmNefuda.picCFontColor_0.BackColor = picColor.BackColor
                        frmNefuda.lblCAlign_0.Text = cmbAlign.Text

                    Case 11

                        frmNefuda.lblCFontName_1.Text = lblFontName.Text
                        frmNefuda.lblCFontSize_1.Text = NUDFontSize.Value & cmbTani.Text
                        frmNefuda.lblCFontStyle_1.Text = cmbStyle.Text
                        frmNefuda.picCFontColor_1.BackColor = picColor.BackColor
                        frmNefuda.lblCAlign_1.Text = cmbAlign.Text

                    Case 12

                        frmNefuda.lblCFontName_2.Text = lblFontName.Text
                        frmNefuda.lblCFontSize_2.Text = NUDFontSize.Value & cmbTani.Text
                        frmNefuda.lblCFontStyle_2.Text = cmbStyle.Text
                        frmNefuda.picCFontColor_2.BackColor = picColor.BackColor
                        frmNefuda.lblCAlign_2.Text = cmbAlign.Text

                    Case 13

                        frmNefuda.lblCFontName_3.Text = lblFontName.Text
                        frmNefuda.lblCFontSize_3.Text = NUDFontSize.Value & cmbTani.Text
                        frmNefuda.lblCFontStyle_3.Text = cmbStyle.Text
                        frmNefuda.picCFontColor_3.BackColor = picColor.BackColor
                        frmNefuda.lblCAlign_3.Text = cmbAlign.Text

                    Case 14

                        frmNefuda.lblCFontName_4.Text = lblFontName.Text
                        frmNefuda.lblCFontSize_4.Text = NUDFontSize.Value & cmbTani.Text
                        frmNefuda.lblCFontStyle_4.Text = cmbStyle.Text
                        frmNefuda.picCFontColor_4.BackColor = picColor.BackColor
                        frmNefuda.lblCAlign_4.Text = cmbAlign.Text

                    Case 20

                        frmDaicyo.lblFont.Text = lblFontName.Text
                        ' Written without a unit, matching Load, which reads this label with CDec
                        ' and no suffix stripping.
                        frmDaicyo.lblFontSize.Text = NUDFontSize.Value

                End Select

            End With

            ' Closes only after the target's labels are updated.
            Me.Close()

        Catch ex As Exception

            ' If an assignment fails, the fields already written stay changed in the target form,
            ' and the dialog closes anyway.
            MsgBox("エラーが発生しました(font.OKButton)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Me.Close()

        End Try

    End Sub

End Class
