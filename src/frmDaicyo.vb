Option Strict Off
Option Explicit On

''' <summary>
''' 商品台帳: frmMain.ListView1's items as a table, intDCLinesInPage lines a page, written to
''' dtemp.html in strAppDataPath beside the tag pages temp.html and ctemp.html.
''' </summary>
Friend Class frmDaicyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the controls from the saved [DC] settings; cmd作成 and FormClosed later copy them back
    ''' through SetValues.
    ''' </summary>
    Private Sub frmDaicyo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            '保存されている設定を表示
            lblFont.Text = strDCFontName
            lblFontSize.Text = strDCFontSize
            ' SetValues stores these colors back with HexColor, so DecBGR and HexColor must agree
            ' on the string form of a color.
            PicColorLine.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strDCLineColor))
            picBackColor.BackColor = System.Drawing.ColorTranslator.FromOle(DecBGR(strDCBackColor))
            NUDLinesInPage.Value = intDCLinesInPage
            ' CDec throws on a non-numeric string, and so does a value outside a control's range;
            ' the Catch then skips every assignment after the failing one, and those controls keep
            ' their designer values.
            NUDPadding.Value = CDec(strDCPadding)
            CheckPageNum.Checked = (bytDCPageNum = 1)
            NUDJanImageHeight.Value = intDJanImageHeight
        Catch ex As Exception
            MsgBox("エラーが発生しました(frmDaicyo.load)" & vbCrLf _
             & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Closing this form also closes the built-in browser, through CheckBrowserClosed.
    ''' </summary>
    Private Sub frmDaicyo_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'ブラウザ終了していなかったら閉じる
        CheckBrowserClosed()
    End Sub

    ''' <summary>
    ''' Settings are copied back on every close, including Quit without building, so edits made here
    ''' persist even when no page was built.
    ''' </summary>
    Private Sub frmDaicyo_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SetValues()
    End Sub

    ''' <summary>
    ''' Copies the controls back into the [DC] settings that SetInitial saves.
    ''' </summary>
    Private Sub SetValues()
        strDCFontName = lblFont.Text
        strDCFontSize = lblFontSize.Text
        strDCLineColor = HexColor(System.Drawing.ColorTranslator.ToOle(PicColorLine.BackColor))
        strDCBackColor = HexColor(System.Drawing.ColorTranslator.ToOle(picBackColor.BackColor))
        ' The Decimal control values are narrowed implicitly, which Option Strict Off allows.
        intDCLinesInPage = NUDLinesInPage.Value
        strDCPadding = CStr(NUDPadding.Value)
        ' Only 1 and 0 are stored, and MakeHtmlFile adds page numbers only when the value is 1.
        bytDCPageNum = IIf(CheckPageNum.Checked, 1, 0)
        intDJanImageHeight = NUDJanImageHeight.Value
    End Sub

    ''' <summary>
    ''' SetValues runs first because MakeHtmlFile reads the global settings, not the controls.
    ''' </summary>
    Private Sub cmd作成_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd作成.Click
        Try
            SetValues()
            cmd作成.Enabled = False
            cmdExplorer.Enabled = False
            ' The whole form is disabled while building, since the DoEvents calls in MakeHtmlFile
            ' would otherwise let a second click start another build.
            Me.Enabled = False
            MakeHtmlFile()
            ' blnExistData is set by frmMain before this dialog opens, so with an empty list the
            ' create button stays disabled.
            If blnExistData = True Then
                cmd作成.Enabled = True
            End If
            cmdExplorer.Enabled = True
            Me.Enabled = True
            MsgBox("商品台帳を作成しました." & vbCrLf & "「表示」ボタンでブラウザが起動します.", MsgBoxStyle.Information, "はいぱー値札作成 EX")
            cmdExplorer.Focus()
        Catch ex As Exception
            If blnExistData = True Then
                cmd作成.Enabled = True
            End If
            cmdExplorer.Enabled = True
            Me.Enabled = True
            MsgBox("エラーが発生しました(frmDaicyo.cmd作成)" & vbCrLf _
             & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' One line an item: the checked rows, or every row when none is checked. Each page is a table
    ''' under a heading row; every page but the last breaks after it.
    ''' </summary>
    Private Sub MakeHtmlFile()
        ' Checked rows take priority; the whole list is used only when nothing is checked.
        Dim lstItems As New List(Of ListViewItem)
        Dim item As ListViewItem
        For Each item In frmMain.ListView1.Items
            If item.Checked Then lstItems.Add(item)
        Next
        If lstItems.Count = 0 Then
            For Each item In frmMain.ListView1.Items
                lstItems.Add(item)
            Next
        End If

        Dim strData As New List(Of String)
        strData.Add("<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01 Transitional//EN"">")
        strData.Add("<html>")
        strData.Add("<head>")
        strData.Add("<meta http-equiv=""X-UA-Compatible"" content=""IE=EmulateIE7"">")
        ' The charset declared in the page is the name of the system's default encoding.
        strData.Add("<meta http-equiv=""content-type"" content=""text/html; charset=" & System.Text.Encoding.Default.WebName & """>")
        strData.Add("<meta http-equiv=""content-style-type"" content=""text/css"">")
        strData.Add("<title>はいぱー値札作成 EX</title>")
        strData.Add("<style type=""text/css""><!--")
        strData.Add("table.pagebreak {page-break-after:always; border-collapse:collapse; width:100%;}")
        strData.Add("table.nobreak {border-collapse:collapse; width:100%;}")
        ' The font name, size, padding and colors are inserted into the CSS as stored, with the
        ' size in pt and the padding in px.
        strData.Add("th, td {font:" & strDCFontSize & "pt """ & strDCFontName & """; padding:" & strDCPadding & "px;")
        strData.Add("        border-style:solid; border-width:1px; border-color:" & strDCLineColor & ";}")
        strData.Add("th {background-color:" & strDCBackColor & ";}")
        strData.Add("td.price {text-align:right;}")
        strData.Add("td.jan {text-align:center;}")
        strData.Add("td.page {text-align:center; border-style:none;}")
        strData.Add("--></style></head><body>")

        ' The heading row uses the list's first six column titles, in the same order as the cells
        ' written for each item.
        Dim strHead As String = "<tr>"
        Dim j As Integer
        For j = 0 To 5
            strHead = strHead & "<th>" & frmMain.ListView1.Columns(j).Text & "</th>"
        Next j
        strHead = strHead & "</tr>"

        ' Example: 25 items at 12 lines a page make pages of 12, 12 and 1.
        Dim intPages As Integer = (lstItems.Count + intDCLinesInPage - 1) \ intDCLinesInPage
        Dim p, i As Integer
        For p = 1 To intPages
            If p < intPages Then
                strData.Add("<table class=""pagebreak"" cellspacing=""0"">")
            Else
                strData.Add("<table class=""nobreak"" cellspacing=""0"">")
            End If
            strData.Add(strHead)
            ' In the example, page 3 runs from index 24 to Min(36, 25) - 1 = 24, so it holds one
            ' item.
            For i = (p - 1) * intDCLinesInPage To Math.Min(p * intDCLinesInPage, lstItems.Count) - 1
                With lstItems(i)
                    ' Column 5 appears twice, as the markup returned by GetBarCodeIMG at
                    ' intDJanImageHeight and as the digits under it.
                    strData.Add("<tr><td>" & .Text & "</td><td>" & .SubItems(1).Text & "</td><td>" & .SubItems(2).Text & "</td>" &
                                "<td class=""price"">" & .SubItems(3).Text & "</td><td>" & .SubItems(4).Text & "</td>" &
                                "<td class=""jan"">" & GetBarCodeIMG(.SubItems(5).Text, intDJanImageHeight) & "<br>" & .SubItems(5).Text & "</td></tr>")
                End With
                ' DoEvents keeps the window painting during long builds.
                System.Windows.Forms.Application.DoEvents()
            Next i
            ' The page number row sits inside each page's table, spans all six columns, and reads
            ' like - 2 -.
            If bytDCPageNum = 1 Then
                strData.Add("<tr><td class=""page"" colspan=""6"">- " & p & " -</td></tr>")
            End If
            strData.Add("</table>")
        Next p
        strData.Add("</body></html>")

        ' The file is opened only after every line has been built.
        Dim intFNum As Integer = FreeFile()
        ' Output mode replaces any existing dtemp.html, and nothing is written until strData is
        ' complete.
        FileOpen(intFNum, strAppDataPath & "\dtemp.html", OpenMode.Output)
        Try
            For Each strLine As String In strData
                PrintLine(intFNum, strLine)
            Next
        Finally
            ' Finally releases the file number even if a write fails; the exception still reaches
            ' the Catch in cmd作成.
            FileClose(intFNum)
        End Try
    End Sub

    Private Sub cmdExplorer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExplorer.Click
        ' Dir returns an empty string when the file is missing, so display needs a dtemp.html to
        ' exist first.
        If Dir(strAppDataPath & "\dtemp.html") = "" Then
            MsgBox("表示するデータがまだありません.", MsgBoxStyle.Information, "商品台帳の表示")
            Exit Sub
        End If
        ShowExplorer()
    End Sub

    ''' <summary>
    ''' Opens dtemp.html in the browser at strBrowserPath when bytUsedBrowser is 1 and it exists,
    ''' else in the built-in one.
    ''' </summary>
    Private Sub ShowExplorer()
        Try
            cmdExplorer.Enabled = False
            cmd作成.Enabled = False
            Me.Enabled = False
            Cursor.Current = Cursors.WaitCursor

            ' The external browser is used only when all three conditions hold; otherwise the
            ' built-in browser opens the page.
            If bytUsedBrowser = 1 And strBrowserPath <> "" And Dir(strBrowserPath) <> "" Then
                Try
                    ' Both the program and the file path are quoted so that spaces survive. On
                    ' Windows DirectorySeparatorChar is a backslash, so the Replace leaves the
                    ' path unchanged. If Shell throws, the page falls back to the built-in
                    ' browser.
                    Shell("""" & strBrowserPath & """ """ & Replace(strAppDataPath & "\dtemp.html", "\", System.IO.Path.DirectorySeparatorChar) & """", vbNormalFocus)
                Catch ex As Exception
                    MessageBox.Show("指定されたブラウザがが見つかりませんでした.", "表示", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ShowOrgBrowser()
                End Try
            Else
                ShowOrgBrowser()
            End If

            ' The same enabled states are restored on both the success and the failure path.
            Cursor.Current = Cursors.Default
            cmdExplorer.Enabled = True
            If blnExistData = True Then cmd作成.Enabled = True
            Me.Enabled = True
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            cmdExplorer.Enabled = True
            If blnExistData = True Then cmd作成.Enabled = True
            Me.Enabled = True
            MsgBox("ご迷惑をおかけしています.(frmDaicyo.ShowExplorer)" & vbCrLf & "想定外の事象が発生しました。" & vbCrLf _
             & "番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    '印刷用ブラウザを表示
    Private Sub ShowOrgBrowser()
        ' The file URI is built by joining the path as is, with no escaping.
        frmWebBrowser.WebBrowser1.Navigate(New Uri("file://" & strAppDataPath & "\dtemp.html"))
        frmWebBrowser.ToolStripStatusLabel1.Text = strAppDataPath & "\dtemp.html"
        frmWebBrowser.Text = "印刷用ブラウザ　[商品台帳]"
        ' An already open browser has just been sent to the new file above, so it is only restored
        ' to normal size here.
        If frmWebBrowser.Visible = False Then
            frmWebBrowser.Show(Me)
        Else
            MsgBox("印刷用ブラウザはすでに起動しています。", MsgBoxStyle.Information, "印刷用ブラウザ")
            frmWebBrowser.WindowState = FormWindowState.Normal
        End If
    End Sub

    '印刷用ブラウザが閉じられたか
    Private Sub CheckBrowserClosed()
        Try
            ' Any error from closing the browser is ignored so that closing this form is never
            ' blocked.
            If frmWebBrowser.Visible = True Then
                frmWebBrowser.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdFont_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFont.Click
        ' The selector is set before the modal dialog opens, so it is in place while dlgFont runs.
        intWhichFont = 20
        dlgFont.ShowDialog()
    End Sub

    Private Sub cmdColorLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdColorLine.Click
        ' 4 here and 5 below are the values this form puts in intWhichColor before opening the
        ' shared palette dialog.
        intWhichColor = 4
        dlgPalete.ShowDialog()
    End Sub

    Private Sub cmdBackColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackColor.Click
        intWhichColor = 5
        dlgPalete.ShowDialog()
    End Sub

    Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
        ' Close raises FormClosing and then FormClosed, so the browser is closed and the settings
        ' are copied back.
        Close()
    End Sub

End Class
