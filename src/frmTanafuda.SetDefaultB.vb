' Resets the form's option controls to one fixed set of defaults: text style for each printed
' field, grid counts, tax and barcode choices, ruled lines, logo, border, card size and padding.
' Each value is written directly into a control, and any failure is reported in a message box.
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmTanafuda
    Inherits System.Windows.Forms.Form

    Private Sub SetDefaultB()
        Try

            ' Font name, size and style are kept as label text, not Font objects, so a size is
            ' stored as a string with its unit, e.g. "20pt".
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
            ' VB.RGB puts red in the low byte, e.g. RGB(255, 0, 0) gives 255, which is the color
            ' order ColorTranslator.FromOle reads.
            picFontColor_Header.BackColor = ColorTranslator.FromOle(VB.RGB(255, 255, 255))
            picFontColor_Hinban.BackColor = ColorTranslator.FromOle(VB.RGB(0, 0, 0))
            picFontColor_Hinmei.BackColor = ColorTranslator.FromOle(VB.RGB(0, 0, 0))
            picFontColor_Kingaku.BackColor = ColorTranslator.FromOle(VB.RGB(255, 0, 0))
            picFontColor_Tax.BackColor = ColorTranslator.FromOle(VB.RGB(0, 0, 0))
            picFontColor_Alt.BackColor = ColorTranslator.FromOle(VB.RGB(0, 0, 0))

            lblAlign_Header.Text = "中央"
            lblAlign_Hinban.Text = "左"
            lblAlign_Hinmei.Text = "左"
            lblAlign_Kingaku.Text = "中央"
            lblAlign_Tax.Text = "右"
            lblAlign_Alt.Text = "左"

            ' These integers become strings through implicit conversion, which needs Option Strict
            ' to be off.
            cmbCountW.Text = 2
            cmbCountH.Text = 8
            ' The result of DecBGR is passed to FromOle, so it is used as an OLE color integer.
            PicColorH.BackColor = ColorTranslator.FromOle(DecBGR("#FF0000"))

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
            PicColorLine.BackColor = ColorTranslator.FromOle(DecBGR("#808080"))

            ' Index 1 needs the combo to hold at least two items; otherwise the setter throws and
            ' none of the later defaults are applied.
            ComboBox税込.SelectedIndex = 1
            Frame消費税表示.Visible = True
            GroupBox税表示.Visible = False
            CheckLogo.CheckState = CheckState.Unchecked
            cmbLogoAlign.Text = "中央"
            lblLogoName.Text = ""
            tempLogoName = ""

            ' The string converts to Decimal, and NumericUpDown throws if the value lies outside
            ' its Minimum and Maximum.
            NUDLogoWidth.Value = "0"
            NUDLogoHeight.Value = "0"
            Check比率.CheckState = CheckState.Unchecked
            ' Disposing the old bitmap before dropping the reference frees its image resources at
            ' once.
            If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose()
            ImageLogo.Image = Nothing

            cmbBorderStyle.Text = "(枠飾りなし)"
            NUDBorderWidth.Value = "0"
            picBorderColor.BackColor = ColorTranslator.FromOle(DecBGR("#FFFFFF"))

            CheckCardHeight.CheckState = CheckState.Checked
            NUDCardHeight.Value = "30"
            CheckCardWidth.CheckState = CheckState.Checked
            NUDCardWidth.Value = "80"
            NUDPaddingTop.Value = 2
            NUDPaddingBottom.Value = 2
            NUDPaddingLeft.Value = 2
            NUDPaddingRight.Value = 2
            OptionStyle_1.Checked = True

            cmbJanImageHeight.Text = "40"
            ' Opens the first tab once every value is set.
            TabControl1.SelectedIndex = 0
        Catch ex As Exception
            ' Err.Number and Err.Description reflect the caught exception; statements after the
            ' one that failed are not run.
            MsgBox("エラーが発生しました(frmTanafuda.SetDefaultB)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            ' Clearing Err keeps this error from showing up in later checks of the Err object.
            Err.Clear()
        End Try
    End Sub

End Class
