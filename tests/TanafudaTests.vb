' frmTanafuda as frmMain opens it (mnuTanafuda_Click, ShowDialog): 作成 writes temp.html of the
' list's items, the preview tab writes tempprev.html, and a design saved as .hdn opens again.
' Timers press the buttons, answer the file dialogs and close the report boxes.
Public Class TanafudaTests
    Inherits ProgramTest

    ''' <summary>
    ''' mnuTanafuda_Click shows frmTanafuda modally, so this call blocks. Both timers tick on that
    ''' dialog's message loop: clicker does one step per tick, and closer answers or closes every
    ''' other window. The assertions run only after the fourth tick closes the form.
    ''' </summary>
    <Fact>
    Public Sub CreatePreviewAndADesignSavedAndOpenedAgain()
        Dim forms = HpcMakerCm.My.MyProject.Forms
        Driver.StartMain()
        ' The list is replaced by three rows. Their price column gives the taxed figures asserted
        ' below, and their last column holds two 13-digit codes and one 8-digit code.
        With forms.frmMain.ListView1.Items
            .Clear()
            .Add(New ListViewItem({"1", "A-1", "りんご", "1100", "赤", "4901234567894"}))
            .Add(New ListViewItem({"2", "B-2", "みかん", "250", "", "49123456"}))
            .Add(New ListViewItem({"3", "C-3", "ぶどう", "3300", "", "4567891234540"}))
        End With
        ' The same full path is typed into both the save and the open dialog, so the design
        ' written in step 3 is the one read back.
        Dim hdn As String = Path.Combine(strAppDataPath, "棚札.hdn")
        ' These are filled inside the ticks and read only after mnuTanafuda_Click returns.
        Dim page As String = "", preview As String = "", startPositions As Integer
        Dim reset, reopened As Object() : reset = Nothing : reopened = Nothing
        ' Snapshot of fourteen design settings, in the order of the expected arrays at the end.
        ' Values keep their types (Decimal from the NumericUpDowns, Integer from SelectedIndex,
        ' Boolean from the checks), so the expected arrays use 0D, 60D and so on to compare equal.
        Dim design = Function(t As frmTanafuda) New Object() {t.cmbCountW.Text, t.cmbCountH.Text, t.CheckHeader.Checked,
            t.cmbBorderStyle.Text, t.NUDBorderWidth.Value, t.NUDCardWidth.Value, t.NUDPaddingLeft.Value, t.ComboBox税込.SelectedIndex,
            t.Option税表示_4.Checked, t.cmbYMark.Text, t.OptionStyle_1.Checked, t.cmbJanImageHeight.Text, t.lblFontSize_Kingaku.Text, t.txtSale.Text}

        ' Runs every 100 ms, twice as often as clicker, and ticks inside the nested loops of
        ' dialogs that a clicker step opens, such as the design save and open dialogs and the
        ' report boxes.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    Dim t = forms.frmTanafuda
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        ' The two program windows are skipped; any other open form
                                        ' was raised by a step.
                                        If TypeOf f Is frmTanafuda OrElse TypeOf f Is frmMain Then Continue For
                                        ' A window counts as a file dialog when it is the object
                                        ' DialogField yields for that dialog's "form"; any other
                                        ' window, such as a report box, is closed.
                                        Dim d As FileDialog = If(f Is DialogField(t.SaveFileDialog1, "form"), t.SaveFileDialog1,
                                                              If(f Is DialogField(t.OpenFileDialog1, "form"), CType(t.OpenFileDialog1, FileDialog), Nothing))
                                        If d Is Nothing Then
                                            f.Close()
                                        Else
                                            ' Filling the name box with the full path and pressing
                                            ' its open/save button completes the dialog and
                                            ' returns control to the step that opened it.
                                            CType(DialogField(d, "fileNameComboBox"), ComboBox).Text = hdn
                                            CType(DialogField(d, "openSaveButton"), Button).PerformClick()
                                        End If
                                    Next
                                End Sub
        ' Counts clicker ticks; each tick runs one step, so the file a step writes is read before
        ' the next step changes the form.
        Dim steps As Integer = 0
        Dim clicker As New Timer With {.Interval = 200}
        AddHandler clicker.Tick, Sub()
                                     Dim t = forms.frmTanafuda
                                     steps += 1
                                     Select Case steps
                                         Case 1
                                             ' Read before 作成 and asserted as 12 below, the same
                                             ' as the 3 × 4 cards of the default layout recorded
                                             ' in reset.
                                             startPositions = t.cmbStartPos.Items.Count
                                             t.cmd作成.PerformClick()
                                             ' temp.html is read right after the click, while it
                                             ' holds this step's output, decoded with
                                             ' Encoding.Default like every page in this class.
                                             page = File.ReadAllText(Path.Combine(strAppDataPath, "temp.html"), Text.Encoding.Default)
                                         Case 2
                                             ' Selecting tab 6 writes tempprev.html, which is read
                                             ' next.
                                             t.TabControl1.SelectedIndex = 6
                                             preview = File.ReadAllText(Path.Combine(strAppDataPath, "tempprev.html"), Text.Encoding.Default)
                                         Case 3
                                             ' Each setting gets a value different from its
                                             ' default, so reopened can match only if every one
                                             ' went into the file and came back.
                                             t.cmbCountW.Text = "2" : t.cmbCountH.Text = "8" : t.CheckHeader.Checked = True : t.txtSale.Text = "TOKKA"
                                             t.cmbBorderStyle.Text = "点線" : t.NUDBorderWidth.Value = 3 : t.NUDCardWidth.Value = 80 : t.NUDPaddingLeft.Value = 5
                                             t.ComboBox税込.SelectedIndex = 0 : t.Option税表示_4.Checked = True : t.cmbYMark.Text = "「円」を付ける"
                                             t.OptionStyle_1.Checked = True : t.cmbJanImageHeight.Text = "25" : t.lblFontSize_Kingaku.Text = "9mm"
                                             ' Save As raises the save dialog, which closer
                                             ' answers with hdn.
                                             t.mnuDsgnSaveAs_Click(Nothing, EventArgs.Empty)
                                             ' Resetting to defaults between the save and the open
                                             ' means reopened cannot come from the form's current
                                             ' state; reset records that the defaults took effect.
                                             t.mnuDafaultAll_Click(Nothing, EventArgs.Empty)
                                             reset = design(t)
                                             t.mnuDsgnOpen_Click(Nothing, EventArgs.Empty)
                                             reopened = design(t)
                                         ' On the fourth tick, stopping clicker before closing
                                         ' keeps it from ticking again, and closing frmTanafuda
                                         ' ends ShowDialog so mnuTanafuda_Click returns.
                                         Case Else
                                             clicker.Stop()
                                             t.Close()
                                     End Select
                                 End Sub
        clicker.Start()
        closer.Start()
        forms.frmMain.mnuTanafuda_Click(Nothing, EventArgs.Empty)
        closer.Stop()

        Assert.Equal(12, startPositions)
        ' Prices with 10% tax (Zeikomi=1), the net price under them, and each item's barcode.
        Assert.Matches("(?s)りんご.*1,210.*\(本体価格 1,100円\).*みかん.*275.*ぶどう.*3,630.*\(本体価格 3,300円\)", page)
        ' Splitting on the image tag gives one piece more than its occurrences, so 3 means one
        ' such tag per item.
        Assert.Equal(3, page.Split({"<img src=""BarCode/LB.bmp"""}, StringSplitOptions.None).Length - 1)
        ' The 8-digit code appears as its own cell spanning three columns.
        Assert.Contains("<td class=""area6"" colspan=""3"">49123456</td>", page)
        ' The preview carries the third item's 13-digit code.
        Assert.Contains("4567891234540", preview)

        ' Defaults after mnuDafaultAll, in design's order: a 3 × 4 layout, no header, border width
        ' 0, card width 60, tax index 1, barcode height 40, amount font 34pt and SALE.
        Assert.Equal(New Object() {"3", "4", False, "(枠飾りなし)", 0D, 60D, 2D, 1, False, "「\」を付ける", False, "40", "34pt", "SALE"}, reset)
        ' Exactly the step-3 values, so each of the fourteen settings survived the save and the
        ' open.
        Assert.Equal(New Object() {"2", "8", True, "点線", 3D, 80D, 5D, 0, True, "「円」を付ける", True, "25", "9mm", "TOKKA"}, reopened)
        ' After a successful open the title names the design file; in
        ' ADesignThatDoesNotLoadCanNotBeSavedOverItsFile it does not.
        Assert.Equal("棚札作成ツール [棚札.hdn]", forms.frmTanafuda.Text)
    End Sub

    ' 参照 opens in the data folder; an image chosen there by its name alone becomes the logo.
    <Fact>
    Public Sub ALogoChosenInTheDataFolderLoads()
        Dim forms = HpcMakerCm.My.MyProject.Forms
        Driver.StartMain()
        forms.frmMain.ListView1.Items.Add(New ListViewItem({"1", "A-1", "りんご", "1100", "", ""}))
        ' PutLogo runs before the form opens, so the image is in place when the dialog is
        ' answered.
        Driver.PutLogo()
        Dim loaded As Object() = Nothing
        Dim clicker As New Timer With {.Interval = 200}
        ' The tick stops its timer first, so its work runs once even though the logo dialog opened
        ' inside it keeps the message loop turning.
        AddHandler clicker.Tick, Sub()
                                     clicker.Stop()
                                     Dim t = forms.frmTanafuda
                                     ' Tab 5 holds the logo controls, and CheckLogo is checked
                                     ' before 参照 is pressed.
                                     t.TabControl1.SelectedIndex = 5
                                     t.CheckLogo.Checked = True
                                     t.cmdLogoName.PerformClick()
                                     ' Captured before Close: whether an image loaded, and the
                                     ' width and height the size boxes took from it.
                                     loaded = {t.ImageLogo.Image IsNot Nothing, t.NUDLogoWidth.Value, t.NUDLogoHeight.Value}
                                     t.Close()
                                 End Sub
        clicker.Start()
        ' The open dialog is answered once with the bare name ロゴ.gif. The Using scope limits that
        ' to this menu call, which returns when the tick closes the form.
        Using Driver.AnswerOnce(forms.frmTanafuda.OpenFileDialog1, "ロゴ.gif", forms.frmMain, forms.frmTanafuda)
            forms.frmMain.mnuTanafuda_Click(Nothing, EventArgs.Empty)
        End Using

        Assert.Equal(New Object() {True, 40D, 20D}, loaded)
    End Sub

    ' frmTanafuda opened from frmMain's menu on the given rows; act runs on it, then it closes.
    ' Message boxes are closed (a question answered No); file dialogs are left to act.
    Private Sub WithTags(ByVal rows As IEnumerable(Of String()), ByVal act As Action(Of frmTanafuda))
        Dim forms = HpcMakerCm.My.MyProject.Forms
        Driver.StartMain()
        forms.frmMain.ListView1.Items.Clear()
        For Each row As String() In rows
            forms.frmMain.ListView1.Items.Add(New ListViewItem(row))
        Next
        ' Taken before the menu call and used both by the tick and by the watcher's filter.
        Dim t As frmTanafuda = forms.frmTanafuda
        Dim clicker As New Timer With {.Interval = 200}
        AddHandler clicker.Tick, Sub()
                                     ' A single tick: act runs once, and Finally closes t even if
                                     ' act throws, so the modal call ends.
                                     clicker.Stop()
                                     Try
                                         act(t)
                                     Finally
                                         t.Close()
                                     End Try
                                 End Sub
        clicker.Start()
        ' Every other modal window gets No pressed. t and its open file dialog are left alone, so
        ' an act that uses AnswerOnce can complete that dialog.
        Using Driver.Watch(Sub(f) If f.Modal AndAlso f IsNot t AndAlso f IsNot DialogField(t.OpenFileDialog1, "form") Then Driver.Press(f, "No"))
            forms.frmMain.mnuTanafuda_Click(Nothing, EventArgs.Empty)
        End Using
    End Sub

    ' Shown tax-excluded (税抜) from the list's tax-included prices, the tax is the price less its
    ' body price: 110 at 10% is 100 + 10, on the tags of unchecked and checked rows, and the
    ' preview's sample 2,350 is 2,137 + 213; with either mark, 円 or \.
    <Fact>
    Public Sub TheTaxOfATaxIncludedPriceIsThePriceLessItsBody()
        Dim pages As New List(Of String)
        WithTags({({"1", "A-1", "りんご", "110", "", ""})},
                 Sub(t)
                     ' The module-level tax settings are set inside act, once frmTanafuda is open
                     ' and before any page is made.
                     curTax = 0.1 : bytIndicate = 1 : bytKirisute = 0
                     t.ComboBox税込.SelectedIndex = 0
                     ' Four pages in this order: unchecked with 円, unchecked with \, checked with
                     ' 円, checked with \. Then come two previews, 円 then \.
                     For Each checkedRow As Boolean In {False, True}
                         HpcMakerCm.My.MyProject.Forms.frmMain.ListView1.Items(0).Checked = checkedRow
                         For Each mark As RadioButton In {t.RadioButton1, t.RadioButton2}
                             mark.Checked = True
                             t.cmd作成.PerformClick()
                             pages.Add(File.ReadAllText(Path.Combine(strAppDataPath, "temp.html"), Text.Encoding.Default))
                         Next
                     Next
                     For Each mark As RadioButton In {t.RadioButton1, t.RadioButton2}
                         mark.Checked = True
                         ' Leaving tab 6 and selecting it again makes the index change, so
                         ' tempprev.html is written anew for each mark.
                         t.TabControl1.SelectedIndex = 0
                         t.TabControl1.SelectedIndex = 6
                         pages.Add(File.ReadAllText(Path.Combine(strAppDataPath, "tempprev.html"), Text.Encoding.Default))
                     Next
                 End Sub)
        ' 2 × 2 pages from 作成 plus 2 previews.
        Assert.Equal(6, pages.Count)
        For Each i As Integer In {0, 2}
            ' 110 at 10% is 110 ÷ 1.1 = 100 body, so the tax is 110 − 100 = 10, whether the row is
            ' checked or not.
            Assert.Contains("＋消費税 10% 10円", pages(i))
            ' The < after 10 makes the amount end there, so a figure such as \100 would not pass.
            Assert.Contains("＋消費税 10% \10<", pages(i + 1))
        Next
        ' 2,350 ÷ 1.1 is 2,136.36…; the body shown is 2,137, and the tax is the remainder, 2,350 −
        ' 2,137 = 213.
        Assert.Contains("＋消費税 10% 213円", pages(4))
        Assert.Contains("＋消費税 10% \213", pages(5))
    End Sub

    ' One card a page: each of 300 items gets its card.
    <Fact>
    Public Sub OneCardAPageWritesEveryCard()
        WithTags(Enumerable.Range(1, 300).Select(Function(n) New String() {CStr(n), "A-" & n, "りんご", "100", "", ""}),
                 Sub(t)
                     ' A 1 × 1 layout puts each item on its own page.
                     t.cmbCountW.Text = "1" : t.cmbCountH.Text = "1"
                     t.cmd作成.PerformClick()
                 End Sub)
        ' Splitting on the name gives one piece more than its occurrences, so the count of 300
        ' matches one appearance of the name per card.
        Assert.Equal(300, File.ReadAllText(Path.Combine(strAppDataPath, "temp.html"), Text.Encoding.Default).Split({"りんご"}, StringSplitOptions.None).Length - 1)
    End Sub

    ' A design file that doesn't load leaves the design unnamed, so no later change can be saved
    ' over that file.
    <Fact>
    Public Sub ADesignThatDoesNotLoadCanNotBeSavedOverItsFile()
        Dim hdn As String = Path.Combine(strMyDocPath, "壊れた.hdn")
        Dim state As Object() = Nothing
        WithTags({({"1", "A-1", "りんご", "110", "", ""})},
                 Sub(t)
                     ' An empty file, written after the form has opened, is the design that fails
                     ' to load.
                     File.WriteAllText(hdn, "")
                     ' Only the bare name is typed, so the dialog must open in strMyDocPath, where
                     ' the file was written.
                     Using Driver.AnswerOnce(t.OpenFileDialog1, "壊れた.hdn", HpcMakerCm.My.MyProject.Forms.frmMain, t)
                         t.mnuDsgnOpen_Click(Nothing, EventArgs.Empty)
                     End Using
                     ' A change is followed by mnuOperate_Click, after which the title and the
                     ' Save item are read.
                     t.NUDCardWidth.Value = 70
                     t.mnuOperate_Click(Nothing, EventArgs.Empty)
                     state = {t.Text, t.mnuDsgnSave.Enabled}
                 End Sub)
        ' The title carries no file name, and Save stays disabled.
        Assert.Equal(New Object() {"棚札作成ツール", False}, state)
        ' The file is still empty, so nothing was written over it.
        Assert.Equal("", File.ReadAllText(hdn))
    End Sub

    ' With 縦横比を保つ, a second logo of another shape takes its own size.
    <Fact>
    Public Sub ASecondLogoTakesItsOwnSizeWhenTheRatioIsKept()
        Dim size As Object() = Nothing
        WithTags({({"1", "A-1", "りんご", "110", "", ""})},
                 Sub(t)
                     Driver.PutLogo()
                     ' A 30 × 30 square, a different shape from the first logo, is saved beside
                     ' it.
                     Using square As New Drawing.Bitmap(30, 30)
                         square.Save(Path.Combine(strMyDocPath, "四角.gif"), Drawing.Imaging.ImageFormat.Gif)
                     End Using
                     t.TabControl1.SelectedIndex = 5
                     t.CheckLogo.Checked = True
                     ' Check比率 is set after each load. On the second pass it is already checked,
                     ' so the size must come from the new image rather than from a change of that
                     ' box.
                     For Each logo As String In {"ロゴ.gif", "四角.gif"}
                         Using Driver.AnswerOnce(t.OpenFileDialog1, logo, HpcMakerCm.My.MyProject.Forms.frmMain, t)
                             t.cmdLogoName.PerformClick()
                         End Using
                         t.Check比率.Checked = True
                     Next
                     size = {t.NUDLogoWidth.Value, t.NUDLogoHeight.Value}
                 End Sub)
        ' 30 by 30 is the square's own size, not one scaled from the first logo.
        Assert.Equal(New Object() {30D, 30D}, size)
    End Sub

End Class
