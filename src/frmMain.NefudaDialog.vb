' Fills the price-tag dialog frmNefuda from the rows checked in the main form's ListView1, then
' shows it. ShowNefudaDialog walks the list in row order and records up to ten checked row
' positions in fixed slots 0 to 9. It stops with a message if no row is checked or more than ten
' are. For each filled slot it copies columns 1, 2 and 5 into that slot's numbered labels and
' works out two price labels from column 3, using the form fields bytIndicate, bytKirisute and
' curTax, which must already be set. Any exception raised along the way ends in an error message
' box instead of the dialog.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "プロシージャ"

    '=========================================================================
    '　機能: 貼付用値札ダイアログ表示プロシージャ
    '  引数: 
    ' 戻値: 
    '=========================================================================
    Private Sub ShowNefudaDialog()

        ' Always equal to lngCheckIndex once the scan ends, because both are incremented together
        ' only when a checked row is stored.
        Dim lngTargetCount As Integer
        'チェック済みのアイテム数の算出用
        Dim lngI As Integer
        'ループカウンタ

        '対象配列(最大10)
        Dim lngTargetList(9) As Integer '0, 1, 2・・・・9
        'チェックID
        Dim lngCheckIndex As Integer
        'チェックID
        Dim bOverFlow As Boolean
        'オーバーフローフラグ

        Try

            '初期化
            lngTargetCount = 0
            'チェック済みのアイテム数の算出用
            bOverFlow = False
            'オーバーフローフラグ

            For lngI = 0 To 9
                ' -1 marks a slot as unused, since 0 is a valid row position. Every later branch
                ' tests for -1, so this reset must cover all ten slots before the scan.
                lngTargetList(lngI) = -1
                '対象配列に無選択で設定します.
            Next lngI

            'チェックリストのチェックを取得
            With Me.ListView1
                ' Next free slot. Checked rows fill slots 0, 1, 2 and so on in list order, with no
                ' gaps. For example, if rows 2, 5 and 7 are checked, slots 0 to 2 hold 2, 5 and 7,
                ' and slots 3 to 9 stay -1.
                lngCheckIndex = 0
                '対象配列の格納用ID

                For lngI = 0 To .Items.Count - 1

                    ' The slot stores the row's position in ListView1.Items. Every label below is
                    ' read back from the list through that position.
                    If .Items(lngI).Checked = True Then

                        'チェックされている数が10より大きい場合、エラー
                        If lngCheckIndex > 9 Then
                            ' This is reached only when an eleventh checked row is found. Exactly
                            ' ten checked rows fill slots 0 to 9 and do not set the flag.
                            bOverFlow = True
                            ' Leaves the scan at once. The ten slots already filled are discarded,
                            ' because the overflow check below returns before any label is
                            ' written.
                            Exit For
                        End If

                        'チェックされている則ID記録
                        lngTargetList(lngCheckIndex) = lngI

                        'チェック数カウンタ
                        lngTargetCount = lngTargetCount + 1

                        '対象配列の格納IDカウンタ
                        lngCheckIndex = lngCheckIndex + 1

                    End If

                Next lngI
            End With

            'チェックが1つも入っていない場合、出力中止
            If lngTargetCount = 0 Then
                ' Runs before the overflow check. This order does not matter when there is
                ' overflow: in that case ten rows were already counted, so the count is 10 here
                ' and this branch is skipped.
                MsgBox("メイン画面データリストで作成する値札に　" & vbCrLf _
                            & "出力チェック(10件以内)を入れて下さい.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "貼付用値札作成")
                Exit Sub
            End If

            'チェックが10件より大きい場合、中止
            If bOverFlow = True Then
                ' The user must uncheck rows and call this again. Nothing in frmNefuda has been
                ' changed yet, and the dialog is not shown.
                MsgBox("メイン画面データリストで作成する値札の出力チェックは.　" & vbCrLf _
                           & "10件以内でにして下さい.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "貼付用値札作成")
                Exit Sub
            End If

            '非選択IDの場合、画面上クリア
            '0〜9
            With frmNefuda
                ' A slot holding -1 writes no labels (frmNefuda clears them when it closes), and
                ' its counter is disabled so that no card is made of it.
                If lngTargetList(0) = -1 Then
                ElseIf lngTargetList(0) <> -1 Then
                    ' Slot 0 always holds a row here, because the method returned above when
                    ' nothing was checked. The empty -1 branch therefore never runs. Columns 1 and
                    ' 2 are copied as text without any conversion.
                    .lblHinban_0.Text = Me.ListView1.Items(lngTargetList(0)).SubItems(1).Text
                    .lblName_0.Text = Me.ListView1.Items(lngTargetList(0)).SubItems(2).Text
                    ' Any value of bytIndicate other than 0 or 1 matches no Case. Both price
                    ' labels then keep the text the dialog already holds.
                    Select Case bytIndicate '0 税込表示, 1 税抜表示
                        Case 0  '税込表示の場合
                            ' 0 rounds down, 1 rounds half up, and 2 rounds up. All three add an
                            ' offset and then truncate with Int. A value outside 0 to 2 leaves the
                            ' price label unchanged, but the base label below is still written.
                            Select Case bytKirisute
                                Case 0 '切り捨て
                                    ' With bytIndicate 0, column 3 is taken as the pre-tax price.
                                    ' CInt throws on text that is not numeric, and the Catch below
                                    ' reports it. For example, if curTax were 0.08, 1,234 × 1.08 =
                                    ' 1332.72, and Int gives 1,332.
                                    .lblPrice_0.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(0)).SubItems(3).Text) * (1 + curTax)), "#,##0")
                                Case 1 '四捨五入
                                    ' Adding 0.5 before Int rounds to the nearest whole number,
                                    ' with halves going up. The same 1332.72 becomes 1333.22, so
                                    ' the label shows 1,333.
                                    .lblPrice_0.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(0)).SubItems(3).Text) * (1 + curTax) + 0.5), "#,##0")
                                Case 2 '切り上げ
                                    ' Adding 0.99 rounds up any fraction of 0.01 or more. For
                                    ' example, 1081.08 becomes 1082.07, which truncates to 1,082.
                                    ' A fraction below 0.01, such as 1081.005, becomes 1081.995,
                                    ' which still truncates to 1,081.
                                    .lblPrice_0.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(0)).SubItems(3).Text) * (1 + curTax) + 0.99), "#,##0")
                            End Select
                            ' In this mode the base label shows the pre-tax price from column 3 as
                            ' it stands, with thousands separators. CInt rounds any fractional
                            ' text to a whole number first.
                            .lblHontai_0.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(0)).SubItems(3).Text)), "#,##0")
                        Case 1  '税抜表示の場合
                            ' With bytIndicate 1, column 3 is taken as the price that already
                            ' includes tax. It is formatted directly from its text, with no CInt,
                            ' so this line does not apply the whole-number conversion used
                            ' elsewhere.
                            .lblPrice_0.Text = VB6.Format(Me.ListView1.Items(lngTargetList(0)).SubItems(3).Text, "#,##0")
                            ' The base price is worked back from the tax-included price and always
                            ' rounded up with the +0.99 step, whatever bytKirisute is set to. For
                            ' example, if curTax were 0.08, 1,000 / 1.08 is about 925.93, which
                            ' becomes 926.92 and shows as 926. Likewise 1,080 / 1.08 = 1000, which
                            ' becomes 1000.99 and shows as 1,000.
                            .lblHontai_0.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(0)).SubItems(3).Text) / (1 + curTax) + 0.99), "#,##0")
                    End Select
                    ' Column 5 is copied as text. Column 4 is not read anywhere in this method.
                    .lblJanCode_0.Text = Me.ListView1.Items(lngTargetList(0)).SubItems(5).Text
                End If

                ' Slots 1 to 9 repeat the slot 0 logic with their own numbered controls. In a used
                ' slot, a change to the price rules must be made in all ten blocks to keep the
                ' tags consistent.
                If lngTargetList(1) = -1 Then
                    ' The labels of an unused slot are not written here, so they keep whatever
                    ' text frmNefuda already shows. Only the count control is changed.
                    .NUDCCount_1.Enabled = False
                ElseIf lngTargetList(1) <> -1 Then
                    ' Slot 1 is filled only when two or more rows are checked. Each later slot n
                    ' needs at least n + 1 checked rows, because slots fill from 0 with no gaps.
                    .lblHinban_1.Text = Me.ListView1.Items(lngTargetList(1)).SubItems(1).Text
                    .lblName_1.Text = Me.ListView1.Items(lngTargetList(1)).SubItems(2).Text
                    Select Case bytIndicate '0 税込表示, 1 税抜表示
                        Case 0  '税込表示の場合
                            Select Case bytKirisute
                                Case 0 '切り捨て
                                    .lblPrice_1.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(1)).SubItems(3).Text) * (1 + curTax)), "#,##0")
                                Case 1 '四捨五入
                                    .lblPrice_1.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(1)).SubItems(3).Text) * (1 + curTax) + 0.5), "#,##0")
                                Case 2 '切り上げ
                                    .lblPrice_1.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(1)).SubItems(3).Text) * (1 + curTax) + 0.99), "#,##0")
                            End Select
                            .lblHontai_1.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(1)).SubItems(3).Text)), "#,##0")
                        Case 1  '税抜表示の場合
                            .lblPrice_1.Text = VB6.Format(Me.ListView1.Items(lngTargetList(1)).SubItems(3).Text, "#,##0")
                            .lblHontai_1.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(1)).SubItems(3).Text) / (1 + curTax) + 0.99), "#,##0")
                    End Select
                    .lblJanCode_1.Text = Me.ListView1.Items(lngTargetList(1)).SubItems(5).Text
                End If

                ' Slot 2 follows the same rules as slot 1: it disables its count control when
                ' unused and copies the row's data otherwise.
                If lngTargetList(2) = -1 Then
                    .NUDCCount_2.Enabled = False
                ElseIf lngTargetList(2) <> -1 Then
                    .lblHinban_2.Text = Me.ListView1.Items(lngTargetList(2)).SubItems(1).Text
                    .lblName_2.Text = Me.ListView1.Items(lngTargetList(2)).SubItems(2).Text
                    Select Case bytIndicate '0 税込表示, 1 税抜表示
                        Case 0  '税込表示の場合
                            Select Case bytKirisute
                                Case 0 '切り捨て
                                    .lblPrice_2.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(2)).SubItems(3).Text) * (1 + curTax)), "#,##0")
                                Case 1 '四捨五入
                                    .lblPrice_2.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(2)).SubItems(3).Text) * (1 + curTax) + 0.5), "#,##0")
                                Case 2 '切り上げ
                                    .lblPrice_2.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(2)).SubItems(3).Text) * (1 + curTax) + 0.99), "#,##0")
                            End Select
                            .lblHontai_2.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(2)).SubItems(3).Text)), "#,##0")
                        Case 1  '税抜表示の場合
                            .lblPrice_2.Text = VB6.Format(Me.ListView1.Items(lngTargetList(2)).SubItems(3).Text, "#,##0")
                            .lblHontai_2.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(2)).SubItems(3).Text) / (1 + curTax) + 0.99), "#,##0")
                    End Select
                    .lblJanCode_2.Text = Me.ListView1.Items(lngTargetList(2)).SubItems(5).Text
                End If

                ' Slot 3 follows the same rules: it needs four or more checked rows to be filled.
                If lngTargetList(3) = -1 Then
                    .NUDCCount_3.Enabled = False
                ElseIf lngTargetList(3) <> -1 Then
                    .lblHinban_3.Text = Me.ListView1.Items(lngTargetList(3)).SubItems(1).Text
                    .lblName_3.Text = Me.ListView1.Items(lngTargetList(3)).SubItems(2).Text
                    Select Case bytIndicate '0 税込表示, 1 税抜表示
                        Case 0  '税込表示の場合
                            Select Case bytKirisute
                                Case 0 '切り捨て
                                    .lblPrice_3.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(3)).SubItems(3).Text) * (1 + curTax)), "#,##0")
                                Case 1 '四捨五入
                                    .lblPrice_3.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(3)).SubItems(3).Text) * (1 + curTax) + 0.5), "#,##0")
                                Case 2 '切り上げ
                                    .lblPrice_3.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(3)).SubItems(3).Text) * (1 + curTax) + 0.99), "#,##0")
                            End Select
                            .lblHontai_3.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(3)).SubItems(3).Text)), "#,##0")
                        Case 1  '税抜表示の場合
                            .lblPrice_3.Text = VB6.Format(Me.ListView1.Items(lngTargetList(3)).SubItems(3).Text, "#,##0")
                            .lblHontai_3.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(3)).SubItems(3).Text) / (1 + curTax) + 0.99), "#,##0")
                    End Select
                    .lblJanCode_3.Text = Me.ListView1.Items(lngTargetList(3)).SubItems(5).Text
                End If

                ' Slot 4 follows the same rules for reading data, and from this slot on the block
                ' also sets its count control back on when the slot is used.
                If lngTargetList(4) = -1 Then
                    .NUDCCount_4.Enabled = False
                ElseIf lngTargetList(4) <> -1 Then
                    .lblHinban_4.Text = Me.ListView1.Items(lngTargetList(4)).SubItems(1).Text
                    .lblName_4.Text = Me.ListView1.Items(lngTargetList(4)).SubItems(2).Text
                    Select Case bytIndicate '0 税込表示, 1 税抜表示
                        Case 0  '税込表示の場合
                            Select Case bytKirisute
                                Case 0 '切り捨て
                                    .lblPrice_4.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(4)).SubItems(3).Text) * (1 + curTax)), "#,##0")
                                Case 1 '四捨五入
                                    .lblPrice_4.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(4)).SubItems(3).Text) * (1 + curTax) + 0.5), "#,##0")
                                Case 2 '切り上げ
                                    .lblPrice_4.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(4)).SubItems(3).Text) * (1 + curTax) + 0.99), "#,##0")
                            End Select
                            .lblHontai_4.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(4)).SubItems(3).Text)), "#,##0")
                        Case 1  '税抜表示の場合
                            .lblPrice_4.Text = VB6.Format(Me.ListView1.Items(lngTargetList(4)).SubItems(3).Text, "#,##0")
                            .lblHontai_4.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(4)).SubItems(3).Text) / (1 + curTax) + 0.99), "#,##0")
                    End Select
                    .lblJanCode_4.Text = Me.ListView1.Items(lngTargetList(4)).SubItems(5).Text
                    ' Only slots 4 to 9 enable their counter control here. Slots 1 to 9 disable
                    ' it when they are unused.
                    .NUDCCount_4.Enabled = True
                End If

                ' Slot 5 needs six or more checked rows to be filled. The enable and disable pair
                ' keeps its count control in step with the current selection.
                If lngTargetList(5) = -1 Then
                    .NUDCCount_5.Enabled = False
                ElseIf lngTargetList(5) <> -1 Then
                    .lblHinban_5.Text = Me.ListView1.Items(lngTargetList(5)).SubItems(1).Text
                    .lblName_5.Text = Me.ListView1.Items(lngTargetList(5)).SubItems(2).Text
                    Select Case bytIndicate '0 税込表示, 1 税抜表示
                        Case 0  '税込表示の場合
                            Select Case bytKirisute
                                Case 0 '切り捨て
                                    .lblPrice_5.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(5)).SubItems(3).Text) * (1 + curTax)), "#,##0")
                                Case 1 '四捨五入
                                    .lblPrice_5.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(5)).SubItems(3).Text) * (1 + curTax) + 0.5), "#,##0")
                                Case 2 '切り上げ
                                    .lblPrice_5.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(5)).SubItems(3).Text) * (1 + curTax) + 0.99), "#,##0")
                            End Select
                            .lblHontai_5.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(5)).SubItems(3).Text)), "#,##0")
                        Case 1  '税抜表示の場合
                            .lblPrice_5.Text = VB6.Format(Me.ListView1.Items(lngTargetList(5)).SubItems(3).Text, "#,##0")
                            .lblHontai_5.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(5)).SubItems(3).Text) / (1 + curTax) + 0.99), "#,##0")
                    End Select
                    .lblJanCode_5.Text = Me.ListView1.Items(lngTargetList(5)).SubItems(5).Text
                    .NUDCCount_5.Enabled = True
                End If

                ' Slot 6 follows the same rules, with its count control switched on or off to
                ' match the selection.
                If lngTargetList(6) = -1 Then
                    .NUDCCount_6.Enabled = False
                ElseIf lngTargetList(6) <> -1 Then
                    .lblHinban_6.Text = Me.ListView1.Items(lngTargetList(6)).SubItems(1).Text
                    .lblName_6.Text = Me.ListView1.Items(lngTargetList(6)).SubItems(2).Text
                    Select Case bytIndicate '0 税込表示, 1 税抜表示
                        Case 0  '税込表示の場合
                            Select Case bytKirisute
                                Case 0 '切り捨て
                                    .lblPrice_6.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(6)).SubItems(3).Text) * (1 + curTax)), "#,##0")
                                Case 1 '四捨五入
                                    .lblPrice_6.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(6)).SubItems(3).Text) * (1 + curTax) + 0.5), "#,##0")
                                Case 2 '切り上げ
                                    .lblPrice_6.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(6)).SubItems(3).Text) * (1 + curTax) + 0.99), "#,##0")
                            End Select
                            .lblHontai_6.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(6)).SubItems(3).Text)), "#,##0")
                        Case 1  '税抜表示の場合
                            .lblPrice_6.Text = VB6.Format(Me.ListView1.Items(lngTargetList(6)).SubItems(3).Text, "#,##0")
                            .lblHontai_6.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(6)).SubItems(3).Text) / (1 + curTax) + 0.99), "#,##0")
                    End Select
                    .lblJanCode_6.Text = Me.ListView1.Items(lngTargetList(6)).SubItems(5).Text
                    .NUDCCount_6.Enabled = True
                End If

                ' Slot 7 needs eight or more checked rows to be filled.
                If lngTargetList(7) = -1 Then
                    .NUDCCount_7.Enabled = False
                ElseIf lngTargetList(7) <> -1 Then
                    .lblHinban_7.Text = Me.ListView1.Items(lngTargetList(7)).SubItems(1).Text
                    .lblName_7.Text = Me.ListView1.Items(lngTargetList(7)).SubItems(2).Text
                    Select Case bytIndicate '0 税込表示, 1 税抜表示
                        Case 0  '税込表示の場合
                            Select Case bytKirisute
                                Case 0 '切り捨て
                                    .lblPrice_7.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(7)).SubItems(3).Text) * (1 + curTax)), "#,##0")
                                Case 1 '四捨五入
                                    .lblPrice_7.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(7)).SubItems(3).Text) * (1 + curTax) + 0.5), "#,##0")
                                Case 2 '切り上げ
                                    .lblPrice_7.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(7)).SubItems(3).Text) * (1 + curTax) + 0.99), "#,##0")
                            End Select
                            .lblHontai_7.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(7)).SubItems(3).Text)), "#,##0")
                        Case 1  '税抜表示の場合
                            .lblPrice_7.Text = VB6.Format(Me.ListView1.Items(lngTargetList(7)).SubItems(3).Text, "#,##0")
                            .lblHontai_7.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(7)).SubItems(3).Text) / (1 + curTax) + 0.99), "#,##0")
                    End Select
                    .lblJanCode_7.Text = Me.ListView1.Items(lngTargetList(7)).SubItems(5).Text
                    .NUDCCount_7.Enabled = True
                End If

                ' Slot 8 follows the same rules, with its count control switched on or off to
                ' match the selection.
                If lngTargetList(8) = -1 Then
                    .NUDCCount_8.Enabled = False
                ElseIf lngTargetList(8) <> -1 Then
                    .lblHinban_8.Text = Me.ListView1.Items(lngTargetList(8)).SubItems(1).Text
                    .lblName_8.Text = Me.ListView1.Items(lngTargetList(8)).SubItems(2).Text
                    Select Case bytIndicate '0 税込表示, 1 税抜表示
                        Case 0  '税込表示の場合
                            Select Case bytKirisute
                                Case 0 '切り捨て
                                    .lblPrice_8.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(8)).SubItems(3).Text) * (1 + curTax)), "#,##0")
                                Case 1 '四捨五入
                                    .lblPrice_8.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(8)).SubItems(3).Text) * (1 + curTax) + 0.5), "#,##0")
                                Case 2 '切り上げ
                                    .lblPrice_8.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(8)).SubItems(3).Text) * (1 + curTax) + 0.99), "#,##0")
                            End Select
                            .lblHontai_8.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(8)).SubItems(3).Text)), "#,##0")
                        Case 1  '税抜表示の場合
                            .lblPrice_8.Text = VB6.Format(Me.ListView1.Items(lngTargetList(8)).SubItems(3).Text, "#,##0")
                            .lblHontai_8.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(8)).SubItems(3).Text) / (1 + curTax) + 0.99), "#,##0")
                    End Select
                    .lblJanCode_8.Text = Me.ListView1.Items(lngTargetList(8)).SubItems(5).Text
                    .NUDCCount_8.Enabled = True
                End If

                ' Slot 9 is filled only when exactly ten rows are checked, because an eleventh row
                ' stops the method earlier.
                If lngTargetList(9) = -1 Then
                    .NUDCCount_9.Enabled = False
                ElseIf lngTargetList(9) <> -1 Then
                    .lblHinban_9.Text = Me.ListView1.Items(lngTargetList(9)).SubItems(1).Text
                    .lblName_9.Text = Me.ListView1.Items(lngTargetList(9)).SubItems(2).Text
                    Select Case bytIndicate '0 税込表示, 1 税抜表示
                        Case 0  '税込表示の場合
                            Select Case bytKirisute
                                Case 0 '切り捨て
                                    .lblPrice_9.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(9)).SubItems(3).Text) * (1 + curTax)), "#,##0")
                                Case 1 '四捨五入
                                    .lblPrice_9.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(9)).SubItems(3).Text) * (1 + curTax) + 0.5), "#,##0")
                                Case 2 '切り上げ
                                    .lblPrice_9.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(9)).SubItems(3).Text) * (1 + curTax) + 0.99), "#,##0")
                            End Select
                            .lblHontai_9.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(9)).SubItems(3).Text)), "#,##0")
                        Case 1  '税抜表示の場合
                            .lblPrice_9.Text = VB6.Format(Me.ListView1.Items(lngTargetList(9)).SubItems(3).Text, "#,##0")
                            .lblHontai_9.Text = VB6.Format(Int(CInt(Me.ListView1.Items(lngTargetList(9)).SubItems(3).Text) / (1 + curTax) + 0.99), "#,##0")
                    End Select
                    .lblJanCode_9.Text = Me.ListView1.Items(lngTargetList(9)).SubItems(5).Text
                    .NUDCCount_9.Enabled = True
                End If
            End With

            ' Shown modally: this call blocks until frmNefuda closes, and this method ends after
            ' that. All labels and count controls are set before the dialog appears.
            frmNefuda.ShowDialog()

        Catch ex As Exception
            ' Inside this Catch, Err holds the caught exception, so its number and description are
            ' shown. A bad price text in column 3 or a missing subitem on a checked row ends up
            ' here.
            MsgBox("ご迷惑をおかけしています.(ShowNefudaDialog)" & vbCrLf _
                                           & "想定外の事象が発生しました。" & vbCrLf _
                                           & "番号: " & Str(Err.Number()) & vbCrLf _
                                           & "内容: " & Err.Description() _
                                           , MsgBoxStyle.Critical, "エラー情報")
            ' Returns without showing the dialog if the exception was raised while filling labels.
            ' Labels written before the failure stay in frmNefuda.
            Exit Sub
        End Try

    End Sub

#End Region

End Class
