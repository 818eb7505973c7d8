' Turns the layout settings held in mdlCapricorn and the per-item arrays (strHinban, strHinmei,
' strKakaku and the rest) into one HTML page of cards. The cards are laid out as a grid of
' intBunkatsuW × intBunkatsuH per printed page, and the page is written to temp.html under
' strAppDataPath. ShowExplorer opens that same file, either through ShowOrgBrowser or through an
' external browser at strBrowserPath, so MakeHtmlFile must run first for the view to show current
' data. SetStartPos refills the start-position list with one entry per grid cell whenever either
' grid dimension changes. The remaining event handlers enable or disable the controls tied to a
' checkbox or style. Once a design is named (strDesignName not empty), they also set blnDChanged
' and enable mnuDsgnSave.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmTanafuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the whole page in memory in strData first, then writes it out. bytWriteNum always
    ''' points at the next free slot, starting from 1. At the end, slots 1 through the last filled
    ''' one are written to the file, one line each. Any exception, including a non-numeric card
    ''' width, goes to the Catch, which restores the cursor and cmd作成, shows the error and closes
    ''' the file number.
    ''' </summary>
    Private Sub MakeHtmlFile()
        Dim intFileNum As Short
        ' bytWriteNum is the write cursor for the whole page, and inside a table row it is also
        ' the loop variable of the cell loop.
        Dim bytWriteNum As Integer

        ' There are seven font slots (0 to 6) but only six alignment slots (0 to 5), because slot
        ' 6 is used only by the yen and en mark cells, whose alignment is fixed.
        Dim strAreaFont() As String = New String(6) {}
        Dim strAreaFontName() As String = New String(6) {}
        Dim strAreaAlign() As String = New String(5) {}
        Dim strLogoA As String = ""

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            Dim i As Integer
            For i = 0 To 6
                ' Maps each Japanese style name (bold, italic, both, normal) to the first three
                ' parts of a CSS font shorthand: style, variant, weight. Each ends in a space so
                ' the size can be appended directly. An unrecognised name leaves the entry
                ' Nothing, which concatenates as an empty string.
                Select Case mdlCapricorn.strMFontStyle(i)
                    Case "太字"
                        strAreaFont(i) = "normal normal bold "
                    Case "斜体"
                        strAreaFont(i) = "italic normal normal "
                    Case "両方"
                        strAreaFont(i) = "italic normal bold "
                    Case "通常"
                        strAreaFont(i) = "normal normal normal "
                End Select
            Next i

            For i = 0 To 6
                ' Each font name is wrapped in vbWQ on both sides before it is placed after the
                ' size in the font rule.
                strAreaFontName(i) = vbWQ & mdlCapricorn.strMFontName(i) & vbWQ
            Next i

            For i = 0 To 5
                ' Uses the same mapping for alignment. An unmatched value leaves the entry empty,
                ' so that area's rule ends with an empty text-align value.
                Select Case mdlCapricorn.strMFontAlign(i)
                    Case "右"
                        strAreaAlign(i) = "right"
                    Case "左"
                        strAreaAlign(i) = "left"
                    Case "中央"
                        strAreaAlign(i) = "center"
                End Select
            Next i

            ' The logo alignment goes into the HTML align attribute of the logo cell rather than
            ' into a CSS class.
            Select Case mdlCapricorn.strLogoAlign

                Case "右"
                    strLogoA = "right"
                Case "中央"
                    strLogoA = "center"
                Case "左"
                    strLogoA = "left"
            End Select

            Dim strDivWidth As String
            Dim strDivHeight As String
            Dim strOverflow As String
            Dim strCellWidth As String
            Dim strTableWidth As String
            ' bytCardHeightStyle 1 fixes the card height in mm and clips content that does not
            ' fit. Any other value lets the card grow with its content and leaves overflow
            ' visible.
            If mdlCapricorn.bytCardHeightStyle = 1 Then
                strDivHeight = "height:" & mdlCapricorn.strCardHeight & "mm;"
                strOverflow = "overflow:hidden;"
            Else
                strDivHeight = ""
                strOverflow = "overflow:visible;"
            End If

            Dim strPadding As String
            If mdlCapricorn.bytCardWidthStyle = 1 Then
                ' With a fixed width, the card div is 1 mm narrower than its grid cell (strCellWidth).
                ' Example: strCardWidth "60" gives a 59 mm div inside a 60 mm td. CShort throws on
                ' a non-numeric width, and the Catch below handles it.
                strDivWidth = "width:" & (CShort(mdlCapricorn.strCardWidth) - 1) & "mm;"
                strCellWidth = "width:" & mdlCapricorn.strCardWidth & "mm;"
                strTableWidth = ""
            Else
                ' Without a fixed width, the page tables are 100% wide (strTableWidth). Under
                ' table-layout:fixed the columns then share the page width equally.
                strDivWidth = "width:100%;"
                strCellWidth = ""
                strTableWidth = "width:100%;"
            End If

            ' CSS padding order is top, right, bottom, left, so the strCardPadding slots map as 0
            ' top, 3 right, 1 bottom, 2 left. Example: slots 0 to 3 holding 2, 3, 4, 5 give
            ' "padding:2mm 5mm 3mm 4mm;".
            strPadding = "padding:" & mdlCapricorn.strCardPadding(0) & "mm " & mdlCapricorn.strCardPadding(3) & "mm " & mdlCapricorn.strCardPadding(1) & "mm " & mdlCapricorn.strCardPadding(2) & "mm;"

            Dim str罫線 As String

            ' bytLine 1 draws a 1px solid line in strLineColor around the page tables and every
            ' grid cell (td.top). Any other value turns those borders off.
            If mdlCapricorn.bytLine = 1 Then
                str罫線 = "border-style:solid; border-width:1px; border-color:" & mdlCapricorn.strLineColor & ";"
            Else
                str罫線 = "border-style:none;"
            End If

            ' The file number is taken here, before the page is built and the file opened, so the
            ' Catch can pass it to FileClose.
            intFileNum = FreeFile()

            Dim strData() As String
            ' strData is sized from lngCount: five slots per item for cells and row or table tags,
            ' plus 256 for the head and style block. Slot 0 is never used.
            ReDim strData(lngCount * 5 + 256)

            ' Writing starts at slot 1 to match the 1-based output loop at the end.
            bytWriteNum = 1
            strData(bytWriteNum) = "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01 Transitional//EN"">"
            bytWriteNum += 1
            strData(bytWriteNum) = "<html>"
            bytWriteNum += 1
            strData(bytWriteNum) = "<head>"
            bytWriteNum += 1
            ' Asks Internet Explorer to render the page in its IE7 mode.
            strData(bytWriteNum) = "<meta http-equiv=""X-UA-Compatible"" content=""IE=EmulateIE7"">"
            bytWriteNum += 1
            ' The page declares the system's default encoding, the one PrintLine writes below, for
            ' the Japanese text to display.
            strData(bytWriteNum) = "<meta http-equiv=""content-type"" content=""text/html; charset=" & System.Text.Encoding.Default.WebName & """>"
            bytWriteNum += 1
            strData(bytWriteNum) = "<meta http-equiv=""content-style-type"" content=""text/css"">"
            bytWriteNum += 1
            strData(bytWriteNum) = "<title>はいぱー値札作成 EX</title>"
            bytWriteNum += 1
            strData(bytWriteNum) = "<style type=""text/css""><!--"
            bytWriteNum += 1
            ' The page-table rule is split across two strData entries. Each entry becomes its own
            ' line in the file, and CSS treats the line break as whitespace.
            strData(bytWriteNum) = "table.pagebreak {page-break-after:always; border-collapse:collapse; " & str罫線
            bytWriteNum += 1
            strData(bytWriteNum) = "        table-layout:fixed;" & strTableWidth & "}"
            bytWriteNum += 1
            strData(bytWriteNum) = "table.nobreak {border-collapse:collapse; " & str罫線 & " table-layout:fixed;" & strTableWidth & "}"
            bytWriteNum += 1
            ' The card and inside tables fill their div. The inside tables have no border, so only
            ' the div frame and the grid lines show.
            strData(bytWriteNum) = "table.card {width:100%;}"
            bytWriteNum += 1
            strData(bytWriteNum) = "table.inside {width:100%; border-style:none;}"
            bytWriteNum += 1
            ' Each area rule builds the font shorthand as style, variant, weight, then size, then
            ' family, for example "italic normal bold " & size & " " & name. Areas 1 to 5 and the
            ' price parts share the background colour strBackColorB. Area 0 instead gets
            ' strSaleBColor through the bgcolor attribute on its cell.
            strData(bytWriteNum) = "td.area0 {font:" & strAreaFont(0) & mdlCapricorn.strMFontSize(0) & " " & strAreaFontName(0) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        color:" & mdlCapricorn.strMFontColor(0) & "; text-align:" & strAreaAlign(0) & ";}"
            bytWriteNum += 1
            strData(bytWriteNum) = "td.area1 {font:" & strAreaFont(1) & mdlCapricorn.strMFontSize(1) & " " & strAreaFontName(1) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        color:" & mdlCapricorn.strMFontColor(1) & "; text-align:" & strAreaAlign(1) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        background-color:" & mdlCapricorn.strBackColorB & ";}"
            bytWriteNum += 1
            strData(bytWriteNum) = "td.area2 {font:" & strAreaFont(2) & mdlCapricorn.strMFontSize(2) & " " & strAreaFontName(2) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        color:" & mdlCapricorn.strMFontColor(2) & "; text-align:" & strAreaAlign(2) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        background-color:" & mdlCapricorn.strBackColorB & ";}"
            bytWriteNum += 1
            ' The yen and en marks beside the price take font slot 6 but colour slot 3, the price
            ' colour. Their alignment is fixed (right and left) so they sit against the price.
            ' That is why strAreaAlign has only six entries.
            strData(bytWriteNum) = "td.area30 {font:" & strAreaFont(6) & mdlCapricorn.strMFontSize(6) & " " & strAreaFontName(6) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        color:" & mdlCapricorn.strMFontColor(3) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        text-align:right; background-color:" & mdlCapricorn.strBackColorB & ";}"
            bytWriteNum += 1
            strData(bytWriteNum) = "td.area31 {font:" & strAreaFont(3) & mdlCapricorn.strMFontSize(3) & " " & strAreaFontName(3) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        color:" & mdlCapricorn.strMFontColor(3) & "; text-align:" & strAreaAlign(3) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        background-color:" & mdlCapricorn.strBackColorB & ";}"
            bytWriteNum += 1
            strData(bytWriteNum) = "td.area32 {font:" & strAreaFont(6) & mdlCapricorn.strMFontSize(6) & " " & strAreaFontName(6) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        color:" & mdlCapricorn.strMFontColor(3) & "; text-align:left;"
            bytWriteNum += 1
            strData(bytWriteNum) = "        background-color:" & mdlCapricorn.strBackColorB & ";}"
            bytWriteNum += 1
            strData(bytWriteNum) = "td.area4 {font:" & strAreaFont(4) & mdlCapricorn.strMFontSize(4) & " " & strAreaFontName(4) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        color:" & mdlCapricorn.strMFontColor(4) & "; text-align:" & strAreaAlign(4) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        background-color:" & mdlCapricorn.strBackColorB & ";}"
            bytWriteNum += 1
            strData(bytWriteNum) = "td.area5 {font:" & strAreaFont(5) & mdlCapricorn.strMFontSize(5) & " " & strAreaFontName(5) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        color:" & mdlCapricorn.strMFontColor(5) & "; text-align:" & strAreaAlign(5) & ";"
            bytWriteNum += 1
            strData(bytWriteNum) = "        background-color:" & mdlCapricorn.strBackColorB & ";}"
            bytWriteNum += 1
            ' Area 6 holds strJanNum. It uses a fixed 10pt centred style that is not tied to any
            ' font slot in mdlCapricorn.
            strData(bytWriteNum) = "td.area6 {font-size:10pt;"
            bytWriteNum += 1
            strData(bytWriteNum) = "        text-align:center;}"
            bytWriteNum += 1
            ' td.top styles every grid cell: content aligned to the top, the str罫線 border, and,
            ' when the width is fixed, the cell width in mm.
            strData(bytWriteNum) = "td.top {vertical-align:top; " & str罫線 & " " & strCellWidth & "}"
            bytWriteNum += 1
            ' div.card is the framed card. Its frame style, its width in pt and its colour come
            ' from strWakuStyle, strWakuWidth and strWakuColor.
            strData(bytWriteNum) = "div.card {" & strDivHeight & strDivWidth
            bytWriteNum += 1
            strData(bytWriteNum) = "        margin:0px;" & strPadding & strOverflow
            bytWriteNum += 1
            strData(bytWriteNum) = "        border-style:" & mdlCapricorn.strWakuStyle & "; border-width:" & mdlCapricorn.strWakuWidth & "pt;"
            bytWriteNum += 1
            strData(bytWriteNum) = "        border-color:" & mdlCapricorn.strWakuColor & ";}"
            bytWriteNum += 1
            ' div.dumm has the same height, width and padding as div.card but no frame. A skipped
            ' item therefore keeps its place in the grid as blank space of card size.
            strData(bytWriteNum) = "div.dumm {" & strDivHeight & strDivWidth
            bytWriteNum += 1
            strData(bytWriteNum) = "        margin:0px;" & strPadding & strOverflow
            bytWriteNum += 1
            strData(bytWriteNum) = "        border-style:none;}"
            bytWriteNum += 1
            strData(bytWriteNum) = "--></style></head><body>"
            bytWriteNum += 1

            ' lngCounts is the index of the next item to place. It is shared across all pages and
            ' rows and is never reset inside the loops.
            Dim lngCounts As Integer
            lngCounts = 0

            Dim intPage, intRow As Integer
            ' One table is emitted per printed page of intBunkatsuW × intBunkatsuH cards. Full
            ' pages that more cards follow get class pagebreak, so a page break follows them, and
            ' the last page gets nobreak. Example: 25 items on a 3×4 grid (12 per page) makes
            ' pages 0 and 1 pagebreak (12 and 24 are < 25) and page 2 nobreak. When the count is
            ' an exact multiple, for example 24 items, page 1 is nobreak and the final pass
            ' still runs and writes an empty nobreak table.
            For intPage = 0 To CInt(Int(lngCount / (mdlCapricorn.intBunkatsuW * mdlCapricorn.intBunkatsuH)))
                If ((intPage + 1) * (mdlCapricorn.intBunkatsuH * mdlCapricorn.intBunkatsuW) < lngCount) Then
                    strData(bytWriteNum) = "<table class=""pagebreak"" cellspacing=""0"">"
                    bytWriteNum += 1
                Else
                    strData(bytWriteNum) = "<table class=""nobreak"" cellspacing=""0"">"
                    bytWriteNum += 1
                End If
                ' A row starts only while items remain. Once lngCounts reaches lngCount, no more
                ' rows are written on this page, and any later page gets only an empty table.
                For intRow = 1 To mdlCapricorn.intBunkatsuH
                    If lngCounts >= lngCount Then Exit For
                    strData(bytWriteNum) = "<tr>"
                    bytWriteNum += 1
                    ' The cell loop uses bytWriteNum itself as its counter, so each cell fills the
                    ' next strData slot. Its bounds are fixed on entry and span exactly
                    ' intBunkatsuW slots. Example: entering at slot 40 with intBunkatsuW 3 writes
                    ' slots 40, 41 and 42.
                    For bytWriteNum = bytWriteNum To (bytWriteNum + mdlCapricorn.intBunkatsuW - 1)
                        ' bytStyle selects the card layout. 0 stacks every part in a three-column
                        ' table. 1 adds a fourth column, putting strJanCode beside the price and
                        ' strJanNum beside the tax line.
                        Select Case mdlCapricorn.bytStyle
                            Case 0
                                ' Only items whose price is numeric get a card. Any other value, a
                                ' blank price included, gets an empty dumm cell that still takes
                                ' up a grid position.
                                If VB.IsNumeric(strKakaku(lngCounts)) Then
                                    ' Layout 0, top to bottom: sale header, logo, strHinban,
                                    ' strHinmei, the price between the yen and en marks,
                                    ' strZeihyouji, strSonota, strJanCode centred, then strJanNum.
                                    ' Item values are concatenated into the markup unchanged.
                                    strData(bytWriteNum) = "<td class=""top"">" &
                                             "<div class=""card"">" &
                                                 "<table class=""card"" cellspacing=""0"">" &
                                                     "<tr>" &
                                                         "<td>" &
                                                             "<table class=""inside"" cellspacing=""0"">" &
                                                                 "<tr>" &
                                                                     "<td class=""area0"" colspan=""3"" bgcolor=""" & strSaleBColor & """>" & strSaleString & "</td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                    "<td align=""" & strLogoA & """ colspan=""3"">" & strLogoString & "</td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                                                     "<td class=""area1"" colspan=""3"">" & strHinban(lngCounts) & "</td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                                                     "<td class=""area2"" colspan=""3"">" & strHinmei(lngCounts) & "</td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                                                     "<td class=""area30"">" & strYMark & "</td>" &
                                                                     "<td class=""area31"">" & strKakaku(lngCounts) & "</td>" &
                                                                     "<td class=""area32"">" & strEnMark & "</td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                                                     "<td class=""area4"" colspan=""3"">" & strZeihyouji(lngCounts) & "</td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                                                     "<td class=""area5"" colspan=""3"">" & strSonota(lngCounts) & "</td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                                                     "<td colspan=""3""><div align=""center"">" & strJanCode(lngCounts) & "</div></td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                                                     "<td class=""area6"" colspan=""3"">" & strJanNum(lngCounts) & "</td>" &
                                                                 "</tr>" &
                                                             "</table>" &
                                                         "</td>" &
                                                     "</tr>" &
                                                 "</table>" &
                                             "</div>" &
                                         "</td>"
                                Else
                                    strData(bytWriteNum) = "<td class=""top"">" &
                                             "<div class=""dumm""></div>" &
                                         "</td>"
                                End If
                            Case 1
                                If VB.IsNumeric(strKakaku(lngCounts)) Then
                                    ' Layout 1 spans four columns. The price row gains strJanCode
                                    ' as column 4, the tax row spans three columns with strJanNum
                                    ' in column 4, and strSonota moves to the last row.
                                    strData(bytWriteNum) = "<td class=""top"">" &
                                             "<div class=""card"">" &
                                                 "<table class=""card"" cellspacing=""0"">" &
                                                     "<tr>" &
                                                         "<td>" &
                                                             "<table class=""inside"" cellspacing=""0"">" &
                                                                 "<tr>" &
                                                                     "<td class=""area0"" colspan=""4"" bgcolor=""" & strSaleBColor & """>" & strSaleString & "</td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                    "<td align=""" & strLogoA & """ colspan=""4"">" & strLogoString & "</td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                                                     "<td class=""area1"" colspan=""4"">" & strHinban(lngCounts) & "</td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                                                     "<td class=""area2"" colspan=""4"">" & strHinmei(lngCounts) & "</td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                                                     "<td class=""area30"">" & strYMark & "</td>" &
                                                                     "<td class=""area31"">" & strKakaku(lngCounts) & "</td>" &
                                                                     "<td class=""area32"">" & strEnMark & "</td>" &
                                                                     "<td><div align=""center"">" & strJanCode(lngCounts) & "</div></td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                                                     "<td class=""area4"" colspan=""3"">" & strZeihyouji(lngCounts) & "</td>" &
                                                                     "<td class=""area6"">" & strJanNum(lngCounts) & "</td>" &
                                                                 "</tr>" &
                                                                 "<tr>" &
                                                                     "<td class=""area5"" colspan=""4"">" & strSonota(lngCounts) & "</td>" &
                                                                 "</tr>" &
                                                             "</table>" &
                                                         "</td>" &
                                                     "</tr>" &
                                                 "</table>" &
                                             "</div>" &
                                         "</td>"
                                Else
                                    strData(bytWriteNum) = "<td class=""top"">" &
                                             "<div class=""dumm""></div>" &
                                         "</td>"
                                End If
                        End Select
                        ' lngCounts advances for every cell, card or blank, so it stays in step
                        ' with grid positions.
                        lngCounts += 1
                        ' DoEvents keeps the form repainting during a long build, and it also lets
                        ' other queued events run before the build finishes.
                        System.Windows.Forms.Application.DoEvents()
                    Next bytWriteNum
                    ' Next has already moved bytWriteNum to the slot after the row's last cell.
                    strData(bytWriteNum) = "</tr>"
                    bytWriteNum += 1
                Next intRow
                ' Every page's table is closed, including a page whose rows were all skipped.
                strData(bytWriteNum) = "</table>"
                bytWriteNum += 1
            Next intPage
            ' The closing tag is written without incrementing, so bytWriteNum now indexes the last
            ' filled slot and becomes intMaxLine.
            strData(bytWriteNum) = "</body></html>"

            Dim intMaxLine As Integer
            intMaxLine = bytWriteNum

            Dim strFileName As String
            ' The file name is fixed, so each call overwrites the previous page. ShowExplorer
            ' opens this same path.
            strFileName = mdlCapricorn.strAppDataPath & "\temp.html"

            ' OpenMode.Output creates the file or empties an existing one before the lines are
            ' written.
            FileOpen(intFileNum, strFileName, VB.OpenMode.Output)

            For bytWriteNum = 1 To intMaxLine
                PrintLine(intFileNum, strData(bytWriteNum))
                System.Windows.Forms.Application.DoEvents()
            Next bytWriteNum
            ' On success the file is closed here. The Catch closes it separately on failure.
            FileClose(intFileNum)

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            ' On error, cmd作成 is re-enabled only when data is loaded, matching the other handlers.
            If mdlCapricorn.blnExistData Then cmd作成.Enabled = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox("エラーが発生しました(frmTanafuda.MakeHtmlFile)" _
                & vbCrLf & "エラー番号: " & Str(Err.Number) _
                & vbCrLf & "内容: " & Err.Description _
                , MsgBoxStyle.Critical, "エラー情報")
            ' The close is attempted even if the error happened before FileOpen ran. The Finally
            ' clears Err whether or not FileClose itself throws.
            Try
                FileClose(intFileNum)
            Finally
                Err.Clear()
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Disables the form and its two buttons while temp.html is being opened, then enables them
    ''' again. cmd作成 comes back only when blnExistData is set. bytUsedBrowser 1 chooses the external
    ''' browser, and 0 or any other value chooses ShowOrgBrowser.
    ''' </summary>
    Private Sub ShowExplorer()

        Try
            cmdExplorer.Enabled = False
            cmd作成.Enabled = False
            Me.Enabled = False

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Select Case mdlCapricorn.bytUsedBrowser
                Case 0
                    ShowOrgBrowser()

                Case 1
                    ' The external browser is used only when a path is set and Dir finds a file at
                    ' it. Otherwise the code falls back to ShowOrgBrowser.
                    If mdlCapricorn.strBrowserPath <> "" And (VB.Dir(mdlCapricorn.strBrowserPath) <> "") Then

                        Try
                            ' Both the program path and the file path are wrapped in double
                            ' quotes, so paths with spaces pass as single arguments. Backslashes
                            ' are replaced with the platform's directory separator.
                            VB.Shell("""" & mdlCapricorn.strBrowserPath & """ """ & Replace(mdlCapricorn.strAppDataPath & "\temp.html", "\", System.IO.Path.DirectorySeparatorChar) & """", vbNormalFocus)
                        Catch ex As Exception
                            ' If Shell fails to start the browser, the user is told and the
                            ' built-in viewer is used instead.
                            MessageBox.Show("指定されたブラウザがが見つかりませんでした.", "表示",
                                            MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

                            ShowOrgBrowser()
                        End Try
                    Else
                        ShowOrgBrowser()
                    End If
                Case Else
                    ShowOrgBrowser()
            End Select

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default


            ' Controls are restored on the normal path. The Catch repeats the same restore, so an
            ' error also leaves the form usable.
            cmdExplorer.Enabled = True
            If mdlCapricorn.blnExistData Then cmd作成.Enabled = True
            Me.Enabled = True

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            cmdExplorer.Enabled = True
            If mdlCapricorn.blnExistData Then cmd作成.Enabled = True
            Me.Enabled = True

            MsgBox("ご迷惑をおかけしています.(frmTanafuda.ShowExplorer)" _
                & vbCrLf & "想定外の事象が発生しました。" _
                & vbCrLf & "番号: " & Str(Err.Number) _
                & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Refills cmbStartPos with the numbers 1 through rows × columns and selects 1. For example, 4
    ''' rows and 3 columns give 1 to 12. If either count is not numeric, it returns and leaves the
    ''' list unchanged.
    ''' </summary>
    Private Sub SetStartPos()
        Try
            If Not (VB.IsNumeric(cmbCountH.Text)) Or Not (VB.IsNumeric(cmbCountW.Text)) Then Exit Sub

            Dim intPosCount As Short
            ' Both factors are Short, so the product is computed as a Short, and a result above
            ' 32767 raises an overflow that the Catch reports.
            intPosCount = CShort(cmbCountH.Text) * CShort(cmbCountW.Text)

            Dim i As Short
            ' The list is cleared first, so shrinking the grid drops positions that no longer
            ' exist.
            cmbStartPos.Items.Clear()
            For i = 1 To intPosCount
                cmbStartPos.Items.Add(CStr(i))
            Next i
            ' The integer 1 is converted to the text "1", which selects the first entry.
            cmbStartPos.Text = 1
        Catch ex As Exception
            If mdlCapricorn.blnExistData Then cmd作成.Enabled = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox("エラーが発生しました(frmTanafuda.SetStartPos)" _
                & vbCrLf & "エラー番号: " & Str(Err.Number) _
                & vbCrLf & "内容: " & Err.Description _
                , MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Like every value-changed handler below, this one marks the design as changed and enables
    ''' saving only when a design name is set. Edits to an unnamed design leave blnDChanged alone.
    ''' </summary>
    Private Sub NUDBorderWidth_ValueChanged(sender As Object, e As EventArgs) Handles NUDBorderWidth.ValueChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub NUDPaddingTop_ValueChanged(sender As Object, e As EventArgs) Handles NUDPaddingTop.ValueChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub NUDPaddingBottom_ValueChanged(sender As Object, e As EventArgs) Handles NUDPaddingBottom.ValueChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub NUDPaddingLeft_ValueChanged(sender As Object, e As EventArgs) Handles NUDPaddingLeft.ValueChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub NUDPaddingRight_ValueChanged(sender As Object, e As EventArgs) Handles NUDPaddingRight.ValueChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub cmbBorderStyle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBorderStyle.SelectedIndexChanged
        ' The "(枠飾りなし)" entry means no frame, so the frame width and colour controls are disabled
        ' while it is selected.
        If cmbBorderStyle.Text = "(枠飾りなし)" Then
            NUDBorderWidth.Enabled = False
            cmdBorderColor.Enabled = False
        Else
            NUDBorderWidth.Enabled = True
            cmdBorderColor.Enabled = True
        End If

        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub NUDCardHeight_ValueChanged(sender As Object, e As EventArgs) Handles NUDCardHeight.ValueChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub CheckCardHeight_CheckedChanged(sender As Object, e As EventArgs) Handles CheckCardHeight.CheckedChanged
        ' The height box is usable only while a fixed height is checked. The width and line-colour
        ' handlers below follow the same pattern.
        If CheckCardHeight.CheckState = CheckState.Checked Then
            NUDCardHeight.Enabled = True
        Else
            NUDCardHeight.Enabled = False
        End If

        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub NUDCardWidth_ValueChanged(sender As Object, e As EventArgs) Handles NUDCardWidth.ValueChanged
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub CheckCardWidth_CheckedChanged(sender As Object, e As EventArgs) Handles CheckCardWidth.CheckedChanged
        If CheckCardWidth.CheckState = CheckState.Checked Then
            NUDCardWidth.Enabled = True
        Else
            NUDCardWidth.Enabled = False
        End If

        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub Check罫線_CheckedChanged(sender As Object, e As EventArgs) Handles Check罫線.CheckedChanged
        If Check罫線.CheckState = CheckState.Checked Then
            cmdColorLine.Enabled = True
        Else
            cmdColorLine.Enabled = False
        End If

        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Changing either grid dimension rebuilds the start-position list, which resets the selection
    ''' to 1.
    ''' </summary>
    Private Sub cmbCountW_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCountW.SelectedIndexChanged
        SetStartPos()

        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub cmbCountH_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCountH.SelectedIndexChanged
        SetStartPos()

        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub CheckHeader_CheckedChanged(sender As Object, e As EventArgs) Handles CheckHeader.CheckedChanged
        Try
            ' Checking restores the header text from strHeadString and the colour swatch from
            ' strBackColorH, converted by DecBGR for FromOle, and shows the labels in the window
            ' colour. Unchecking disables the controls and greys the labels with vbButtonFace. It
            ' keeps the text already in txtSale.
            If CheckHeader.CheckState = CheckState.Checked Then
                txtSale.Enabled = True
                PicColorH.BackColor = System.Drawing.ColorTranslator.FromOle(mdlCapricorn.DecBGR(mdlCapricorn.strBackColorH))
                txtSale.Text = mdlCapricorn.strHeadString
                FrameHeader.Enabled = True
                cmdFont_Header.Enabled = True
                lblFontName_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblFontSize_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblFontStyle_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblAlign_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)

            Else
                txtSale.Enabled = False

                FrameHeader.Enabled = False
                lblFontName_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblFontSize_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblFontStyle_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblAlign_Header.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)

                cmdFont_Header.Enabled = False
            End If

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If

        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.CheckHeader_Click)" _
                & vbCrLf & "エラー番号: " & Str(Err.Number) _
                & vbCrLf & "内容: " & Err.Description _
                , MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    Private Sub CheckGoodNum_CheckedChanged(sender As Object, e As EventArgs) Handles CheckGoodNum.CheckedChanged
        Try

            ' Unlike the other handlers, this one also writes the setting straight into
            ' mdlCapricorn.bytGoodNum, 1 when checked and 0 when not, before the design-changed
            ' check.
            If CheckGoodNum.CheckState = CheckState.Checked Then
                mdlCapricorn.bytGoodNum = 1
                cmdFont_Hinban.Enabled = True
                lblFontName_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblFontSize_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblFontStyle_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
                lblAlign_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbWindowBackground)
            Else
                mdlCapricorn.bytGoodNum = 0
                lblFontName_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblFontSize_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblFontStyle_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                lblAlign_Hinban.BackColor = System.Drawing.ColorTranslator.FromOle(vbButtonFace)
                cmdFont_Hinban.Enabled = False
            End If

            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If

        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.CheckGoodsNum_Click)" _
                & vbCrLf & "エラー番号: " & Str(Err.Number) _
                & vbCrLf & "内容: " & Err.Description _
                , MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

End Class
