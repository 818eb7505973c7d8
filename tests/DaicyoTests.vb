Imports System.Text.RegularExpressions

' frmDaicyo as frmMain opens it (mnuDaicyo_Click, ShowDialog): 作成 writes the ledger page of
' frmMain.ListView1's items. Timers press the buttons and close the report boxes.
Public Class DaicyoTests
    Inherits ProgramTest

    <Fact>
    Public Sub CreateWritesPagesOfTheListsItemsWithBarcodesAndPageNumbers()
        Driver.StartMain()
        Dim forms = HpcMakerCm.My.MyProject.Forms
        ' Two lines a page split the three items into a page of two rows and a page of one, which
        ' the asserts on pages(0) and pages(1) check. The image height of 30 reappears as
        ' height="30" in the barcode tags.
        intDCLinesInPage = 2 : bytDCPageNum = 1 : intDJanImageHeight = 30 : strDCPadding = "2"
        strDCFontName = "ＭＳ Ｐゴシック" : strDCFontSize = "11" : strDCLineColor = "#000000" : strDCBackColor = "#FFFF00"
        With forms.frmMain.ListView1.Items
            .Clear()
            .Add(New ListViewItem({"1", "A-1", "りんご", "1,100", "赤", "4901234567894"}))
            .Add(New ListViewItem({"2", "B-2", "みかん", "250", "", "49123456"}))
            .Add(New ListViewItem({"3", "C-3", "ぶどう", "3,300", "", "4567891234540"}))
        End With

        ' Step 1 makes the ledger of every row; step 2 of the one checked row; step 3 shows it in
        ' the browser chosen in the settings, here a script that copies the page it is handed.
        Dim browser As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".sh")
        ' $0 is the script's own path, so the page it is handed is copied beside it into the same
        ' name plus ".out", which the final assert reads.
        File.WriteAllText(browser, "#!/bin/sh" & vbLf & "cat ""$1"" > ""$0.out""" & vbLf)
        ' Wait is True, so the script is executable before any step can start it.
        Shell("chmod +x """ & browser & """", AppWinStyle.Hide, True)
        bytUsedBrowser = 1 : strBrowserPath = browser
        Dim written As New List(Of String)
        Dim steps As Integer = 0
        Dim clicker As New Timer With {.Interval = 200}
        ' Both timers tick on the UI thread while ShowDialog's modal loop runs. The closer closes
        ' every form other than the two under test, so a report box can't hold up the clicker's
        ' next step.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If Not TypeOf f Is frmDaicyo AndAlso Not TypeOf f Is frmMain Then f.Close()
                                    Next
                                End Sub
        AddHandler clicker.Tick, Sub()
                                     steps += 1
                                     ' Item 1 (みかん) is checked in the same tick as the second 作成
                                     ' click, before it. The first click ran with nothing checked.
                                     If steps = 2 Then forms.frmMain.ListView1.Items(1).Checked = True
                                     If steps = 3 Then
                                         forms.frmDaicyo.cmdExplorer.PerformClick()
                                     ElseIf steps < 3 Then
                                         forms.frmDaicyo.cmd作成.PerformClick()
                                         ' The file is read straight after PerformClick, which
                                         ' returns only once the click handler has written
                                         ' dtemp.html.
                                         written.Add(File.ReadAllText(Path.Combine(strAppDataPath, "dtemp.html"), Text.Encoding.Default))
                                     Else
                                         clicker.Stop()
                                         ' Closing the dialog on the fourth tick is what lets the
                                         ' mnuDaicyo_Click call below return.
                                         forms.frmDaicyo.Close()
                                     End If
                                 End Sub
        clicker.Start()
        closer.Start()
        ' This call blocks in ShowDialog until the clicker closes frmDaicyo, so both timers must
        ' already be running.
        forms.frmMain.mnuDaicyo_Click(Nothing, EventArgs.Empty)
        closer.Stop()

        ' Splitting on the closing table tag gives one piece per ledger table, so pages(0) and
        ' pages(1) are the first and second pages.
        Dim pages() As String = written(0).Split({"</table>"}, StringSplitOptions.None)
        Assert.Equal({"pagebreak", "nobreak"}, Regex.Matches(written(0), "<table class=""(\w+)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray())
        Assert.Matches("りんご.*1,100.*\n.*みかん.*250.*\n.*- 1 -", pages(0))
        Assert.Matches("ぶどう.*3,300.*\n.*- 2 -", pages(1))
        Assert.DoesNotContain("ぶどう", pages(0))
        ' Three rows give exactly three matches of this barcode image tag across the whole ledger.
        Assert.Equal(3, Regex.Matches(written(0), "<img src=""BarCode/LB.bmp"" border=""0"" width=""4"" height=""30"">").Count)

        Assert.Contains("みかん", written(1))
        Assert.DoesNotContain("りんご", written(1))
        Assert.DoesNotContain("ぶどう", written(1))

        ' The browser script is started without waiting, so its output is polled for up to ten
        ' seconds until it is non-empty.
        Dim wait As Date = Now.AddSeconds(10)
        Do Until (File.Exists(browser & ".out") AndAlso New FileInfo(browser & ".out").Length > 0) OrElse Now > wait
            Threading.Thread.Sleep(100)
        Loop
        ' The page shown by cmdExplorer equals the second ledger, the one made from the checked
        ' row alone.
        Assert.Equal(written(1), File.ReadAllText(browser & ".out", Text.Encoding.Default))
    End Sub

End Class
