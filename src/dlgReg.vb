Option Strict Off
Option Explicit On
''' <summary>
''' Takes the registration key the user types. The program holds no rule that could accept a key,
''' so every key is refused and blnRegisted stays as it was.
''' </summary>
Friend Class dlgReg
	Inherits System.Windows.Forms.Form
	
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		If txtKey.Text = "" Then
			MsgBox("登録キーを入力してください", MsgBoxStyle.Exclamation, "登 録")
		Else
			MsgBox("登録キーが正しくありません", MsgBoxStyle.Critical, "登 録")
		End If
		txtKey.Focus()
	End Sub
End Class
