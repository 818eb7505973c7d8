' Holds the main form's menu handlers and the CSV load and save for the data list. Each list row
' has six columns: a 1-based row number, then name, strKikaku, price, strKikaku2 and a code.
' Opening runs mnuOpen_Click into ReadFile, and saving runs mnuSave_Click or mnuSaveAs_Click into
' WriteFile. These paths share strFileName as the file path, blnChanged as the unsaved-edit flag
' and blnBeExcel as a pending-conversion flag, so the flags must be set in the order these methods
' use. The other handlers either open dialogs, gating their create controls on whether the list
' has rows, or forward to list operations such as CalcData, DelData and the row moves.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub mnuCalcData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalcData.Click
        CalcData()
    End Sub

    ''' <summary>
    ''' Before the price-tag dialog opens, blnExistData and the enabled state of its create button
    ''' and all ten count controls are set from whether the list has rows. With rows, the dialog is
    ''' shown through ShowNefudaDialog. With none, a message is shown first and frmNefuda is shown
    ''' modally with those controls disabled.
    ''' </summary>
    Public Sub mnuCyoufu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCyoufu.Click
        If Me.ListView1.Items.Count <> 0 Then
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
            ShowNefudaDialog()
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

    ''' <summary>
    ''' Follows the same pattern for the ledger dialog, but only its create button is toggled.
    ''' </summary>
    Public Sub mnuDaicyo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDaicyo.Click
        If Me.ListView1.Items.Count <> 0 Then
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
    Public Sub mnuDelData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelData.Click
        DelData()
    End Sub

    Public Sub mnuDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDown.Click
        ListMoveDown()
    End Sub

    Public Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The search dialog is opened modeless with Show, and mnuFind is disabled so a second search
    ''' can't start while it is open. lngFindCount passes the starting row index to it.
    ''' </summary>
    Public Sub mnuFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFind.Click
        If Me.ListView1.Items.Count = 0 Then
            MsgBox("検索するデータがありません", MsgBoxStyle.Information, "はいぱー値札作成 64")
        Else
            Try
                If ListView1.FocusedItem Is Nothing OrElse ListView1.FocusedItem.Selected = False Then
                    lngFindCount = 0
                Else
                    ' The search starts from the focused row when it is selected, otherwise (or
                    ' with no row focused) from the first row.
                    lngFindCount = ListView1.FocusedItem.Index
                End If
                mnuFind.Enabled = False
                dlgSearch.Show()
            Catch ex As Exception
                MsgBox("ご迷惑をおかけしています.(main.mnuFind_Click)" & vbCrLf & _
                        "想定外の事象が発生しました。" & vbCrLf & "番号: " & Str(Err.Number) & vbCrLf & _
                       "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
                ' If showing the dialog failed, closing it is attempted, and any error from that
                ' close is ignored.
                Try
                    dlgSearch.Close()
                Catch ex2 As Exception
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs when the File menu opens. Save is enabled only when there are unsaved changes and
    ''' strFileName is non-empty, since Len returns a nonzero length that counts as True. When there
    ''' are changes but no file name, the Save item keeps whatever state it already had.
    ''' </summary>
    Public Sub mnuFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFile.Click
        'クリックした時、変更があれば保存できるようにする
        If blnChanged = True Then
            If Len(strFileName) Then
                Me.mnuSave.Enabled = True
            End If
        Else
            Me.mnuSave.Enabled = False
        End If
    End Sub

    Public Sub mnuGridFont_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGridFont.Click
        dlgView.ShowDialog()
    End Sub


    ''' <summary>
    ''' Appends a check digit to each row whose code column is numeric, after the user confirms.
    ''' GetCheckDigit decides whether a code qualifies; an empty result means the code gets no
    ''' digit.
    ''' </summary>
    Public Sub mnuMakeCD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMakeCD.Click
        Dim i As Integer
        Dim myResult As Short
        Dim strCD As String
        Dim KeepChanged As Boolean

        myResult = MsgBox("JANコードにチェックディジットが無い場合(桁数が12もしくは７)" & vbCrLf & "リスト上のデータにチェックディジットを付加します." & vbCrLf & _
                 "よろしいですか?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "チェックディジット一括挿入")
        ' MsgBox returns vbCancel when the user cancels, and then nothing in the list is touched.
        If myResult = vbCancel Then
            Exit Sub
        End If
        Try
            ' lngCDCount is reset before the loop, and its value is reported as the number of
            ' digits added.
            lngCDCount = 0
            KeepChanged = False
            With ListView1
                For i = 0 To .Items.Count - 1
                    '数字のみであれば実行
                    If IsNumeric(.Items(i).SubItems(5).Text) Then
                        '12ketaであればチェックデジットを足す
                        strCD = GetCheckDigit(.Items(i).SubItems(5).Text)
                        ' The digit is concatenated onto the existing text, so a 12-digit code
                        ' becomes 13 digits.
                        If strCD <> "" Then
                            '例外処理をはかる インデックスを示す params の値は有効範囲に含まれていません。
                            If .Items(i).SubItems.Count > 5 Then
                                .Items(i).SubItems(5).Text = .Items(i).SubItems(5).Text & strCD
                            Else
                                'trctlは5。テキストに文字列を挿入
                                .Items(i).SubItems.Insert(5, _
                                        New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, .Items(i).SubItems(5).Text & strCD))
                            End If
                            KeepChanged = True
                        End If
                    End If
                    ' DoEvents keeps the window painting during long lists.
                    Application.DoEvents()
                Next
            End With
            ' blnChanged is raised only when at least one row actually changed, so a run that
            ' finds nothing leaves the file unmarked.
            If KeepChanged Then
                blnChanged = True
                MsgBox(CStr(lngCDCount) & " 件のチェックディジットを付加しました.", MsgBoxStyle.Information, "チェックディジット一括挿入")
            Else
                MsgBox("対象が見つかりませんでした.", MsgBoxStyle.Information, "チェックディジット一括挿入")
            End If
            Call SetTextBox()
        Catch ex As Exception
            MsgBox("ご迷惑をおかけしています.(main.makecd)" & vbCrLf & _
                    "想定外の事象が発生しました。" & vbCrLf & "番号: " & Str(Err.Number) & vbCrLf & _
                   "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        End Try

    End Sub


    Public Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        MakeNewFile()
    End Sub

    Public Sub mnuNewData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNewData.Click
        NewData()
    End Sub

    ''' <summary>
    ''' Any pending Excel conversion is checked first, then unsaved edits. Either check returning 0
    ''' aborts the open.
    ''' </summary>
    Public Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        Dim myResult As Short

        If blnBeExcel Then
            myResult = CheckSaveExcelAsCsv()
            If myResult = 0 Then
                Exit Sub
            End If
        End If

        'ファイルを開くとき、一度保存されているか確認。
        If blnChanged = True Then
            myResult = CheckSaveFile()
            If myResult = 0 Then
                Exit Sub
            End If
        End If


        'ファイル選択
        Try
            With OpenFileDialog1
                .FileName = ""
                .InitialDirectory = strMyDocPath
                .Filter = "CSVファイル(*.csv)|*.csv"
                .Title = "ファイルを開く"
                .CheckFileExists = True
                .CheckPathExists = True
                .ShowReadOnly = False
            End With
            'キャンセルされたら何もしない
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' strFileName must be set before ReadFile, because ReadFile opens the path stored
                ' there.
                strFileName = Me.OpenFileDialog1.FileName

                Call ClearTextBox()

                Me.Text = "はいぱー値札作成 64 [" & VB.Dir(strFileName) & "]"

                _StatusBar1_Panel2.Text = strFileName
                Me.mnuSave.Enabled = True
                ' blnChanged is cleared before ReadFile, not after, because ReadFile raises it
                ' again for any row stored without a code marker.
                blnChanged = False
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                Call ReadFile()

                Call CountCheckedData()
                Call SetTextBox()
                Me.cmd新規.Enabled = True
                Me.mnuNewData.Enabled = True
                Me.cmdDelete.Enabled = True
                Me.mnuDelData.Enabled = True
                Me.cmdUp.Enabled = True
                Me.cmdDown.Enabled = True
                Me.mnuUp.Enabled = True
                Me.mnuDown.Enabled = True
                ' Once a CSV has been loaded, no Excel conversion is pending.
                blnBeExcel = False
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Me.ListView1.Focus()
            End If
        Catch ex As Exception
            ' This handler only catches errors outside ReadFile, which handles its own. On such an
            ' error it drops the file name and the change flag.
            Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox("エラーが発生しました(main.mnuOpen)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & _
                    "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            strFileName = ""
            excelFileName = ""
            blnChanged = False
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the list with the records in strFileName. The form is disabled and the list's
    ''' redraw is suspended during the load, and both are restored on success and on error.
    ''' </summary>
    Private Sub ReadFile()
        Dim strName As String = ""
        Dim strKikaku As String = ""
        Dim curPrice As Integer
        Dim i As Short
        Dim strKikaku2 As String = ""
        Dim strCD As String = ""
        Dim intFNum As Short

        Try
            Me.Enabled = False
            i = 0
            With ListView1
                .BeginUpdate()
                .Items.Clear()


                intFNum = FreeFile()
                i = 0
                ' Each record is read with Input as five comma-separated fields in order: name,
                ' strKikaku, price, strKikaku2, code. A price field that can't become an Integer
                ' raises error 13, which the handler below reports as a format problem.
                FileOpen(intFNum, strFileName, OpenMode.Input)
                'データ読み込み
                Do Until EOF(intFNum)
                    '入力データの制御文字を取り除いていない....
                    Input(intFNum, strName)
                    Input(intFNum, strKikaku)
                    Input(intFNum, curPrice)
                    Input(intFNum, strKikaku2)
                    Input(intFNum, strCD)

                    '行列式
                    .Items.Insert(i, VB6.Format(i + 1, "##0"))
                    ' A fresh item has only its text subitem, so the Count checks choose Insert
                    ' for new columns. Column 0 holds the row number, so for i = 0 it shows "1".
                    If .Items(i).SubItems.Count > 1 Then
                        .Items(i).SubItems(1).Text = strName
                    Else
                        .Items(i).SubItems.Insert(1, _
                                New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, strName))
                    End If

                    If .Items(i).SubItems.Count > 2 Then
                        .Items(i).SubItems(2).Text = strKikaku
                    Else
                        .Items(i).SubItems.Insert(2, _
                                New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, strKikaku))
                    End If

                    ' The price is shown with thousands separators, so 1280 is shown as "1,280".
                    If .Items(i).SubItems.Count > 3 Then
                        .Items(i).SubItems(3).Text = VB6.Format(curPrice, "#,##0")
                    Else
                        .Items(i).SubItems.Insert(3, _
                                New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, VB6.Format(curPrice, "#,##0")))
                    End If


                    If .Items(i).SubItems.Count > 4 Then
                        .Items(i).SubItems(4).Text = strKikaku2
                    Else
                        .Items(i).SubItems.Insert(4, _
                                New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, strKikaku2))
                    End If

                    ' WriteFile appends "B" to every code. A trailing non-digit is therefore
                    ' stripped, so "4901234567894B" loads as "4901234567894", and a saved empty
                    ' code "B" loads as "". A code whose last character is a digit is kept as it
                    ' is.
                    If strCD <> "" Then
                        If Not IsNumeric(VB.Right(strCD, 1)) Then
                            If .Items(i).SubItems.Count > 5 Then
                                .Items(i).SubItems(5).Text = Mid(strCD, 1, Len(strCD) - 1)
                            Else
                                .Items(i).SubItems.Insert(5, _
                                        New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Mid(strCD, 1, Len(strCD) - 1)))
                            End If
                        Else
                            If .Items(i).SubItems.Count > 5 Then
                                .Items(i).SubItems(5).Text = strCD
                            Else
                                .Items(i).SubItems.Insert(5, _
                                        New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, strCD))
                            End If
                        End If
                    Else
                        If .Items(i).SubItems.Count > 5 Then
                            .Items(i).SubItems(5).Text = ""
                        Else
                            .Items(i).SubItems.Insert(5, _
                                    New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ""))
                        End If
                        ' An empty code field comes only from a file written without the marker,
                        ' so the list is flagged as changed and the next save adds the markers.
                        blnChanged = True
                    End If

                    i = i + 1
                    Application.DoEvents()
                Loop
                FileClose(intFNum)
                .EndUpdate()
            End With
            Me.Enabled = True
            Cursor.Current = System.Windows.Forms.Cursors.Default
            FocusListview()
            ' After the rows, the tax rate is loaded and shown as a percentage, so curTax 0.1 is
            ' shown as "10%".
            GetTaxIni()
            ToolStripStatusTax.Text = "消費税率 " & Format(curTax * 100, "###,###,##0.##") & "%"
            ComboBoxTax.Text = Format(curTax * 100, "###,###,##0.##") & "%"
        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.Enabled = True
            FileClose(intFNum)
            ListView1.EndUpdate()
            ' Error 13 is a type mismatch, meaning a field didn't fit the expected record layout.
            ' Error 75 is a path or file access error, which is reported as the file being in use.
            Select Case Err.Number
                Case 13
                    MsgBox("エラーが発生しました(main.ReadFile)" & vbCrLf & _
                            "読み込んだデータが「はいぱー値札作成 64」のデータ形式を満たしているか確認してください." & vbCrLf & vbCrLf & _
                            "エラー番号: " & Str(Err.Number) & vbCrLf & _
                            "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
                Case 75
                    MsgBox("エラーが発生しました(main.ReadFile)" & vbCrLf & _
                            "他のプログラムでデータは使用中です." & vbCrLf & vbCrLf & _
                            "エラー番号: " & Str(Err.Number) & vbCrLf & _
                            "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
                Case Else
                    MsgBox("エラーが発生しました(main.ReadFile)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & _
                     "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            End Select
            ' After any read error, MakeNewFile is called, so a partly read list is not kept.
            Call MakeNewFile()
        End Try

    End Sub

    ''' <summary>
    ''' Writes every row to strFileName, overwriting the file. The changed flags are cleared only
    ''' when the write succeeds; on failure they stay set, so the data still counts as unsaved.
    ''' </summary>
    Private Sub WriteFile()
        Dim i As Integer
        Dim strName As String
        Dim strKikaku As String
        Dim curPrice As Integer
        Dim strKikaku2 As String
        Dim strCD As String
        Dim intFNum As Short
        intFNum = FreeFile()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.Enabled = False

        Try
            FileOpen(intFNum, strFileName, OpenMode.Output)
            'VB6時は、Infoファイルの保存にPrintLineを使っていてなにやら不具合が出たのを
            'Writeに代えたことがあったんで現在もCSV形式はWirte変換している。
            'データは全行CSV形式となるはず.
            With ListView1
                ' The name, both strKikaku columns and the code pass through ReplaceComma, so none
                ' of them can contain a comma that would split the field on reload.
                For i = 0 To .Items.Count - 1
                    'コンマはインボイスが追加分として使用するので、置き換え。
                    strName = ReplaceComma(.Items(i).SubItems(1).Text)
                    strKikaku = ReplaceComma(.Items(i).SubItems(2).Text)

                    'データ保存
                    If IsNumeric(Replace(.Items(i).SubItems(3).Text, ",", "")) Then
                        ' Validity is tested with the commas stripped, so "1,280" passes. Text
                        ' that is not numeric, such as an empty cell, is saved as 0.
                        curPrice = CInt(.Items(i).SubItems(3).Text)
                    Else
                        curPrice = 0
                    End If
                    strKikaku2 = ReplaceComma(.Items(i).SubItems(4).Text)
                    ' The "B" appended here is the marker that ReadFile strips, so an empty code
                    ' is still written as a non-empty field.
                    strCD = ReplaceComma(.Items(i).SubItems(5).Text & "B")
                    ' WriteLine writes strings in double quotes and the number bare, separated by
                    ' commas, which is the layout ReadFile's Input calls expect.
                    WriteLine(intFNum, strName, strKikaku, curPrice, strKikaku2, strCD)

                    Application.DoEvents()
                Next
            End With
            FileClose(intFNum)

            ' When converting from Excel, the just-written file is read back, so the list shows
            ' exactly what was saved.
            If blnBeExcel Then
                Call ReadFile()
            End If

            SetTaxIni()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.Enabled = True
            blnBeExcel = False
            blnChanged = False
            FocusListview()
        Catch ex As Exception
            FileClose(intFNum)
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.Enabled = True
            ' Error 70 is permission denied, which typically means another program holds the file
            ' open.
            Select Case Err.Number
                Case 70 '開いていない
                    MsgBox("上書きできませんでした.当該ファイル( " & VB.Dir(strFileName) & " )を" & vbCrLf & "他のソフトで編集中でないか確認してください.",
                            MsgBoxStyle.Critical, "ファイル保存")
                Case Else
                    MsgBox("エラーが発生しました(main.WriteFile)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & _
                     "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            End Select
        End Try

    End Sub

    ''' <summary>
    ''' Makes a field safe for WriteFile by turning commas into "・" and removing vbWQ and single
    ''' quotes. For example, "A,B" becomes "A・B". Empty input returns "" at once, and if any Replace
    ''' fails the input is returned unchanged.
    ''' </summary>
    Private Function ReplaceComma(ByVal s As String) As String
        Dim strP As String = ""
        If s = "" Then
            ReplaceComma = ""
            Exit Function
        End If
        Try
            strP = Replace(s, ",", "・")
            strP = Replace(strP, vbWQ, "")
            strP = Replace(strP, "'", "")
            ReplaceComma = strP
        Catch ex As Exception
            ReplaceComma = s
        End Try

    End Function

    Public Sub mnuPutData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPutData.Click
        PutData()
    End Sub
    Public Sub mnuReadMe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReadMe.Click
        Dim Ret As Integer
        Dim hwnd As Integer
        Dim lpOperation, lpFile As String
        Dim lpParameters, lpDirectory As String

        Try

            hwnd = Me.Handle.ToInt32

            lpOperation = "open"
            lpFile = My.Application.Info.DirectoryPath & "\readme.txt"
            lpParameters = ""
            lpDirectory = ""

            ' The "open" verb hands readme.txt from the application folder to its associated
            ' program, with this form as the owner window.
            Ret = ShellExecute(hwnd, lpOperation, lpFile, lpParameters, lpDirectory, SW_SHOWNORMAL)
            ' A value of 32 or less is ShellExecute's failure, such as a missing file.
            If Ret <= 32 Then Throw New IO.FileNotFoundException(lpFile)

        Catch ex As Exception
            MsgBox("readme.txt が存在しないか" & vbCrLf & "もしくはシステム対応していません", MsgBoxStyle.Critical, "Readme.txtを開く")
        End Try

    End Sub

    Public Sub mnuReg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReg.Click
        ' The registration dialog is shown modally, so blnRegisted is read only after the dialog
        ' closes.
        VB6.ShowForm(dlgReg, 1, Me)

        If blnRegisted Then
            Me.Text = "はいぱー値札作成 64 ご登録ありがとうございました"
            blnInTrial = True
            mnuReg.Enabled = False
        End If

    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        Call ClearTextBox()
        ' WriteFile clears the changed flag once the file is written.
        Call WriteFile()

    End Sub

    ''' <summary>
    ''' strFileName is switched to the chosen path before WriteFile, because WriteFile writes there.
    ''' WriteFile reports its own errors, so the title and status bar are updated even when the
    ''' write failed.
    ''' </summary>
    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click

        On Error GoTo ErrorHandler

        With SaveFileDialog1

            .InitialDirectory = strMyDocPath

            .Filter = "CSVファイル(*.csv)|*.csv"

            .DefaultExt = "csv"
            .FileName = ""

            .Title = "ファイルの保存"
            .OverwritePrompt = True
        End With
        'キャンセルされたときは何もしない
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            strFileName = SaveFileDialog1.FileName

            Call ClearTextBox()
            Call WriteFile()

            Me.Text = "はいぱー値札作成 64 [" & VB.Dir(strFileName) & "]"

            _StatusBar1_Panel2.Text = strFileName
            Me.mnuSave.Enabled = True
        End If
        Exit Sub
ErrorHandler:
        Cursor.Current = System.Windows.Forms.Cursors.Default
        MsgBox("エラーが発生しました(main.mnuSaveAs)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & _
         "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
        Exit Sub
    End Sub

    Public Sub mnuShowHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowHelp.Click
        Dim ctl As New Control

        Try
            '        ShowHelp をコントロールで呼び出しているのは、フォームクラスのヘルプ用のメソッドには不具合がある可能性があるため。
            Help.ShowHelp(ctl, IO.Path.Combine(My.Application.Info.DirectoryPath, "hpcmakerEx.chm"))

        Catch ex As Exception
            MsgBox("ヘルプファイル(hpcmaker.chm)が存在しないか" & vbCrLf & "もしくはシステムが HTMLヘルプに対応していません", MsgBoxStyle.Critical, "ヘルプファイルエラー")
        End Try

    End Sub

    Public Sub mnuTanafuda_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTanafuda.Click
        If Me.ListView1.Items.Count <> 0 Then
            blnExistData = True
            frmTanafuda.ShowDialog()
        Else
            MsgBox("データリストにデータがありません.", MsgBoxStyle.Information, "棚札作成")
            blnExistData = False
            frmTanafuda.cmd作成.Enabled = False
            frmTanafuda.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The dialog sets bytIndicate. A value of 0 labels price column 3 as tax-excluded and 1 as
    ''' tax-included, and any other value leaves the header unchanged.
    ''' </summary>
    Public Sub mnuTax_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTax.Click
        dlgTax.ShowDialog()
        With Me.ListView1
            Select Case bytIndicate
                Case 0
                    .Columns(3).Text = "本体価格"
                Case 1
                    .Columns(3).Text = "税込価格"
            End Select
        End With
        SetTxtBackColor()
        Call SetTextBox()

    End Sub

    Public Sub mnuUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUp.Click
        ListMoveUp()
    End Sub
    Public Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
        dlgVersion.ShowDialog()
    End Sub

    ''' <summary>
    ''' The open result is not used, so only errors raised by f_OpenUrl reach the message.
    ''' </summary>
    Public Sub mnuWebsite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWebsite.Click
        Dim bytRes As Boolean

        On Error GoTo ErrorHandler
        bytRes = f_OpenUrl("http://vendor-site.example/", Me)
        Exit Sub


ErrorHandler:
        MsgBox("エラーが発生しました(main.mnuWebSite)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & _
         "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rewrites column 0 as a 1-based sequence, so after any reorder or deletion the rows read 1,
    ''' 2, 3 and so on. With Option Strict Off, the Integer is converted to text implicitly.
    ''' </summary>
    Private Sub SetNumbers()
        On Error GoTo ErrorHandler
        Dim i As Integer

        With ListView1
            For i = 0 To .Items.Count - 1
                .Items(i).Text = i + 1
            Next
        End With
        Exit Sub
ErrorHandler:
        MsgBox("エラーが発生しました(main.SetNumbers)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & _
         "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub
End Class
