Option Strict Off
Option Explicit On
''' <summary>
''' Shows the running program's assembly version and closes on OK.
''' </summary>
Friend Class dlgVersion
	Inherits System.Windows.Forms.Form
	
	Private Sub dlgVersion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' The version comes from the assembly's own metadata, and ToString gives all four parts,
		' such as 1.2.0.0.
		lblAssembly.Text = "アセンブリ バージョン " & My.Application.Info.Version.ToString()
	End Sub
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Me.Close()
	End Sub
End Class
