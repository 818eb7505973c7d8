' Keeps the main form's list of price rows and its input boxes in order. It writes default
' sections into settings files, finds and creates the per-user folders, and searches the list
' forward and back. It also asks about saving before the list is cleared, counts the rows to
' output, swaps rows up or down and filters keystrokes. FindNext and FindRev share lngFindCount
' and strFind, and they set blnEndFind when no more matches are found. Saving depends on
' blnChanged, blnBeExcel and strFileName; MakeNewFile checks them through CheckSaveExcelAsCsv and
' CheckSaveFile before it clears anything. GetSpecialFolder must run before MakeSpecialFolder,
' because the second only creates folders at the paths the first computes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes fixed default values into the given settings file. Font keys 0 and 1 get identical
    ''' entries, and key 2 gets a bold, centred, size 12 entry, followed by the CMake switches, CBun
    ''' sizes and an empty logo entry. Each lRet is ignored. A runtime error jumps to L0, so the
    ''' keys after the failing call are never written.
    ''' </summary>
    Private Sub Plus130MyIni(ByVal sIniPath As String)
        On Error GoTo L0

        Dim i As Short
        Dim lRet As Integer
        For i = 0 To 1
            lRet = SetIniFile(sIniPath, "CFontName", CStr(i), "ＭＳ Ｐゴシック")
            lRet = SetIniFile(sIniPath, "CFontSize", CStr(i), "9")
            lRet = SetIniFile(sIniPath, "CFontStyle", CStr(i), "通常")
            lRet = SetIniFile(sIniPath, "CFontColor", CStr(i), "#000000")
            lRet = SetIniFile(sIniPath, "CFontAlign", CStr(i), "左")
            ' Processes pending window messages once per pass, so the form stays responsive while
            ' the file is written.
            System.Windows.Forms.Application.DoEvents()
        Next
        lRet = SetIniFile(sIniPath, "CFontName", CStr(2), "ＭＳ Ｐゴシック")
        lRet = SetIniFile(sIniPath, "CFontStyle", CStr(2), "太字")
        lRet = SetIniFile(sIniPath, "CFontColor", CStr(2), "#000000")
        lRet = SetIniFile(sIniPath, "CFontAlign", CStr(2), "中央")
        lRet = SetIniFile(sIniPath, "CFontSize", CStr(2), "12")
        ' CMake values are written as the strings "0" or "1".
        lRet = SetIniFile(sIniPath, "CMake", "LG", "0")
        lRet = SetIniFile(sIniPath, "CMake", "HB", "0")
        lRet = SetIniFile(sIniPath, "CMake", "HM", "1")
        lRet = SetIniFile(sIniPath, "CMake", "PR", "1")
        lRet = SetIniFile(sIniPath, "CMake", "YM", "0")
        lRet = SetIniFile(sIniPath, "CMake", "ZK", "1")
        lRet = SetIniFile(sIniPath, "CMake", "JC", "1")
        lRet = SetIniFile(sIniPath, "CMake", "JN", "1")
        lRet = SetIniFile(sIniPath, "CMake", "Line", "1")
        lRet = SetIniFile(sIniPath, "CBun", "W", "5")
        lRet = SetIniFile(sIniPath, "CBun", "H", "9")
        ' The logo entry starts with an empty name, zero width and height, and centred alignment.
        lRet = SetIniFile(sIniPath, "CLogo", "Name", "")
        lRet = SetIniFile(sIniPath, "CLogo", "W", "0")
        lRet = SetIniFile(sIniPath, "CLogo", "H", "0")
        lRet = SetIniFile(sIniPath, "CLogo", "Align", "中央")
        Exit Sub

' Shows the error number and description, then clears Err, so the caller carries on as if the sub
' had returned normally.
L0:
        MsgBox("エラーが発生しました(Plus130MyIni)" & vbCrLf _
            & "エラー番号: " & Str(Err.Number) & vbCrLf _
            & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Writes the default Border section: style none, width 0 and white colour. Error handling
    ''' matches Plus130MyIni.
    ''' </summary>
    Private Sub Plus132ini(ByVal sIniPath As String)
        On Error GoTo L0
        Dim lRet As Integer
        lRet = SetIniFile(sIniPath, "Border", "S", "none")
        lRet = SetIniFile(sIniPath, "Border", "W", "0")
        lRet = SetIniFile(sIniPath, "Border", "C", "#FFFFFF")
        Exit Sub
L0:
        MsgBox("エラーが発生しました(Plus132ini)" & vbCrLf _
            & "エラー番号: " & Str(Err.Number) & vbCrLf _
            & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Writes default size entries. Each S key is set to "1" beside its value: CHeight H is 45 and
    ''' CWidth W is 60. CPadding P is also "1".
    ''' </summary>
    Private Sub Plus142ini(ByVal sIniPath As String)
        On Error GoTo L0
        Dim lRet As Integer
        lRet = SetIniFile(sIniPath, "CHeight", "S", "1")
        lRet = SetIniFile(sIniPath, "CHeight", "H", "45")
        lRet = SetIniFile(sIniPath, "CWidth", "S", "1")
        lRet = SetIniFile(sIniPath, "CWidth", "W", "60")
        lRet = SetIniFile(sIniPath, "CPadding", "P", "1")
        Exit Sub
L0:
        MsgBox("エラーが発生しました(Plus142ini)" & vbCrLf _
            & "エラー番号: " & Str(Err.Number) & vbCrLf _
            & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Computes the folder paths the rest of the form uses. These are a folder under the user's
    ''' Documents with a data subfolder inside it, a folder under the roaming application data
    ''' directory with a template subfolder inside it, and the Program Files path. It only builds
    ''' strings; MakeSpecialFolder creates the folders.
    ''' </summary>
    Private Sub GetSpecialFolder()
        Try
            Dim strPath As String
            strPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            strMyDocumentPath = System.IO.Path.Combine(strPath, "GALVOVAN SolmeLor")    '成り行き
            strMyDocPath = System.IO.Path.Combine(strMyDocumentPath, "値札データ")    'データを保管
            strPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            strApplicationDataPath = System.IO.Path.Combine(strPath, "GALVOVAN SolmeLor")  '成り行き
            strAppDataPath = System.IO.Path.Combine(strApplicationDataPath, "HpcMakerEx")  'テンプレート
            ProgramFilesPath = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
        Catch ex As Exception
            ' The splash dialog is closed before the error box is shown, so it does not stay open.
            If dlgSplash.Visible = True Then
                dlgSplash.Close()
            End If
            MsgBox("ご迷惑をおかけしています.(Main.GetSPF)" & vbCrLf & "想定外の事象が発生しました。" & vbCrLf & "番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Searches forward from row lngFindCount for the first row whose sub-items 1 to 5 contain
    ''' strFind. On a hit it selects, focuses and scrolls to that row, and sets lngFindCount to the
    ''' next row so the next call resumes after it. For example, a hit at row 3 sets lngFindCount to
    ''' 4. When no row from lngFindCount onward matches, it shows the end message and sets
    ''' blnEndFind.
    ''' </summary>
    Friend Sub FindNext()
        Try
            Dim i As Integer
            Dim j As Short
            Dim FindFlag As Short
            FindFlag = 0
            With ListView1
                For i = lngFindCount To .Items.Count - 1 Step 1
                    ' Column 0 is not searched. Each row must have at least six sub-items, or the
                    ' indexing throws and the Catch reports it.
                    For j = 1 To 5 Step 1
                        ' InStr returns the 1-based position of the match or 0, and
                        ' CompareMethod.Text ignores case. Any non-zero result converts to True,
                        ' so a match anywhere in the text counts.
                        If InStr(1, .Items(i).SubItems(j).Text, strFind, CompareMethod.Text) Then
                            .Items(i).Selected = True
                            .Items(i).Focused = True
                            .FocusedItem.EnsureVisible()
                            FindFlag = 1
                            lngFindCount = i + 1
                            ' Exit For leaves only the column loop; FindFlag carries the hit out
                            ' to stop the row loop below.
                            Exit For
                        End If
                    Next
                    If FindFlag = 1 Then Exit For
                Next
                If FindFlag = 0 Then
                    MsgBox("検索が終了しました.", MsgBoxStyle.Information, "データ内検索")
                    blnEndFind = True
                End If
            End With
        Catch ex As Exception
            MsgBox("ご迷惑をおかけしています.(Main.FindNext)" & vbCrLf & "想定外の事象が発生しました。" & vbCrLf & "番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        End Try
    End Sub
    ''' <summary>
    ''' Searches backward starting at the row just above lngFindCount. On a hit, lngFindCount is set
    ''' to that row itself, so a later FindNext would start on that same row. For example,
    ''' lngFindCount 4 checks rows 3, 2, 1 and 0, and a hit at row 2 sets it to 2.
    ''' </summary>
    Friend Sub FindRev()
        Try
            Dim i As Integer
            Dim j As Short
            Dim FindFlag As Short
            FindFlag = 0
            With ListView1
                i = lngFindCount
                ' The index is decremented before the row is checked, so the loop ends after row 0
                ' and never reaches -1. With lngFindCount at 0 nothing is searched and the end
                ' message appears at once.
                Do While i <> 0
                    i = i - 1
                    For j = 1 To 5 Step 1
                        If InStr(1, .Items(i).SubItems(j).Text, strFind, CompareMethod.Text) Then
                            .Items(i).Selected = True
                            .Items(i).Focused = True
                            .FocusedItem.EnsureVisible()
                            FindFlag = 1
                            lngFindCount = i
                            Exit For
                        End If
                    Next
                    If FindFlag = 1 Then Exit Do
                Loop
                If FindFlag = 0 Then
                    MsgBox("検索が終了しました.", MsgBoxStyle.Information, "データ内検索")
                    blnEndFind = True
                End If
            End With
        Catch ex As Exception
            MsgBox("ご迷惑をおかけしています.(Main.FindRev)" & vbCrLf & "想定外の事象が発生しました。" & vbCrLf & "番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        End Try
    End Sub

    ''' <summary>
    ''' Asks whether to save changes and returns 1 to let the caller continue or 0 to stop it. Only
    ''' No returns 1. Yes (after the save attempt), Cancel and any error return 0.
    ''' </summary>
    Private Function CheckSaveFile() As Short
        On Error GoTo L0
        Dim vbRetun As Short
        CheckSaveFile = 1
        vbRetun = MsgBox("価格表の変更を保存しますか?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "変更保存の確認")
        If vbRetun = MsgBoxResult.Yes Then
            ' With no current file name, the dialog chooses one. Cancelling the dialog skips
            ' WriteFile and leaves strFileName empty.
            If strFileName = "" Then
                With SaveFileDialog1
                    .InitialDirectory = strMyDocPath
                    .FileName = ""
                    .Filter = "CSVファイル(*.csv)|*.csv"
                    .DefaultExt = "csv"
                    .Title = "ファイルの保存"
                    .OverwritePrompt = True
                End With
                If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    strFileName = SaveFileDialog1.FileName
                    WriteFile()
                End If
            Else
                WriteFile()
                ' The notice checks blnChanged after the call, so it appears only when the write
                ' completed.
                If Not blnChanged Then MsgBox(strFileName & " を上書き保存しました.", MsgBoxStyle.Information, "上書き保存確認")
            End If
            ' WriteFile clears the changed flag only once the file is written, so a cancelled
            ' dialog or a failed write keeps it.
            CheckSaveFile = 0
        Else
            ' Only Cancel is handled here. No keeps the initial result of 1 and saves nothing.
            If vbRetun = MsgBoxResult.Cancel Then
                CheckSaveFile = 0
                Exit Function
            End If
        End If
        Exit Function
' Any runtime error raised in this function returns 0, so the caller stops.
L0:
        CheckSaveFile = 0
        Err.Clear()
        Exit Function
    End Function

    ''' <summary>
    ''' Asks whether data loaded from Excel should be saved as CSV. Yes always asks for a new file
    ''' name; on OK it writes the file, updates the title, the status bar path and the Save menu,
    ''' and returns 0. Cancelling the dialog also returns 0. No clears blnChanged and blnBeExcel and
    ''' returns 1, so the data is discarded without saving. Cancel and errors return 0.
    ''' </summary>
    Private Function CheckSaveExcelAsCsv() As Short
        On Error GoTo L0
        Dim vbRetun As Short
        CheckSaveExcelAsCsv = 1
        vbRetun = MsgBox("ExcelファイルをCSV形式で保存しますか?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "CSVファイル保存の確認")
        If vbRetun = MsgBoxResult.Yes Then
            With SaveFileDialog1
                .InitialDirectory = strMyDocPath
                .FileName = ""
                .Filter = "CSVファイル(*.csv)|*.csv"
                .DefaultExt = "csv"
                .Title = "ファイルの保存"
                .OverwritePrompt = True
            End With
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                strFileName = SaveFileDialog1.FileName
                WriteFile()
            Else
                CheckSaveExcelAsCsv = 0
                Exit Function
            End If
            ' Dir returns just the file name of an existing path, so the title shows the name
            ' without its folder.
            Me.Text = "はいぱー値札作成 64 [" & Dir(strFileName) & "]"
            _StatusBar1_Panel2.Text = strFileName
            mnuSave.Enabled = True
            ' WriteFile clears blnChanged and blnBeExcel once the file is written.
            CheckSaveExcelAsCsv = 0
            Exit Function
        ElseIf (vbRetun = MsgBoxResult.No) Then
            ' Clearing both flags also makes MakeNewFile skip its CheckSaveFile prompt.
            blnChanged = False
            blnBeExcel = False
        Else
            CheckSaveExcelAsCsv = 0
            Exit Function
        End If
        Exit Function
L0:
        CheckSaveExcelAsCsv = 0
        Err.Clear()
        Exit Function
    End Function
    ''' <summary>
    ''' Shows the number of rows to output: the checked count if any row is checked, otherwise the
    ''' total. For example, 10 rows with 3 checked shows 3, 10 rows with none checked shows 10, and
    ''' an empty list shows 0.
    ''' </summary>
    Friend Sub CountCheckedData()
        On Error GoTo L0
        Dim intCount As Integer
        Dim i As Integer
        Dim iData As Integer
        intCount = 0
        With ListView1
            If .Items.Count = 0 Then
                iData = 0
            Else
                For i = 0 To .Items.Count - 1
                    If (.Items(i).Checked) Then
                        intCount = intCount + 1
                    End If
                Next
                If intCount = 0 Then
                    iData = .Items.Count
                Else
                    iData = intCount
                End If
            End If
        End With
        StatusBar1.Items(0).Text = "出力件数: " & CStr(iData)
        Exit Sub
L0:
        MsgBox("ご迷惑をおかけしています.(Main.CountCheckedData)" & vbCrLf & "想定外の事象が発生しました。" & vbCrLf & "番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Moves the first selected row up one place. It swaps the text of sub-items 1 to 5 and the
    ''' check state with the row above, so no ListViewItem objects move and column 0 text stays
    ''' where it was. The row above is then selected and focused and the list is marked changed.
    ''' Save is enabled only when a file name is set.
    ''' </summary>
    Private Sub ListMoveUp()
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        ' The top row has nothing above it to swap with, so the list just gets focus back.
        If ListView1.SelectedItems(0).Index = 0 Then
            ListView1.Select()
            Exit Sub
        End If
        ' Only slots 1 to 5 are used, so the indexes match the sub-item numbers.
        Dim temp(5) As String
        Try
            With ListView1
                Dim lngTargetIndex As Integer
                Dim i As Integer
                Dim valChecked As Boolean
                lngTargetIndex = .SelectedItems(0).Index - 1
                For i = 1 To 5
                    temp(i) = .SelectedItems(0).SubItems(i).Text
                Next
                valChecked = .SelectedItems(0).Checked
                For i = 1 To 5
                    .SelectedItems(0).SubItems(i).Text = .Items(lngTargetIndex).SubItems(i).Text
                    .Items(lngTargetIndex).SubItems(i).Text = temp(i)
                Next
                ' The check state is swapped too. Setting Checked raises ItemChecked, which
                ' recounts the output total.
                .SelectedItems(0).Checked = .Items(lngTargetIndex).Checked
                .Items(lngTargetIndex).Checked = valChecked
                .Items(lngTargetIndex).Selected = True
                .Items(lngTargetIndex).Focused = True
                blnChanged = True
                If Not strFileName = "" Then mnuSave.Enabled = True
                .EnsureVisible(lngTargetIndex)
            End With
        Catch ex As Exception
            MessageBox.Show("ご迷惑をおかけします.エラーが発生しました." & vbCrLf & _
                        "発生場所:frmMain_ListItemUp" & vbCrLf & _
                        "エラー内容:" & ex.Message, _
                        "エラー情報", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Works like ListMoveUp but swaps with the row below; the last row is the boundary.
    ''' </summary>
    Private Sub ListMoveDown()
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        If ListView1.SelectedItems(0).Index = ListView1.Items.Count - 1 Then
            ListView1.Select()
            Exit Sub
        End If
        Dim temp(5) As String
        Try
            With ListView1
                Dim lngTargetIndex As Integer
                Dim i As Integer
                Dim valChecked As Boolean
                lngTargetIndex = .SelectedItems(0).Index + 1
                For i = 1 To 5
                    temp(i) = .SelectedItems(0).SubItems(i).Text
                Next
                valChecked = .SelectedItems(0).Checked
                For i = 1 To 5
                    .SelectedItems(0).SubItems(i).Text = .Items(lngTargetIndex).SubItems(i).Text
                    .Items(lngTargetIndex).SubItems(i).Text = temp(i)
                Next
                .SelectedItems(0).Checked = .Items(lngTargetIndex).Checked
                .Items(lngTargetIndex).Checked = valChecked
                .Items(lngTargetIndex).Selected = True
                .Items(lngTargetIndex).Focused = True
                blnChanged = True
                If Not strFileName = "" Then mnuSave.Enabled = True
                .EnsureVisible(lngTargetIndex)
            End With
        Catch ex As Exception
            MessageBox.Show("ご迷惑をおかけします.エラーが発生しました." & vbCrLf & _
                        "発生場所:frmMain_ListItemDown" & vbCrLf & _
                        "エラー内容:" & ex.Message, _
                        "エラー情報", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Creates each folder from GetSpecialFolder that does not yet exist, each parent before its
    ''' child. The first failure skips the remaining steps, closes the splash dialog if it is
    ''' showing, and reports the error in a foreground message box.
    ''' </summary>
    Private Sub MakeSpecialFolder()
        Try
            If Not System.IO.Directory.Exists(strMyDocumentPath) Then  '成り行き
                System.IO.Directory.CreateDirectory(strMyDocumentPath)
            End If
            If Not System.IO.Directory.Exists(strMyDocPath) Then    'データを保管
                System.IO.Directory.CreateDirectory(strMyDocPath)
            End If
            If Not System.IO.Directory.Exists(strApplicationDataPath) Then   '成り行き
                System.IO.Directory.CreateDirectory(strApplicationDataPath)
            End If
            If Not System.IO.Directory.Exists(strAppDataPath) Then  'テンプレート
                System.IO.Directory.CreateDirectory(strAppDataPath)
            End If
            If Not System.IO.Directory.Exists(strAppDataPath & "\BarCode") Then
                System.IO.Directory.CreateDirectory(strAppDataPath & "\BarCode")
                ' Copies the BarCode files from the startup folder only right after the target
                ' folder is created, so later starts do not refresh its contents.
                My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\BarCode", strAppDataPath & "\BarCode")
            End If
            ' The sample CSV is copied only when it is missing from the data folder and present
            ' beside the program.
            If Not System.IO.File.Exists(strMyDocPath & "\sample.csv") Then
                If System.IO.File.Exists(Application.StartupPath & "\sample.csv") Then
                    System.IO.File.Copy(Application.StartupPath & "\sample.csv", strMyDocPath & "\sample.csv")
                End If
            End If
        Catch ex As Exception
            If dlgSplash.Visible = True Then
                dlgSplash.Close()
            End If
            MsgBox("ご迷惑をおかけしています.(MakeSpecialFolder)" & vbCrLf & "想定外の事象が発生しました。" & vbCrLf & _
                   "番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, _
                   MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    Private Sub ListView1_ColumnClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Column 0 is never used for sorting. Assigning a sorter makes the list sort at once; it
        ' is taken off again, so the rows keep that order and later fills append as unsorted.
        If e.Column = 0 Then Exit Sub
        Me.ListView1.ListViewItemSorter = New ListViewItemComparer(e.Column)
        Me.ListView1.ListViewItemSorter = Nothing
        ' Scrolls the focused row back into view after the rows are reordered.
        If Me.ListView1.FocusedItem IsNot Nothing Then
            Me.ListView1.FocusedItem.EnsureVisible()
        End If
    End Sub

    ''' <summary>
    ''' Recounts the output rows whenever any row's check changes, using the same rule as
    ''' CountCheckedData. Checking or unchecking all rows from the menu fires this once per changed
    ''' row, and each call makes a full pass over the list.
    ''' </summary>
    Private Sub ListView1_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        Try
            Dim intCount As Integer
            Dim i As Integer
            Dim iData As Integer
            intCount = 0
            With ListView1
                If .Items.Count = 0 Then
                    iData = 0
                Else
                    For i = 0 To .Items.Count - 1
                        If .Items(i).Checked Then
                            intCount = intCount + 1
                        End If
                    Next
                    If intCount = 0 Then
                        iData = .Items.Count
                    Else
                        iData = intCount
                    End If
                End If
            End With
            StatusBar1.Items(0).Text = "出力件数: " & CStr(iData)
        Catch ex As Exception
            MsgBox("ご迷惑をおかけしています.(Main.CountCheckedData)" & vbCrLf & "想定外の事象が発生しました。" & vbCrLf & _
                   "番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub
    Private Sub ListView1_MouseDown(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        ' The menu is attached to the form, not the list, and only when the list has rows. Nothing
        ' in this handler removes it again.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If Me.ListView1.Items.Count <> 0 Then
                Me.ContextMenuStrip = ContextMenuStrip1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any selection change loads the input boxes through SetTextBox and enables the row commands,
    ''' including when the selection becomes empty.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        SetTextBox()
        cmdDelete.Enabled = True
        mnuDelData.Enabled = True
        cmd新規.Enabled = True
        mnuNewData.Enabled = True
        cmdUp.Enabled = True
        cmdDown.Enabled = True
        mnuUp.Enabled = True
        mnuDown.Enabled = True
        Me.ListView1.Focus()
    End Sub
    ''' <summary>
    ''' BeginUpdate and EndUpdate stop redrawing while every row is unchecked. ItemChecked still
    ''' fires for each row that changes.
    ''' </summary>
    Private Sub すべてのチェックを解除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles すべてのチェックを解除ToolStripMenuItem.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor     'マウスカーソルを砂時計に

        Dim i As Integer
        With ListView1
            .BeginUpdate()
            For i = 0 To .Items.Count - 1
                .Items(i).Checked = False
            Next i
            .EndUpdate()
        End With
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default     'マウスカーソルを元に戻す
    End Sub
    ''' <summary>
    ''' Works like the uncheck-all handler, setting every row to checked.
    ''' </summary>
    Private Sub すべてにチェックToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles すべてにチェックToolStripMenuItem.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor     'マウスカーソルを砂時計に

        Dim i As Integer
        With ListView1
            .BeginUpdate()
            For i = 0 To .Items.Count - 1
                .Items(i).Checked = True
            Next i
            .EndUpdate()
        End With
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default    'マウスカーソルを元に戻す
    End Sub
    ''' <summary>
    ''' Allows only digits 0 to 9 and backspace; other keys are marked handled and never reach the
    ''' box. Pasted text does not raise KeyPress.
    ''' </summary>
    Private Sub txtBarCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarCode.KeyPress
        If ((e.KeyChar < "0"c Or e.KeyChar > "9"c)) And e.KeyChar <> vbBack Then
            e.Handled = True
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Rejects space through comma, slash, and anything above 9. Control keys, minus, period and
    ''' digits get through. For example, 'a' and ',' are rejected while '-' and '.' pass.
    ''' </summary>
    Private Sub txt価格_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt価格.KeyPress
        If (e.KeyChar >= " "c And e.KeyChar < "-"c) Or (e.KeyChar > "9"c) Or (e.KeyChar = "/"c) Then
            e.Handled = True
        End If
        ' Runs for every key, even a rejected one. It clears the net price and tax fields, records
        ' 0 in intWhichText and enables the calculate commands.
        txt本体価格.Text = ""
        lbl消費税.Text = ""
        intWhichText = 0
        cmdCalc.Enabled = True
        mnuCalcData.Enabled = True
    End Sub
    Private Sub txt商品名_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt商品名.KeyPress
        ' Blocks comma and double quote, the CSV field separator and quote characters.
        If (e.KeyChar = ","c) Or (e.KeyChar = """"c) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub
    Private Sub txt品番_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt品番.KeyPress
        If (e.KeyChar = ","c) Or (e.KeyChar = """"c) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Uses the same key filter as txt価格, in mirror: it clears the price box and records 1 in
    ''' intWhichText.
    ''' </summary>
    Private Sub txt本体価格_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt本体価格.KeyPress
        If (e.KeyChar >= " "c And e.KeyChar < "-"c) Or (e.KeyChar > "9"c) Or (e.KeyChar = "/"c) Then
            e.Handled = True
        End If
        txt価格.Text = ""
        lbl消費税.Text = ""
        cmdCalc.Enabled = True
        mnuCalcData.Enabled = True
        intWhichText = 1
    End Sub
    Private Sub cmd新規_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd新規.Click
        NewData()
    End Sub
    Private Sub cmdDelete_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        DelData()
    End Sub
    Private Sub cmdPutGrid_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPutGrid.Click
        PutData()
    End Sub
    Private Sub cmdCalc_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCalc.Click
        CalcData()
    End Sub
    Private Sub txt備考_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt備考.KeyPress
        If e.KeyChar = ","c Or e.KeyChar = """"c Then
            e.Handled = True
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Option 0 limits the bar code box to 12 characters and option 1 to 7. Text that is already
    ''' longer is not shortened.
    ''' </summary>
    Private Sub _OptionType_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptionType_0.CheckedChanged
        txtBarCode.MaxLength = 12
    End Sub

    Private Sub _OptionType_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptionType_1.CheckedChanged
        txtBarCode.MaxLength = 7
    End Sub
    Private Sub cmdUp_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        ListMoveUp()
    End Sub
    Private Sub cmdDown_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        ListMoveDown()
    End Sub
    ''' <summary>
    ''' Clears the list for a new file once the save prompts allow it. Data loaded from Excel gets
    ''' the CSV prompt first, then unsaved changes get CheckSaveFile; a 0 from either leaves
    ''' everything unchanged. Otherwise the list and input boxes are cleared, the title and status
    ''' bar are reset, and the row commands stay disabled until a row is selected.
    ''' </summary>
    Private Sub MakeNewFile()
        'リスト初期化
        Dim vbRetun As Short
        If blnBeExcel Then
            vbRetun = CheckSaveExcelAsCsv()
            If vbRetun = 0 Then
                Exit Sub
            End If
        End If
        If blnChanged Then      'ファイルに変更があった場合
            vbRetun = CheckSaveFile()
            If vbRetun = 0 Then
                Exit Sub
            End If
        End If
        ' Error trapping starts only after the prompts, which trap their own errors and return 0.
        On Error GoTo L0
        With ListView1
            .Items.Clear()
        End With
        ClearTextBox()
        strFileName = ""
        Me.Text = "はいぱー値札作成 64 [新規]"
        _StatusBar1_Panel2.Text = ""
        StatusBar1.Items(0).Text = "出力件数: (なし)"
        blnChanged = False
        mnuSave.Enabled = False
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
        Exit Sub
L0:
        MsgBox("エラーが発生しました(main.MakeNew)" & vbCrLf _
            & "エラー番号: " & Str(Err.Number) & vbCrLf _
            & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        ' On error, both file names and both flags are reset so that no later prompt refers to
        ' stale data.
        strFileName = ""
        excelFileName = ""
        blnChanged = False
        blnBeExcel = False
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Selects the first row, if there is one, focuses the list and loads the row into the input
    ''' boxes. Selecting also raises SelectedIndexChanged, which calls SetTextBox as well.
    ''' </summary>
    Private Sub FocusListview()
        If ListView1.Items.Count > 0 Then
            ListView1.Items(0).Selected = True
            ListView1.Focus()
            SetTextBox()
        End If
    End Sub
End Class
