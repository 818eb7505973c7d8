' dlgView as frmMain's menu opens it: OK applies the size to the list and to what SetInitial saves.
Public Class ViewTests
    Inherits ProgramTest

    <Fact>
    Public Sub DlgViewSetsTheListsFontSize()
        ' The watcher reads size at each opening: 14 is accepted with OK, and 20 is dismissed with
        ' Cancel.
        Dim size As Integer = 14
        Using Driver.Watch(Sub(f)
                               If TypeOf f Is dlgView Then
                                   Dim view As dlgView = f
                                   view.NUDFontSize.Value = size
                                   If size = 14 Then view.OKButton.PerformClick() Else view.CancelButton_Renamed.PerformClick()
                               End If
                           End Sub)
            Dim main As frmMain = Driver.StartMain()
            main.mnuGridFont_Click(Nothing, Nothing)
            Assert.Equal(14, main.ListView1.Font.Size)
            size = 20
            main.mnuGridFont_Click(Nothing, Nothing)
            ' Cancel leaves the font at 14.
            Assert.Equal(14, main.ListView1.Font.Size)
            main.Close()
        End Using
        ' Read after main.Close; the ini holds the accepted 14, not the cancelled 20.
        Assert.Equal("14", GetIniFile(MyIniPath, "Size", "GridFont"))
    End Sub

End Class
