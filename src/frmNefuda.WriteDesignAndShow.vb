' Saves the card design settings shown on this form and opens a preview of the generated page.
' WriteCDesign reads labels, colour boxes, check boxes, option buttons and up-down controls, and
' writes each value through SetIniFile into the design file named by strCDesignName under groups
' such as CFontName, CMake, CLogo and CPadding. ShowExplorer locks the form while the preview
' opens. The preview goes to the form's own browser or to an external one chosen by
' bytUsedBrowser, then the controls are unlocked again.
Partial Friend Class frmNefuda
    Inherits System.Windows.Forms.Form

    Private Sub WriteCDesign()
        ' Any failing write jumps to CatchError, so settings written before it stay in the file
        ' and the ones after it are not written.
        On Error GoTo CatchError

        Dim ret As Integer

        ' The same five font properties are written for rows 0 to 4, with the row number as the
        ' key, so each row keeps its own name, size, style, colour and alignment.
        ret = SetIniFile(strCDesignName, "CFontName", CStr(0), lblCFontName_0.Text)
        ' The "pt" suffix is removed so only the number is stored, e.g. a label reading "10.5pt"
        ' is saved as "10.5".
        ret = SetIniFile(strCDesignName, "CFontSize", CStr(0), Replace(lblCFontSize_0.Text, "pt", ""))
        ret = SetIniFile(strCDesignName, "CFontStyle", CStr(0), lblCFontStyle_0.Text)
        ' ColorTranslator.ToOle gives an OLE colour integer with red in the low byte, so pure red
        ' becomes 255 before HexColor formats it.
        ret = SetIniFile(strCDesignName, "CFontColor", CStr(0), HexColor(ColorTranslator.ToOle(picCFontColor_0.BackColor)))
        ret = SetIniFile(strCDesignName, "CFontAlign", CStr(0), lblCAlign_0.Text)

        ret = SetIniFile(strCDesignName, "CFontName", CStr(1), lblCFontName_1.Text)
        ret = SetIniFile(strCDesignName, "CFontSize", CStr(1), Replace(lblCFontSize_1.Text, "pt", ""))
        ret = SetIniFile(strCDesignName, "CFontStyle", CStr(1), lblCFontStyle_1.Text)
        ret = SetIniFile(strCDesignName, "CFontColor", CStr(1), HexColor(ColorTranslator.ToOle(picCFontColor_1.BackColor)))
        ret = SetIniFile(strCDesignName, "CFontAlign", CStr(1), lblCAlign_1.Text)

        ret = SetIniFile(strCDesignName, "CFontName", CStr(2), lblCFontName_2.Text)
        ret = SetIniFile(strCDesignName, "CFontSize", CStr(2), Replace(lblCFontSize_2.Text, "pt", ""))
        ret = SetIniFile(strCDesignName, "CFontStyle", CStr(2), lblCFontStyle_2.Text)
        ret = SetIniFile(strCDesignName, "CFontColor", CStr(2), HexColor(ColorTranslator.ToOle(picCFontColor_2.BackColor)))
        ret = SetIniFile(strCDesignName, "CFontAlign", CStr(2), lblCAlign_2.Text)

        ret = SetIniFile(strCDesignName, "CFontName", CStr(3), lblCFontName_3.Text)
        ret = SetIniFile(strCDesignName, "CFontSize", CStr(3), Replace(lblCFontSize_3.Text, "pt", ""))
        ret = SetIniFile(strCDesignName, "CFontStyle", CStr(3), lblCFontStyle_3.Text)
        ret = SetIniFile(strCDesignName, "CFontColor", CStr(3), HexColor(ColorTranslator.ToOle(picCFontColor_3.BackColor)))
        ret = SetIniFile(strCDesignName, "CFontAlign", CStr(3), lblCAlign_3.Text)

        ret = SetIniFile(strCDesignName, "CFontName", CStr(4), lblCFontName_4.Text)
        ret = SetIniFile(strCDesignName, "CFontSize", CStr(4), Replace(lblCFontSize_4.Text, "pt", ""))
        ret = SetIniFile(strCDesignName, "CFontStyle", CStr(4), lblCFontStyle_4.Text)
        ret = SetIniFile(strCDesignName, "CFontColor", CStr(4), HexColor(ColorTranslator.ToOle(picCFontColor_4.BackColor)))
        ret = SetIniFile(strCDesignName, "CFontAlign", CStr(4), lblCAlign_4.Text)

        ' CStr of a CheckState gives its number, so unchecked is stored as "0", checked as "1" and
        ' indeterminate as "2".
        ret = SetIniFile(strCDesignName, "CMake", "LG", CStr(CheckLogo.CheckState))
        ret = SetIniFile(strCDesignName, "CMake", "HB", CStr(CheckHinban.CheckState))
        ret = SetIniFile(strCDesignName, "CMake", "HM", CStr(CheckName.CheckState))
        ret = SetIniFile(strCDesignName, "CMake", "PR", CStr(CheckBoxCKakaku.CheckState))
        ' The yen-mark choice is stored as a code from 0 to 2. If the combo text matches none of
        ' the three entries, no YM value is written.
        Select Case cmbYMark.Text
            Case "\ マーク"
                ret = SetIniFile(strCDesignName, "CMake", "YM", "0")
            Case "円マーク"
                ret = SetIniFile(strCDesignName, "CMake", "YM", "1")
            Case "付けない"
                ret = SetIniFile(strCDesignName, "CMake", "YM", "2")
        End Select
        ret = SetIniFile(strCDesignName, "CMake", "ZK", CStr(CheckCZeikomi.CheckState))
        ret = SetIniFile(strCDesignName, "CMake", "ZH", CStr(CheckBoxCZeihyuji.CheckState))
        ret = SetIniFile(strCDesignName, "CMake", "ZW", CStr(Check2Dan.CheckState))
        ret = SetIniFile(strCDesignName, "CMake", "HT", CStr(CheckCHontai.CheckState))
        ret = SetIniFile(strCDesignName, "CMake", "JC", CStr(CheckJanCode.CheckState))
        ' JN records which number option is selected: "0" for OptionNum_0, "1" for anything else.
        If OptionNum_0.Checked = True Then
            ret = SetIniFile(strCDesignName, "CMake", "JN", "0")
        Else
            ret = SetIniFile(strCDesignName, "CMake", "JN", "1")
        End If
        ret = SetIniFile(strCDesignName, "CMake", "Line", CStr(CheckCLine.CheckState))
        ret = SetIniFile(strCDesignName, "CMake", "LC", HexColor(ColorTranslator.ToOle(lblCBorderColor.BackColor)))

        ret = SetIniFile(strCDesignName, "CBun", "W", cmbCountW.Text)
        ret = SetIniFile(strCDesignName, "CBun", "H", cmbCountH.Text)

        ret = SetIniFile(strCDesignName, "CLogo", "Name", tempCLogoName)
        ' Logo width and height are passed as the up-down controls' Decimal values, not as text
        ' taken from the form.
        ret = SetIniFile(strCDesignName, "CLogo", "W", NUDLogoWidth.Value)
        ret = SetIniFile(strCDesignName, "CLogo", "H", NUDLogoHeight.Value)
        ret = SetIniFile(strCDesignName, "CLogo", "Align", cmbCLogoAlign.Text)

        ' Each card dimension is stored as a pair: S holds the check box state and H or W holds
        ' the size.
        ret = SetIniFile(strCDesignName, "CHeight", "S", CStr(CheckCardHeight.CheckState))
        If IsNumeric(NUDCardHeight.Value) Then
            ret = SetIniFile(strCDesignName, "CHeight", "H", NUDCardHeight.Value)
        Else
            ret = SetIniFile(strCDesignName, "CHeight", "H", CStr(45))
        End If

        ret = SetIniFile(strCDesignName, "CWidth", "S", CStr(CheckCardWidth.CheckState))
        If IsNumeric(NUDCardWidth.Value) Then
            ret = SetIniFile(strCDesignName, "CWidth", "W", NUDCardWidth.Value)
        Else
            ret = SetIniFile(strCDesignName, "CWidth", "W", CStr(60))
        End If

        ' The padding keys run top, bottom, left, right as P0 to P3. Any code that reads them back
        ' must use the same order.
        ret = SetIniFile(strCDesignName, "CPadding", "P0", NUDCardPaddingTop.Value)
        ret = SetIniFile(strCDesignName, "CPadding", "P1", NUDCardPaddingBottom.Value)
        ret = SetIniFile(strCDesignName, "CPadding", "P2", NUDCardPaddingLeft.Value)
        ret = SetIniFile(strCDesignName, "CPadding", "P3", NUDCardPaddingRight.Value)

        If OptionStyle_0.Checked = True Then
            ret = SetIniFile(strCDesignName, "Style", "M", "0")
        Else
            ret = SetIniFile(strCDesignName, "Style", "M", "1")
        End If

        ret = SetIniFile(strCDesignName, "JAN", "CH", cmbJanImageHeight.Text)

        ' The tax choice is saved by its position in the list rather than its text, so reordering
        ' the list items changes what saved files mean. With nothing selected the index is -1.
        ret = SetIniFile(strCDesignName, "Tax", "CZeikomi", ComboBox消費税.SelectedIndex)
        Exit Sub

CatchError:
        ' The error is only reported and cleared. The caller is not told that the save stopped
        ' partway.
        MsgBox("エラーが発生しました(WriteCDesign)" & vbNewLine & "エラー番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    Private Sub ShowExplorer()
        Try
            ' The buttons and the whole form are disabled so the user cannot trigger another
            ' preview or creation while the browser is opening.
            cmdExplorer.Enabled = False
            cmd作成.Enabled = False
            Enabled = False

            Cursor.Current = Cursors.WaitCursor

            ' A value of 1 selects the external browser. Every other value, including 0, uses the
            ' form's own browser.
            Select Case bytUsedBrowser
                Case 0
                    '独自ブラウザ
                    ShowOrgBrowser()
                Case 1
                    '外部ブラウザ
                    If strBrowserPath <> "" And Dir(strBrowserPath) <> "" Then
                        Try
                            ' The browser path and the ctemp.html path are each wrapped in quotes
                            ' so that paths containing spaces reach the browser as single
                            ' arguments.
                            Shell("""" & strBrowserPath & """ """ & Replace(strAppDataPath & "\ctemp.html", "\", System.IO.Path.DirectorySeparatorChar) & """", vbNormalFocus)
                            Exit Select
                        Catch ex As Exception
                            ' If the launch throws, the user is told and the preview falls back to
                            ' the form's own browser.
                            MessageBox.Show("指定されたブラウザがが見つかりませんでした.", "表示", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ShowOrgBrowser()
                        End Try
                        ' Leaving the Select here skips the fallback call below, so the page is
                        ' not opened twice.
                        Exit Select
                    End If
                    '外部ブラウザパスが正しくない場合は予備として独自ブラウザで開く
                    ShowOrgBrowser()
                Case Else
                    'それ以外の時は独自ブラウザ
                    ShowOrgBrowser()
            End Select

            cmdExplorer.Enabled = True
            Enabled = True
            ' The create button comes back only when blnExistData is True, so it stays disabled
            ' when there is no data to build from.
            If blnExistData = True Then
                cmd作成.Enabled = True
            End If

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' On an unexpected error the same controls are restored as on the normal path, so the
            ' form is not left locked.
            Cursor.Current = Cursors.Default
            cmdExplorer.Enabled = True
            If blnExistData = True Then
                cmd作成.Enabled = True
            End If
            Enabled = True

            MsgBox("ご迷惑をおかけしています.(Sub.ShowExplorer)" & vbNewLine & "想定外の事象が発生しました。" & vbNewLine & "番号: " & Str(Err.Number) & vbNewLine & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

End Class
