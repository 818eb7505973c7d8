' Loads the first worksheet of a chosen Excel workbook into ListView1 through late-bound COM
' automation, checks whether Excel is registered, and handles the consumption tax rate combo box.
' An import starts in mnuReadExcel_Click, which runs the save prompts and the file dialogs, stores
' the path in excelFileName, calls ReadExcel and then CountCheckedData. ReadExcel fills the list
' cell by cell and sets the shared flags blnBeExcel and blnChanged. Each COM object it opens is
' released through NAR: the sheet first, then the workbook, then the application. The tax handlers
' keep curTax as a fraction and mark the data changed only when the user picks a rate.
#Region "Option Explicitの宣言"
Option Explicit On
#End Region

#Region "Importsの宣言"
Imports Microsoft.VisualBasic.Compatibility.VB6
#End Region

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "変数宣言"
    '/// <summary>基幹CSV・基幹ファイルの名前を格納</summary>
    '＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿
#End Region

#Region "FORMロード処理"
    '＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿
    Private Sub ReadExcel()

        ' Rows are later addressed by position as Items(intRow - 1), so the list must keep
        ' insertion order while it is filled.
        ListView1.Sorting = SortOrder.None

        ' The form stays disabled while DoEvents runs, so clicks cannot start a second import; the
        ' Finally below enables it again.
        Me.Enabled = False
        Dim xls As Object

        ' Excel is started and the workbook opened before the Try, so a failure here skips this
        ' method's cleanup and is reported by the Catch in mnuReadExcel_Click, which also
        ' re-enables the form. A workbook that fails to open still quits the started Excel.
        xls = CreateObject("Excel.Application")
        'Workbookを開く
        Dim xlsWork As Object, xlsSheet As Object
        Try
            xlsWork = xls.Workbooks.Open(excelFileName)
        Catch
            xls.Quit()
            NAR(xls)
            Throw
        End Try
        'Sheetを取得
        xlsSheet = xlsWork.Worksheets(1)

        xls.Visible = False

        Try

            ' Rows are counted from row 1 down column B until the first empty cell, so any rows
            ' after a gap are not loaded. The comparison is late-bound, so Nothing takes the
            ' default of the cell's type, and a 0 or an empty string also counts as empty. The
            ' counters are Short, so a column B running past 32767 rows overflows and goes to the
            ' Catch.
            Dim intRowCount As Short = 0
            Dim intRow As Short
            Dim intCol As Short
            'Rowは・・・見出し行は一行のため
            intRow = 1
            'sheetオブジェクトのB列のセルへアクセス
            Do While xlsSheet.Cells(intRow, 2).Value <> Nothing
                intRowCount = intRowCount + 1
                intRow = intRow + 1
                System.Windows.Forms.Application.DoEvents()
            Loop

            'ListView1の内容をいったんすべて消す
            With ListView1

                ' BeginUpdate suspends repainting; it is balanced by EndUpdate below, or in the
                ' Catch if an error escapes first.
                .BeginUpdate()
                .Items.Clear()

                ' With no rows the list stays empty, but the success path still runs and marks the
                ' list as loaded from Excel.
                If intRowCount <> 0 Then
                    'ListView1がセットされた状態から開始 Excel1行目に項目名があることが前提となっている
                    For intRow = 1 To intRowCount
                        ' A new item holds its row number as subitem 0. Each column case then
                        ' inserts one subitem, so Count equals intCol when the insert is reached,
                        ' and ListView column n holds sheet column n (1 to 5).
                        .Items.Add(CStr(intRow))
                        For intCol = 1 To 5
                            Select Case intCol
                                Case 3
                                    ' Column 3 gets thousands separators, so 12345 becomes
                                    ' "12,345". An empty cell still gets a "" subitem, which keeps
                                    ' columns 4 and 5 at their own indexes.
                                    If xlsSheet.Cells(intRow, intCol).Value <> Nothing Then
                                        If .Items(intRow - 1).SubItems.Count > 3 Then
                                            .Items.Item(intRow - 1).SubItems(3).Text = Format(xlsSheet.Cells(intRow, intCol).Value, "#,##0")

                                        Else
                                            .Items(intRow - 1).SubItems.Insert(3, New ListViewItem.ListViewSubItem(Nothing, Format(xlsSheet.Cells(intRow, intCol).Value, "#,##0")))
                                        End If
                                    Else
                                        .Items(intRow - 1).SubItems.Insert(3, New ListViewItem.ListViewSubItem(Nothing, ""))
                                    End If

                                Case 5
                                    If xlsSheet.Cells(intRow, intCol).Value <> Nothing Then
                                        ' A trailing "B" is cut off column 5, so "A123B" becomes
                                        ' "A123". Other values are copied unchanged, and an empty
                                        ' cell gives "".
                                        If Strings.Right(xlsSheet.Cells(intRow, intCol).Value, 1) = "B" Then
                                            If .Items(intRow - 1).SubItems.Count > 5 Then
                                                .Items.Item(intRow - 1).SubItems(5).Text = Strings.Left(xlsSheet.Cells(intRow, intCol).Value, Len(xlsSheet.Cells(intRow, intCol).Value) - 1)
                                            Else
                                                .Items(intRow - 1).SubItems.Insert(5, New ListViewItem.ListViewSubItem(Nothing, Strings.Left(xlsSheet.Cells(intRow, intCol).Value, Len(xlsSheet.Cells(intRow, intCol).Value) - 1)))
                                            End If
                                        Else
                                            If .Items(intRow - 1).SubItems.Count > 5 Then
                                                .Items.Item(intRow - 1).SubItems(5).Text = xlsSheet.Cells(intRow, intCol).Value '画像ファイル名
                                            Else

                                                .Items(intRow - 1).SubItems.Insert(5, New ListViewItem.ListViewSubItem(Nothing, xlsSheet.Cells(intRow, intCol).Value))
                                            End If
                                        End If

                                    Else
                                        If .Items(intRow - 1).SubItems.Count > 5 Then
                                            .Items.Item(intRow - 1).SubItems(5).Text = ""
                                        Else

                                            .Items(intRow - 1).SubItems.Insert(5, New ListViewItem.ListViewSubItem(Nothing, ""))
                                        End If

                                    End If
                                Case Else
                                    ' Columns 1, 2 and 4 are copied without formatting.
                                    If .Items(intRow - 1).SubItems.Count > intCol Then
                                        .Items.Item(intRow - 1).SubItems(intCol).Text = xlsSheet.Cells(intRow, intCol).Value
                                    Else

                                        .Items(intRow - 1).SubItems.Insert(intCol, New ListViewItem.ListViewSubItem(Nothing, xlsSheet.Cells(intRow, intCol).Value))
                                    End If

                            End Select

                            ' Each cell yields to the message loop to keep the window painting;
                            ' the disabled form blocks any input.
                            System.Windows.Forms.Application.DoEvents()
                        Next intCol
                        System.Windows.Forms.Application.DoEvents()
                    Next intRow

                End If

                .EndUpdate()

            End With

            'キャプションの変更
            Me.Text = "はいぱー値札作成 64 [" & Dir(excelFileName, FileAttribute.Normal) & "]"
            '[名前を付けて保存]メニューを使用不能
            mnuSave.Enabled = False

            ' The status bar shows the full path, while the caption above shows only the file name
            ' returned by Dir.
            _StatusBar1_Panel2.Text = excelFileName

            ' blnBeExcel makes the next import in mnuReadExcel_Click call CheckSaveExcelAsCsv
            ' first. A freshly loaded list counts as unchanged.
            blnBeExcel = True

            blnChanged = False

        Catch ex As Exception

            ' On any failure the window is reset to an empty new document.
            _StatusBar1_Panel2.Text = ""

            MessageBox.Show(ex.Message & _
                vbCrLf & "Excelファイルインポート時にエラーが発生しました." & _
                vbCrLf & "当該Excelファイルが正しく加工済みであるか確認してください.", "エラー情報", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

            '商品情報のクリア
            With ListView1
                ' This EndUpdate balances BeginUpdate when the error was raised before the
                ' EndUpdate on the normal path.
                .EndUpdate()
                .Items.Clear()
            End With

            Call ClearTextBox()

            strFileName = ""

            '親フォームのキャプションの変更
            Me.Text = "はいぱー値札作成 64 [新規]"
            'ステータスバーのクリア
            _StatusBar1_Panel2.Text = ""

            blnChanged = False

            '[上書き保存]メニューを使用不能
            mnuSave.Enabled = False

            ' Editing commands are disabled because the list is now empty.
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

        Finally
            ' This runs on both paths. The sheet is released, the workbook is closed without
            ' saving and released, and the Excel application is quit last.
            Me.Enabled = True

            NAR(xlsSheet)
            xlsWork.Close(False)
            NAR(xlsWork)
            xls.Quit()
            NAR(xls)

        End Try

    End Sub


    ' =========================================================
    ' マクロ名        NAR
    ' 機能            COM変数の解放
    ' Jcode:          Shift JIS
    ' 作成日          2006/06/07 022:00
    ' =========================================================
    Private Sub NAR(ByVal o As Object)
        ' The exception from ReleaseComObject is swallowed so cleanup in the Finally can continue.
        ' Because o is ByVal, setting it to Nothing clears only this copy and not the caller's
        ' variable.
        Try
            Runtime.InteropServices.Marshal.ReleaseComObject(o)
        Catch
        Finally
            o = Nothing
        End Try
    End Sub

    ' =========================================================
    ' マクロ名        チェックEXCEL
    ' 機能            Excelがインストールされているかをチェック
    ' Jcode:          Shift JIS
    ' 作成日          2006/02/19 015:00
    ' =========================================================
    Private Sub CheckExcelExist()
        Try
            ' GetTypeFromProgID returns Nothing when the Excel ProgID is not registered, and then
            ' the import menu is disabled. If it throws, the menu is left as it was.
            If IsNothing(System.Type.GetTypeFromProgID("Excel.Application")) Then
                Me.mnuReadExcel.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "EXCELファイル取込の処理"
    '=========================================================
    '関数名          EXCELファイル取込
    '機能            EXCELファイルをListに取り込む
    'Jcode           Shift JIS
    '作成日          2004/11/30 014:00
    '=========================================================
    Private Sub mnuReadExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReadExcel.Click

        Try

            Dim intRet As Short

            ' If the current list came from Excel it may first be saved as CSV, and unsaved edits
            ' are then offered for saving. A return of 0 from either prompt cancels the import.
            If blnBeExcel Then

                intRet = CheckSaveExcelAsCsv()
                If intRet = 0 Then
                    'キャンセル
                    Exit Sub
                End If

            End If

            If blnChanged Then

                intRet = CheckSaveFile()
                If intRet = 0 Then
                    'キャンセル
                    Exit Sub
                End If

            End If

            ' Cancelling the information dialog ends the import before any file is chosen.
            If dlgExcelInfo.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            '///ファイルOPENのダイアログで必要な部分
            '/// <summary>初期設定ファイル場所</summary>
            With OpenFileDialog1
                ' Clearing FileName keeps the previous file from being preselected.
                .FileName = ""
                .InitialDirectory = strMyDocPath
                .Filter = "Excelファイル(*.xls;*.xlsx)|*.xls;*.xlsx"
                .Title = "Excelファイルのインポート"
                .CheckFileExists = True
                .CheckPathExists = True
                .ShowReadOnly = False
            End With

            'ファイル選択ダイアログを表示する
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                'OKボタンがクリックされたとき
                excelFileName = OpenFileDialog1.FileName

                Call ClearTextBox()

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                _StatusBar1_Panel2.Text = "Excelファイルのインポート中.しばらくお待ちください."

                StatusBar1.Items(0).Text = "出力件数: (なし)"
                'Excelファイル取り込み処理をコール
                Call ReadExcel()

                ' This runs after ReadExcel even when ReadExcel has handled its own error and
                ' cleared the list.
                Call CountCheckedData()

                System.Windows.Forms.Cursor.Current = Cursors.Default
                ListView1.Focus()
            End If

        Catch ex As Exception
            'エラーが生じたときはここに入る
            Me.Enabled = True
            ' The VB runtime fills Err.Number and Err.Description from the caught exception.
            MsgBox("エラーが発生しました(mnuExcel)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        End Try

    End Sub
#End Region

#Region "消費税率の処理"
    '=========================================================
    '関数名          消費税率変更
    '機能            選択された消費税率を設定する
    '=========================================================
    Private Sub ComboBoxTax_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxTax.SelectedIndexChanged

        ' The current rate is kept so that input which cannot be parsed leaves it unchanged.
        Dim curOldTax As Decimal = curTax

        Try

            Dim strRate As String = ComboBoxTax.Text.Replace("%", "")
            Dim decRate As Decimal = Decimal.Parse(strRate)
            ' "10%" becomes "10", then 10, then 0.1 through a Double multiply. Decimal.Parse uses
            ' the current culture.
            curTax = CDec(Convert.ToDouble(decRate) * 0.01)

        Catch ex As Exception
            'エラーが生じたときは元の税率に戻す
            MsgBox("エラーが発生しました(ComboBoxTax.IndexChanged)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            curTax = curOldTax
        End Try

        ' This runs after a failure as well, and then shows the restored rate. For example, 0.1 *
        ' 100 shows "10" and 0.085 shows "8.5".
        ToolStripStatusTax.Text = "消費税率 " & Strings.Format(curTax * 100, "###,###,##0.##") & "%"

        ' SetTextBox runs only after curTax has its final value, on both the success and the
        ' failure path.
        Call SetTextBox()

    End Sub

    Private Sub ComboBoxTax_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxTax.SelectionChangeCommitted
        ' SelectionChangeCommitted is raised only when the user picks an entry, so changing
        ' SelectedIndex in code updates the rate without marking the data as changed.
        blnChanged = True
    End Sub
#End Region

End Class
