' Reacts to changes on the shelf-label form and manages the print browser. The combo handlers mark
' an open design as changed and enable its save menu. The tax combo also switches which tax
' display panel is shown. ShowOrgBrowser loads temp.html from the app data folder into the shared
' browser form, and CheckBrowserClosed closes that form if it is visible.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmTanafuda
	Inherits System.Windows.Forms.Form
	
	'棚札

    Private Sub cmbJanImageHeight_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbJanImageHeight.SelectedIndexChanged
        ' A change only counts as a design edit when a design name is set; with no design loaded,
        ' nothing is flagged.
        If strDesignName <> "" Then
            blnDChanged = True
            mnuDsgnSave.Enabled = True
        End If
    End Sub

    Private Sub ComboBox税込_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox税込.SelectedIndexChanged
        Try
            ' Index 1 shows the consumption-tax frame and Picture7 and hides the tax group box.
            ' Any other index reverses the two panels but leaves Picture7 as it is.
            If (ComboBox税込.SelectedIndex = 1) Then
                Frame消費税表示.Visible = True
                Picture7.Visible = True
                GroupBox税表示.Visible = False
            Else
                Frame消費税表示.Visible = False
                GroupBox税表示.Visible = True
            End If
            If strDesignName <> "" Then
                blnDChanged = True
                mnuDsgnSave.Enabled = True
            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました(frmTanafuda.ComboBox税込_SelectedIndexChanged)" & vbCrLf & _
                    "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            Err.Clear()
        End Try
    End Sub

    '印刷用ブラウザを表示()
    Private Sub ShowOrgBrowser()
        Try
            frmWebBrowser.WebBrowser1.Navigate(New Uri("file://" + strAppDataPath + "\temp.html"))
            frmWebBrowser.ToolStripStatusLabel1.Text = strAppDataPath + "\temp.html"
            frmWebBrowser.Text = "印刷用ブラウザ　[棚札]"
            ' If the browser is already visible, the page is still reloaded, and the user gets a
            ' notice before the window is restored.
            If frmWebBrowser.Visible = False Then
                frmWebBrowser.Show(Me)
            Else
                MsgBox("印刷用ブラウザはすでに起動しています。", MsgBoxStyle.Information, "印刷用ブラウザ")
                frmWebBrowser.WindowState = FormWindowState.Normal
            End If
        Catch ex As Exception
            Select Case Err.Number
                ' Error number 5 gets the same "already open" handling as the visible case.
                Case 5
                    MsgBox("印刷用ブラウザはすでに起動しています。", MsgBoxStyle.Information, "印刷用ブラウザ")
                    frmWebBrowser.WindowState = FormWindowState.Normal
                Case Else
                    MsgBox("ご迷惑をおかけしています.(frmTanafuda.ShowOrgBrowser)" & vbCrLf & _
                    "想定外の事象が発生しました。" & vbCrLf & _
                    "番号: " & Str(Err.Number) & vbCrLf & _
                    "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
            End Select
            Err.Clear()
        End Try
    End Sub

    '印刷用ブラウザが閉じられたか
    Private Sub CheckBrowserClosed()
        Try
            ' The form is closed only when it is visible, and any exception is discarded.
            If frmWebBrowser.Visible = True Then
                frmWebBrowser.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
