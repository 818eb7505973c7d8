' Holds the tax-mode and price option handlers, the card-count total, row clearing and the
' print-browser helpers of frmNefuda. The tax combo and the price checkbox each switch labels,
' flags (bytCZeiKakaku, bytCPrice) and the enabled state of dependent checkboxes and font
' controls, and both rely on the same rule that 本体 is offered only when the mode is 外税 and the
' price is shown. Whenever a design name is loaded (strCDesignName not empty), the option handlers
' set blnDChanged and enable mnuCSave. ShowOrgBrowser opens ctemp.html in the shared frmWebBrowser
' instance, and CheckBrowserClosed hides it again.
Option Strict Off
Option Explicit On
Partial Friend Class frmNefuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only index 1 counts as 外税. Every other index, including -1 when nothing is selected, takes
    ''' the 内税/非課税 branch, which resets bytCZeiKakaku to 0, switches the captions to 税別 and turns
    ''' off the font controls of slot 4.
    ''' </summary>
    Private Sub ComboBox消費税_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox消費税.SelectedIndexChanged
        Try
            If ComboBox消費税.SelectedIndex = 1 Then '外税
                bytCZeiKakaku = 1
                CheckCZeikomi.Text = "(税込)表示"
                FrameTax.Text = "(税込)表示"
                CheckBoxCKakaku.Text = "税込価格"
                ' As in CheckBoxCKakaku_CheckedChanged, 本体 is offered only while the price shows.
                CheckCHontai.Enabled = (CheckBoxCKakaku.CheckState = System.Windows.Forms.CheckState.Checked)
            Else '内税/非課税
                bytCZeiKakaku = 0
                CheckCZeikomi.Text = "(税別)表示"
                FrameTax.Text = "(税別)表示"
                CheckBoxCKakaku.Text = "本体価格"
                ' The box is unchecked before it is disabled, so a stale checked 本体 choice cannot
                ' survive while the user has no way to clear it.
                CheckCHontai.CheckState = System.Windows.Forms.CheckState.Unchecked
                CheckCHontai.Enabled = False
                cmdCFont_4.Enabled = False
                ' The high bit makes FromOle map these values to Windows system colours, so they
                ' follow the theme. vbButtonFace is used wherever a font button is disabled and
                ' vbWindowBackground wherever it is enabled, so the labels' look stays paired with
                ' cmdCFont's Enabled state.
                lblCFontName_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontSize_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCFontStyle_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblCAlign_4.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
            End If

            'データｻｲｽﾞ使用のとき
            If strCDesignName <> "" Then
                ' An empty strCDesignName means no design is loaded, so nothing is marked as
                ' changed and the save menu keeps its current state.
                blnDChanged = True
                'frmDataSize使用不可のため,更新できない
                mnuCSave.Enabled = True
            End If

        Catch exc As Exception
            ' The cursor is restored first, because a wait cursor could otherwise stay on screen
            ' behind the modal message box.
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' Inside a Catch block, Err.Number and Err.Description are filled from the caught
            ' exception, so the message reports that exception.
            MsgBox("エラーが発生しました(ComboBox消費税_SelectedIndexChanged)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' This handler does no enabling of its own. It only marks the loaded design as changed, using
    ''' the same rule as the other option handlers.
    ''' </summary>
    Private Sub CheckBoxCZeihyuji_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCZeihyuji.CheckedChanged
        If strCDesignName <> "" Then
            blnDChanged = True
            'frmDataSize使用不可のため,更新できない
            mnuCSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only Checked and Unchecked are handled. Any other state leaves the controls unchanged but
    ''' still reaches the change flag below.
    ''' </summary>
    Private Sub CheckBoxCKakaku_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCKakaku.CheckedChanged
        Try
            Select Case CheckBoxCKakaku.CheckState
                Case System.Windows.Forms.CheckState.Checked
                    bytCPrice = 1
                    cmdCFont_2.Enabled = True
                    lblCFontName_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                    lblCFontSize_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                    lblCFontStyle_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                    lblCAlign_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                    ' Showing the price makes its sub-options available again, but their checked
                    ' states are not restored, so they come back unchecked after a hide.
                    CheckBoxCZeihyuji.Enabled = True
                    CheckCZeikomi.Enabled = True
                    ' This checks the same condition as ComboBox消費税_SelectedIndexChanged, so
                    ' toggling either control gives the same 本体 availability.
                    If ComboBox消費税.SelectedIndex = 1 Then '外税
                        CheckCHontai.Enabled = True
                    End If
                    cmbYMark.Enabled = True
                Case System.Windows.Forms.CheckState.Unchecked
                    bytCPrice = 0
                    cmdCFont_2.Enabled = False
                    lblCFontName_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                    lblCFontSize_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                    lblCFontStyle_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                    lblCAlign_2.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                    ' Each dependent checkbox is cleared before it is disabled, so a hidden price
                    ' never leaves tax or 本体 options switched on.
                    CheckBoxCZeihyuji.CheckState = System.Windows.Forms.CheckState.Unchecked
                    CheckBoxCZeihyuji.Enabled = False
                    CheckCZeikomi.CheckState = System.Windows.Forms.CheckState.Unchecked
                    CheckCZeikomi.Enabled = False
                    CheckCHontai.CheckState = System.Windows.Forms.CheckState.Unchecked
                    CheckCHontai.Enabled = False
                    '本体非表示でも分類などの表示はしたいとのことなのでJANを非表示にするように仕様変更
                    CheckJanCode.CheckState = System.Windows.Forms.CheckState.Checked
                    cmbYMark.Enabled = False
            End Select

            'データｻｲｽﾞ使用のとき
            If strCDesignName <> "" Then
                blnDChanged = True
                'frmDataSize使用不可のため,更新できない
                mnuCSave.Enabled = True
            End If

        Catch exc As Exception
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox("エラーが発生しました(CheckBoxCKakaku_SelectedIndexChanged)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' The ten NumericUpDown values are Decimal. Because Option Strict is Off, their sum is
    ''' converted to Integer when it is assigned. For example, counts 2, 3 and eight zeros show
    ''' "合計枚数 : 5".
    ''' </summary>
    Private Sub CountCards()
        Dim intTotal As Integer = 0
        intTotal = NUDCCount_0.Value + NUDCCount_1.Value + NUDCCount_2.Value + NUDCCount_3.Value + NUDCCount_4.Value + NUDCCount_5.Value + NUDCCount_6.Value + NUDCCount_7.Value + NUDCCount_8.Value + NUDCCount_9.Value
        StatusLabelCounter.Text = "合計枚数 : " & intTotal
    End Sub

    ''' <summary>
    ''' Each of the ten handlers recomputes the full total instead of adjusting it by a difference,
    ''' so the status label stays correct whatever order the values change in.
    ''' </summary>
    Private Sub NUDCCount_0_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDCCount_0.ValueChanged
        CountCards()
    End Sub

    Private Sub NUDCCount_1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDCCount_1.ValueChanged
        CountCards()
    End Sub
    Private Sub NUDCCount_2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDCCount_2.ValueChanged
        CountCards()
    End Sub
    Private Sub NUDCCount_3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDCCount_3.ValueChanged
        CountCards()
    End Sub
    Private Sub NUDCCount_4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDCCount_4.ValueChanged
        CountCards()
    End Sub
    Private Sub NUDCCount_5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDCCount_5.ValueChanged
        CountCards()
    End Sub
    Private Sub NUDCCount_6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDCCount_6.ValueChanged
        CountCards()
    End Sub
    Private Sub NUDCCount_7_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDCCount_7.ValueChanged
        CountCards()
    End Sub
    Private Sub NUDCCount_8_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDCCount_8.ValueChanged
        CountCards()
    End Sub
    Private Sub NUDCCount_9_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDCCount_9.ValueChanged
        CountCards()
    End Sub

    ''' <summary>
    ''' Blanks the text of every label in rows 0 to 9: 品番, name, price, 本体 and JAN. Count spinners
    ''' and option settings are not touched.
    ''' </summary>
    Private Sub ClearList()
        lblHinban_0.Text = ""
        lblHinban_1.Text = ""
        lblHinban_2.Text = ""
        lblHinban_3.Text = ""
        lblHinban_4.Text = ""
        lblHinban_5.Text = ""
        lblHinban_6.Text = ""
        lblHinban_7.Text = ""
        lblHinban_8.Text = ""
        lblHinban_9.Text = ""
        lblName_0.Text = ""
        lblName_1.Text = ""
        lblName_2.Text = ""
        lblName_3.Text = ""
        lblName_4.Text = ""
        lblName_5.Text = ""
        lblName_6.Text = ""
        lblName_7.Text = ""
        lblName_8.Text = ""
        lblName_9.Text = ""
        lblPrice_0.Text = ""
        lblPrice_1.Text = ""
        lblPrice_2.Text = ""
        lblPrice_3.Text = ""
        lblPrice_4.Text = ""
        lblPrice_5.Text = ""
        lblPrice_6.Text = ""
        lblPrice_7.Text = ""
        lblPrice_8.Text = ""
        lblPrice_9.Text = ""
        lblHontai_0.Text = ""
        lblHontai_1.Text = ""
        lblHontai_2.Text = ""
        lblHontai_3.Text = ""
        lblHontai_4.Text = ""
        lblHontai_5.Text = ""
        lblHontai_6.Text = ""
        lblHontai_7.Text = ""
        lblHontai_8.Text = ""
        lblHontai_9.Text = ""
        lblJanCode_0.Text = ""
        lblJanCode_1.Text = ""
        lblJanCode_2.Text = ""
        lblJanCode_3.Text = ""
        lblJanCode_4.Text = ""
        lblJanCode_5.Text = ""
        lblJanCode_6.Text = ""
        lblJanCode_7.Text = ""
        lblJanCode_8.Text = ""
        lblJanCode_9.Text = ""
        lblName_0.Text = ""
        lblName_1.Text = ""
        lblName_2.Text = ""
        lblName_3.Text = ""
        lblName_4.Text = ""
        lblName_5.Text = ""
        lblName_6.Text = ""
        lblName_7.Text = ""
        lblName_8.Text = ""
        lblName_9.Text = ""
    End Sub
    ''' <summary>
    ''' The page is loaded again before the visibility check, so an already open browser also shows
    ''' the latest ctemp.html, and its caption and status text are refreshed.
    ''' </summary>
    Private Sub ShowOrgBrowser()
        Try
            ' The URI is built by string concatenation. If strAppDataPath does not form a valid
            ' absolute path, the constructor throws and control goes to the Catch block.
            frmWebBrowser.WebBrowser1.Navigate(New System.Uri("file://" & strAppDataPath & "\ctemp.html"))
            frmWebBrowser.ToolStripStatusLabel1.Text = strAppDataPath & "\ctemp.html"
            frmWebBrowser.Text = "印刷用ブラウザ　[貼付用値札]"
            If Not frmWebBrowser.Visible Then
                'インスタンス生成済でVisible=No(Close=Hide)のときは、Showオペレーションは引数の有無に関係なくVisible=YesにするだけでOK
                frmWebBrowser.Show(Me)
            Else
                MsgBox("印刷用ブラウザはすでに起動しています。", MsgBoxStyle.Information, "印刷用ブラウザ")
                ' WindowState is set to Normal so that a minimized or maximized browser comes back
                ' into view.
                frmWebBrowser.WindowState = FormWindowState.Normal
            End If
        Catch exc As Exception
            ' Error 5 is handled like the visible case above. Any other error gets the general
            ' message, and Err.Clear then resets the error state.
            Select Case Err.Number
                Case 5 '不正なプロシージャの呼び出し
                    'すでにロード済のとき（上位関数）
                    MsgBox("印刷用ブラウザはすでに起動しています。", MsgBoxStyle.Information, "印刷用ブラウザ")
                    frmWebBrowser.WindowState = FormWindowState.Normal
                Case Else
                    MsgBox("ご迷惑をおかけしています.(frmCmain.ShowOrgBrowser)" & vbCrLf & "想定外の事象が発生しました。" & vbCrLf & "番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            End Select
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Closes the browser only when it is visible. Any exception is swallowed, so callers can run
    ''' this as cleanup whether or not the browser was ever shown.
    ''' </summary>
    Private Sub CheckBrowserClosed()
        Try
            If frmWebBrowser.Visible Then
                frmWebBrowser.Close()
            End If
        Catch exc As Exception
        End Try
    End Sub
End Class
