Imports System.Drawing

' The files shipped beside the program: a fresh start copies the barcode images and the sample,
' and the main window's barcode preview draws the sample's items from the copied images.
Public Class ShippedFilesTests
    Inherits ProgramTest

    ' EAN: the left-hand odd-parity set; the right-hand set is its complement and the left-hand
    ' even-parity set the complement reversed. The lead digit is carried by the parity pattern.
    Private Shared ReadOnly Odd As String() = {"0001101", "0011001", "0010011", "0111101", "0100011", "0110001", "0101111", "0111011", "0110111", "0001011"}
    Private Shared ReadOnly Lead As String() = {"OOOOOO", "OOEOEE", "OOEEOE", "OOEEEO", "OEOOEE", "OEEOOE", "OEEEOO", "OEOEOE", "OEOEEO", "OEEOEO"}

    <Fact>
    Public Sub FreshStartCopiesTheFilesAndThePreviewReadsBackTheSelectedCode()
        Dim main As frmMain = Driver.StartMain()

        Dim shipped As String = Application.StartupPath
        Assert.Equal(Directory.GetFiles(Path.Combine(shipped, "BarCode")).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n),
                     Directory.GetFiles(strAppDataPath & "\BarCode").Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        Assert.Equal(33, Directory.GetFiles(strAppDataPath & "\BarCode", "*.bmp").Length)
        Assert.Equal(File.ReadAllBytes(Path.Combine(shipped, "sample.csv")), File.ReadAllBytes(strMyDocPath & "\sample.csv"))

        ' 開く: the dialog opens in the data folder, where the name is typed and accepted. Any other
        ' modal window, an error box, is noted and closed.
        Dim boxes As New List(Of String)
        Dim user As New Timer With {.Interval = 200}
        AddHandler user.Tick, Sub()
                                  For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToArray()
                                      If f.Text = main.OpenFileDialog1.Title Then
                                          f.ActiveControl.Text = "sample.csv"
                                          f.AcceptButton.PerformClick()
                                      Else
                                          boxes.Add(f.Text & ": " & String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                                          f.Close()
                                      End If
                                  Next
                              End Sub
        user.Start()
        main.mnuOpen_Click(main.mnuOpen, EventArgs.Empty)

        With main.ListView1
            Assert.Equal(3, .Items.Count)
            Dim item As ListViewItem = .Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(5).Text.Length = 13)
            .SelectedItems.Clear()
            item.Selected = True
            Assert.Equal(item.SubItems(5).Text, ReadEan13(main.picBarCode))
        End With
        user.Stop()
        Assert.Empty(boxes)
    End Sub

    ' The preview's pictures as they lie side by side, read along one row: a dark pixel is a bar.
    Private Shared Function ReadEan13(ByVal pic As Control) As String
        Dim row As New System.Text.StringBuilder()
        Using bmp As New Bitmap(pic.ClientSize.Width, pic.ClientSize.Height), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            For Each box As PictureBox In pic.Controls.OfType(Of PictureBox)().Where(Function(b) b.Image IsNot Nothing)
                g.DrawImageUnscaled(box.Image, box.Location)
            Next
            For x As Integer = 0 To bmp.Width - 1
                row.Append(If(bmp.GetPixel(x, 20).GetBrightness() < 0.5, "1", "0"))
            Next
        End Using
        Dim bars As String = row.ToString().Trim("0"c)
        Assert.Equal(95, bars.Length)
        Assert.Equal({"101", "01010", "101"}, {bars.Substring(0, 3), bars.Substring(45, 5), bars.Substring(92)})

        Dim digits As String = "", parity As String = ""
        For i As Integer = 0 To 11
            Dim m As String = bars.Substring(If(i < 6, 3, 8) + 7 * i, 7)
            Dim flipped As String = m.Replace("0", "x").Replace("1", "0").Replace("x", "1")
            If i >= 6 Then
                digits &= Array.IndexOf(Odd, flipped)
            ElseIf Array.IndexOf(Odd, m) >= 0 Then
                digits &= Array.IndexOf(Odd, m) : parity &= "O"
            Else
                digits &= Array.IndexOf(Odd, StrReverse(flipped)) : parity &= "E"
            End If
        Next
        Return Array.IndexOf(Lead, parity) & digits
    End Function

End Class
