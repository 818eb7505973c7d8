Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Sets intGridFontSize, the font size of frmMain.ListView1, and applies it to the list at OK.
''' Cancel changes nothing.
''' </summary>
Friend Class dlgView
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Closing here leaves intGridFontSize and the list's font as they were.
	''' </summary>
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' A saved size outside the control's Minimum to Maximum range makes the assignment throw; the
	''' handler reports it, and the control keeps its designer value.
	''' </summary>
	Private Sub dlgView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo LoadError
		NUDFontSize.Value = intGridFontSize
		Exit Sub
LoadError: 
		MsgBox("エラーが発生しました(view.Load)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "エラー情報")
		Err.Clear()
	End Sub
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		' The control's Decimal value is converted implicitly, which Option Strict Off allows.
		intGridFontSize = NUDFontSize.Value
		' FontChangeSize returns a copy of the current font at the new size, so the family and
		' style carry over and the list changes at once.
		frmMain.ListView1.Font = VB6.FontChangeSize(frmMain.ListView1.Font, intGridFontSize)
		Me.Close()
	End Sub
End Class
