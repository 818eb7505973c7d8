''' <summary>
''' Notice shown before an Excel import. On load it puts text describing the required column layout
''' into Label1. Its two buttons set DialogResult to OK or Cancel and close the form, so the result
''' reaches the caller.
''' </summary>
Public Class dlgExcelInfo

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgExcelInfo_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Label1.Text = "インポートされるExcelファイルは正しく加工・形式化されている必要があります." & vbCrLf & vbCrLf & "形式 :" & vbCrLf & "[品番等]　[商品名]　[本体価格(もしくは税込価格)]" & vbCrLf & "[備考]　[JANコード]" & vbCrLf & vbCrLf & "詳しくはヘルプをご覧ください."
    End Sub

End Class
