' Lets the user choose between the first browser option and one picked executable, and keeps the
' choice in the shared values bytUsedBrowser (0 or 1) and strBrowserPath. Load fills the radio
' buttons and path label from those values. The browse button only changes the label and the
' second button's caption. Only OK writes the values back before closing, so Cancel drops any
' edits.
Option Strict Off
Option Explicit On
Friend Class dlgBrowser
	Inherits System.Windows.Forms.Form
	
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub
	
	Private Sub dlgBrowser_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrorHandler
		' Any value other than 1 selects the first option.
		If bytUsedBrowser = 0 Then
			RadioButton1.Checked = True
		ElseIf bytUsedBrowser = 1 Then 
			RadioButton2.Checked = True
		Else
			RadioButton1.Checked = True
		End If
		' A saved path is shown only if the file still exists; otherwise the label is emptied and
		' the selection falls back to the first option.
		If strBrowserPath <> "" And Dir(strBrowserPath) <> "" Then 
			lblBRPath.text = strBrowserPath
			Dim buf As String

            ' The caption comes from the file name: for example, Firefox.EXE becomes firefox.exe,
            ' then firefox, then Firefox.
            buf = Dir(strBrowserPath)
			buf = StrConv(buf, VbStrConv.Lowercase)
			buf = Replace(buf, ".exe", "")	''"名前を得る
			buf = StrConv(Strings.Left(buf, 1), VbStrConv.Uppercase) & Strings.Right(buf, Len(buf) - 1)
			RadioButton2.text = buf
		Else
			lblBRPath.text = ""
			RadioButton1.Checked = True
			RadioButton2.text = "その他のブラウザ"
		End If
		Exit Sub
ErrorHandler: 
		MsgBox("ご迷惑をおかけしています.(dlgBrowser.load)" & vbCrLf & "想定外の事象が発生しました。" & vbCrLf & "番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
		Err.Clear()
	End Sub
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		On Error GoTo ErrorHandler
		If RadioButton1.Checked = True Then
			bytUsedBrowser = 0
		ElseIf RadioButton2.Checked = True Then 
			bytUsedBrowser = 1
		Else
			bytUsedBrowser = 0
		End If
		' The path is checked again at OK, so a file deleted in the meantime clears the stored
		' path.
		If lblBRPath.text <> "" And Dir(lblBRPath.text) <> "" Then
			strBrowserPath = lblBRPath.Text
		Else
			strBrowserPath = ""
			RadioButton1.Checked = True
			RadioButton2.text = "その他のブラウザ"
		End If
		Me.Close()
		Exit Sub
' Errors jump past Me.Close, so the dialog stays open after the message.
ErrorHandler: 
		MsgBox("ご迷惑をおかけしています.(dlgBrowser.OK)" & vbCrLf & "想定外の事象が発生しました。" & vbCrLf & "番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
		Err.Clear()
	End Sub

	Private Sub cmdBR_Click_1(sender As Object, e As EventArgs) Handles cmdBR.Click
		On Error GoTo ErrorHandler
		With OpenFileDialog1
			.FileName = ""													'初期選択ファィル用
			.InitialDirectory = mdlCapricorn.ProgramFilesPath
			.Filter = "ブラウザ|*.exe"										'選択ファイルウインドで表示するファイルの種類
			.Title = "ブラウザの選択"										'ウインドのタイトル表示
			.CheckFileExists = True											'選択ファイルの存在チェック
			.CheckPathExists = True											'選択ファイルのパスチェック
			.ShowReadOnly = False											'読み込み専用チェックボックスの表示
		End With
		' Cancelling leaves the label and caption unchanged, and nothing is stored until OK.
		If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			Dim buf As String
			lblBRPath.Text = OpenFileDialog1.FileName
			buf = Dir(OpenFileDialog1.FileName)
			buf = StrConv(buf, VbStrConv.Lowercase)
			buf = Replace(buf, ".exe", "")
			buf = StrConv(Strings.Left(buf, 1), VbStrConv.Uppercase) & Strings.Right(buf, Len(buf) - 1)
			RadioButton2.Text = buf
		End If
		Exit Sub
ErrorHandler:
	MsgBox("ご迷惑をおかけしています.(dlgBrowser.cmdBR)" & vbCrLf & "想定外の事象が発生しました。" & vbCrLf & "番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
		Err.Clear()
	End Sub
End Class
