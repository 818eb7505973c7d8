' Edits two shared settings, mdlCapricorn.bytIndicate and mdlCapricorn.bytKirisute, through the
' Option基準 and Option丸め処理 radio button arrays. On load the buttons are checked to match the stored
' values. While bytIndicate is nonzero, Option丸め処理(0) is forced checked and that group and Frame3
' are disabled. OK writes the checked indices back, and Cancel closes without writing.
Option Strict Off
Option Explicit On
Friend Class dlgTax
	Inherits System.Windows.Forms.Form
	
	
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub
	
	
	Private Sub dlgTax_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo LoadError
		
		' A value outside 0 to 2 checks no Option丸め処理 button here.
		Select Case mdlCapricorn.bytKirisute
			Case 0
				Option丸め処理(0).Checked = True
			Case 1
				Option丸め処理(1).Checked = True
			Case 2
				Option丸め処理(2).Checked = True
		End Select
		
		If mdlCapricorn.bytIndicate = 0 Then
			Option基準(0).Checked = True
			Option丸め処理(0).Enabled = True
			Option丸め処理(1).Enabled = True
			Option丸め処理(2).Enabled = True
			Frame3.Enabled = True
		Else
			Option基準(1).Checked = True
			' Overrides the choice made above, so OK then stores bytKirisute as 0.
			Option丸め処理(0).Checked = True
			Option丸め処理(0).Enabled = False
			Option丸め処理(1).Enabled = False
			Option丸め処理(2).Enabled = False
			Frame3.Enabled = False
		End If
		
		Exit Sub
LoadError: 
		MsgBox("エラーが発生しました(tax.Load)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "エラー情報")
		Err.Clear()
	End Sub
	
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		On Error GoTo OKButtonError
		
		If Option基準(0).Checked = True Then
			mdlCapricorn.bytIndicate = 0
		Else
			mdlCapricorn.bytIndicate = 1
		End If
		
		' Anything but index 0 or 1 checked, including none, is stored as 2.
		If Option丸め処理(0).Checked = True Then
			mdlCapricorn.bytKirisute = 0
		Else
			If Option丸め処理(1).Checked = True Then
				mdlCapricorn.bytKirisute = 1
			Else
				mdlCapricorn.bytKirisute = 2
			End If
		End If
		
		Me.Close()
		
		Exit Sub
OKButtonError: 
		MsgBox("エラーが発生しました(tax.OKButton)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "エラー情報")
		Err.Clear()
		' Closes even after a failure, so a bytIndicate already written stays changed.
		Me.Close()
	End Sub


    Private Sub Option基準_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option基準.CheckedChanged
        ' The late-bound Checked needs Option Strict Off; only the newly checked button of the
        ' pair acts.
        If (eventSender.Checked) Then
            Select Case Option基準.GetIndex(eventSender)
                Case 0
                    Option丸め処理(0).Enabled = True
                    Option丸め処理(1).Enabled = True
                    Option丸め処理(2).Enabled = True
                    Frame3.Enabled = True
                Case 1
                    Option丸め処理(0).Checked = True
                    Option丸め処理(0).Enabled = False
                    Option丸め処理(1).Enabled = False
                    Option丸め処理(2).Enabled = False
                    Frame3.Enabled = False
            End Select
        End If
    End Sub
	
End Class
