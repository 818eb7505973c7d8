' Opens the sample file in the embedded browser as a file URI, showing any error in a message box
' rather than raising it.
Imports System.Drawing.Imaging
Imports System.IO

Partial Friend Class frmTanafuda
    Inherits System.Windows.Forms.Form

    Private Sub ShowPreview()
        Try
            ' An empty name skips navigation, so the browser keeps its current page.
            If Not strSampleFileName = "" Then
                WebBrowser1.Navigate(New Uri("file://" & strSampleFileName))
            End If
        Catch ex As Exception
            ' Inside this Catch, Err reflects the caught exception; the next line resets it.
            MsgBox("エラーが発生しました(frmTanafuda.ShowPreview)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

End Class
