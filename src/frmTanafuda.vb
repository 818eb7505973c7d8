' Declares a Windows Forms form's tooltip, file dialogs, numeric, combo and radio controls,
' together with its form-level state. None of the fields has an initializer, so strings start as
' Nothing, numbers start at zero and Booleans start as False until a member of the form assigns
' them. The VB alias lets code qualify Visual Basic runtime functions explicitly.
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmTanafuda
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The open and save dialogs are separate fields, so each keeps its own settings.
    ''' </summary>
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events.
    ''' </summary>
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents NUDPaddingTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDPaddingRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDPaddingBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDPaddingLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDBorderWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCardHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDCardWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDLogoWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDLogoHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox税込 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Short holds only -32768 to 32767.
    ''' </summary>
    Dim intWhichPage As Short
    Dim strDesignName As String
    Dim tempLogoName As String
    Dim dblLogoComp As Double
    Dim dblLogoCompRev As Double
    Dim boolPicLoaded As Boolean
    ''' <summary>
    ''' A Byte holds only 0 to 255, and a larger value overflows.
    ''' </summary>
    Dim bytWhichtxt As Byte
    Dim strSampleFileName As String
    Dim blnDChanged As Boolean

    Dim strSaleString As String
    Dim strSaleBColor As String

    ''' <summary>
    ''' These arrays are declared without bounds, so each is Nothing until ReDim sizes it, and
    ''' indexing one before that throws.
    ''' </summary>
    Dim strHinban() As String
    Dim strHinmei() As String
    Dim strKakaku() As String
    Dim strZeihyouji() As String
    Dim strSonota() As String
    Dim strJanCode() As String
    Dim strJanNum() As String
    Dim strYMark As String
    Dim strEnMark As String
    Dim strLogoString As String
    ''' <summary>
    ''' Integer is 32-bit despite the lng prefix.
    ''' </summary>
    Dim lngCount As Integer
    Dim blnChecked As Boolean

    Dim intDummyPos As Short

End Class
