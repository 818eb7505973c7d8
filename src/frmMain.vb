' Declares part of the main form: the controls it exposes to event handlers and the state it keeps
' between those handlers, such as a saved grid row, the opened file name, record counts and an
' Excel file name.
#Region " Imports "
Imports VB = Microsoft.VisualBasic
Imports System.Console
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Excel = Microsoft.Office.Interop.Excel
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで必要です。"
    ''' <summary>
    ''' Container the designer uses to hold components that the form disposes along with itself.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#End Region
    ''' <summary>
    ''' Declared WithEvents so that handlers elsewhere in the partial class can attach through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents すべてにチェックToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents すべてのチェックを解除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents mnuReadExcel As ToolStripMenuItem
    Friend WithEvents ToolStripStatusTax As ToolStripStatusLabel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label

    ''' <summary>
    ''' Form-level fields persist across event handlers for the form's lifetime, so values set in
    ''' one handler stay visible to the others.
    ''' </summary>
    Dim intRowPosition As Integer   'グリッドの位置保存用
    Dim strFileName As String       'オープン時のファイル名
    Dim intWhichText As Short       '代用フォント時に使用

    Dim lngCDCount As Integer       'ＣＤレコード件数保存用
    Dim excelFileName As String     'ＥＸＣＥＬファイル名
    Dim blnBeExcel As Boolean       'ディフォルトＸＬＳだったらTrue
    Dim lngFindCount As Integer 'Findでの層プログラム数

End Class
