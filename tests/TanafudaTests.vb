' frmTanafuda as frmMain opens it (mnuTanafuda_Click, ShowDialog): 作成 writes temp.html of the
' list's items, the preview tab writes tempprev.html, and a design saved as .hdn opens again.
' Timers press the buttons, answer the file dialogs and close the report boxes.
Public Class TanafudaTests
    Inherits ProgramTest

    <Fact>
    Public Sub CreatePreviewAndADesignSavedAndOpenedAgain()
        Dim forms = HpcMakerCm.My.MyProject.Forms
        Driver.StartMain()
        With forms.frmMain.ListView1.Items
            .Clear()
            .Add(New ListViewItem({"1", "A-1", "りんご", "1100", "赤", "4901234567894"}))
            .Add(New ListViewItem({"2", "B-2", "みかん", "250", "", "49123456"}))
            .Add(New ListViewItem({"3", "C-3", "ぶどう", "3300", "", "4567891234540"}))
        End With
        Dim hdn As String = Path.Combine(strAppDataPath, "棚札.hdn")
        Dim page As String = "", preview As String = "", startPositions As Integer
        Dim reset, reopened As Object() : reset = Nothing : reopened = Nothing
        Dim design = Function(t As frmTanafuda) New Object() {t.cmbCountW.Text, t.cmbCountH.Text, t.CheckHeader.Checked,
            t.cmbBorderStyle.Text, t.NUDBorderWidth.Value, t.NUDCardWidth.Value, t.NUDPaddingLeft.Value, t.ComboBox税込.SelectedIndex,
            t.Option税表示_4.Checked, t.cmbYMark.Text, t.OptionStyle_1.Checked, t.cmbJanImageHeight.Text, t.lblFontSize_Kingaku.Text, t.txtSale.Text}

        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    Dim t = forms.frmTanafuda
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If TypeOf f Is frmTanafuda OrElse TypeOf f Is frmMain Then Continue For
                                        Dim d As FileDialog = If(f Is DialogField(t.SaveFileDialog1, "form"), t.SaveFileDialog1,
                                                              If(f Is DialogField(t.OpenFileDialog1, "form"), CType(t.OpenFileDialog1, FileDialog), Nothing))
                                        If d Is Nothing Then
                                            f.Close()
                                        Else
                                            CType(DialogField(d, "fileNameComboBox"), ComboBox).Text = hdn
                                            CType(DialogField(d, "openSaveButton"), Button).PerformClick()
                                        End If
                                    Next
                                End Sub
        Dim steps As Integer = 0
        Dim clicker As New Timer With {.Interval = 200}
        AddHandler clicker.Tick, Sub()
                                     Dim t = forms.frmTanafuda
                                     steps += 1
                                     Select Case steps
                                         Case 1
                                             startPositions = t.cmbStartPos.Items.Count
                                             t.cmd作成.PerformClick()
                                             page = File.ReadAllText(Path.Combine(strAppDataPath, "temp.html"), Text.Encoding.Default)
                                         Case 2
                                             t.TabControl1.SelectedIndex = 6
                                             preview = File.ReadAllText(Path.Combine(strAppDataPath, "tempprev.html"), Text.Encoding.Default)
                                         Case 3
                                             t.cmbCountW.Text = "2" : t.cmbCountH.Text = "8" : t.CheckHeader.Checked = True : t.txtSale.Text = "TOKKA"
                                             t.cmbBorderStyle.Text = "点線" : t.NUDBorderWidth.Value = 3 : t.NUDCardWidth.Value = 80 : t.NUDPaddingLeft.Value = 5
                                             t.ComboBox税込.SelectedIndex = 0 : t.Option税表示_4.Checked = True : t.cmbYMark.Text = "「円」を付ける"
                                             t.OptionStyle_1.Checked = True : t.cmbJanImageHeight.Text = "25" : t.lblFontSize_Kingaku.Text = "9mm"
                                             t.mnuDsgnSaveAs_Click(Nothing, EventArgs.Empty)
                                             t.mnuDafaultAll_Click(Nothing, EventArgs.Empty)
                                             reset = design(t)
                                             t.mnuDsgnOpen_Click(Nothing, EventArgs.Empty)
                                             reopened = design(t)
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
        Assert.Equal(3, page.Split({"<img src=""BarCode/LB.bmp"""}, StringSplitOptions.None).Length - 1)
        Assert.Contains("<td class=""area6"" colspan=""3"">49123456</td>", page)
        Assert.Contains("4567891234540", preview)

        Assert.Equal(New Object() {"3", "4", False, "(枠飾りなし)", 0D, 60D, 2D, 1, False, "「\」を付ける", False, "40", "34pt", "SALE"}, reset)
        Assert.Equal(New Object() {"2", "8", True, "点線", 3D, 80D, 5D, 0, True, "「円」を付ける", True, "25", "9mm", "TOKKA"}, reopened)
        Assert.Equal("棚札作成ツール [棚札.hdn]", forms.frmTanafuda.Text)
    End Sub

    ' 参照 opens in the data folder; an image chosen there by its name alone becomes the logo.
    <Fact>
    Public Sub ALogoChosenInTheDataFolderLoads()
        Dim forms = HpcMakerCm.My.MyProject.Forms
        Driver.StartMain()
        forms.frmMain.ListView1.Items.Add(New ListViewItem({"1", "A-1", "りんご", "1100", "", ""}))
        Driver.PutLogo()
        Dim loaded As Object() = Nothing
        Dim clicker As New Timer With {.Interval = 200}
        AddHandler clicker.Tick, Sub()
                                     clicker.Stop()
                                     Dim t = forms.frmTanafuda
                                     t.TabControl1.SelectedIndex = 5
                                     t.CheckLogo.Checked = True
                                     t.cmdLogoName.PerformClick()
                                     loaded = {t.ImageLogo.Image IsNot Nothing, t.NUDLogoWidth.Value, t.NUDLogoHeight.Value}
                                     t.Close()
                                 End Sub
        clicker.Start()
        Using Driver.AnswerOnce(forms.frmTanafuda.OpenFileDialog1, "ロゴ.gif", forms.frmMain, forms.frmTanafuda)
            forms.frmMain.mnuTanafuda_Click(Nothing, EventArgs.Empty)
        End Using

        Assert.Equal(New Object() {True, 40D, 20D}, loaded)
    End Sub

End Class
