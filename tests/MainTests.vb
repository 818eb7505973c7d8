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

End Class
