Imports ClosedXML.Excel

' The Excel import as frmMain's menu runs it: ReadExcel reads the workbook through the Excel.Application
' stand-in and fills ListView1.
Public Class ExcelTests
    Inherits ProgramTest

    <Fact>
    Public Sub ImportingAWorkbookFillsTheListAndTitlesTheWindow()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xlsx")
        Using book As New XLWorkbook()
            Dim sheet As IXLWorksheet = book.AddWorksheet("商品")
            sheet.Cell(1, 1).Value = "A-01" : sheet.Cell(1, 2).Value = "りんご" : sheet.Cell(1, 3).Value = 12345.6
            sheet.Cell(1, 4).Value = "国産" : sheet.Cell(1, 5).Value = "4901234567894B"
            sheet.Cell(2, 1).Value = "A-02" : sheet.Cell(2, 2).Value = "みかん"
            sheet.Cell(2, 5).Value = "49123456"
            sheet.Cell(3, 1).Value = 3 : sheet.Cell(3, 2).Value = "ぶどう" : sheet.Cell(3, 3).Value = 1000
            sheet.Cell(5, 2).Value = "空行の後"
            book.SaveAs(file)
        End Using

        ' 「Excelファイルのインポート」: the notice is accepted and the file named in the dialog.
        Dim form As frmMain = Driver.StartMain()
        ' A list saved first, so that the window has a file of its own when the workbook comes in.
        Using Driver.Watch(Sub(f)
                               If f.Text = form.SaveFileDialog1.Title Then
                                   f.ActiveControl.Text = Path.Combine(strMyDocPath, "前.csv")
                                   f.AcceptButton.PerformClick()
                               End If
                           End Sub)
            form.mnuSaveAs_Click(Nothing, EventArgs.Empty)
        End Using
        Using Driver.Watch(Sub(f)
                               If TypeOf f Is dlgExcelInfo Then CType(f, dlgExcelInfo).OK_Button.PerformClick()
                               If f.Text = "エラー情報" Then f.Close()
                               If f.Text = "Excelファイルのインポート" Then
                                   f.ActiveControl.Text = file
                                   f.AcceptButton.PerformClick()
                               End If
                           End Sub)
            form.mnuReadExcel.PerformClick()
        End Using

        Dim rows As String()() = Driver.Rows(form)
        Assert.Equal({
            New String() {"1", "A-01", "りんご", "12,346", "国産", "4901234567894"},
            New String() {"2", "A-02", "みかん", "", "", "49123456"},
            New String() {"3", "3", "ぶどう", "1,000", "", ""}}, rows)
        Assert.Equal("はいぱー値札作成 64 [" & Path.GetFileName(file) & "]", form.Text)
        Assert.True(form.Enabled)

        ' 開く asks first to keep the workbook as CSV: answered Yes, then the file dialog cancelled,
        ' the workbook stays unsaved (the next 開く asks again) and the window keeps its title.
        Dim asked As Integer = 0
        Using Driver.Watch(Sub(f)
                               If f.Text = form.SaveFileDialog1.Title OrElse f.Text = form.OpenFileDialog1.Title Then
                                   f.Close()
                               ElseIf f.Modal Then
                                   asked += 1
                                   Driver.Press(f, If(asked = 1, "Yes", "Cancel"))
                               End If
                           End Sub)
            form.mnuOpen_Click(Nothing, EventArgs.Empty)
            form.mnuOpen_Click(Nothing, EventArgs.Empty)
        End Using
        Assert.Equal(2, asked)
        Assert.Equal("はいぱー値札作成 64 [" & Path.GetFileName(file) & "]", form.Text)
    End Sub

End Class
