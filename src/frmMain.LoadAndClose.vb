' Sets up the main window when it loads and checks for unsaved work when it closes. Load closes
' any dialogs that were shown automatically, shows the splash, prepares folders, paths and
' settings, then disables the commands that need data and sets up the list columns and tax
' display. If that setup fails, the splash is closed and the error is reported. Closing can be
' cancelled by either save check; otherwise the window size is stored and the search and splash
' dialogs are closed.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim bytProcess As Short

        'Excelの終了チェック(プレビュー中に閉じてしまった場合)-rev4.1 
        If blnBeExcel Then
            bytProcess = CheckSaveExcelAsCsv()
            ' A result of 0 from the Excel check cancels the close and keeps the form open; any
            ' other value lets closing go on.
            If bytProcess = 0 Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        If blnChanged Then
            bytProcess = CheckSaveFile()
            ' The unsaved-data check uses the same rule: 0 cancels the close.
            If bytProcess = 0 Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        Call SetInitial() 'rev80

        'Mainフォームの位置を記録する。
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.App_Width = Me.Width
            My.Settings.App_Height = Me.Height
            My.Settings.Save()
        End If

        '検索ダイアログがすでに表示されている場合には一度閉じておく.(変数にdlgsearchを定義しないでいきなり使うとこういう目に合う)
        Try
            ' Any exception from closing a dialog is ignored so that the form can still close.
            dlgSearch.Close()
        Catch ex As Exception

        End Try

        Try
            dlgSplash.Close()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim bytProcess As Short

        GetWinIni()
        'dlgRegとdlgInfoが自動的に表示されていた場合(MDIで全面に表示されているとき)には
        '一度閉じる-rev64
        Try
            dlgReg.Close()
        Catch ex As Exception
        End Try
        Try
            dlgInfo.Close()
        Catch ex As Exception
        End Try
        Try
            dlgReReg.Close()
        Catch ex As Exception
        End Try

        ' The splash stays up through setup and is closed here on error or when the form closes.
        dlgSplash.Show()

        Call GetSpecialFolder()
        Call MakeSpecialFolder()
        Call GetInitial()

        strTaxIniPath = strAppDataPath & "\hpcmaker-tax.ini"
        Call SetTxtBackColor()

        ' Image.FromFile (PreViewBarCode) takes only the system's own separator.
        strBarCodePath = Replace(strAppDataPath & "\BarCode\", "\", System.IO.Path.DirectorySeparatorChar)

        Me.Width = My.Settings.App_Width
        Me.Height = My.Settings.App_Height

        If Not blnInTrial Then Me.Text = "はいぱー値札作成 64 [新規]"

        _StatusBar1_Panel2.Text = ""

        ' These commands start disabled and stay that way until other code enables them.
        mnuSave.Enabled = False
        cmdDelete.Enabled = False
        mnuDelData.Enabled = False

        cmd新規.Enabled = False
        mnuNewData.Enabled = False

        cmdCalc.Enabled = False
        mnuCalcData.Enabled = False

        cmdUp.Enabled = False
        cmdDown.Enabled = False
        mnuUp.Enabled = False
        mnuDown.Enabled = False

        Try

            With ListView1
                ' 0 labels column 3 as the price before tax and 1 as the tax-included price; any
                ' other value leaves the header as it is.
                Select Case bytIndicate
                    Case 0
                        .Columns(3).Text = "本体価格"
                    Case 1
                        .Columns(3).Text = "税込価格"
                End Select
                .Font = VB6.FontChangeSize(.Font, intGridFontSize)
                'backcolorは.xmlでVBに指定した値で設定している.
                For bytProcess = 0 To 5
                    ' A stored width of 0 is skipped, so the column keeps its designer width;
                    ' other widths are stored in twips and converted to pixels.
                    If lngColumnWidth(bytProcess) <> 0 Then
                        .Columns(bytProcess).Width = CInt(VB6.TwipsToPixelsX(lngColumnWidth(bytProcess)))
                    End If
                Next
            End With

            ' curTax is a fraction, so 0.085 shows as "8.5%".
            ToolStripStatusTax.Text = "消費税率 " & Format(curTax * 100, "###,###,##0.##") & "%"
            ComboBoxTax.Text = Format(curTax * 100, "###,###,##0.##") & "%"

            'save直後の最初の読込ではblnChangedをFalseに設定しても
            '表が移動して, ListView1_ContentsChangedが発生するので,ここに記述する-rev64
            blnChanged = False
            Call CheckExcelExist()

        Catch

            Try
                dlgSplash.Close()
            Catch
            End Try

            ' The form is re-enabled before the message so the user can still work with the window
            ' after an error.
            Me.Enabled = True
            MsgBox("エラーが発生しました(main.form_load)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")

        End Try

    End Sub

    Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'プログラムを完全に閉じる-rev5(ただし,AppExitを実行しないと,
        'このweb上で,「コンポーネントのオンデマンド実行時の失敗」というトラブルが発生--> rev7にて解消
        Call System.Windows.Forms.Application.Exit()
    End Sub

	Public Sub mnuBrowser_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBrowser.Click
		dlgBrowser.ShowDialog()
	End Sub
	
End Class
