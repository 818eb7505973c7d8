' Shows a 16-swatch colour picker that edits one colour on another form, chosen by intWhichColor.
' On load, the current colour of that target control is copied into the preview PictureBox1 and
' into lblSelectedColor as HexColor text. Clicking a swatch or its name label, or picking from
' ColorDialog1, updates that label and the preview together. OK turns the label text back through
' DecBGR and writes it to the same target that load read from, so each case in load and OK must
' stay in step. Cancel closes without writing. Each handler but Button1_Click traps errors and
' reports them in a message box.
Option Strict Off
Option Explicit On
Friend Class dlgPalete
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Closes without writing anything, so the target keeps the colour it had when the dialog
	''' opened.
	''' </summary>
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub

	Private Sub dlgPalete_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The swatches are filled before this handler's error trap is armed. SetColors traps its
        ' own errors, so a failure there is reported under its own name and loading goes on.
        Call SetColors()

        On Error GoTo Exception

        ' Each case reads the same control that OKButton_Click writes for that number. A value
        ' outside 0 to 6 matches no case, so the label and preview stay as they were.
        Select Case intWhichColor
            Case 0
                lblSelectedColor.Text = HexColor(System.Drawing.ColorTranslator.ToOle(dlgFont.picColor.BackColor))
                PictureBox1.BackColor = dlgFont.picColor.BackColor
            Case 1
                lblSelectedColor.Text = HexColor(System.Drawing.ColorTranslator.ToOle(frmTanafuda.PicColorH.BackColor))
                PictureBox1.BackColor = frmTanafuda.PicColorH.BackColor
            Case 2
                lblSelectedColor.Text = HexColor(System.Drawing.ColorTranslator.ToOle(frmTanafuda.PicColorLine.BackColor))
                PictureBox1.BackColor = frmTanafuda.PicColorLine.BackColor
            Case 3
                lblSelectedColor.Text = HexColor(System.Drawing.ColorTranslator.ToOle(frmTanafuda.picBorderColor.BackColor))
                PictureBox1.BackColor = frmTanafuda.picBorderColor.BackColor
            Case 4
                lblSelectedColor.Text = HexColor(System.Drawing.ColorTranslator.ToOle(frmDaicyo.PicColorLine.BackColor))
                PictureBox1.BackColor = frmDaicyo.PicColorLine.BackColor
            Case 5
                lblSelectedColor.Text = HexColor(System.Drawing.ColorTranslator.ToOle(frmDaicyo.picBackColor.BackColor))
                PictureBox1.BackColor = frmDaicyo.picBackColor.BackColor
            Case 6
                lblSelectedColor.Text = HexColor(System.Drawing.ColorTranslator.ToOle(frmNefuda.lblCBorderColor.BackColor))
                PictureBox1.BackColor = frmNefuda.lblCBorderColor.BackColor
        End Select

        ' Clears the highlight on all 16 name labels, so none shows as selected on opening, even
        ' when the loaded colour equals a swatch.
        Dim i As Integer
        For i = 0 To 16 - 1
            lblColorName(i).BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
            lblColorName(i).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
        Next i

        Exit Sub
' Shows the error number and description and clears Err. The dialog stays open.
Exception:
        MsgBox("エラーが発生しました(palette.Load)" & vbCrLf _
             & "エラー番号: " & Str(Err.Number) & vbCrLf _
             & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()

	End Sub

	'* Private Function Name: SetColors
	Private Sub SetColors()
		' Fills the swatches in a fixed order. Index i here pairs with lblColorName(i), so
		' reordering colours means reordering the name labels too. RGB puts red in the low byte:
		' RGB(0, 0, 255) = 255 * 65536 = 16711680, which FromOle reads as pure blue.
		On Error GoTo Exception
		PicPalete(0).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
		PicPalete(1).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(128, 128, 128))
		PicPalete(2).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(192, 192, 192))
		PicPalete(3).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
		PicPalete(4).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255))
		PicPalete(5).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 128))
		PicPalete(6).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 128, 128))
		PicPalete(7).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 128, 0))
		PicPalete(8).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 255, 255))
		PicPalete(9).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 255, 0))
		PicPalete(10).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 0))
		PicPalete(11).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255))
		PicPalete(12).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(128, 128, 0))
		PicPalete(13).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(128, 0, 128))
		PicPalete(14).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(128, 0, 0))
		PicPalete(15).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))

		Exit Sub
Exception: 
        MsgBox("エラーが発生しました(palette.SetColors)" & vbCrLf _
             & "エラー番号: " & Str(Err.Number) & vbCrLf _
             & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
		Err.Clear()
	End Sub

	Private Sub lblColorName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblColorName.Click
		' One handler serves the whole lblColorName array. GetIndex tells which label raised the
		' click, and the same index picks the PicPalete swatch.
		Dim Index As Short = lblColorName.GetIndex(eventSender)
		On Error GoTo Exception
		Dim i As Short

		' Resets every label to button face with black text before highlighting one, so at most
		' one name appears selected.
		For i = 0 To 15
			lblColorName(i).BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
			lblColorName(i).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
		Next i
		lblSelectedColor.Text = ""
		' The highlight is white on navy; RGB(0, 0, 128) is the OLE value 8388608.
		lblColorName(Index).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 128))
		lblColorName(Index).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
		' For example, clicking label 14 reads swatch 14, RGB(128, 0, 0) = 128. HexColor of that
		' value becomes the label text that OKButton_Click later parses.
		lblSelectedColor.Text = HexColor(System.Drawing.ColorTranslator.ToOle(PicPalete(Index).BackColor))

        PictureBox1.BackColor = PicPalete(Index).BackColor

        Exit Sub
Exception: 
        MsgBox("エラーが発生しました(palette.lblColorName_Click)" & vbCrLf _
             & "エラー番号: " & Str(Err.Number) & vbCrLf _
             & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
		Err.Clear()
	End Sub

	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		On Error GoTo Exception
		' The colour comes from lblSelectedColor.Text, not from PictureBox1. Any new way of
		' choosing a colour must therefore also update the label, or OK applies the old value.
		Select Case intWhichColor
            Case 0
                dlgFont.picColor.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(lblSelectedColor.Text))
            Case 1
                frmTanafuda.PicColorH.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(lblSelectedColor.Text))
            Case 2
                frmTanafuda.PicColorLine.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(lblSelectedColor.Text))
            Case 3
                frmTanafuda.picBorderColor.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(lblSelectedColor.Text))
            Case 4
                frmDaicyo.PicColorLine.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(lblSelectedColor.Text))
            Case 5
                frmDaicyo.picBackColor.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(lblSelectedColor.Text))
            Case 6
                frmNefuda.lblCBorderColor.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(lblSelectedColor.Text))
        End Select

        Me.Close()
        Exit Sub
' After the message, the dialog still closes. The target may keep its previous colour.
Exception:
        MsgBox("エラーが発生しました(palette.OKButton)" & vbCrLf _
             & "エラー番号: " & Str(Err.Number) & vbCrLf _
             & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
            Me.Close()
    End Sub

    Private Sub PicPalete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PicPalete.Click
        ' These steps match lblColorName_Click, so clicking a swatch or its name gives the same
        ' selection. A change to one handler belongs in both.
        Dim Index As Short = PicPalete.GetIndex(eventSender)
        On Error GoTo Exception
        Dim i As Short

        For i = 0 To 15
            lblColorName(i).BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
            lblColorName(i).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
        Next i
        lblSelectedColor.Text = ""
        lblColorName(Index).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 128))
        lblColorName(Index).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
        lblSelectedColor.Text = HexColor(System.Drawing.ColorTranslator.ToOle(PicPalete(Index).BackColor))
        PictureBox1.BackColor = PicPalete(Index).BackColor

        Exit Sub
Exception:
        MsgBox("エラーが発生しました(palette.PicPalette)" & vbCrLf _
             & "エラー番号: " & Str(Err.Number) & vbCrLf _
             & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

		' The dialog opens on the current preview colour. On Cancel, neither the label nor the
		' preview changes. No name label is highlighted for a colour picked here.
		With ColorDialog1
			.AllowFullOpen = True
			.AnyColor = True
			.Color = PictureBox1.BackColor
			.FullOpen = True
			If .ShowDialog = Windows.Forms.DialogResult.OK Then
				' Storing the choice as HexColor text is what lets OKButton_Click apply a custom
				' colour, since OK reads only the label.
				lblSelectedColor.Text = HexColor(System.Drawing.ColorTranslator.ToOle(.Color))
				PictureBox1.BackColor = .Color
			End If
		End With

	End Sub

End Class
