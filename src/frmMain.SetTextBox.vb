' Fills the form's edit fields from the first selected ListView1 row, or calls ClearTextBox when
' nothing is selected. When bytIndicate is 0, the column 3 price is read as tax-excluded; when it
' is 1, it is read as tax-included. The other price and the tax are then derived with curTax, and
' bytKirisute picks the rounding in mode 0. The length of the column 5 code sets the JAN-13 or
' JAN-8 option and decides what goes into txtBarCode. The check digit label and the barcode
' preview are refreshed last, so they match the final box contents.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "テキストボックスのセット"
    Public Sub SetTextBox()

        ' Any failure below, such as CInt on a non-numeric or out-of-range price, jumps to
        ' ErrorHandler. Fields already set stay filled.
        On Error GoTo ErrorHandler

        If ListView1.SelectedItems.Count <> 0 Then

            With ListView1.SelectedItems.Item(0)

                txt品番.Text = .SubItems(1).Text
                txt商品名.Text = .SubItems(2).Text

                ' Any bytIndicate other than 0 or 1 leaves the price fields and the tax label as
                ' they were.
                Select Case bytIndicate
                    Case 0
                        txt価格.MaxLength = 8
                        txt本体価格.Text = VB6.Format(.SubItems(3).Text, "##0")
                        ' Empty and literal "0" are handled before CInt, so a blank price stays
                        ' blank instead of failing conversion.
                        If .SubItems(3).Text = "" Then
                            txt価格.Text = ""
                            Me.lbl消費税.Text = ""

                        ElseIf .SubItems(3).Text = "0" Then
                            txt価格.Text = "0"
                            Me.lbl消費税.Text = "0"
                        Else
                            ' The three modes differ only in what is added before Int truncates.
                            ' At a rate of 0.1, a base of 1234 gives 1357.4, so the price is 1357,
                            ' 1357 or 1358 and the tax 123, 123 or 124. Any other bytKirisute
                            ' leaves both fields untouched.
                            Select Case bytKirisute
                                Case 0 '端数切捨て
                                    txt価格.Text = Int(CInt(txt本体価格.Text) * (1 + curTax))
                                    Me.lbl消費税.Text = Int(CInt(txt本体価格.Text) * curTax)
                                Case 1 '四捨五入
                                    txt価格.Text = Int(CInt(txt本体価格.Text) * (1 + curTax) + 0.5)
                                    Me.lbl消費税.Text = Int(CInt(txt本体価格.Text) * curTax + 0.5)
                                Case 2 '端数切り上げ
                                    txt価格.Text = Int(CInt(txt本体価格.Text) * (1 + curTax) + 0.99)
                                    Me.lbl消費税.Text = Int(CInt(txt本体価格.Text) * curTax + 0.99)
                            End Select
                        End If
                    Case 1
                        txt価格.MaxLength = 7
                        txt価格.Text = VB6.Format(.SubItems(3).Text, "##0")
                        If .SubItems(3).Text = "" Then
                            Me.txt本体価格.Text = ""
                            Me.lbl消費税.Text = ""
                        ElseIf .SubItems(3).Text = "0" Then
                            Me.txt本体価格.Text = "0"
                            Me.lbl消費税.Text = "0"
                        Else
                            ' The base is rounded up from price / (1 + rate), and the tax is the
                            ' remainder, so base plus tax always equals the price. At a rate of
                            ' 0.1, a price of 1000 gives 909.09 + 0.99, hence base 910 and tax 90.
                            txt本体価格.Text = Int((CInt(txt価格.Text) / (1 + curTax)) + 0.99)

                            Me.lbl消費税.Text = CInt(txt価格.Text) - CInt(txt本体価格.Text)
                        End If
                End Select

                txt備考.Text = .SubItems(4).Text

                ' Full-length codes put only the digits before the check digit into the box and
                ' warn when the stored last digit differs from GetCheckDigit's result. Codes of 12
                ' or 7 characters are taken whole when numeric.
                Select Case Len(.SubItems(5).Text)
                    Case 13 'バーコードＪＡＮ13桁
                        Me._OptionType_0.Checked = True
                        Me._OptionType_1.Checked = False
                        txtBarCode.MaxLength = 12
                        txtBarCode.Text = Microsoft.VisualBasic.Left(.SubItems(5).Text, 12)
                        If Microsoft.VisualBasic.Right(.SubItems(5).Text, 1) <> GetCheckDigit(txtBarCode.Text) Then
                            MsgBox("バーコード・チェックデジット(最右桁)が違います.""登録ボタンで修正します.", MsgBoxStyle.Critical, "チェックデジット")
                        End If

                    Case 8 'バーコードＪＡＮ8桁
                        Me._OptionType_0.Checked = False
                        Me._OptionType_1.Checked = True
                        txtBarCode.MaxLength = 7
                        txtBarCode.Text = Microsoft.VisualBasic.Left(.SubItems(5).Text, 7)
                        If Microsoft.VisualBasic.Right(.SubItems(5).Text, 1) <> GetCheckDigit(txtBarCode.Text) Then
                            MsgBox("バーコード・チェックデジット(最右桁)が違います.""登録ボタンで修正します.", MsgBoxStyle.Critical, "チェックデジット")
                        End If
                    Case 12
                        Me._OptionType_0.Checked = True
                        Me._OptionType_1.Checked = False
                        txtBarCode.MaxLength = 12
                        If IsNumeric(.SubItems(5).Text) Then
                            txtBarCode.Text = .SubItems(5).Text
                        Else
                            txtBarCode.Text = ""
                        End If
                    Case 7
                        Me._OptionType_0.Checked = False
                        Me._OptionType_1.Checked = True
                        txtBarCode.MaxLength = 7
                        If IsNumeric(.SubItems(5).Text) Then
                            txtBarCode.Text = .SubItems(5).Text
                        Else
                            txtBarCode.Text = ""
                        End If
                    ' Other lengths select the JAN-13 option but leave txtBarCode.MaxLength at its
                    ' previous value.
                    Case Else    'それ以外
                        Me._OptionType_0.Checked = True
                        Me._OptionType_1.Checked = False
                        If IsNumeric(.SubItems(5).Text) Then
                            txtBarCode.Text = .SubItems(5).Text
                        Else
                            txtBarCode.Text = ""
                        End If
                End Select
                ' This runs after every branch, so the label shows the digit computed from what
                ' the box now holds, even when the box is empty.
                Me.lblCD.Text = GetCheckDigit(txtBarCode.Text)
                PreViewBarCode()

            End With

        Else
            ClearTextBox()
        End If
        Exit Sub
ErrorHandler:
        MsgBox("エラーが発生しました(main.SetTextBox)" _
           & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf _
           & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        ' Resets the Err object, so later code does not see the error that was just reported.
        Err.Clear()
    End Sub
#End Region

End Class
