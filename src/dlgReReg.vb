Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Shown by GetTrialDate when the trial is over. Closed without blnRegisted, it ends the program.
''' </summary>
Friend Class dlgReReg
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdReg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReg.Click
		VB6.ShowForm(dlgReg, 1, Me)
		If blnRegisted Then Me.Close()
	End Sub
	
	Private Sub cmdEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnd.Click
		Me.Close()
	End Sub
	
	Private Sub dlgReReg_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		If Not blnRegisted Then End
	End Sub
End Class
