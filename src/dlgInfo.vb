Option Strict Off
Option Explicit On
''' <summary>
''' Shown by GetWinIni while R is "0". The first time it shows, it stores today as the trial's
''' start S, which GetTrialDate reads.
''' </summary>
Friend Class dlgInfo
	Inherits System.Windows.Forms.Form
	
	Private Sub dlgInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		If GetReg(-2147483647, "Software\BelleTo\HpcMaker", "S") = "0" Then
			Call SetReg(-2147483647, "Software\BelleTo\HpcMaker", "S", Date2String(Today))
		End If
	End Sub
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Me.Close()
	End Sub
End Class
