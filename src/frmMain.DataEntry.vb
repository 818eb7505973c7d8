' Handles the main form's data entry. It converts between the tax-included price and the body
' price, checks the entry fields and writes them as a row of ListView1, deletes rows, resets the
' fields for a new entry, and opens the label, ledger and shelf-tag dialogs. Each row holds six
' columns in a fixed order: row number, 品番, 商品名, price, 備考, and barcode plus check digit. Every
' writer fills these columns by index. Form-level values carry the shared state: intWhichText
' picks the calculation direction, bytIndicate picks which price is required and stored,
' bytKirisute picks tax rounding, curTax is the rate, and blnChanged and blnExistData record edits
' and whether the list has rows. Most actions end by enabling or disabling buttons together with
' their matching menu items.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで必要です。"
#End Region

	'***   バーコードスキャン検出時に使用.

	'*****************************************************************************
	'***   データの計算																						***
	'*****************************************************************************
	Private Sub CalcData()
		'入力値チェック
		If Not IsNumeric(txt価格.Text) And txt価格.Text <> "" Then
			' Only non-empty, non-numeric text is rejected, so a blank field passes both checks
			' and the calculation below simply skips that side.
			MsgBox("「価格」には数値を入力してください.", MsgBoxStyle.Critical, "入力値のチェック")
		ElseIf Not IsNumeric(txt本体価格.Text) And txt本体価格.Text <> "" Then 
			MsgBox("「本体価格」には数値を入力してください.", MsgBoxStyle.Critical, "入力値のチェック")
		Else
			Try
				' intWhichText 0 derives the body price and tax from txt価格, and 1 derives the tax
				' and tax-included price from txt本体価格. Any other value changes no field but still
				' reaches the lines that disable the calculate controls.
				Select Case intWhichText
					Case 0
						txt価格.MaxLength = 7
						If IsNumeric(txt価格.Text) Then
							' A zero price short-circuits to a zero body price and zero tax.
							If CInt(txt価格.Text) = 0 Then
								txt本体価格.Text = "0"
								lbl消費税.Text = "0"
							Else
								' The body price is the tax-included price divided by 1 + curTax,
								' plus 0.99, truncated by Int. With 1000 and curTax 0.1, 1000 /
								' 1.1 = 909.09, plus 0.99 gives 910.08, so the body price is 910
								' and the tax on the next line is the remainder, 90. A fraction of
								' 0.01 or less is dropped rather than rounded up.
								txt本体価格.Text = CStr(Int(CInt(txt価格.Text) / (1 + curTax) + 0.99))
								lbl消費税.Text = CStr(CInt(txt価格.Text) - CInt(txt本体価格.Text))
							End If
						End If

					Case 1
						txt価格.MaxLength = 8
						If IsNumeric(txt本体価格.Text) Then
							' A zero body price sets both the price and the tax to zero without
							' rounding.
							If CInt(txt本体価格.Text) = 0 Then
								txt価格.Text = "0"
								lbl消費税.Text = "0"
							Else
								'消費税の端数処理
								Select Case bytKirisute
									' The tax and the tax-included price are each rounded
									' separately from the body price, by the mode in bytKirisute.
									' For a body price of 123 and curTax 0.1 (12.3 and 135.3),
									' truncating gives 12 and 135, adding 0.5 gives 12 and 135,
									' and the 0.99 round-up gives 13 and 136.
									Case 0									'切り捨て
										lbl消費税.Text = CStr(Int(CInt(txt本体価格.Text) * curTax))
										txt価格.Text = CStr(Int(CInt(txt本体価格.Text) * (1 + curTax)))
									Case 1									'四捨五入
										lbl消費税.Text = CStr(Int(CInt(txt本体価格.Text) * curTax + 0.5))
										txt価格.Text = CStr(Int(CInt(txt本体価格.Text) * (1 + curTax) + 0.5))
									Case 2									'切り上げ（１円未満単位）
										lbl消費税.Text = CStr(Int(CInt(txt本体価格.Text) * curTax + 0.99))
										txt価格.Text = CStr(Int(CInt(txt本体価格.Text) * (1 + curTax) + 0.99))
								End Select
							End If
						End If
				End Select

				' The calculate button and menu item go off after every completed pass, whether or
				' not a value was derived. An exception earlier in the Try skips this.
				cmdCalc.Enabled = False
				mnuCalcData.Enabled = False
			Catch ex As Exception
				' Catch reports the number and description from the Err object, which the runtime
				' fills with the caught exception.
				MsgBox("エラーが発生しました(CalcData)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
			End Try
		End If
	End Sub

	'*****************************************************************************
	'***   データを１件削除																				***
	'*****************************************************************************
	Private Sub DelData()
		Dim reply As Short

		Try
			' The prompt shows the focused row's 1-based number and its 商品名 column (index 2).
			' DefaultButton2 makes No the preselected answer.
			reply = MsgBox("No." & CStr(ListView1.FocusedItem.Index + 1) & " " & ListView1.FocusedItem.SubItems(2).Text & " を削除しますか?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "削除確認")
			If reply = MsgBoxResult.Yes Then
				With ListView1
					.Items.RemoveAt(.FocusedItem.Index)
					' SetNumbers runs and the focused row is deselected only while rows remain,
					' because an emptied list has no focused item. The entry fields are cleared in
					' either case.
					If .Items.Count Then
						SetNumbers()
						.FocusedItem.Selected = False
					End If
					ClearTextBox()
				End With
			Else
				' Declining leaves the list, blnChanged and every button as they were.
				Exit Sub
			End If
			' After a deletion the data is marked changed, the new and calculate controls are
			' turned off, and CountCheckedData reevaluates the remaining state.
			blnChanged = True
			cmd新規.Enabled = False
			mnuNewData.Enabled = False
			cmdCalc.Enabled = False
			mnuCalcData.Enabled = False
			CountCheckedData()
		Catch ex As Exception
			MsgBox("エラーが発生しました(main.DelData)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
		End Try
	End Sub

	'*****************************************************************************
	'***   値札作成ボタンがクリックされた時の処理												***
	'*****************************************************************************
	Private Sub cmdCyofu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCyofu.Click
		' Both branches open the label dialog. First, blnExistData, the 作成 button and the ten
		' NUDCCount controls are set to match whether ListView1 has rows.
		If ListView1.Items.Count Then
			blnExistData = True
			With frmNefuda
				.cmd作成.Enabled = True
				.NUDCCount_0.Enabled = True
				.NUDCCount_1.Enabled = True
				.NUDCCount_2.Enabled = True
				.NUDCCount_3.Enabled = True
				.NUDCCount_4.Enabled = True
				.NUDCCount_5.Enabled = True
				.NUDCCount_6.Enabled = True
				.NUDCCount_7.Enabled = True
				.NUDCCount_8.Enabled = True
				.NUDCCount_9.Enabled = True
			End With
			' With rows the dialog opens through ShowNefudaDialog; the empty case calls
			' frmNefuda.ShowDialog directly.
			Call ShowNefudaDialog()
		Else
			MsgBox("データリストにデータがありません.", MsgBoxStyle.Information, "値札作成")
			blnExistData = False
			With frmNefuda
				.cmd作成.Enabled = False
				.NUDCCount_0.Enabled = False
				.NUDCCount_1.Enabled = False
				.NUDCCount_2.Enabled = False
				.NUDCCount_3.Enabled = False
				.NUDCCount_4.Enabled = False
				.NUDCCount_5.Enabled = False
				.NUDCCount_6.Enabled = False
				.NUDCCount_7.Enabled = False
				.NUDCCount_8.Enabled = False
				.NUDCCount_9.Enabled = False
			End With
			frmNefuda.ShowDialog()
		End If
	End Sub

	'*****************************************************************************
	'***   商品台帳作成ボタンがクリックされた時の処理											***
	'*****************************************************************************
	Private Sub cmdDaicyo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDaicyo.Click
		' Same pattern for the ledger dialog: 作成 is enabled only when the list has rows, and the
		' dialog opens either way.
		If ListView1.Items.Count Then
			blnExistData = True
			frmDaicyo.cmd作成.Enabled = True
			frmDaicyo.ShowDialog()
		Else
			MsgBox("データリストにデータがありません.", MsgBoxStyle.Information, "商品台帳作成")
			blnExistData = False
			frmDaicyo.cmd作成.Enabled = False
			frmDaicyo.ShowDialog()
		End If
	End Sub

	'*****************************************************************************
	'***   登録ボタンまたは上書き保存ボタンがクリックされた時の処理					***
	'*****************************************************************************
	Private Sub PutData()
		Dim reply As Short

		' Checks run in order and stop at the first failure, focusing the offending box. Commas
		' and the vbWQ character are refused in 品番, 商品名 and 備考.
		If InStr(1, txt品番.Text, ",", CompareMethod.Text) Then
			MsgBox("品番等にカンマ(,)は使用できません.", MsgBoxStyle.Information, "登録確認")
			txt品番.Focus()
			Exit Sub
		End If

		If InStr(1, txt品番.Text, vbWQ, CompareMethod.Text) Then
			MsgBox("品番等にダブルコーテーション(" & vbWQ & ")は使用できません.", MsgBoxStyle.Information, "登録確認")
			txt品番.Focus()
			Exit Sub
		End If

		' 商品名 is the only text field that must be filled; 品番 and 備考 may be empty.
		If txt商品名.Text = "" Then
			MsgBox("商品名がありません", MsgBoxStyle.Information, "登録確認")
			txt商品名.Focus()
			Exit Sub
		End If

		If InStr(1, txt商品名.Text, ",", CompareMethod.Text) Then
			MsgBox("商品名にカンマ(,)は使用できません.", MsgBoxStyle.Information, "登録確認")
			txt商品名.Focus()
			Exit Sub
		End If

		If InStr(1, txt商品名.Text, vbWQ, CompareMethod.Text) Then
			MsgBox("商品名にダブルコーテーション(" & vbWQ & ")は使用できません.", MsgBoxStyle.Information, "登録確認")
			txt商品名.Focus()
			Exit Sub
		End If

		If InStr(1, txt備考.Text, ",", CompareMethod.Text) Then
			MsgBox("備考にカンマ(,)は使用できません.", MsgBoxStyle.Information, "登録確認")
			txt備考.Focus()
			Exit Sub
		End If

		If InStr(1, txt備考.Text, vbWQ, CompareMethod.Text) Then
			MsgBox("備考にダブルコーテーション(" & vbWQ & ")は使用できません.", MsgBoxStyle.Information, "登録確認")
			txt備考.Focus()
			Exit Sub
		End If

		' bytIndicate 0 requires a numeric 本体価格 and 1 a numeric 価格, and the same value later picks
		' which one is stored in column 3. Other values skip this check.
		Select Case bytIndicate
			Case 0
				If Not IsNumeric(txt本体価格.Text) Then
					MsgBox("本体価格を設定してください", MsgBoxStyle.Information, "登録確認")
					txt本体価格.Focus()
					Exit Sub
				End If
			Case 1
				If Not IsNumeric(txt価格.Text) Then
					MsgBox("税込価格を設定してください", MsgBoxStyle.Information, "登録確認")
					txt価格.Focus()
					Exit Sub
				End If
		End Select

		' A barcode is optional. When given, it must be numeric and then exactly 7 or 12
		' characters long.
		If txtBarCode.Text <> "" Then
			If Not IsNumeric(txtBarCode.Text) Then
				MsgBox("バーコードのデータが不正です.", MsgBoxStyle.Information, "登録確認")
				txtBarCode.Focus()
				Exit Sub
			End If
		End If

		If Len(txtBarCode.Text) Then
			If Len(txtBarCode.Text) <> 7 And Len(txtBarCode.Text) <> 12 Then
				MsgBox("バーコードデータの桁数が違います.", MsgBoxStyle.Information, "登録確認")
				txtBarCode.Focus()
				Exit Sub
			End If
		End If

		' Three paths write a row. The focused row is overwritten when it is selected. A new last
		' row is appended when rows exist but the focused one is unselected. Row 0 is inserted
		' into an empty list.
		Try
			With ListView1
				If .Items.Count Then
					If .FocusedItem.Selected Then
						'上書き保存

						'確認メッセージ
						reply = MsgBox("No." & CStr(.FocusedItem.Index + 1) & " " & ListView1.FocusedItem.SubItems(2).Text & " を上書きしますか?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "登録確認")
						' Each column is set in place when it already exists, otherwise inserted
						' at its index. Inserts need the lower indexes to be present, so columns
						' are written in the order 1 to 5.
						If reply = MsgBoxResult.Yes Then
							'品番
							If .Items(.FocusedItem.Index).SubItems.Count > 1 Then
								.Items(.FocusedItem.Index).SubItems(1).Text = txt品番.Text
							Else
								.Items(.FocusedItem.Index).SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, txt品番.Text))
							End If

							'商品名
							If .Items(.FocusedItem.Index).SubItems.Count > 2 Then
								.Items(.FocusedItem.Index).SubItems(2).Text = txt商品名.Text
							Else
								.Items(.FocusedItem.Index).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, txt商品名.Text))
							End If

							'価格
							Select Case bytIndicate
								Case 0
									If .Items(.FocusedItem.Index).SubItems.Count > 3 Then
										' Format "#,##0" adds thousands separators and shows no
										' decimal places, so 1234567 is stored as "1,234,567".
										.Items(.FocusedItem.Index).SubItems(3).Text = VB6.Format(txt本体価格.Text, "#,##0")
									Else
										.Items(.FocusedItem.Index).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, VB6.Format(txt本体価格.Text, "#,##0")))
									End If
								Case 1
									If .Items(.FocusedItem.Index).SubItems.Count > 3 Then
										.Items(.FocusedItem.Index).SubItems(3).Text = VB6.Format(txt価格.Text, "#,##0")
									Else
										.Items(.FocusedItem.Index).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, VB6.Format(txt価格.Text, "#,##0")))
									End If
							End Select

							'備考
							If .Items(.FocusedItem.Index).SubItems.Count > 4 Then
								.Items(.FocusedItem.Index).SubItems(4).Text = txt備考.Text
							Else
								.Items(.FocusedItem.Index).SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, txt備考.Text))
							End If

							'バーコード
							lblCD.Text = GetCheckDigit(txtBarCode.Text)

							' Column 5 holds the entered barcode with the GetCheckDigit result,
							' also shown in lblCD, appended.
							If .Items(.FocusedItem.Index).SubItems.Count > 5 Then
								.Items(.FocusedItem.Index).SubItems(5).Text = txtBarCode.Text & lblCD.Text
							Else
								.Items(.FocusedItem.Index).SubItems.Insert(5, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, txtBarCode.Text & lblCD.Text))
							End If
						Else
							' Declining the overwrite leaves the row, blnChanged and the buttons
							' untouched.
							Exit Sub
						End If

					Else
						'新規追加

						'リストに追加
						.Items.Add(CStr(.Items.Count + 1))

						'品番
						If .Items(.Items.Count - 1).SubItems.Count > 1 Then
							' The appended row's own text is Count + 1, taken before the add, so
							' numbering stays 1-based. A freshly added item has only that column,
							' so each column here goes through the Insert branch.
							.Items(.Items.Count - 1).SubItems(1).Text = txt品番.Text
						Else
							.Items(.Items.Count - 1).SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, txt品番.Text))
						End If

						'商品名
						If .Items(.Items.Count - 1).SubItems.Count > 2 Then
							.Items(.Items.Count - 1).SubItems(2).Text = txt商品名.Text
						Else
							.Items(.Items.Count - 1).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, txt商品名.Text))
						End If

						'価格
						Select Case bytIndicate
							Case 0
								If .Items(.Items.Count - 1).SubItems.Count > 3 Then
									.Items(.Items.Count - 1).SubItems(3).Text = VB6.Format(txt本体価格.Text, "#,##0")
								Else
									.Items(.Items.Count - 1).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, VB6.Format(txt本体価格.Text, "#,##0")))
								End If
							Case 1
								If .Items(.Items.Count - 1).SubItems.Count > 3 Then
									.Items(.Items.Count - 1).SubItems(3).Text = VB6.Format(txt価格.Text, "#,##0")
								Else
									.Items(.Items.Count - 1).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, VB6.Format(txt価格.Text, "#,##0")))
								End If
						End Select

						'備考
						If .Items(.Items.Count - 1).SubItems.Count > 4 Then
							.Items(.Items.Count - 1).SubItems(4).Text = txt備考.Text
						Else
							.Items(.Items.Count - 1).SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, txt備考.Text))
						End If

						'バーコード
						lblCD.Text = GetCheckDigit(txtBarCode.Text)

						If .Items(.Items.Count - 1).SubItems.Count > 5 Then
							.Items(.Items.Count - 1).SubItems(5).Text = txtBarCode.Text & lblCD.Text
						Else
							.Items(.Items.Count - 1).SubItems.Insert(5, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, txtBarCode.Text & lblCD.Text))
						End If

						'項目を選択状態にして追加してしまった項目までスクロール
						.Items(.Items.Count - 1).Selected = True
						' Selecting and focusing the new row makes it the focused selected row, so
						' the next PutData overwrites it instead of appending again.
						.Items(.Items.Count - 1).Focused = True
						.FocusedItem.EnsureVisible()
						Call SetTextBox()
					End If
				Else
					'リストに項目が存在しない場合

					'リストに追加
					.Items.Insert(0, "1")

					'品番
					If .Items(0).SubItems.Count > 1 Then
						' The first row of an empty list is inserted at index 0 with the number
						' "1" and filled the same way as an appended row.
						.Items(0).SubItems(1).Text = txt品番.Text
					Else
						.Items(0).SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, txt品番.Text))
					End If

					'商品名
					If .Items(0).SubItems.Count > 2 Then
						.Items(0).SubItems(2).Text = txt商品名.Text
					Else
						.Items(0).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, txt商品名.Text))
					End If

					'価格
					Select Case bytIndicate
						Case 0
							If .Items(0).SubItems.Count > 3 Then
								.Items(0).SubItems(3).Text = VB6.Format(txt本体価格.Text, "#,##0")
							Else
								.Items(0).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, VB6.Format(txt本体価格.Text, "#,##0")))
							End If
						Case 1
							If .Items(0).SubItems.Count > 3 Then
								.Items(0).SubItems(3).Text = VB6.Format(txt価格.Text, "#,##0")
							Else
								.Items(0).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, VB6.Format(txt価格.Text, "#,##0")))
							End If
					End Select

					'備考
					If .Items(0).SubItems.Count > 4 Then
						.Items(0).SubItems(4).Text = txt備考.Text
					Else
						.Items(0).SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, txt備考.Text))
					End If

					'バーコード
					lblCD.Text = GetCheckDigit(txtBarCode.Text)

					If .Items(0).SubItems.Count > 5 Then
						.Items(0).SubItems(5).Text = txtBarCode.Text & lblCD.Text
					Else
						.Items(0).SubItems.Insert(5, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, txtBarCode.Text & lblCD.Text))
					End If

					'新規追加の場合
					'項目を選択状態にして追加してしまった項目までスクロール
					.Items(.Items.Count - 1).Selected = True
					.Items(.Items.Count - 1).Focused = True
					.FocusedItem.EnsureVisible()
					Call SetTextBox()
				End If

				'リストにフォーカスセット
				.Focus()
			End With

			Call SetTextBox()			'枚数表示を更新

			blnChanged = True			'データ変更フラグを立てる
			cmdCalc.Enabled = False		'計算ボタンを無効にする
			mnuCalcData.Enabled = False		'計算ボタンを無効にする
			cmd新規.Enabled = True		'新規ボタンを有効にする
			cmdDelete.Enabled = True		'削除ボタンを有効にする
			cmdUp.Enabled = True			'なんちゃってソートボタンの「Up」を有効にする
			cmdDown.Enabled = True		'なんちゃってソートボタンの「Down」を有効にする
			mnuUp.Enabled = True			'なんちゃってソートボタンの「Up」を有効にする
			mnuDown.Enabled = True		'なんちゃってソートボタンの「Down」を有効にする
			Call CountCheckedData()		'移動ができるかチェック
		Catch ex As Exception
			MsgBox("エラーが発生しました(main.PutData)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
		End Try
	End Sub

	'*****************************************************************************
	'***   終了ボタンをクリックした時の処理												***
	'*****************************************************************************
	Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
		Me.Close()
	End Sub

	'*****************************************************************************
	'***   棚札作成ボタンがクリックされた時の処理												***
	'*****************************************************************************
	Private Sub cmdTanafuda_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTanafuda.Click
		' With rows the shelf-tag dialog opens without changing 作成. With none, 作成 is disabled
		' first.
		If ListView1.Items.Count Then
			blnExistData = True
			frmTanafuda.ShowDialog()
		Else
			MsgBox("データリストにデータがありません.", MsgBoxStyle.Information, "棚札作成")
			blnExistData = False
			frmTanafuda.cmd作成.Enabled = False
			frmTanafuda.ShowDialog()
		End If
	End Sub

	'*****************************************************************************
	'***   新規作成開始																						***
	'*****************************************************************************
	Private Sub NewData()
		Try
			' Clears every entry field, the barcode check digit and the preview before the
			' controls are reset and the cursor is placed in 品番.
			txt品番.Text = ""
			txt価格.Text = ""
			txt商品名.Text = ""
			txt備考.Text = ""
			lbl消費税.Text = ""
			txt本体価格.Text = ""
			txtBarCode.Text = ""
			lblCD.Text = ""
			Call ClearPreview()
			With ListView1
				' Deselecting the focused row makes the next PutData take the append path rather
				' than overwrite.
				If .Items.Count Then .FocusedItem.Selected = False
			End With
			' The new, delete, calculate and move controls, with their menu items, stay disabled
			' until a later action turns them back on.
			cmd新規.Enabled = False
			mnuNewData.Enabled = False
			cmdDelete.Enabled = False
			mnuDelData.Enabled = False
			cmdCalc.Enabled = False
			mnuCalcData.Enabled = False
			cmdUp.Enabled = False
			cmdDown.Enabled = False
			mnuUp.Enabled = False
			mnuDown.Enabled = False
			txt品番.Focus()
		Catch ex As Exception
			MsgBox("エラーが発生しました(main.NewData)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
		End Try
	End Sub
End Class
