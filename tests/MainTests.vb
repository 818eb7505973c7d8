' frmMain's own jobs: 登録 puts an item in the list with its price grouped and its JAN code's
' check digit; 名前を付けて保存 writes the CSV and 開く reads it back.
Public Class MainTests
    Inherits ProgramTest

    <Fact>
    Public Sub RegisteredItemIsSavedAndOpenedAgain()
        Dim main As frmMain = Driver.StartMain()
        bytIndicate = 0
        main.txt品番.Text = "Z-9"
        main.txt商品名.Text = "緑茶 500ml"
        main.txt本体価格.Text = "1200"
        main.txtBarCode.Text = "490123456789"
        main.mnuPutData_Click(Nothing, EventArgs.Empty)
        Dim row As Func(Of String()) = Function() main.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray()
        Assert.Equal({"1", "Z-9", "緑茶 500ml", "1,200", "", "4901234567894"}, row())

        ' The file dialogs take the name typed into them.
        Dim csv As String = Path.Combine(strMyDocPath, "お茶.csv")
        Using Driver.Watch(Sub(f)
                               If f.Text = main.SaveFileDialog1.Title OrElse f.Text = main.OpenFileDialog1.Title Then
                                   f.ActiveControl.Text = csv
                                   f.AcceptButton.PerformClick()
                               End If
                           End Sub)
            main.mnuSaveAs_Click(Nothing, EventArgs.Empty)
            Assert.Equal("""Z-9"",""緑茶 500ml"",1200,"""",""4901234567894B""", File.ReadAllLines(csv).Single())
            main.ListView1.Items.Clear()
            main.mnuOpen_Click(Nothing, EventArgs.Empty)
        End Using
        Assert.Equal({"1", "Z-9", "緑茶 500ml", "1,200", "", "4901234567894"}, row())
        Assert.Equal("はいぱー値札作成 64 [お茶.csv]", main.Text)
    End Sub

    ' A list of three items in the file's order: C-3, A-1, B-2.
    Private Function OpenFruit(ByVal main As frmMain) As String()()
        Dim csv As String = Path.Combine(strMyDocPath, "果物.csv")
        File.WriteAllLines(csv, {"""C-3"",""ぶどう"",300,"""",""B""", """A-1"",""りんご"",100,"""",""B""", """B-2"",""みかん"",200,"""",""B"""})
        Using Driver.Watch(Sub(f)
                               If f.Text = main.OpenFileDialog1.Title Then
                                   f.ActiveControl.Text = csv
                                   f.AcceptButton.PerformClick()
                               ElseIf f.Modal Then
                                   f.Close()
                               End If
                           End Sub)
            main.mnuOpen_Click(Nothing, EventArgs.Empty)
        End Using
        Return Driver.Rows(main)
    End Function

    ' The question that act asks is answered Yes, the button that doesn't cancel.
    Private Sub Answer(ByVal act As Action)
        Using Driver.Watch(Sub(f)
                               If Not f.Modal Then Exit Sub
                               Dim yes As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b IsNot f.CancelButton)
                               If yes Is Nothing Then f.Close() Else yes.PerformClick()
                           End Sub)
            act()
        End Using
    End Sub

    <Fact>
    Public Sub AHeaderClickSortsOnceAndTheNextListIsReadWhole()
        Dim main As frmMain = Driver.StartMain()
        OpenFruit(main)
        GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.ListView1, {New ColumnClickEventArgs(1)})
        Assert.Equal({"A-1", "B-2", "C-3"}, Driver.Rows(main).Select(Function(r) r(1)).ToArray())

        Assert.Equal({New String() {"1", "C-3", "ぶどう", "300", "", ""}, New String() {"2", "A-1", "りんご", "100", "", ""}, New String() {"3", "B-2", "みかん", "200", "", ""}}, OpenFruit(main))
    End Sub

    ' ↑ and ↓ carry the focus with the moved item, so 削除 and 登録 act on it.
    <Fact>
    Public Sub AMovedItemIsTheOneDeletedOrOverwritten()
        Dim main As frmMain = Driver.StartMain()
        OpenFruit(main)
        main.ListView1.Items(1).Selected = True : main.ListView1.Items(1).Focused = True
        main.cmdUp.PerformClick()
        Answer(Sub() main.cmdDelete.PerformClick())
        Assert.Equal({"C-3", "B-2"}, Driver.Rows(main).Select(Function(r) r(1)).ToArray())

        main.ListView1.Items(0).Selected = True : main.ListView1.Items(0).Focused = True
        main.mnuDown_Click(Nothing, EventArgs.Empty)
        bytIndicate = 0
        main.txt品番.Text = "C-4" : main.txt商品名.Text = "巨峰" : main.txt本体価格.Text = "400" : main.txtBarCode.Text = ""
        Answer(Sub() main.mnuPutData_Click(Nothing, EventArgs.Empty))
        Assert.Equal({"B-2", "C-4"}, Driver.Rows(main).Select(Function(r) r(1)).ToArray())
    End Sub

    ' 検索 on a list where no row has the focus: the dialog opens, and closing it gives the menu
    ' item back.
    <Fact>
    Public Sub SearchOpensAndClosesWithNoRowFocused()
        Dim main As frmMain = Driver.StartMain()
        OpenFruit(main)
        main.ListView1.FocusedItem.Focused = False
        Assert.Null(main.ListView1.FocusedItem)
        Dim boxes As New List(Of String)
        Using Driver.Watch(Sub(f) If f.Modal Then boxes.Add(f.Text) : f.Close())
            main.mnuFind_Click(Nothing, EventArgs.Empty)
            Assert.True(HpcMakerCm.My.MyProject.Forms.dlgSearch.Visible)
            HpcMakerCm.My.MyProject.Forms.dlgSearch.Close()
            Application.DoEvents()
        End Using
        Assert.Empty(boxes)
        Assert.True(main.mnuFind.Enabled)
    End Sub

    ' A changed list stays changed until its file is written: 新規 answered 保存 with the file
    ' dialog then cancelled, and 上書き保存 to a folder that is gone, both keep the change.
    <Fact>
    Public Sub AChangeStaysUnsavedUntilTheFileIsWritten()
        Dim main As frmMain = Driver.StartMain()
        Dim folder As String = Path.Combine(strMyDocPath, "棚")
        Directory.CreateDirectory(folder)
        bytIndicate = 0
        main.txt品番.Text = "Z-9" : main.txt商品名.Text = "緑茶" : main.txt本体価格.Text = "120" : main.txtBarCode.Text = ""
        main.mnuPutData_Click(Nothing, EventArgs.Empty)
        Dim boxes As New List(Of String)
        Dim cancel As Boolean = True
        Using Driver.Watch(Sub(f)
                               If f.Text = main.SaveFileDialog1.Title AndAlso cancel Then
                                   f.Close()
                               ElseIf f.Text = main.SaveFileDialog1.Title Then
                                   f.ActiveControl.Text = Path.Combine(folder, "お茶.csv")
                                   f.AcceptButton.PerformClick()
                               ElseIf f.Modal Then
                                   boxes.Add(f.Text)
                                   Driver.Press(f, "Yes")
                               End If
                           End Sub)
            main.mnuNew_Click(Nothing, EventArgs.Empty)
            Assert.Equal({"変更保存の確認"}, boxes.ToArray())
            Assert.True(blnChanged)
            Assert.Equal(1, main.ListView1.Items.Count)

            cancel = False
            main.mnuSaveAs_Click(Nothing, EventArgs.Empty)
            Directory.Delete(folder, True)
            main.ListView1.Items(0).Selected = True : main.ListView1.Items(0).Focused = True
            main.txt本体価格.Text = "150"
            main.mnuPutData_Click(Nothing, EventArgs.Empty)
            Assert.True(blnChanged)
            main.mnuSave_Click(Nothing, EventArgs.Empty)
        End Using
        Assert.True(blnChanged)
    End Sub

    ' A JAN height in the settings that is not a number falls back to 40, and the settings after
    ' it are still read.
    <Fact>
    Public Sub ASettingThatIsNotANumberLeavesTheNextOnesRead()
        Driver.StartMain()
        SetIniFile(MyIniPath, "JAN", "TH", "高い")
        SetIniFile(MyIniPath, "JAN", "CH", "33")
        Dim boxes As New List(Of String)
        Using Driver.Watch(Sub(f) If f.Modal AndAlso TypeOf f IsNot dlgInfo Then boxes.Add(f.Text) : f.Close())
            Driver.StartMain(fresh:=False)
        End Using
        Assert.Empty(boxes)
        Assert.Equal({40S, 33S}, {intJanImageHeight, intCJanImageHeight})
    End Sub

End Class
