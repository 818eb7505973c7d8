' Declares the controls and private working state of a Windows Forms form in one part of a partial
' class. There are no methods here, so these fields only hold values that other parts of the class
' set and read. Option Strict Off lets code in this file use late binding and implicit narrowing
' conversions.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmNefuda
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets this class handle these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents NUDCCount_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCCount_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCardHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCardWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCardPaddingTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCardPaddingRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCardPaddingLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCardPaddingBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDLogoHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDLogoWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCCount_9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCCount_8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCCount_7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCCount_6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCCount_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox消費税 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxCZeihyuji As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxCKakaku As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabelCounter As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelDesignName As System.Windows.Forms.ToolStripStatusLabel

    ''' <summary>
    ''' These arrays have no bounds, so they are Nothing until assigned or ReDim'd, and indexing
    ''' them before that throws.
    ''' </summary>
    Dim strCHinban() As String
    Dim strCHinmei() As String
    Dim strCPrice() As String
    Dim strCHontai() As String
    Dim strCJanCode() As String
    Dim strCJanNum() As String

    Dim strCYMark As String
    Dim strCEnMark As String
    Dim strCZeikomi As String
    Dim strCLogoString As String
    Dim strLogoA As String
    Dim tempCLogoName As String

    ''' <summary>
    ''' Both start at 0.0, so dividing by either before it is set gives Infinity or NaN rather than
    ''' an exception.
    ''' </summary>
    Dim dblLogoComp As Double
    Dim dblLogoCompRev As Double

    ''' <summary>
    ''' As a Byte, this field holds only 0 to 255.
    ''' </summary>
    Dim bytWhichtxt As Byte
    Dim boolPicLoaded As Boolean
    Dim strCDesignName As String

    ''' <summary>
    ''' lngCount is a 32-bit Integer starting at 0, and blnDChanged starts as False.
    ''' </summary>
    Dim lngCount As Integer
    Dim strSampleFileName As String
    Dim blnDChanged As Boolean

    ''' <summary>
    ''' As a Short, this field is limited to -32768 through 32767.
    ''' </summary>
    Dim intDummyPos As Short

End Class
