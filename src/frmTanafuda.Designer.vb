Partial Friend Class frmTanafuda
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents cmd作成 As System.Windows.Forms.Button
    Public WithEvents cmdExplorer As System.Windows.Forms.Button
    Public WithEvents cmdQuit As System.Windows.Forms.Button
    Public WithEvents mnuDsgnOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDsgnSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDsgnSaveAs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOperate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDafaultAll As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDefaultTab As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDsgnDefault As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class
