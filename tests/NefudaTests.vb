Imports System.Drawing
Imports System.Reflection
Imports System.Text.RegularExpressions

' frmNefuda as frmMain opens it: the cards from checked items, the preview and a saved design.
Public Class NefudaTests
    Inherits ProgramTest

    <Fact>
    Public Sub CheckedItemsMakeCardsPreviewAndDesignRoundTrip()
        ' A fresh start, so the sheet reads its settings from new registry values and data
        ' folders.
        HpcMakerCm.Tests.Driver.StartMain()
        Dim dir As String = strAppDataPath
        ' With a 10% tax, 198 becomes 217.8 and is shown as 217; 1,280 becomes 1,408 exactly.
        curTax = 0.1 : bytIndicate = 0 : bytKirisute = 0
        ' A sheet 5 cards across and 9 down offers 45 start positions in cmbStartPos.
        intCBunkatuW = 5 : intCBunkatuH = 9 : intCJanImageHeight = 40

        Dim main As frmMain = HpcMakerCm.My.MyProject.Forms.frmMain
        Dim form As frmNefuda = HpcMakerCm.My.MyProject.Forms.frmNefuda
        main.ListView1.Items.Clear()
        ' Only C-003 is left unchecked, so the third item should make no card.
        For Each row As String() In {({"A-001", "りんごジュース", "198", "", "4901234567894"}), ({"B-002", "みかん 1kg", "1,280", "", "4912345678904"}), ({"C-003", "ぶどう", "500", "", ""})}
            Dim item As ListViewItem = main.ListView1.Items.Add(CStr(main.ListView1.Items.Count + 1))
            item.SubItems.AddRange(row)
            item.Checked = row(0) <> "C-003"
        Next

        ' Five font rows as dlgFont leaves them, then other values before the design is opened again.
        Dim rowText As Func(Of Integer, String) = Function(n) String.Join("|", {"Name", "Size", "Style"}.Select(Function(p) form.Controls.Find("lblCFont" & p & "_" & n, True)(0).Text)) & "|" & form.Controls.Find("lblCAlign_" & n, True)(0).Text & "|" & form.Controls.Find("picCFontColor_" & n, True)(0).BackColor.ToArgb()
        Dim setRow As Action(Of Integer, String, String, String, String, Color) =
            Sub(n, name, size, style, align, colour)
                form.Controls.Find("lblCFontName_" & n, True)(0).Text = name
                form.Controls.Find("lblCFontSize_" & n, True)(0).Text = size
                form.Controls.Find("lblCFontStyle_" & n, True)(0).Text = style
                form.Controls.Find("lblCAlign_" & n, True)(0).Text = align
                form.Controls.Find("picCFontColor_" & n, True)(0).BackColor = colour
            End Sub
        Dim cdn As String = Path.Combine(dir, "design.cdn")
        Dim designName As FieldInfo = GetType(frmNefuda).GetField("strCDesignName", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim saved(4), opened(4) As String
        Dim messages As New List(Of String)
        Dim failure As Exception = Nothing
        Dim startPositions As Integer

        ' Every 100 ms, any modal window other than the sheet is closed and its title recorded;
        ' exactly one such message is expected.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                        If f.Modal AndAlso f IsNot form Then messages.Add(f.Text) : f.Close()
                                    Next
                                End Sub
        ' mnuCyoufu_Click below returns only when the sheet closes, so the steps run from this
        ' timer, once, inside that modal loop.
        Dim driver As New Timer With {.Interval = 300}
        AddHandler driver.Tick, Sub()
                                    driver.Stop()
                                    Try
                                        startPositions = form.cmbStartPos.Items.Count
                                        form.mnuDefaultA_Click(Nothing, EventArgs.Empty)
                                        ' Two cards for the first item and one for the second give
                                        ' the name counts and the three barcodes checked after the
                                        ' loop.
                                        form.NUDCCount_0.Value = 2
                                        form.NUDCCount_1.Value = 1
                                        form.cmd作成.PerformClick()
                                        form.TabControl1.SelectedIndex = 4

                                        For n As Integer = 0 To 4
                                            ' Each row differs in every field; for n = 2 the row
                                            ' is Font2, 12pt, 斜体, 右 and colour (80, 175, 40). Row
                                            ' 3 alone is in mm.
                                            setRow(n, "Font" & n, (10 + n) & If(n = 3, "mm", "pt"), {"通常", "太字", "斜体", "両方", "太字"}(n), {"左", "中央", "右", "左", "中央"}(n), Color.FromArgb(n * 40, 255 - n * 40, n * 20))
                                            saved(n) = rowText(n)
                                        Next
                                        ' The private design name gives mnuCSave_Click its file.
                                        designName.SetValue(form, cdn)
                                        form.mnuCSave_Click(Nothing, EventArgs.Empty)
                                        For n As Integer = 0 To 4
                                            ' The rows are overwritten, so that only ReadCDesign
                                            ' can bring the saved values back.
                                            setRow(n, "X", "99pt", "通常", "右", Color.White)
                                        Next
                                        GetType(frmNefuda).GetMethod("ReadCDesign", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, Nothing)
                                        For n As Integer = 0 To 4
                                            opened(n) = rowText(n)
                                        Next
                                    Catch ex As Exception
                                        ' An exception in the tick is kept and asserted after the
                                        ' loop ends.
                                        failure = ex
                                    Finally
                                        ' The design name is cleared and the sheet quit even on
                                        ' failure; without cmdQuit the modal call below would not
                                        ' return.
                                        designName.SetValue(form, "")
                                        form.cmdQuit.PerformClick()
                                    End Try
                                End Sub
        closer.Start()
        driver.Start()
        main.mnuCyoufu_Click(Nothing, EventArgs.Empty)
        closer.Stop()

        Assert.Null(failure)
        Assert.Equal(5 * 9, startPositions)
        Assert.Equal({"はいぱー値札作成 EX"}, messages.ToArray())
        Dim html As String = File.ReadAllText(Path.Combine(dir, "ctemp.html"))
        ' The page declares the charset its bytes are in.
        Dim bytes As Byte() = File.ReadAllBytes(Path.Combine(dir, "ctemp.html"))
        ' The page's bytes are read as ASCII just to find the declared charset, which then decodes
        ' them.
        Dim charset As String = Regex.Match(System.Text.Encoding.ASCII.GetString(bytes), "charset=([\w-]+)").Groups(1).Value
        Assert.Contains("りんごジュース", System.Text.Encoding.GetEncoding(charset).GetString(bytes))
        Assert.Equal(2, Regex.Matches(html, "りんごジュース").Count)
        Assert.Equal(1, Regex.Matches(html, "みかん 1kg").Count)
        Assert.DoesNotContain("ぶどう", html)
        ' The taxed prices follow a backslash: 217 on the two cards of the first item, 1,408 on
        ' the one card of the second.
        Assert.Equal(2, Regex.Matches(html, "\\217").Count)
        Assert.Equal(1, Regex.Matches(html, "\\1,408").Count)
        Assert.Equal(3, Regex.Matches(html, "BarCode/LB\.bmp").Count)
        ' The preview page shows its own sample item, not the list's.
        Assert.Contains("サンプル商品", File.ReadAllText(Path.Combine(dir, "cprev.html")))
        Assert.Equal(saved, opened)
    End Sub

    ' frmNefuda opened from frmMain's menu for one checked item; act runs on it, then it closes.
    ' Other windows are closed, but for the file dialogs that act answers itself.
    Private Sub WithCards(ByVal act As Action(Of frmNefuda))
        Driver.StartMain()
        Dim main As frmMain = HpcMakerCm.My.MyProject.Forms.frmMain
        Dim form As frmNefuda = HpcMakerCm.My.MyProject.Forms.frmNefuda
        main.ListView1.Items.Clear()
        ' One checked item; its card count is left for act to set.
        main.ListView1.Items.Add(New ListViewItem({"1", "A-001", "りんごジュース", "198", "", "4901234567894"})).Checked = True
        Dim clicker As New Timer With {.Interval = 200}
        AddHandler clicker.Tick, Sub()
                                    clicker.Stop()
                                    Try
                                        act(form)
                                    Finally
                                        form.cmdQuit.PerformClick()
                                    End Try
                                End Sub
        clicker.Start()
        ' The file dialog's inner form is left for AnswerOnce, which answers it on its own timer.
        Using Driver.Watch(Sub(f) If f.Modal AndAlso f IsNot form AndAlso f IsNot DialogField(form.OpenFileDialog1, "form") Then f.Close())
            main.mnuCyoufu_Click(Nothing, EventArgs.Empty)
        End Using
    End Sub

    ' With 縦横比を保つ, a height typed into its box sets the logo's width, and a second logo of
    ' another shape then takes its own size.
    <Fact>
    Public Sub TheLogosHeightDrivesItsWidthWhenTheRatioIsKept()
        Dim sizes As New List(Of Decimal)
        WithCards(Sub(form)
                      ' ロゴ.gif is 40 × 20, a 2:1 shape, and 四角.gif 30 × 30.
                      Driver.PutLogo()
                      Using square As New Drawing.Bitmap(30, 30)
                          square.Save(Path.Combine(strMyDocPath, "四角.gif"), Drawing.Imaging.ImageFormat.Gif)
                      End Using
                      form.TabControl1.SelectedIndex = 3
                      form.CheckLogo.Checked = True
                      ' frmMain and the sheet are kept open while the file dialog is answered.
                      Using Driver.AnswerOnce(form.OpenFileDialog1, "ロゴ.gif", HpcMakerCm.My.MyProject.Forms.frmMain, form)
                          form.cmdCLogo.PerformClick()
                      End Using
                      form.Check比率.Checked = True
                      ' The height box holds the focus, as when a value is typed into it.
                      form.NUDLogoHeight.Focus()
                      ' Height 10 at the 2:1 ratio gives width 20.
                      form.NUDLogoHeight.Value = 10
                      sizes.Add(form.NUDLogoWidth.Value)
                      Using Driver.AnswerOnce(form.OpenFileDialog1, "四角.gif", HpcMakerCm.My.MyProject.Forms.frmMain, form)
                          ' The square logo's own size, 30 by 30, replaces the sizes set for the
                          ' first logo.
                          form.cmdCLogo.PerformClick()
                      End Using
                      sizes.AddRange({form.NUDLogoWidth.Value, form.NUDLogoHeight.Value})
                  End Sub)
        Assert.Equal({20D, 30D, 30D}, sizes.ToArray())
    End Sub

    <Fact>
    Public Sub OneCardAPageWritesEveryCard()
        WithCards(Sub(form)
                      ' With one card a page and 300 cards, the item's name should appear 300
                      ' times in ctemp.html.
                      form.cmbCountW.Text = "1" : form.cmbCountH.Text = "1"
                      form.NUDCCount_0.Value = 300
                      form.cmd作成.PerformClick()
                  End Sub)
        Assert.Equal(300, Regex.Matches(File.ReadAllText(Path.Combine(strAppDataPath, "ctemp.html")), "りんごジュース").Count)
    End Sub

    ' Opened again for fewer checked items, the sheet offers no counter for the items left out.
    <Fact>
    Public Sub ASecondOpeningForFewerItemsShutsTheirCounters()
        Driver.StartMain()
        Dim main As frmMain = HpcMakerCm.My.MyProject.Forms.frmMain
        Dim form As frmNefuda = HpcMakerCm.My.MyProject.Forms.frmNefuda
        main.ListView1.Items.Clear()
        main.ListView1.Items.Add(New ListViewItem({"1", "A-001", "りんご", "198", "", ""})).Checked = True
        main.ListView1.Items.Add(New ListViewItem({"2", "B-002", "みかん", "298", "", ""})).Checked = True
        Dim slot As New List(Of Object)
        ' First both items are checked, then only the first; the same default sheet opens both
        ' times.
        For Each both As Boolean In {True, False}
            main.ListView1.Items(1).Checked = both
            Dim clicker As New Timer With {.Interval = 200}
            AddHandler clicker.Tick, Sub()
                                        clicker.Stop()
                                        slot.Add(form.NUDCCount_1.Enabled) : slot.Add(form.lblHinban_1.Text) : slot.Add(form.NUDCCount_1.Value)
                                        ' The 2 set here is not expected back on the second
                                        ' opening, whose counter reads 0.
                                        If both Then form.NUDCCount_1.Value = 2
                                        form.cmdQuit.PerformClick()
                                    End Sub
            clicker.Start()
            main.mnuCyoufu_Click(Nothing, EventArgs.Empty)
        Next
        ' Second opening: counter disabled, its label empty and its value 0.
        Assert.Equal(New Object() {True, "B-002", 0D, False, "", 0D}, slot.ToArray())
    End Sub

End Class
