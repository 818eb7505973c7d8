' Handles two buttons on the price-tag form. The display button calls ShowExplorer only once
' ctemp.html exists under strAppDataPath. The quit button closes the form unless either logo-size
' spinner is negative. In that case it reloads strCLogoName into Image1 and copies Image1's size
' back into the spinners.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmNefuda
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで生成されたコード "
	''' <summary>
	''' Designer labels are grouped by numeric suffix; slots 5 to 9 are declared here, and lblHontai
	''' runs from 0 to 9.
	''' </summary>
	Public WithEvents lblJanCode_9 As System.Windows.Forms.Label
	Public WithEvents lblPrice_9 As System.Windows.Forms.Label
	Public WithEvents lblName_9 As System.Windows.Forms.Label
	Public WithEvents lblHinban_9 As System.Windows.Forms.Label
	Public WithEvents lblJanCode_8 As System.Windows.Forms.Label
	Public WithEvents lblPrice_8 As System.Windows.Forms.Label
	Public WithEvents lblName_8 As System.Windows.Forms.Label
	Public WithEvents lblHinban_8 As System.Windows.Forms.Label
	Public WithEvents lblJanCode_7 As System.Windows.Forms.Label
	Public WithEvents lblPrice_7 As System.Windows.Forms.Label
	Public WithEvents lblName_7 As System.Windows.Forms.Label
	Public WithEvents lblHinban_7 As System.Windows.Forms.Label
	Public WithEvents lblJanCode_6 As System.Windows.Forms.Label
	Public WithEvents lblPrice_6 As System.Windows.Forms.Label
	Public WithEvents lblName_6 As System.Windows.Forms.Label
	Public WithEvents lblHinban_6 As System.Windows.Forms.Label
	Public WithEvents lblJanCode_5 As System.Windows.Forms.Label
	Public WithEvents lblPrice_5 As System.Windows.Forms.Label
	Public WithEvents lblName_5 As System.Windows.Forms.Label
	Public WithEvents lblHinban_5 As System.Windows.Forms.Label
	Public WithEvents picCFontColor_4 As System.Windows.Forms.PictureBox
	Public WithEvents cmdCFont_4 As System.Windows.Forms.Button
	Public WithEvents CheckCHontai As System.Windows.Forms.CheckBox
	Public WithEvents lblCFontName_4 As System.Windows.Forms.Label
	Public WithEvents lblCFontSize_4 As System.Windows.Forms.Label
	Public WithEvents lblCFontStyle_4 As System.Windows.Forms.Label
	Public WithEvents lblCAlign_4 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents lblHontai_9 As System.Windows.Forms.Label
	Public WithEvents lblHontai_8 As System.Windows.Forms.Label
	Public WithEvents lblHontai_7 As System.Windows.Forms.Label
	Public WithEvents lblHontai_6 As System.Windows.Forms.Label
	Public WithEvents lblHontai_5 As System.Windows.Forms.Label
	Public WithEvents lblHontai_4 As System.Windows.Forms.Label
	Public WithEvents lblHontai_3 As System.Windows.Forms.Label
	Public WithEvents lblHontai_2 As System.Windows.Forms.Label
	Public WithEvents lblHontai_1 As System.Windows.Forms.Label
	Public WithEvents lblHontai_0 As System.Windows.Forms.Label
#End Region 

	
	Private Sub cmdExplorer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExplorer.Click

        ' Dir returns an empty string when the file is missing, so this stops ShowExplorer from
        ' running before ctemp.html has been written.
        If Dir(strAppDataPath & "\ctemp.html") = "" Then
            MsgBox("表示するデータがまだありません.", MsgBoxStyle.Information, "貼付用値札の表示")
            Exit Sub
        End If
        
		ShowExplorer()

	End Sub

	
	Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
		
		' A single negative spinner is enough to block closing; zero passes.
		If NUDLogoHeight.Value < 0 Or NUDLogoWidth.Value < 0 Then
			MsgBox("画像のサイズの値が不正です.", MsgBoxStyle.Critical, "画像の拡大/縮小")

			' Normal mode stops the image from being stretched to the old size while it is
			' reloaded.
			Image1.SizeMode = PictureBoxSizeMode.Normal
			' The old image is disposed first, releasing the file lock and resources that
			' Image.FromFile holds.
			If Image1.Image IsNot Nothing Then Image1.Image.Dispose() : Image1.Image = Nothing
			Image1.Image = Image.FromFile(strCLogoName)
			' The spinners take the PictureBox control's Width and Height, not the bitmap's pixel
			' size.
			NUDLogoWidth.Value = Image1.Width
			NUDLogoHeight.Value = Image1.Height
			
			' The form stays open so the restored values can be checked or changed again.
			Exit Sub
		Else
			Me.Close()
		End If
	End Sub

End Class
