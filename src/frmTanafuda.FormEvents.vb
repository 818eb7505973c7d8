' Drives the shelf-tag form. Load lays out the controls, fills the barcode-height list, restores a
' saved logo and enables the logo controls to match. The user can then restrict typing in the two
' count boxes, pick a logo image, build the HTML output and open its folder. On close, the form
' asks whether to save a changed design. The handlers share variables such as tempLogoName,
' strLogoName, strDesignName, blnDChanged, boolPicLoaded and blnExistData, and each handler
' catches its own errors and reports them through the VB Err object.
Option Strict Off
Option Explicit On


Partial Friend Class frmTanafuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so that Handles clauses in this class can bind to
    ''' their events.
    ''' </summary>
    Public WithEvents cmdResize As System.Windows.Forms.Button
    Public WithEvents Check比率 As System.Windows.Forms.CheckBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents picLogo As System.Windows.Forms.Panel
    Public WithEvents ImageLogo As System.Windows.Forms.PictureBox
    Public WithEvents cmdLogoName As System.Windows.Forms.Button
    Public WithEvents CheckLogo As System.Windows.Forms.CheckBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents lblLogoName As System.Windows.Forms.Label
    Public WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Public WithEvents GroupBox税表示 As System.Windows.Forms.GroupBox
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton2 As System.Windows.Forms.RadioButton

    Private Sub cmbCountH_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbCountH.KeyPress
        '処理内容:入力データをチェック(半角数字と.を入れたあとはBackSpace,0～9と.以外を入力不能にする)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Keeps only Backspace (8), the period (46) and the digits 0 to 9 (48 to 57). For example,
        ' "a" (97) fails the range test and becomes 0, while "5" (53) passes unchanged.
        If KeyAscii <> 8 And KeyAscii <> 46 And (KeyAscii < 48 Or KeyAscii > 57) Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Marking the event handled with KeyChar set to Chr(0) makes the combo box discard the
        ' keystroke, so a rejected key never reaches the text.
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub cmbCountW_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbCountW.KeyPress
        '処理内容:入力データをチェック(半角数字と.を入れたあとはBackSpace,0～9と.以外を入力不能にする)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Applies the same filter as the height box: Backspace, period and 0 to 9 pass, and any
        ' other key is set to 0.
        If KeyAscii <> 8 And KeyAscii <> 46 And (KeyAscii < 48 Or KeyAscii > 57) Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
        '表示終わったらフォームを閉じる
        ImageLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        ' The picture box is put back into Normal size mode before the form closes, so it no
        ' longer stretches the logo.
        Close()
    End Sub
    Private Sub cmdExplorer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExplorer.Click
        'エクスプローラを起動し指定のディレクトリを表示
        If Dir(strAppDataPath & "\temp.html") = "" Then
            ' Dir returns an empty string when temp.html is absent from the application data
            ' folder, which means nothing has been generated yet.
            MsgBox("表示するデータがまだありません.", MsgBoxStyle.Information, "棚札の表示")
            Exit Sub
        End If
        Call ShowExplorer()
    End Sub
    Private Sub cmdLogoName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            With OpenFileDialog1
                ' The file name is cleared each time so the dialog does not reopen with the
                ' previous selection.
                .FileName = ""
                .InitialDirectory = strMyDocPath
                .Filter = "画像ファイル(GIF,JPG,BMP)|*.gif;*.bmp;*.jpg;*.jpeg"
                .Title = "画像を開く"
                .CheckFileExists = True
                .CheckPathExists = True
                .ShowReadOnly = False
            End With

            ' ダイアログを表示し、戻り値が [OK] の場合は、選択したファイルを表示 
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The path is kept in tempLogoName, and the create handler later reloads the logo
                ' from it when the size values are rejected.
                tempLogoName = OpenFileDialog1.FileName
                lblLogoName.Text = SetLogoString(tempLogoName)
                ImageLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
                ' The old image is disposed before the new one is loaded, so its file and graphics
                ' resources are released rather than left until garbage collection.
                If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose() : ImageLogo.Image = Nothing
                ImageLogo.Image = System.Drawing.Image.FromFile(tempLogoName)
                ' The numeric boxes take the picture box's current width and height, because
                ' Normal mode draws the image without resizing the control to fit it.
                NUDLogoWidth.Value = ImageLogo.Width
                NUDLogoHeight.Value = ImageLogo.Height
                boolPicLoaded = True
                SetComp()
                '変更フラグが立つ
                If strDesignName <> "" Then
                    ' A design counts as changed only when one is loaded (strDesignName is not
                    ' empty), and only then is Save enabled.
                    blnDChanged = True
                    mnuDsgnSave.Enabled = True
                End If
            End If
        Catch ex As System.Exception
            'エラー処理
            MsgBox("エラーが発生しました(frmTanafuda.cmdLogoName)" & vbCrLf _
             & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            ' On any failure the logo returns to the no-logo state: the image is removed, both
            ' sizes are zero, the resize controls are disabled and the name label is cleared.
            ImageLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
            If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose()
            ImageLogo.Image = Nothing
            ' With Option Strict Off, the string "0" is converted implicitly to the numeric box's
            ' Decimal value.
            NUDLogoWidth.Value = "0"
            NUDLogoHeight.Value = "0"
            Frameリサイズ.Enabled = False
            NUDLogoWidth.Enabled = False
            NUDLogoHeight.Enabled = False
            Check比率.Enabled = False
            cmdResize.Enabled = False
            cmbLogoAlign.Enabled = False
            lblLogoName.Text = ""
            Err.Clear()
        End Try
    End Sub
    Private Sub cmd作成_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd作成.Click
        '「作成」ボタンクリック
        Try
            'HTMLファイルを作成
            If frmMain.ListView1.Items.Count = 0 Then
                MsgBox("データがありません.", MsgBoxStyle.Information, "値札作成")
                Exit Sub
            End If
            ' When either size is rejected, the logo is reloaded from tempLogoName and the sizes
            ' are reset from the picture box, so the user starts again from the image's displayed
            ' size.
            If IsNumeric(NUDLogoWidth.Value) = False Or IsNumeric(NUDLogoHeight.Value) = False Then
                MsgBox("画像のサイズの値が不正です.", MsgBoxStyle.Critical, "画像の拡大/縮小")
                ImageLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
                If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose() : ImageLogo.Image = Nothing
                ImageLogo.Image = System.Drawing.Image.FromFile(tempLogoName)
                NUDLogoWidth.Value = ImageLogo.Width
                NUDLogoHeight.Value = ImageLogo.Height
                Exit Sub
            End If
            If NUDLogoHeight.Value < 0 Or NUDLogoWidth.Value < 0 Then
                MsgBox("画像のサイズの値が不正です.", MsgBoxStyle.Critical, "画像の拡大/縮小")
                ImageLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
                If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose() : ImageLogo.Image = Nothing
                ImageLogo.Image = System.Drawing.Image.FromFile(tempLogoName)
                NUDLogoWidth.Value = ImageLogo.Width
                NUDLogoHeight.Value = ImageLogo.Height
                Exit Sub
            End If
            ' Any start position other than 1 requires both the card height and width boxes to be
            ' checked; if either is unchecked, focus goes to the height box and nothing is built.
            If cmbStartPos.Text <> "1" Then
                If CheckCardHeight.CheckState = System.Windows.Forms.CheckState.Unchecked Or CheckCardWidth.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    MsgBox("出力の開始位置を 1 以外に指定するときは、" & vbCrLf & "カードの縦横のサイズを指定してください.", MsgBoxStyle.Information, "棚札作成")
                    CheckCardHeight.Focus()
                    Exit Sub
                End If
            End If
            ' The steps run in this order: SetValues, then SetSyouhin, then MakeHtmlFile. The form
            ' and both buttons are disabled while they run, so a second click cannot start another
            ' build.
            Call SetValues()
            ImageLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
            cmd作成.Enabled = False
            cmdExplorer.Enabled = False
            Me.Enabled = False
            Call SetSyouhin()
            Call MakeHtmlFile()
            '印刷データがある時のみ印刷可能にする
            If blnExistData = True Then
                cmd作成.Enabled = True
            End If
            cmdExplorer.Enabled = True
            Me.Enabled = True
            MsgBox("値札(棚札)を作成しました." & vbCrLf & "「表示」ボタンでブラウザが起動します.", MsgBoxStyle.Information, "はいぱー値札作成 EX EX")
            cmdExplorer.Focus()
        Catch ex As Exception
            ' The same re-enable rules apply after an error, so the form is never left disabled.
            If blnExistData = True Then
                cmd作成.Enabled = True
            End If
            cmdExplorer.Enabled = True
            Me.Enabled = True
            MsgBox("エラーが発生しました(frmTanafuda.cmd作成)" & vbCrLf _
             & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub
    Private Sub frmTanafuda_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' The consumption-tax frame and the tax-display group box are placed at the same point
            ' (10, 63), so they overlap on the form.
            Me.Frame消費税表示.Left = 10
            Me.Frame消費税表示.Top = 63
            Me.GroupBox税表示.Left = 10
            Me.GroupBox税表示.Top = 63
            mnuDsgnSave.Enabled = False
            ' intWhichPage is 1 while Load runs normally, and the error handler sets it to 0.
            intWhichPage = 1
            Check比率.CheckState = System.Windows.Forms.CheckState.Unchecked
            Dim iCount As Short
            ' This adds the heights 15 through 40, which is 26 entries, to a list emptied first:
            ' Load runs again each time the form is opened.
            cmbJanImageHeight.Items.Clear()
            For iCount = 15 To 40
                cmbJanImageHeight.Items.Add(CStr(iCount))
            Next iCount
            Call GetDInitial()
            intDummyPos = 0
            ' The logo size and alignment controls are enabled only when the logo box is checked
            ' and tempLogoName is not empty; in every other case they are disabled.
            Select Case CheckLogo.CheckState
                Case System.Windows.Forms.CheckState.Checked
                    If tempLogoName <> "" Then
                        cmdLogoName.Enabled = True
                        Frameリサイズ.Enabled = True
                        NUDLogoWidth.Enabled = True
                        NUDLogoHeight.Enabled = True
                        Check比率.Enabled = True
                        cmdResize.Enabled = True
                        cmbLogoAlign.Enabled = True
                    Else
                        Frameリサイズ.Enabled = False
                        NUDLogoWidth.Enabled = False
                        NUDLogoHeight.Enabled = False
                        Check比率.Enabled = False
                        cmdResize.Enabled = False
                        cmbLogoAlign.Enabled = False
                    End If
                Case Else
                    Frameリサイズ.Enabled = False
                    NUDLogoWidth.Enabled = False
                    NUDLogoHeight.Enabled = False
                    Check比率.Enabled = False
                    cmdResize.Enabled = False
                    cmbLogoAlign.Enabled = False
            End Select
            If strLogoName <> "" Then
                ' A saved logo is shown in Stretch mode at the stored lngLogoWidth by
                ' lngLogoHeight, so the preview matches the saved size rather than the image's own
                ' size.
                ImageLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                ImageLogo.Width = lngLogoWidth
                ImageLogo.Height = lngLogoHeight
                If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose() : ImageLogo.Image = Nothing
                ImageLogo.Image = System.Drawing.Image.FromFile(strLogoName)
                tempLogoName = strLogoName
                Call SetComp()
                boolPicLoaded = True
            Else
                ImageLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
                If ImageLogo.Image IsNot Nothing Then ImageLogo.Image.Dispose()
                ImageLogo.Image = Nothing
                NUDLogoHeight.Value = 0
                NUDLogoWidth.Value = 0
                boolPicLoaded = False
            End If
            ' The design name and change flag are cleared, so a fresh form starts with no loaded
            ' design and Save disabled.
            strDesignName = ""
            blnDChanged = False
            mnuDsgnSave.Enabled = False
            TabControl1.SelectedIndex = 0
            '印刷データがある時のみ印刷可能にする
            If blnExistData = True Then
                cmd作成.Enabled = True
            Else
                cmd作成.Enabled = False
            End If
        Catch ex As Exception
            Select Case Err.Number
                ' Err.Number 53 is the VB file-not-found code, raised here when the saved logo
                ' file no longer exists. Both logo names are then cleared so that later loads and
                ' builds do not retry the missing file.
                Case 53
                    MsgBox("ロゴ用の画像" & vbCrLf & strLogoName & vbCrLf & "が見つかりませんでした.", MsgBoxStyle.Critical, "エラー情報")
                    strLogoName = ""
                    tempLogoName = ""
                    NUDLogoWidth.Value = "0"
                    NUDLogoHeight.Value = "0"
                    Frameリサイズ.Enabled = False
                    NUDLogoWidth.Enabled = False
                    NUDLogoHeight.Enabled = False
                    Check比率.Enabled = False
                    cmdResize.Enabled = False
                    cmbLogoAlign.Enabled = False
                Case Else
                    MsgBox("エラーが発生しました(frmTanafuda.load)" & vbCrLf _
                     & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            End Select
            intWhichPage = 0
            Err.Clear()
        End Try
    End Sub
    Private Sub frmTanafuda_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '終了処理:デザインを変更していたら警告を出す
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Dim iAns As Short
        ' The prompt appears only when a design is loaded and has changed; otherwise closing
        ' continues without asking.
        If strDesignName <> "" And blnDChanged = True Then
            Beep()
            ' Dir on the full design path returns just the file name shown in the message. Yes
            ' saves and then closes, No closes without saving, and Cancel stops the close.
            iAns = MsgBox(Dir(strDesignName) & " は更新されています." & vbCrLf & "更新を保存しますか?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "デザインの変更確認")
            If iAns = MsgBoxResult.Yes Then
                WriteDesign()
            ElseIf iAns = MsgBoxResult.Cancel Then
                Cancel = True
                eventArgs.Cancel = Cancel
                ' A cancelled close leaves here and skips CheckBrowserClosed, so the browser is
                ' left running.
                Exit Sub
            End If
        End If
        eventArgs.Cancel = Cancel
        'ブラウザ終了していなかったら閉じる
        CheckBrowserClosed()
    End Sub
    Private Sub frmTanafuda_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' SetValues also runs after the form has closed, on every close path, whether or not a
        ' design was saved.
        Call SetValues()
    End Sub
End Class
