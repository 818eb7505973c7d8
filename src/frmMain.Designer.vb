Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private lngColumnWidth(6) As Integer

#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Public WithEvents cmdDaicyo As System.Windows.Forms.Button
    Public WithEvents cmdCyofu As System.Windows.Forms.Button
    Public WithEvents _ListView1_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents cmdTanafuda As System.Windows.Forms.Button
    Public WithEvents cmdQuit As System.Windows.Forms.Button
    Public WithEvents frameテキストボックス As System.Windows.Forms.GroupBox
    Public WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents line046 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEnd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCalcData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents line8e As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuNewData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDelData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPutData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents line1e As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuUp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDown As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents line0e As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFind As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGridFont As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBrowser As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents line34 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuTax As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSettei As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTanafuda As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCyoufu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDaicyo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents line98 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuMakeCD As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAction As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuShowHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuVersion As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuWebsite As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReadMe As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents line02 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuReg As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
#End Region
End Class
