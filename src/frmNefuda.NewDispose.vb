' Declares the form's buttons and menu items as event-bound fields, builds the form with the base
' Form constructor followed by InitializeComponent, and disposes the components container before
' the base form.
Option Strict Off
Option Explicit On


Partial Friend Class frmNefuda
	Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナでサポートされている変数"
	'
	' Windows フォーム デザイナ サポートに必要です。
	'
	
#End Region 

#Region " Windows フォーム デザイナで生成されたコード "
	' メモ : 以下のプロシージャは、Windows フォーム デザイナで必要です。
	' Windows フォーム デザイナを使用して変更可能です。  
	' コード エディタを使って変更しないでください。	
	Public WithEvents cmdExplorer As System.Windows.Forms.Button
	Public WithEvents cmdQuit As System.Windows.Forms.Button
	Public WithEvents cmd作成 As System.Windows.Forms.Button
	Public WithEvents mnuCOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCSaveAs As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuC As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDefaultA As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDefaultB As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCDefault As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	<DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		' Runs after MyBase.New, so the base form exists before its controls are set up.
		Me.InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<DebuggerNonUserCode()>
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' The components container is freed only when Disposing is True, which is the explicit
		' Dispose path.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Called on every path, so the base form always releases its own resources.
		MyBase.Dispose(Disposing)
	End Sub
#End Region 
End Class
