''' <summary>
''' Hosts a WebBrowser control with buttons to reload, set up pages, preview, print and quit. Each
''' action catches any exception and shows its message in an error box titled after that action. The
''' window size is restored from user settings when the form loads and written back when it closes.
''' </summary>
Public Class frmWebBrowser

    Private Sub ButtonQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuit.Click
        Me.Close()
    End Sub

    Private Sub ButtonReLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReLoad.Click
        Try
            WebBrowser1.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "再読み込み", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ButtonSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetting.Click
        Try
            Me.WebBrowser1.ShowPageSetupDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ページ設定", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ButtonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPreview.Click
        Try
            Me.WebBrowser1.ShowPrintPreviewDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "プレビュー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        Try
            WebBrowser1.ShowPrintDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "印刷", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmWebBrowser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a normal-state size is saved, because a minimized or maximized form's Width and
        ' Height are not the size to restore next time.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.WB_Width = CUInt(Me.Width)
            My.Settings.WB_Height = CUInt(Me.Height)
            My.Settings.Save()
        End If
    End Sub
    Private Sub frmWebBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Applies the last saved size, or the settings' default values before any save; the
        ' UInteger settings are converted back with CInt.
        Me.Width = CInt(My.Settings.WB_Width)
        Me.Height = CInt(My.Settings.WB_Height)
    End Sub
End Class
