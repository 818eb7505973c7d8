Partial Class frmNefuda
    Inherits System.Windows.Forms.Form
#Disable Warning BC42105 ' 戻り値を使用できない関数です。
#Disable Warning BC42105 ' 値を返すことができません
#Disable Warning BC42105 ' 関数は、すべてのパスで値を返すわけではありません。
#Disable Warning BC36593 ' 関数を伴って使われる For Each 変数の型を確定できません
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents FrameData As System.Windows.Forms.GroupBox
    Public WithEvents Picture2 As System.Windows.Forms.Panel
    Public WithEvents lblJanCode_4 As System.Windows.Forms.Label
    Public WithEvents lblJanCode_3 As System.Windows.Forms.Label
    Public WithEvents lblJanCode_2 As System.Windows.Forms.Label
    Public WithEvents lblJanCode_1 As System.Windows.Forms.Label
    Public WithEvents _Label6_1 As System.Windows.Forms.Label
    Public WithEvents lblJanCode_0 As System.Windows.Forms.Label
    Public WithEvents lblPrice_4 As System.Windows.Forms.Label
    Public WithEvents lblPrice_3 As System.Windows.Forms.Label
    Public WithEvents lblPrice_2 As System.Windows.Forms.Label
    Public WithEvents lblPrice_1 As System.Windows.Forms.Label
    Public WithEvents lblName_4 As System.Windows.Forms.Label
    Public WithEvents lblName_3 As System.Windows.Forms.Label
    Public WithEvents lblName_2 As System.Windows.Forms.Label
    Public WithEvents lblName_1 As System.Windows.Forms.Label
    Public WithEvents lblHinban_4 As System.Windows.Forms.Label
    Public WithEvents lblHinban_3 As System.Windows.Forms.Label
    Public WithEvents lblHinban_2 As System.Windows.Forms.Label
    Public WithEvents lblHinban_1 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents lblPrice_0 As System.Windows.Forms.Label
    Public WithEvents lblName_0 As System.Windows.Forms.Label
    Public WithEvents lblHinban_0 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents FramePage As System.Windows.Forms.GroupBox
    Public WithEvents Picture8 As System.Windows.Forms.Panel
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Picture10 As System.Windows.Forms.Panel
    Public WithEvents cmbStartPos As System.Windows.Forms.ComboBox
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents Picture17 As System.Windows.Forms.Panel
    Public WithEvents _Label15_3 As System.Windows.Forms.Label
    Public WithEvents _Label15_2 As System.Windows.Forms.Label
    Public WithEvents _Label15_1 As System.Windows.Forms.Label
    Public WithEvents _Label15_0 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Picture9 As System.Windows.Forms.Panel
    Public WithEvents cmdCBorderColor_0 As System.Windows.Forms.Button
    Public WithEvents CheckCLine As System.Windows.Forms.CheckBox
    Public WithEvents lblCBorderColor As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents Picture18 As System.Windows.Forms.Panel
    Public WithEvents OptionStyle_1 As System.Windows.Forms.RadioButton
    Public WithEvents OptionStyle_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents Picture16 As System.Windows.Forms.Panel
    Public WithEvents CheckCardHeight As System.Windows.Forms.CheckBox
    Public WithEvents CheckCardWidth As System.Windows.Forms.CheckBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents cmbCountH As System.Windows.Forms.ComboBox
    Public WithEvents cmbCountW As System.Windows.Forms.ComboBox
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents FrameDesign As System.Windows.Forms.GroupBox
    Public WithEvents Picture3 As System.Windows.Forms.Panel
    Public WithEvents picCFontColor_3 As System.Windows.Forms.PictureBox
#Region "Windows フォーム デザイナで生成されたコード "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNefuda))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuC = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCDefault = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDefaultA = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDefaultB = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.cmd作成 = New System.Windows.Forms.Button
        Me.cmdExplorer = New System.Windows.Forms.Button
        Me.cmdQuit = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.StatusLabelCounter = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusLabelDesignName = New System.Windows.Forms.ToolStripStatusLabel
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.FrameData = New System.Windows.Forms.GroupBox
        Me.Picture2 = New System.Windows.Forms.Panel
        Me._Label1_1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me._Label6_1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblHinban_0 = New System.Windows.Forms.Label
        Me.lblName_0 = New System.Windows.Forms.Label
        Me.lblPrice_0 = New System.Windows.Forms.Label
        Me.lblHontai_0 = New System.Windows.Forms.Label
        Me.lblJanCode_0 = New System.Windows.Forms.Label
        Me.NUDCCount_0 = New System.Windows.Forms.NumericUpDown
        Me.lblHinban_1 = New System.Windows.Forms.Label
        Me.lblName_1 = New System.Windows.Forms.Label
        Me.lblPrice_1 = New System.Windows.Forms.Label
        Me.lblHontai_1 = New System.Windows.Forms.Label
        Me.lblJanCode_1 = New System.Windows.Forms.Label
        Me.NUDCCount_1 = New System.Windows.Forms.NumericUpDown
        Me.lblHinban_2 = New System.Windows.Forms.Label
        Me.lblName_2 = New System.Windows.Forms.Label
        Me.lblPrice_2 = New System.Windows.Forms.Label
        Me.lblHontai_2 = New System.Windows.Forms.Label
        Me.lblJanCode_2 = New System.Windows.Forms.Label
        Me.NUDCCount_2 = New System.Windows.Forms.NumericUpDown
        Me.lblHinban_3 = New System.Windows.Forms.Label
        Me.lblName_3 = New System.Windows.Forms.Label
        Me.lblPrice_3 = New System.Windows.Forms.Label
        Me.lblHontai_3 = New System.Windows.Forms.Label
        Me.lblJanCode_3 = New System.Windows.Forms.Label
        Me.NUDCCount_3 = New System.Windows.Forms.NumericUpDown
        Me.lblHinban_4 = New System.Windows.Forms.Label
        Me.lblName_4 = New System.Windows.Forms.Label
        Me.lblPrice_4 = New System.Windows.Forms.Label
        Me.lblHontai_4 = New System.Windows.Forms.Label
        Me.lblJanCode_4 = New System.Windows.Forms.Label
        Me.NUDCCount_4 = New System.Windows.Forms.NumericUpDown
        Me.lblHinban_5 = New System.Windows.Forms.Label
        Me.lblName_5 = New System.Windows.Forms.Label
        Me.lblPrice_5 = New System.Windows.Forms.Label
        Me.lblHontai_5 = New System.Windows.Forms.Label
        Me.lblJanCode_5 = New System.Windows.Forms.Label
        Me.NUDCCount_5 = New System.Windows.Forms.NumericUpDown
        Me.lblHinban_6 = New System.Windows.Forms.Label
        Me.lblName_6 = New System.Windows.Forms.Label
        Me.lblPrice_6 = New System.Windows.Forms.Label
        Me.lblHontai_6 = New System.Windows.Forms.Label
        Me.lblJanCode_6 = New System.Windows.Forms.Label
        Me.NUDCCount_6 = New System.Windows.Forms.NumericUpDown
        Me.lblHinban_7 = New System.Windows.Forms.Label
        Me.lblName_7 = New System.Windows.Forms.Label
        Me.lblPrice_7 = New System.Windows.Forms.Label
        Me.lblHontai_7 = New System.Windows.Forms.Label
        Me.lblJanCode_7 = New System.Windows.Forms.Label
        Me.NUDCCount_7 = New System.Windows.Forms.NumericUpDown
        Me.lblHinban_8 = New System.Windows.Forms.Label
        Me.lblName_8 = New System.Windows.Forms.Label
        Me.lblPrice_8 = New System.Windows.Forms.Label
        Me.lblHontai_8 = New System.Windows.Forms.Label
        Me.lblJanCode_8 = New System.Windows.Forms.Label
        Me.NUDCCount_8 = New System.Windows.Forms.NumericUpDown
        Me.lblHinban_9 = New System.Windows.Forms.Label
        Me.lblName_9 = New System.Windows.Forms.Label
        Me.lblPrice_9 = New System.Windows.Forms.Label
        Me.lblHontai_9 = New System.Windows.Forms.Label
        Me.lblJanCode_9 = New System.Windows.Forms.Label
        Me.NUDCCount_9 = New System.Windows.Forms.NumericUpDown
        Me.FramePage = New System.Windows.Forms.GroupBox
        Me.Picture8 = New System.Windows.Forms.Panel
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Picture1 = New System.Windows.Forms.Panel
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.cmbCountH = New System.Windows.Forms.ComboBox
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label1_3 = New System.Windows.Forms.Label
        Me.cmbCountW = New System.Windows.Forms.ComboBox
        Me._Label1_4 = New System.Windows.Forms.Label
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.Picture16 = New System.Windows.Forms.Panel
        Me.CheckCardHeight = New System.Windows.Forms.CheckBox
        Me.NUDCardHeight = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.CheckCardWidth = New System.Windows.Forms.CheckBox
        Me.NUDCardWidth = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.Picture17 = New System.Windows.Forms.Panel
        Me._Label15_0 = New System.Windows.Forms.Label
        Me.NUDCardPaddingTop = New System.Windows.Forms.NumericUpDown
        Me._Label15_1 = New System.Windows.Forms.Label
        Me.NUDCardPaddingBottom = New System.Windows.Forms.NumericUpDown
        Me._Label15_2 = New System.Windows.Forms.Label
        Me.NUDCardPaddingLeft = New System.Windows.Forms.NumericUpDown
        Me._Label15_3 = New System.Windows.Forms.Label
        Me.NUDCardPaddingRight = New System.Windows.Forms.NumericUpDown
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.Picture18 = New System.Windows.Forms.Panel
        Me.OptionStyle_0 = New System.Windows.Forms.RadioButton
        Me.OptionStyle_1 = New System.Windows.Forms.RadioButton
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Picture9 = New System.Windows.Forms.Panel
        Me.CheckCLine = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblCBorderColor = New System.Windows.Forms.Label
        Me.cmdCBorderColor_0 = New System.Windows.Forms.Button
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.Picture10 = New System.Windows.Forms.Panel
        Me.cmbStartPos = New System.Windows.Forms.ComboBox
        Me.FrameDesign = New System.Windows.Forms.GroupBox
        Me.Picture3 = New System.Windows.Forms.Panel
        Me.CheckHinban = New System.Windows.Forms.CheckBox
        Me.cmdCFont_0 = New System.Windows.Forms.Button
        Me.picCFontColor_0 = New System.Windows.Forms.PictureBox
        Me.lblCFontName_0 = New System.Windows.Forms.Label
        Me.lblCFontSize_0 = New System.Windows.Forms.Label
        Me.lblCFontStyle_0 = New System.Windows.Forms.Label
        Me.lblCAlign_0 = New System.Windows.Forms.Label
        Me.CheckName = New System.Windows.Forms.CheckBox
        Me.cmdCFont_1 = New System.Windows.Forms.Button
        Me.picCFontColor_1 = New System.Windows.Forms.PictureBox
        Me.lblCFontName_1 = New System.Windows.Forms.Label
        Me.lblCFontSize_1 = New System.Windows.Forms.Label
        Me.lblCFontStyle_1 = New System.Windows.Forms.Label
        Me.lblCAlign_1 = New System.Windows.Forms.Label
        Me.CheckBoxCKakaku = New System.Windows.Forms.CheckBox
        Me.cmdCFont_2 = New System.Windows.Forms.Button
        Me.picCFontColor_2 = New System.Windows.Forms.PictureBox
        Me.lblCFontName_2 = New System.Windows.Forms.Label
        Me.lblCFontSize_2 = New System.Windows.Forms.Label
        Me.lblCFontStyle_2 = New System.Windows.Forms.Label
        Me.lblCAlign_2 = New System.Windows.Forms.Label
        Me.CheckCZeikomi = New System.Windows.Forms.CheckBox
        Me.cmdCFont_3 = New System.Windows.Forms.Button
        Me.picCFontColor_3 = New System.Windows.Forms.PictureBox
        Me.lblCFontName_3 = New System.Windows.Forms.Label
        Me.lblCFontSize_3 = New System.Windows.Forms.Label
        Me.lblCFontStyle_3 = New System.Windows.Forms.Label
        Me.lblCAlign_3 = New System.Windows.Forms.Label
        Me.CheckCHontai = New System.Windows.Forms.CheckBox
        Me.cmdCFont_4 = New System.Windows.Forms.Button
        Me.picCFontColor_4 = New System.Windows.Forms.PictureBox
        Me.lblCFontName_4 = New System.Windows.Forms.Label
        Me.lblCFontSize_4 = New System.Windows.Forms.Label
        Me.lblCFontStyle_4 = New System.Windows.Forms.Label
        Me.lblCAlign_4 = New System.Windows.Forms.Label
        Me._Label6_0 = New System.Windows.Forms.Label
        Me.ComboBox消費税 = New System.Windows.Forms.ComboBox
        Me.FrameTax = New System.Windows.Forms.GroupBox
        Me.Picture6 = New System.Windows.Forms.Panel
        Me.Check2Dan = New System.Windows.Forms.CheckBox
        Me.CheckBoxCZeihyuji = New System.Windows.Forms.CheckBox
        Me.FrameMark = New System.Windows.Forms.GroupBox
        Me.Picture7 = New System.Windows.Forms.Panel
        Me.cmbYMark = New System.Windows.Forms.ComboBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Picture4 = New System.Windows.Forms.Panel
        Me.CheckJanCode = New System.Windows.Forms.CheckBox
        Me.OptionNum_0 = New System.Windows.Forms.RadioButton
        Me.OptionNum_1 = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbJanImageHeight = New System.Windows.Forms.ComboBox
        Me.FrameCLogo = New System.Windows.Forms.GroupBox
        Me.Picture5 = New System.Windows.Forms.Panel
        Me.CheckLogo = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblCLogo = New System.Windows.Forms.Label
        Me.cmdCLogo = New System.Windows.Forms.Button
        Me.cmdCClear = New System.Windows.Forms.Button
        Me._Label8_2 = New System.Windows.Forms.Label
        Me.cmbCLogoAlign = New System.Windows.Forms.ComboBox
        Me.Frameリサイズ = New System.Windows.Forms.GroupBox
        Me.Picture13 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.NUDLogoWidth = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.NUDLogoHeight = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.Check比率 = New System.Windows.Forms.CheckBox
        Me.cmdResize = New System.Windows.Forms.Button
        Me._Label7_1 = New System.Windows.Forms.Label
        Me.picClogo = New System.Windows.Forms.Panel
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.FramePreview = New System.Windows.Forms.GroupBox
        Me.wbCPreView = New System.Windows.Forms.WebBrowser
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.MainMenu1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.FrameData.SuspendLayout()
        Me.Picture2.SuspendLayout()
        CType(Me.NUDCCount_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCCount_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCCount_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCCount_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCCount_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCCount_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCCount_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCCount_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCCount_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCCount_9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FramePage.SuspendLayout()
        Me.Picture8.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Picture16.SuspendLayout()
        CType(Me.NUDCardHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCardWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame6.SuspendLayout()
        Me.Picture17.SuspendLayout()
        CType(Me.NUDCardPaddingTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCardPaddingBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCardPaddingLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCardPaddingRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame7.SuspendLayout()
        Me.Picture18.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Picture9.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Picture10.SuspendLayout()
        Me.FrameDesign.SuspendLayout()
        Me.Picture3.SuspendLayout()
        CType(Me.picCFontColor_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCFontColor_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCFontColor_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCFontColor_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCFontColor_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameTax.SuspendLayout()
        Me.Picture6.SuspendLayout()
        Me.FrameMark.SuspendLayout()
        Me.Picture7.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Picture4.SuspendLayout()
        Me.FrameCLogo.SuspendLayout()
        Me.Picture5.SuspendLayout()
        Me.Frameリサイズ.SuspendLayout()
        Me.Picture13.SuspendLayout()
        CType(Me.NUDLogoWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDLogoHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picClogo.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FramePreview.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuC, Me.mnuEdit})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(700, 24)
        Me.MainMenu1.TabIndex = 0
        '
        'mnuC
        '
        Me.mnuC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCOpen, Me.mnuCSave, Me.mnuCSaveAs})
        Me.mnuC.Name = "mnuC"
        Me.mnuC.Size = New System.Drawing.Size(80, 20)
        Me.mnuC.Text = "デザイン(&D)"
        '
        'mnuCOpen
        '
        Me.mnuCOpen.Name = "mnuCOpen"
        Me.mnuCOpen.Size = New System.Drawing.Size(200, 22)
        Me.mnuCOpen.Text = "開く(&O)..."
        '
        'mnuCSave
        '
        Me.mnuCSave.Name = "mnuCSave"
        Me.mnuCSave.Size = New System.Drawing.Size(200, 22)
        Me.mnuCSave.Text = "上書き保存(&S)"
        '
        'mnuCSaveAs
        '
        Me.mnuCSaveAs.Name = "mnuCSaveAs"
        Me.mnuCSaveAs.Size = New System.Drawing.Size(200, 22)
        Me.mnuCSaveAs.Text = "名前を付けて保存(&A)..."
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCDefault})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(57, 20)
        Me.mnuEdit.Text = "編集(&E)"
        '
        'mnuCDefault
        '
        Me.mnuCDefault.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDefaultA, Me.mnuDefaultB})
        Me.mnuCDefault.Name = "mnuCDefault"
        Me.mnuCDefault.Size = New System.Drawing.Size(200, 22)
        Me.mnuCDefault.Text = "標準のデザイン(&D)"
        '
        'mnuDefaultA
        '
        Me.mnuDefaultA.Name = "mnuDefaultA"
        Me.mnuDefaultA.Size = New System.Drawing.Size(230, 22)
        Me.mnuDefaultA.Text = "デザインA (9段×5列, 28×32mm)"
        '
        'mnuDefaultB
        '
        Me.mnuDefaultB.Name = "mnuDefaultB"
        Me.mnuDefaultB.Size = New System.Drawing.Size(230, 22)
        Me.mnuDefaultB.Text = "デザインB (14段×3列, 18×56mm)"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(8, 30)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(684, 412)
        Me.TabControl1.TabIndex = 1
        '
        'cmd作成
        '
        Me.cmd作成.Location = New System.Drawing.Point(380, 450)
        Me.cmd作成.Name = "cmd作成"
        Me.cmd作成.Size = New System.Drawing.Size(100, 28)
        Me.cmd作成.TabIndex = 2
        Me.cmd作成.Text = "作成(&M)"
        Me.ToolTip1.SetToolTip(Me.cmd作成, "チェックした商品の値札を作成します")
        Me.cmd作成.UseVisualStyleBackColor = True
        '
        'cmdExplorer
        '
        Me.cmdExplorer.Location = New System.Drawing.Point(486, 450)
        Me.cmdExplorer.Name = "cmdExplorer"
        Me.cmdExplorer.Size = New System.Drawing.Size(100, 28)
        Me.cmdExplorer.TabIndex = 3
        Me.cmdExplorer.Text = "表示(&V)"
        Me.ToolTip1.SetToolTip(Me.cmdExplorer, "作成した値札をブラウザで表示します")
        Me.cmdExplorer.UseVisualStyleBackColor = True
        '
        'cmdQuit
        '
        Me.cmdQuit.Location = New System.Drawing.Point(592, 450)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(100, 28)
        Me.cmdQuit.TabIndex = 4
        Me.cmdQuit.Text = "閉じる(&X)"
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabelCounter, Me.StatusLabelDesignName})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 486)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(700, 22)
        Me.StatusStrip1.TabIndex = 5
        '
        'StatusLabelCounter
        '
        Me.StatusLabelCounter.AutoSize = False
        Me.StatusLabelCounter.Name = "StatusLabelCounter"
        Me.StatusLabelCounter.Size = New System.Drawing.Size(120, 17)
        Me.StatusLabelCounter.Text = "合計枚数 : 0"
        Me.StatusLabelCounter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusLabelDesignName
        '
        Me.StatusLabelDesignName.Name = "StatusLabelDesignName"
        Me.StatusLabelDesignName.Size = New System.Drawing.Size(565, 17)
        Me.StatusLabelDesignName.Spring = True
        Me.StatusLabelDesignName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.FrameData)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(676, 386)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "はじめに"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.FramePage)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(676, 386)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "縦横のサイズ"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.FrameDesign)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(676, 386)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "文字とJANコード"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.FrameCLogo)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(676, 386)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "ロゴマーク"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.FramePreview)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(676, 386)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "プレビュー"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'FrameData
        '
        Me.FrameData.Controls.Add(Me.Picture2)
        Me.FrameData.Location = New System.Drawing.Point(6, 6)
        Me.FrameData.Name = "FrameData"
        Me.FrameData.Size = New System.Drawing.Size(664, 374)
        Me.FrameData.TabIndex = 0
        Me.FrameData.TabStop = False
        Me.FrameData.Text = "値札にする商品と作成枚数"
        '
        'Picture2
        '
        Me.Picture2.Controls.Add(Me._Label1_1)
        Me.Picture2.Controls.Add(Me.Label2)
        Me.Picture2.Controls.Add(Me.Label3)
        Me.Picture2.Controls.Add(Me.Label23)
        Me.Picture2.Controls.Add(Me._Label6_1)
        Me.Picture2.Controls.Add(Me.Label4)
        Me.Picture2.Controls.Add(Me.lblHinban_0)
        Me.Picture2.Controls.Add(Me.lblName_0)
        Me.Picture2.Controls.Add(Me.lblPrice_0)
        Me.Picture2.Controls.Add(Me.lblHontai_0)
        Me.Picture2.Controls.Add(Me.lblJanCode_0)
        Me.Picture2.Controls.Add(Me.NUDCCount_0)
        Me.Picture2.Controls.Add(Me.lblHinban_1)
        Me.Picture2.Controls.Add(Me.lblName_1)
        Me.Picture2.Controls.Add(Me.lblPrice_1)
        Me.Picture2.Controls.Add(Me.lblHontai_1)
        Me.Picture2.Controls.Add(Me.lblJanCode_1)
        Me.Picture2.Controls.Add(Me.NUDCCount_1)
        Me.Picture2.Controls.Add(Me.lblHinban_2)
        Me.Picture2.Controls.Add(Me.lblName_2)
        Me.Picture2.Controls.Add(Me.lblPrice_2)
        Me.Picture2.Controls.Add(Me.lblHontai_2)
        Me.Picture2.Controls.Add(Me.lblJanCode_2)
        Me.Picture2.Controls.Add(Me.NUDCCount_2)
        Me.Picture2.Controls.Add(Me.lblHinban_3)
        Me.Picture2.Controls.Add(Me.lblName_3)
        Me.Picture2.Controls.Add(Me.lblPrice_3)
        Me.Picture2.Controls.Add(Me.lblHontai_3)
        Me.Picture2.Controls.Add(Me.lblJanCode_3)
        Me.Picture2.Controls.Add(Me.NUDCCount_3)
        Me.Picture2.Controls.Add(Me.lblHinban_4)
        Me.Picture2.Controls.Add(Me.lblName_4)
        Me.Picture2.Controls.Add(Me.lblPrice_4)
        Me.Picture2.Controls.Add(Me.lblHontai_4)
        Me.Picture2.Controls.Add(Me.lblJanCode_4)
        Me.Picture2.Controls.Add(Me.NUDCCount_4)
        Me.Picture2.Controls.Add(Me.lblHinban_5)
        Me.Picture2.Controls.Add(Me.lblName_5)
        Me.Picture2.Controls.Add(Me.lblPrice_5)
        Me.Picture2.Controls.Add(Me.lblHontai_5)
        Me.Picture2.Controls.Add(Me.lblJanCode_5)
        Me.Picture2.Controls.Add(Me.NUDCCount_5)
        Me.Picture2.Controls.Add(Me.lblHinban_6)
        Me.Picture2.Controls.Add(Me.lblName_6)
        Me.Picture2.Controls.Add(Me.lblPrice_6)
        Me.Picture2.Controls.Add(Me.lblHontai_6)
        Me.Picture2.Controls.Add(Me.lblJanCode_6)
        Me.Picture2.Controls.Add(Me.NUDCCount_6)
        Me.Picture2.Controls.Add(Me.lblHinban_7)
        Me.Picture2.Controls.Add(Me.lblName_7)
        Me.Picture2.Controls.Add(Me.lblPrice_7)
        Me.Picture2.Controls.Add(Me.lblHontai_7)
        Me.Picture2.Controls.Add(Me.lblJanCode_7)
        Me.Picture2.Controls.Add(Me.NUDCCount_7)
        Me.Picture2.Controls.Add(Me.lblHinban_8)
        Me.Picture2.Controls.Add(Me.lblName_8)
        Me.Picture2.Controls.Add(Me.lblPrice_8)
        Me.Picture2.Controls.Add(Me.lblHontai_8)
        Me.Picture2.Controls.Add(Me.lblJanCode_8)
        Me.Picture2.Controls.Add(Me.NUDCCount_8)
        Me.Picture2.Controls.Add(Me.lblHinban_9)
        Me.Picture2.Controls.Add(Me.lblName_9)
        Me.Picture2.Controls.Add(Me.lblPrice_9)
        Me.Picture2.Controls.Add(Me.lblHontai_9)
        Me.Picture2.Controls.Add(Me.lblJanCode_9)
        Me.Picture2.Controls.Add(Me.NUDCCount_9)
        Me.Picture2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture2.Name = "Picture2"
        Me.Picture2.TabIndex = 0
        '
        '_Label1_1
        '
        Me._Label1_1.Location = New System.Drawing.Point(6, 6)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.Size = New System.Drawing.Size(130, 16)
        Me._Label1_1.TabIndex = 0
        Me._Label1_1.Text = "品番等"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(140, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "商品名"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(324, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "税込価格"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(400, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 16)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "本体価格"
        '
        '_Label6_1
        '
        Me._Label6_1.Location = New System.Drawing.Point(476, 6)
        Me._Label6_1.Name = "_Label6_1"
        Me._Label6_1.Size = New System.Drawing.Size(110, 16)
        Me._Label6_1.TabIndex = 4
        Me._Label6_1.Text = "JANコード"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(592, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "枚数"
        '
        'lblHinban_0
        '
        Me.lblHinban_0.BackColor = System.Drawing.SystemColors.Window
        Me.lblHinban_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHinban_0.Location = New System.Drawing.Point(6, 26)
        Me.lblHinban_0.Name = "lblHinban_0"
        Me.lblHinban_0.Size = New System.Drawing.Size(130, 20)
        Me.lblHinban_0.TabIndex = 6
        Me.lblHinban_0.Text = ""
        Me.lblHinban_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName_0
        '
        Me.lblName_0.BackColor = System.Drawing.SystemColors.Window
        Me.lblName_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName_0.Location = New System.Drawing.Point(140, 26)
        Me.lblName_0.Name = "lblName_0"
        Me.lblName_0.Size = New System.Drawing.Size(180, 20)
        Me.lblName_0.TabIndex = 7
        Me.lblName_0.Text = ""
        Me.lblName_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrice_0
        '
        Me.lblPrice_0.BackColor = System.Drawing.SystemColors.Window
        Me.lblPrice_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrice_0.Location = New System.Drawing.Point(324, 26)
        Me.lblPrice_0.Name = "lblPrice_0"
        Me.lblPrice_0.Size = New System.Drawing.Size(72, 20)
        Me.lblPrice_0.TabIndex = 8
        Me.lblPrice_0.Text = ""
        Me.lblPrice_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHontai_0
        '
        Me.lblHontai_0.BackColor = System.Drawing.SystemColors.Window
        Me.lblHontai_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHontai_0.Location = New System.Drawing.Point(400, 26)
        Me.lblHontai_0.Name = "lblHontai_0"
        Me.lblHontai_0.Size = New System.Drawing.Size(72, 20)
        Me.lblHontai_0.TabIndex = 9
        Me.lblHontai_0.Text = ""
        Me.lblHontai_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJanCode_0
        '
        Me.lblJanCode_0.BackColor = System.Drawing.SystemColors.Window
        Me.lblJanCode_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJanCode_0.Location = New System.Drawing.Point(476, 26)
        Me.lblJanCode_0.Name = "lblJanCode_0"
        Me.lblJanCode_0.Size = New System.Drawing.Size(110, 20)
        Me.lblJanCode_0.TabIndex = 10
        Me.lblJanCode_0.Text = ""
        Me.lblJanCode_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCCount_0
        '
        Me.NUDCCount_0.Location = New System.Drawing.Point(592, 26)
        Me.NUDCCount_0.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NUDCCount_0.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUDCCount_0.Name = "NUDCCount_0"
        Me.NUDCCount_0.Size = New System.Drawing.Size(60, 19)
        Me.NUDCCount_0.TabIndex = 11
        '
        'lblHinban_1
        '
        Me.lblHinban_1.BackColor = System.Drawing.SystemColors.Window
        Me.lblHinban_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHinban_1.Location = New System.Drawing.Point(6, 58)
        Me.lblHinban_1.Name = "lblHinban_1"
        Me.lblHinban_1.Size = New System.Drawing.Size(130, 20)
        Me.lblHinban_1.TabIndex = 12
        Me.lblHinban_1.Text = ""
        Me.lblHinban_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName_1
        '
        Me.lblName_1.BackColor = System.Drawing.SystemColors.Window
        Me.lblName_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName_1.Location = New System.Drawing.Point(140, 58)
        Me.lblName_1.Name = "lblName_1"
        Me.lblName_1.Size = New System.Drawing.Size(180, 20)
        Me.lblName_1.TabIndex = 13
        Me.lblName_1.Text = ""
        Me.lblName_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrice_1
        '
        Me.lblPrice_1.BackColor = System.Drawing.SystemColors.Window
        Me.lblPrice_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrice_1.Location = New System.Drawing.Point(324, 58)
        Me.lblPrice_1.Name = "lblPrice_1"
        Me.lblPrice_1.Size = New System.Drawing.Size(72, 20)
        Me.lblPrice_1.TabIndex = 14
        Me.lblPrice_1.Text = ""
        Me.lblPrice_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHontai_1
        '
        Me.lblHontai_1.BackColor = System.Drawing.SystemColors.Window
        Me.lblHontai_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHontai_1.Location = New System.Drawing.Point(400, 58)
        Me.lblHontai_1.Name = "lblHontai_1"
        Me.lblHontai_1.Size = New System.Drawing.Size(72, 20)
        Me.lblHontai_1.TabIndex = 15
        Me.lblHontai_1.Text = ""
        Me.lblHontai_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJanCode_1
        '
        Me.lblJanCode_1.BackColor = System.Drawing.SystemColors.Window
        Me.lblJanCode_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJanCode_1.Location = New System.Drawing.Point(476, 58)
        Me.lblJanCode_1.Name = "lblJanCode_1"
        Me.lblJanCode_1.Size = New System.Drawing.Size(110, 20)
        Me.lblJanCode_1.TabIndex = 16
        Me.lblJanCode_1.Text = ""
        Me.lblJanCode_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCCount_1
        '
        Me.NUDCCount_1.Location = New System.Drawing.Point(592, 58)
        Me.NUDCCount_1.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NUDCCount_1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUDCCount_1.Name = "NUDCCount_1"
        Me.NUDCCount_1.Size = New System.Drawing.Size(60, 19)
        Me.NUDCCount_1.TabIndex = 17
        '
        'lblHinban_2
        '
        Me.lblHinban_2.BackColor = System.Drawing.SystemColors.Window
        Me.lblHinban_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHinban_2.Location = New System.Drawing.Point(6, 90)
        Me.lblHinban_2.Name = "lblHinban_2"
        Me.lblHinban_2.Size = New System.Drawing.Size(130, 20)
        Me.lblHinban_2.TabIndex = 18
        Me.lblHinban_2.Text = ""
        Me.lblHinban_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName_2
        '
        Me.lblName_2.BackColor = System.Drawing.SystemColors.Window
        Me.lblName_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName_2.Location = New System.Drawing.Point(140, 90)
        Me.lblName_2.Name = "lblName_2"
        Me.lblName_2.Size = New System.Drawing.Size(180, 20)
        Me.lblName_2.TabIndex = 19
        Me.lblName_2.Text = ""
        Me.lblName_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrice_2
        '
        Me.lblPrice_2.BackColor = System.Drawing.SystemColors.Window
        Me.lblPrice_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrice_2.Location = New System.Drawing.Point(324, 90)
        Me.lblPrice_2.Name = "lblPrice_2"
        Me.lblPrice_2.Size = New System.Drawing.Size(72, 20)
        Me.lblPrice_2.TabIndex = 20
        Me.lblPrice_2.Text = ""
        Me.lblPrice_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHontai_2
        '
        Me.lblHontai_2.BackColor = System.Drawing.SystemColors.Window
        Me.lblHontai_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHontai_2.Location = New System.Drawing.Point(400, 90)
        Me.lblHontai_2.Name = "lblHontai_2"
        Me.lblHontai_2.Size = New System.Drawing.Size(72, 20)
        Me.lblHontai_2.TabIndex = 21
        Me.lblHontai_2.Text = ""
        Me.lblHontai_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJanCode_2
        '
        Me.lblJanCode_2.BackColor = System.Drawing.SystemColors.Window
        Me.lblJanCode_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJanCode_2.Location = New System.Drawing.Point(476, 90)
        Me.lblJanCode_2.Name = "lblJanCode_2"
        Me.lblJanCode_2.Size = New System.Drawing.Size(110, 20)
        Me.lblJanCode_2.TabIndex = 22
        Me.lblJanCode_2.Text = ""
        Me.lblJanCode_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCCount_2
        '
        Me.NUDCCount_2.Location = New System.Drawing.Point(592, 90)
        Me.NUDCCount_2.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NUDCCount_2.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUDCCount_2.Name = "NUDCCount_2"
        Me.NUDCCount_2.Size = New System.Drawing.Size(60, 19)
        Me.NUDCCount_2.TabIndex = 23
        '
        'lblHinban_3
        '
        Me.lblHinban_3.BackColor = System.Drawing.SystemColors.Window
        Me.lblHinban_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHinban_3.Location = New System.Drawing.Point(6, 122)
        Me.lblHinban_3.Name = "lblHinban_3"
        Me.lblHinban_3.Size = New System.Drawing.Size(130, 20)
        Me.lblHinban_3.TabIndex = 24
        Me.lblHinban_3.Text = ""
        Me.lblHinban_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName_3
        '
        Me.lblName_3.BackColor = System.Drawing.SystemColors.Window
        Me.lblName_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName_3.Location = New System.Drawing.Point(140, 122)
        Me.lblName_3.Name = "lblName_3"
        Me.lblName_3.Size = New System.Drawing.Size(180, 20)
        Me.lblName_3.TabIndex = 25
        Me.lblName_3.Text = ""
        Me.lblName_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrice_3
        '
        Me.lblPrice_3.BackColor = System.Drawing.SystemColors.Window
        Me.lblPrice_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrice_3.Location = New System.Drawing.Point(324, 122)
        Me.lblPrice_3.Name = "lblPrice_3"
        Me.lblPrice_3.Size = New System.Drawing.Size(72, 20)
        Me.lblPrice_3.TabIndex = 26
        Me.lblPrice_3.Text = ""
        Me.lblPrice_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHontai_3
        '
        Me.lblHontai_3.BackColor = System.Drawing.SystemColors.Window
        Me.lblHontai_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHontai_3.Location = New System.Drawing.Point(400, 122)
        Me.lblHontai_3.Name = "lblHontai_3"
        Me.lblHontai_3.Size = New System.Drawing.Size(72, 20)
        Me.lblHontai_3.TabIndex = 27
        Me.lblHontai_3.Text = ""
        Me.lblHontai_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJanCode_3
        '
        Me.lblJanCode_3.BackColor = System.Drawing.SystemColors.Window
        Me.lblJanCode_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJanCode_3.Location = New System.Drawing.Point(476, 122)
        Me.lblJanCode_3.Name = "lblJanCode_3"
        Me.lblJanCode_3.Size = New System.Drawing.Size(110, 20)
        Me.lblJanCode_3.TabIndex = 28
        Me.lblJanCode_3.Text = ""
        Me.lblJanCode_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCCount_3
        '
        Me.NUDCCount_3.Location = New System.Drawing.Point(592, 122)
        Me.NUDCCount_3.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NUDCCount_3.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUDCCount_3.Name = "NUDCCount_3"
        Me.NUDCCount_3.Size = New System.Drawing.Size(60, 19)
        Me.NUDCCount_3.TabIndex = 29
        '
        'lblHinban_4
        '
        Me.lblHinban_4.BackColor = System.Drawing.SystemColors.Window
        Me.lblHinban_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHinban_4.Location = New System.Drawing.Point(6, 154)
        Me.lblHinban_4.Name = "lblHinban_4"
        Me.lblHinban_4.Size = New System.Drawing.Size(130, 20)
        Me.lblHinban_4.TabIndex = 30
        Me.lblHinban_4.Text = ""
        Me.lblHinban_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName_4
        '
        Me.lblName_4.BackColor = System.Drawing.SystemColors.Window
        Me.lblName_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName_4.Location = New System.Drawing.Point(140, 154)
        Me.lblName_4.Name = "lblName_4"
        Me.lblName_4.Size = New System.Drawing.Size(180, 20)
        Me.lblName_4.TabIndex = 31
        Me.lblName_4.Text = ""
        Me.lblName_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrice_4
        '
        Me.lblPrice_4.BackColor = System.Drawing.SystemColors.Window
        Me.lblPrice_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrice_4.Location = New System.Drawing.Point(324, 154)
        Me.lblPrice_4.Name = "lblPrice_4"
        Me.lblPrice_4.Size = New System.Drawing.Size(72, 20)
        Me.lblPrice_4.TabIndex = 32
        Me.lblPrice_4.Text = ""
        Me.lblPrice_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHontai_4
        '
        Me.lblHontai_4.BackColor = System.Drawing.SystemColors.Window
        Me.lblHontai_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHontai_4.Location = New System.Drawing.Point(400, 154)
        Me.lblHontai_4.Name = "lblHontai_4"
        Me.lblHontai_4.Size = New System.Drawing.Size(72, 20)
        Me.lblHontai_4.TabIndex = 33
        Me.lblHontai_4.Text = ""
        Me.lblHontai_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJanCode_4
        '
        Me.lblJanCode_4.BackColor = System.Drawing.SystemColors.Window
        Me.lblJanCode_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJanCode_4.Location = New System.Drawing.Point(476, 154)
        Me.lblJanCode_4.Name = "lblJanCode_4"
        Me.lblJanCode_4.Size = New System.Drawing.Size(110, 20)
        Me.lblJanCode_4.TabIndex = 34
        Me.lblJanCode_4.Text = ""
        Me.lblJanCode_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCCount_4
        '
        Me.NUDCCount_4.Location = New System.Drawing.Point(592, 154)
        Me.NUDCCount_4.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NUDCCount_4.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUDCCount_4.Name = "NUDCCount_4"
        Me.NUDCCount_4.Size = New System.Drawing.Size(60, 19)
        Me.NUDCCount_4.TabIndex = 35
        '
        'lblHinban_5
        '
        Me.lblHinban_5.BackColor = System.Drawing.SystemColors.Window
        Me.lblHinban_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHinban_5.Location = New System.Drawing.Point(6, 186)
        Me.lblHinban_5.Name = "lblHinban_5"
        Me.lblHinban_5.Size = New System.Drawing.Size(130, 20)
        Me.lblHinban_5.TabIndex = 36
        Me.lblHinban_5.Text = ""
        Me.lblHinban_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName_5
        '
        Me.lblName_5.BackColor = System.Drawing.SystemColors.Window
        Me.lblName_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName_5.Location = New System.Drawing.Point(140, 186)
        Me.lblName_5.Name = "lblName_5"
        Me.lblName_5.Size = New System.Drawing.Size(180, 20)
        Me.lblName_5.TabIndex = 37
        Me.lblName_5.Text = ""
        Me.lblName_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrice_5
        '
        Me.lblPrice_5.BackColor = System.Drawing.SystemColors.Window
        Me.lblPrice_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrice_5.Location = New System.Drawing.Point(324, 186)
        Me.lblPrice_5.Name = "lblPrice_5"
        Me.lblPrice_5.Size = New System.Drawing.Size(72, 20)
        Me.lblPrice_5.TabIndex = 38
        Me.lblPrice_5.Text = ""
        Me.lblPrice_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHontai_5
        '
        Me.lblHontai_5.BackColor = System.Drawing.SystemColors.Window
        Me.lblHontai_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHontai_5.Location = New System.Drawing.Point(400, 186)
        Me.lblHontai_5.Name = "lblHontai_5"
        Me.lblHontai_5.Size = New System.Drawing.Size(72, 20)
        Me.lblHontai_5.TabIndex = 39
        Me.lblHontai_5.Text = ""
        Me.lblHontai_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJanCode_5
        '
        Me.lblJanCode_5.BackColor = System.Drawing.SystemColors.Window
        Me.lblJanCode_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJanCode_5.Location = New System.Drawing.Point(476, 186)
        Me.lblJanCode_5.Name = "lblJanCode_5"
        Me.lblJanCode_5.Size = New System.Drawing.Size(110, 20)
        Me.lblJanCode_5.TabIndex = 40
        Me.lblJanCode_5.Text = ""
        Me.lblJanCode_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCCount_5
        '
        Me.NUDCCount_5.Location = New System.Drawing.Point(592, 186)
        Me.NUDCCount_5.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NUDCCount_5.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUDCCount_5.Name = "NUDCCount_5"
        Me.NUDCCount_5.Size = New System.Drawing.Size(60, 19)
        Me.NUDCCount_5.TabIndex = 41
        '
        'lblHinban_6
        '
        Me.lblHinban_6.BackColor = System.Drawing.SystemColors.Window
        Me.lblHinban_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHinban_6.Location = New System.Drawing.Point(6, 218)
        Me.lblHinban_6.Name = "lblHinban_6"
        Me.lblHinban_6.Size = New System.Drawing.Size(130, 20)
        Me.lblHinban_6.TabIndex = 42
        Me.lblHinban_6.Text = ""
        Me.lblHinban_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName_6
        '
        Me.lblName_6.BackColor = System.Drawing.SystemColors.Window
        Me.lblName_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName_6.Location = New System.Drawing.Point(140, 218)
        Me.lblName_6.Name = "lblName_6"
        Me.lblName_6.Size = New System.Drawing.Size(180, 20)
        Me.lblName_6.TabIndex = 43
        Me.lblName_6.Text = ""
        Me.lblName_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrice_6
        '
        Me.lblPrice_6.BackColor = System.Drawing.SystemColors.Window
        Me.lblPrice_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrice_6.Location = New System.Drawing.Point(324, 218)
        Me.lblPrice_6.Name = "lblPrice_6"
        Me.lblPrice_6.Size = New System.Drawing.Size(72, 20)
        Me.lblPrice_6.TabIndex = 44
        Me.lblPrice_6.Text = ""
        Me.lblPrice_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHontai_6
        '
        Me.lblHontai_6.BackColor = System.Drawing.SystemColors.Window
        Me.lblHontai_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHontai_6.Location = New System.Drawing.Point(400, 218)
        Me.lblHontai_6.Name = "lblHontai_6"
        Me.lblHontai_6.Size = New System.Drawing.Size(72, 20)
        Me.lblHontai_6.TabIndex = 45
        Me.lblHontai_6.Text = ""
        Me.lblHontai_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJanCode_6
        '
        Me.lblJanCode_6.BackColor = System.Drawing.SystemColors.Window
        Me.lblJanCode_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJanCode_6.Location = New System.Drawing.Point(476, 218)
        Me.lblJanCode_6.Name = "lblJanCode_6"
        Me.lblJanCode_6.Size = New System.Drawing.Size(110, 20)
        Me.lblJanCode_6.TabIndex = 46
        Me.lblJanCode_6.Text = ""
        Me.lblJanCode_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCCount_6
        '
        Me.NUDCCount_6.Location = New System.Drawing.Point(592, 218)
        Me.NUDCCount_6.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NUDCCount_6.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUDCCount_6.Name = "NUDCCount_6"
        Me.NUDCCount_6.Size = New System.Drawing.Size(60, 19)
        Me.NUDCCount_6.TabIndex = 47
        '
        'lblHinban_7
        '
        Me.lblHinban_7.BackColor = System.Drawing.SystemColors.Window
        Me.lblHinban_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHinban_7.Location = New System.Drawing.Point(6, 250)
        Me.lblHinban_7.Name = "lblHinban_7"
        Me.lblHinban_7.Size = New System.Drawing.Size(130, 20)
        Me.lblHinban_7.TabIndex = 48
        Me.lblHinban_7.Text = ""
        Me.lblHinban_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName_7
        '
        Me.lblName_7.BackColor = System.Drawing.SystemColors.Window
        Me.lblName_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName_7.Location = New System.Drawing.Point(140, 250)
        Me.lblName_7.Name = "lblName_7"
        Me.lblName_7.Size = New System.Drawing.Size(180, 20)
        Me.lblName_7.TabIndex = 49
        Me.lblName_7.Text = ""
        Me.lblName_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrice_7
        '
        Me.lblPrice_7.BackColor = System.Drawing.SystemColors.Window
        Me.lblPrice_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrice_7.Location = New System.Drawing.Point(324, 250)
        Me.lblPrice_7.Name = "lblPrice_7"
        Me.lblPrice_7.Size = New System.Drawing.Size(72, 20)
        Me.lblPrice_7.TabIndex = 50
        Me.lblPrice_7.Text = ""
        Me.lblPrice_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHontai_7
        '
        Me.lblHontai_7.BackColor = System.Drawing.SystemColors.Window
        Me.lblHontai_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHontai_7.Location = New System.Drawing.Point(400, 250)
        Me.lblHontai_7.Name = "lblHontai_7"
        Me.lblHontai_7.Size = New System.Drawing.Size(72, 20)
        Me.lblHontai_7.TabIndex = 51
        Me.lblHontai_7.Text = ""
        Me.lblHontai_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJanCode_7
        '
        Me.lblJanCode_7.BackColor = System.Drawing.SystemColors.Window
        Me.lblJanCode_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJanCode_7.Location = New System.Drawing.Point(476, 250)
        Me.lblJanCode_7.Name = "lblJanCode_7"
        Me.lblJanCode_7.Size = New System.Drawing.Size(110, 20)
        Me.lblJanCode_7.TabIndex = 52
        Me.lblJanCode_7.Text = ""
        Me.lblJanCode_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCCount_7
        '
        Me.NUDCCount_7.Location = New System.Drawing.Point(592, 250)
        Me.NUDCCount_7.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NUDCCount_7.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUDCCount_7.Name = "NUDCCount_7"
        Me.NUDCCount_7.Size = New System.Drawing.Size(60, 19)
        Me.NUDCCount_7.TabIndex = 53
        '
        'lblHinban_8
        '
        Me.lblHinban_8.BackColor = System.Drawing.SystemColors.Window
        Me.lblHinban_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHinban_8.Location = New System.Drawing.Point(6, 282)
        Me.lblHinban_8.Name = "lblHinban_8"
        Me.lblHinban_8.Size = New System.Drawing.Size(130, 20)
        Me.lblHinban_8.TabIndex = 54
        Me.lblHinban_8.Text = ""
        Me.lblHinban_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName_8
        '
        Me.lblName_8.BackColor = System.Drawing.SystemColors.Window
        Me.lblName_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName_8.Location = New System.Drawing.Point(140, 282)
        Me.lblName_8.Name = "lblName_8"
        Me.lblName_8.Size = New System.Drawing.Size(180, 20)
        Me.lblName_8.TabIndex = 55
        Me.lblName_8.Text = ""
        Me.lblName_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrice_8
        '
        Me.lblPrice_8.BackColor = System.Drawing.SystemColors.Window
        Me.lblPrice_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrice_8.Location = New System.Drawing.Point(324, 282)
        Me.lblPrice_8.Name = "lblPrice_8"
        Me.lblPrice_8.Size = New System.Drawing.Size(72, 20)
        Me.lblPrice_8.TabIndex = 56
        Me.lblPrice_8.Text = ""
        Me.lblPrice_8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHontai_8
        '
        Me.lblHontai_8.BackColor = System.Drawing.SystemColors.Window
        Me.lblHontai_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHontai_8.Location = New System.Drawing.Point(400, 282)
        Me.lblHontai_8.Name = "lblHontai_8"
        Me.lblHontai_8.Size = New System.Drawing.Size(72, 20)
        Me.lblHontai_8.TabIndex = 57
        Me.lblHontai_8.Text = ""
        Me.lblHontai_8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJanCode_8
        '
        Me.lblJanCode_8.BackColor = System.Drawing.SystemColors.Window
        Me.lblJanCode_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJanCode_8.Location = New System.Drawing.Point(476, 282)
        Me.lblJanCode_8.Name = "lblJanCode_8"
        Me.lblJanCode_8.Size = New System.Drawing.Size(110, 20)
        Me.lblJanCode_8.TabIndex = 58
        Me.lblJanCode_8.Text = ""
        Me.lblJanCode_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCCount_8
        '
        Me.NUDCCount_8.Location = New System.Drawing.Point(592, 282)
        Me.NUDCCount_8.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NUDCCount_8.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUDCCount_8.Name = "NUDCCount_8"
        Me.NUDCCount_8.Size = New System.Drawing.Size(60, 19)
        Me.NUDCCount_8.TabIndex = 59
        '
        'lblHinban_9
        '
        Me.lblHinban_9.BackColor = System.Drawing.SystemColors.Window
        Me.lblHinban_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHinban_9.Location = New System.Drawing.Point(6, 314)
        Me.lblHinban_9.Name = "lblHinban_9"
        Me.lblHinban_9.Size = New System.Drawing.Size(130, 20)
        Me.lblHinban_9.TabIndex = 60
        Me.lblHinban_9.Text = ""
        Me.lblHinban_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName_9
        '
        Me.lblName_9.BackColor = System.Drawing.SystemColors.Window
        Me.lblName_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName_9.Location = New System.Drawing.Point(140, 314)
        Me.lblName_9.Name = "lblName_9"
        Me.lblName_9.Size = New System.Drawing.Size(180, 20)
        Me.lblName_9.TabIndex = 61
        Me.lblName_9.Text = ""
        Me.lblName_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrice_9
        '
        Me.lblPrice_9.BackColor = System.Drawing.SystemColors.Window
        Me.lblPrice_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrice_9.Location = New System.Drawing.Point(324, 314)
        Me.lblPrice_9.Name = "lblPrice_9"
        Me.lblPrice_9.Size = New System.Drawing.Size(72, 20)
        Me.lblPrice_9.TabIndex = 62
        Me.lblPrice_9.Text = ""
        Me.lblPrice_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHontai_9
        '
        Me.lblHontai_9.BackColor = System.Drawing.SystemColors.Window
        Me.lblHontai_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHontai_9.Location = New System.Drawing.Point(400, 314)
        Me.lblHontai_9.Name = "lblHontai_9"
        Me.lblHontai_9.Size = New System.Drawing.Size(72, 20)
        Me.lblHontai_9.TabIndex = 63
        Me.lblHontai_9.Text = ""
        Me.lblHontai_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJanCode_9
        '
        Me.lblJanCode_9.BackColor = System.Drawing.SystemColors.Window
        Me.lblJanCode_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJanCode_9.Location = New System.Drawing.Point(476, 314)
        Me.lblJanCode_9.Name = "lblJanCode_9"
        Me.lblJanCode_9.Size = New System.Drawing.Size(110, 20)
        Me.lblJanCode_9.TabIndex = 64
        Me.lblJanCode_9.Text = ""
        Me.lblJanCode_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCCount_9
        '
        Me.NUDCCount_9.Location = New System.Drawing.Point(592, 314)
        Me.NUDCCount_9.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NUDCCount_9.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUDCCount_9.Name = "NUDCCount_9"
        Me.NUDCCount_9.Size = New System.Drawing.Size(60, 19)
        Me.NUDCCount_9.TabIndex = 65
        '
        'FramePage
        '
        Me.FramePage.Controls.Add(Me.Picture8)
        Me.FramePage.Location = New System.Drawing.Point(6, 6)
        Me.FramePage.Name = "FramePage"
        Me.FramePage.Size = New System.Drawing.Size(664, 374)
        Me.FramePage.TabIndex = 0
        Me.FramePage.TabStop = False
        Me.FramePage.Text = "用紙の分割とカードのサイズ"
        '
        'Picture8
        '
        Me.Picture8.Controls.Add(Me.Frame1)
        Me.Picture8.Controls.Add(Me.Frame5)
        Me.Picture8.Controls.Add(Me.Frame6)
        Me.Picture8.Controls.Add(Me.Frame7)
        Me.Picture8.Controls.Add(Me.Frame2)
        Me.Picture8.Controls.Add(Me.Frame4)
        Me.Picture8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture8.Name = "Picture8"
        Me.Picture8.TabIndex = 0
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Picture1)
        Me.Frame1.Location = New System.Drawing.Point(8, 6)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(200, 86)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "分割数 (1ページ)"
        '
        'Picture1
        '
        Me.Picture1.Controls.Add(Me._Label1_0)
        Me.Picture1.Controls.Add(Me.cmbCountH)
        Me.Picture1.Controls.Add(Me._Label1_2)
        Me.Picture1.Controls.Add(Me._Label1_3)
        Me.Picture1.Controls.Add(Me.cmbCountW)
        Me.Picture1.Controls.Add(Me._Label1_4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture1.Name = "Picture1"
        Me.Picture1.TabIndex = 0
        '
        '_Label1_0
        '
        Me._Label1_0.Location = New System.Drawing.Point(8, 10)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.Size = New System.Drawing.Size(40, 20)
        Me._Label1_0.TabIndex = 0
        Me._Label1_0.Text = "縦:"
        Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCountH
        '
        Me.cmbCountH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCountH.FormattingEnabled = True
        Me.cmbCountH.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.cmbCountH.Location = New System.Drawing.Point(52, 10)
        Me.cmbCountH.Name = "cmbCountH"
        Me.cmbCountH.Size = New System.Drawing.Size(60, 20)
        Me.cmbCountH.TabIndex = 1
        '
        '_Label1_2
        '
        Me._Label1_2.Location = New System.Drawing.Point(118, 10)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.Size = New System.Drawing.Size(60, 20)
        Me._Label1_2.TabIndex = 2
        Me._Label1_2.Text = "段"
        Me._Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label1_3
        '
        Me._Label1_3.Location = New System.Drawing.Point(8, 40)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.Size = New System.Drawing.Size(40, 20)
        Me._Label1_3.TabIndex = 3
        Me._Label1_3.Text = "横:"
        Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCountW
        '
        Me.cmbCountW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCountW.FormattingEnabled = True
        Me.cmbCountW.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.cmbCountW.Location = New System.Drawing.Point(52, 40)
        Me.cmbCountW.Name = "cmbCountW"
        Me.cmbCountW.Size = New System.Drawing.Size(60, 20)
        Me.cmbCountW.TabIndex = 4
        '
        '_Label1_4
        '
        Me._Label1_4.Location = New System.Drawing.Point(118, 40)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.Size = New System.Drawing.Size(60, 20)
        Me._Label1_4.TabIndex = 5
        Me._Label1_4.Text = "列"
        Me._Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.Picture16)
        Me.Frame5.Location = New System.Drawing.Point(216, 6)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(222, 86)
        Me.Frame5.TabIndex = 1
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "カードのサイズ"
        '
        'Picture16
        '
        Me.Picture16.Controls.Add(Me.CheckCardHeight)
        Me.Picture16.Controls.Add(Me.NUDCardHeight)
        Me.Picture16.Controls.Add(Me.Label17)
        Me.Picture16.Controls.Add(Me.CheckCardWidth)
        Me.Picture16.Controls.Add(Me.NUDCardWidth)
        Me.Picture16.Controls.Add(Me.Label18)
        Me.Picture16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture16.Name = "Picture16"
        Me.Picture16.TabIndex = 0
        '
        'CheckCardHeight
        '
        Me.CheckCardHeight.Location = New System.Drawing.Point(8, 10)
        Me.CheckCardHeight.Name = "CheckCardHeight"
        Me.CheckCardHeight.Size = New System.Drawing.Size(96, 20)
        Me.CheckCardHeight.TabIndex = 0
        Me.CheckCardHeight.Text = "高さを指定"
        Me.CheckCardHeight.UseVisualStyleBackColor = True
        '
        'NUDCardHeight
        '
        Me.NUDCardHeight.Location = New System.Drawing.Point(108, 10)
        Me.NUDCardHeight.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NUDCardHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDCardHeight.Name = "NUDCardHeight"
        Me.NUDCardHeight.Size = New System.Drawing.Size(60, 19)
        Me.NUDCardHeight.TabIndex = 1
        Me.NUDCardHeight.Value = New Decimal(New Integer() {28, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(172, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 20)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "mm"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckCardWidth
        '
        Me.CheckCardWidth.Location = New System.Drawing.Point(8, 40)
        Me.CheckCardWidth.Name = "CheckCardWidth"
        Me.CheckCardWidth.Size = New System.Drawing.Size(96, 20)
        Me.CheckCardWidth.TabIndex = 3
        Me.CheckCardWidth.Text = "幅を指定"
        Me.CheckCardWidth.UseVisualStyleBackColor = True
        '
        'NUDCardWidth
        '
        Me.NUDCardWidth.Location = New System.Drawing.Point(108, 40)
        Me.NUDCardWidth.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NUDCardWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDCardWidth.Name = "NUDCardWidth"
        Me.NUDCardWidth.Size = New System.Drawing.Size(60, 19)
        Me.NUDCardWidth.TabIndex = 4
        Me.NUDCardWidth.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(172, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 20)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "mm"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.Picture17)
        Me.Frame6.Location = New System.Drawing.Point(446, 6)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(204, 86)
        Me.Frame6.TabIndex = 2
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "カードの余白 (mm)"
        '
        'Picture17
        '
        Me.Picture17.Controls.Add(Me._Label15_0)
        Me.Picture17.Controls.Add(Me.NUDCardPaddingTop)
        Me.Picture17.Controls.Add(Me._Label15_1)
        Me.Picture17.Controls.Add(Me.NUDCardPaddingBottom)
        Me.Picture17.Controls.Add(Me._Label15_2)
        Me.Picture17.Controls.Add(Me.NUDCardPaddingLeft)
        Me.Picture17.Controls.Add(Me._Label15_3)
        Me.Picture17.Controls.Add(Me.NUDCardPaddingRight)
        Me.Picture17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture17.Name = "Picture17"
        Me.Picture17.TabIndex = 0
        '
        '_Label15_0
        '
        Me._Label15_0.Location = New System.Drawing.Point(8, 10)
        Me._Label15_0.Name = "_Label15_0"
        Me._Label15_0.Size = New System.Drawing.Size(28, 20)
        Me._Label15_0.TabIndex = 0
        Me._Label15_0.Text = "上:"
        Me._Label15_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCardPaddingTop
        '
        Me.NUDCardPaddingTop.Location = New System.Drawing.Point(38, 10)
        Me.NUDCardPaddingTop.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUDCardPaddingTop.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDCardPaddingTop.Name = "NUDCardPaddingTop"
        Me.NUDCardPaddingTop.Size = New System.Drawing.Size(56, 19)
        Me.NUDCardPaddingTop.TabIndex = 1
        Me.NUDCardPaddingTop.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '_Label15_1
        '
        Me._Label15_1.Location = New System.Drawing.Point(104, 10)
        Me._Label15_1.Name = "_Label15_1"
        Me._Label15_1.Size = New System.Drawing.Size(28, 20)
        Me._Label15_1.TabIndex = 2
        Me._Label15_1.Text = "下:"
        Me._Label15_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCardPaddingBottom
        '
        Me.NUDCardPaddingBottom.Location = New System.Drawing.Point(134, 10)
        Me.NUDCardPaddingBottom.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUDCardPaddingBottom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDCardPaddingBottom.Name = "NUDCardPaddingBottom"
        Me.NUDCardPaddingBottom.Size = New System.Drawing.Size(56, 19)
        Me.NUDCardPaddingBottom.TabIndex = 3
        Me.NUDCardPaddingBottom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '_Label15_2
        '
        Me._Label15_2.Location = New System.Drawing.Point(8, 40)
        Me._Label15_2.Name = "_Label15_2"
        Me._Label15_2.Size = New System.Drawing.Size(28, 20)
        Me._Label15_2.TabIndex = 4
        Me._Label15_2.Text = "左:"
        Me._Label15_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCardPaddingLeft
        '
        Me.NUDCardPaddingLeft.Location = New System.Drawing.Point(38, 40)
        Me.NUDCardPaddingLeft.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUDCardPaddingLeft.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDCardPaddingLeft.Name = "NUDCardPaddingLeft"
        Me.NUDCardPaddingLeft.Size = New System.Drawing.Size(56, 19)
        Me.NUDCardPaddingLeft.TabIndex = 5
        Me.NUDCardPaddingLeft.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '_Label15_3
        '
        Me._Label15_3.Location = New System.Drawing.Point(104, 40)
        Me._Label15_3.Name = "_Label15_3"
        Me._Label15_3.Size = New System.Drawing.Size(28, 20)
        Me._Label15_3.TabIndex = 6
        Me._Label15_3.Text = "右:"
        Me._Label15_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDCardPaddingRight
        '
        Me.NUDCardPaddingRight.Location = New System.Drawing.Point(134, 40)
        Me.NUDCardPaddingRight.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUDCardPaddingRight.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDCardPaddingRight.Name = "NUDCardPaddingRight"
        Me.NUDCardPaddingRight.Size = New System.Drawing.Size(56, 19)
        Me.NUDCardPaddingRight.TabIndex = 7
        Me.NUDCardPaddingRight.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.Picture18)
        Me.Frame7.Location = New System.Drawing.Point(8, 100)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(200, 86)
        Me.Frame7.TabIndex = 3
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "レイアウト"
        '
        'Picture18
        '
        Me.Picture18.Controls.Add(Me.OptionStyle_0)
        Me.Picture18.Controls.Add(Me.OptionStyle_1)
        Me.Picture18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture18.Name = "Picture18"
        Me.Picture18.TabIndex = 0
        '
        'OptionStyle_0
        '
        Me.OptionStyle_0.Checked = True
        Me.OptionStyle_0.Location = New System.Drawing.Point(8, 10)
        Me.OptionStyle_0.Name = "OptionStyle_0"
        Me.OptionStyle_0.Size = New System.Drawing.Size(180, 20)
        Me.OptionStyle_0.TabIndex = 0
        Me.OptionStyle_0.TabStop = True
        Me.OptionStyle_0.Text = "標準 (JANコードを下に)"
        Me.OptionStyle_0.UseVisualStyleBackColor = True
        '
        'OptionStyle_1
        '
        Me.OptionStyle_1.Location = New System.Drawing.Point(8, 40)
        Me.OptionStyle_1.Name = "OptionStyle_1"
        Me.OptionStyle_1.Size = New System.Drawing.Size(180, 20)
        Me.OptionStyle_1.TabIndex = 1
        Me.OptionStyle_1.Text = "横型 (JANコードを右に)"
        Me.OptionStyle_1.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Picture9)
        Me.Frame2.Location = New System.Drawing.Point(216, 100)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(222, 86)
        Me.Frame2.TabIndex = 4
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "枠線"
        '
        'Picture9
        '
        Me.Picture9.Controls.Add(Me.CheckCLine)
        Me.Picture9.Controls.Add(Me.Label5)
        Me.Picture9.Controls.Add(Me.lblCBorderColor)
        Me.Picture9.Controls.Add(Me.cmdCBorderColor_0)
        Me.Picture9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture9.Name = "Picture9"
        Me.Picture9.TabIndex = 0
        '
        'CheckCLine
        '
        Me.CheckCLine.Location = New System.Drawing.Point(8, 10)
        Me.CheckCLine.Name = "CheckCLine"
        Me.CheckCLine.Size = New System.Drawing.Size(150, 20)
        Me.CheckCLine.TabIndex = 0
        Me.CheckCLine.Text = "枠線を付ける"
        Me.CheckCLine.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 20)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "色:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCBorderColor
        '
        Me.lblCBorderColor.BackColor = System.Drawing.Color.Gray
        Me.lblCBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCBorderColor.Location = New System.Drawing.Point(52, 40)
        Me.lblCBorderColor.Name = "lblCBorderColor"
        Me.lblCBorderColor.Size = New System.Drawing.Size(40, 20)
        Me.lblCBorderColor.TabIndex = 2
        Me.lblCBorderColor.Text = ""
        '
        'cmdCBorderColor_0
        '
        Me.cmdCBorderColor_0.Location = New System.Drawing.Point(100, 37)
        Me.cmdCBorderColor_0.Name = "cmdCBorderColor_0"
        Me.cmdCBorderColor_0.Size = New System.Drawing.Size(80, 26)
        Me.cmdCBorderColor_0.TabIndex = 3
        Me.cmdCBorderColor_0.Text = "色の変更..."
        Me.cmdCBorderColor_0.UseVisualStyleBackColor = True
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.Picture10)
        Me.Frame4.Location = New System.Drawing.Point(446, 100)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(204, 86)
        Me.Frame4.TabIndex = 5
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "出力の開始位置"
        '
        'Picture10
        '
        Me.Picture10.Controls.Add(Me.cmbStartPos)
        Me.Picture10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture10.Name = "Picture10"
        Me.Picture10.TabIndex = 0
        '
        'cmbStartPos
        '
        Me.cmbStartPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartPos.FormattingEnabled = True
        Me.cmbStartPos.Location = New System.Drawing.Point(8, 24)
        Me.cmbStartPos.Name = "cmbStartPos"
        Me.cmbStartPos.Size = New System.Drawing.Size(80, 20)
        Me.cmbStartPos.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbStartPos, "1枚目を出力するカードの位置 (左上から横へ数えます)")
        '
        'FrameDesign
        '
        Me.FrameDesign.Controls.Add(Me.Picture3)
        Me.FrameDesign.Location = New System.Drawing.Point(6, 6)
        Me.FrameDesign.Name = "FrameDesign"
        Me.FrameDesign.Size = New System.Drawing.Size(664, 374)
        Me.FrameDesign.TabIndex = 0
        Me.FrameDesign.TabStop = False
        Me.FrameDesign.Text = "表示する項目とフォント"
        '
        'Picture3
        '
        Me.Picture3.Controls.Add(Me.CheckHinban)
        Me.Picture3.Controls.Add(Me.cmdCFont_0)
        Me.Picture3.Controls.Add(Me.picCFontColor_0)
        Me.Picture3.Controls.Add(Me.lblCFontName_0)
        Me.Picture3.Controls.Add(Me.lblCFontSize_0)
        Me.Picture3.Controls.Add(Me.lblCFontStyle_0)
        Me.Picture3.Controls.Add(Me.lblCAlign_0)
        Me.Picture3.Controls.Add(Me.CheckName)
        Me.Picture3.Controls.Add(Me.cmdCFont_1)
        Me.Picture3.Controls.Add(Me.picCFontColor_1)
        Me.Picture3.Controls.Add(Me.lblCFontName_1)
        Me.Picture3.Controls.Add(Me.lblCFontSize_1)
        Me.Picture3.Controls.Add(Me.lblCFontStyle_1)
        Me.Picture3.Controls.Add(Me.lblCAlign_1)
        Me.Picture3.Controls.Add(Me.CheckBoxCKakaku)
        Me.Picture3.Controls.Add(Me.cmdCFont_2)
        Me.Picture3.Controls.Add(Me.picCFontColor_2)
        Me.Picture3.Controls.Add(Me.lblCFontName_2)
        Me.Picture3.Controls.Add(Me.lblCFontSize_2)
        Me.Picture3.Controls.Add(Me.lblCFontStyle_2)
        Me.Picture3.Controls.Add(Me.lblCAlign_2)
        Me.Picture3.Controls.Add(Me.CheckCZeikomi)
        Me.Picture3.Controls.Add(Me.cmdCFont_3)
        Me.Picture3.Controls.Add(Me.picCFontColor_3)
        Me.Picture3.Controls.Add(Me.lblCFontName_3)
        Me.Picture3.Controls.Add(Me.lblCFontSize_3)
        Me.Picture3.Controls.Add(Me.lblCFontStyle_3)
        Me.Picture3.Controls.Add(Me.lblCAlign_3)
        Me.Picture3.Controls.Add(Me.CheckCHontai)
        Me.Picture3.Controls.Add(Me.cmdCFont_4)
        Me.Picture3.Controls.Add(Me.picCFontColor_4)
        Me.Picture3.Controls.Add(Me.lblCFontName_4)
        Me.Picture3.Controls.Add(Me.lblCFontSize_4)
        Me.Picture3.Controls.Add(Me.lblCFontStyle_4)
        Me.Picture3.Controls.Add(Me.lblCAlign_4)
        Me.Picture3.Controls.Add(Me._Label6_0)
        Me.Picture3.Controls.Add(Me.ComboBox消費税)
        Me.Picture3.Controls.Add(Me.FrameTax)
        Me.Picture3.Controls.Add(Me.FrameMark)
        Me.Picture3.Controls.Add(Me.Frame3)
        Me.Picture3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture3.Name = "Picture3"
        Me.Picture3.TabIndex = 0
        '
        'CheckHinban
        '
        Me.CheckHinban.Location = New System.Drawing.Point(8, 10)
        Me.CheckHinban.Name = "CheckHinban"
        Me.CheckHinban.Size = New System.Drawing.Size(110, 20)
        Me.CheckHinban.TabIndex = 0
        Me.CheckHinban.Text = "品番等"
        Me.CheckHinban.UseVisualStyleBackColor = True
        '
        'cmdCFont_0
        '
        Me.cmdCFont_0.Enabled = False
        Me.cmdCFont_0.Location = New System.Drawing.Point(122, 8)
        Me.cmdCFont_0.Name = "cmdCFont_0"
        Me.cmdCFont_0.Size = New System.Drawing.Size(84, 25)
        Me.cmdCFont_0.TabIndex = 1
        Me.cmdCFont_0.Text = "フォント..."
        Me.cmdCFont_0.UseVisualStyleBackColor = True
        '
        'picCFontColor_0
        '
        Me.picCFontColor_0.BackColor = System.Drawing.Color.Black
        Me.picCFontColor_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCFontColor_0.Location = New System.Drawing.Point(212, 10)
        Me.picCFontColor_0.Name = "picCFontColor_0"
        Me.picCFontColor_0.Size = New System.Drawing.Size(20, 20)
        Me.picCFontColor_0.TabIndex = 2
        Me.picCFontColor_0.TabStop = False
        '
        'lblCFontName_0
        '
        Me.lblCFontName_0.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontName_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontName_0.Location = New System.Drawing.Point(238, 10)
        Me.lblCFontName_0.Name = "lblCFontName_0"
        Me.lblCFontName_0.Size = New System.Drawing.Size(180, 20)
        Me.lblCFontName_0.TabIndex = 3
        Me.lblCFontName_0.Text = ""
        Me.lblCFontName_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCFontSize_0
        '
        Me.lblCFontSize_0.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontSize_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontSize_0.Location = New System.Drawing.Point(422, 10)
        Me.lblCFontSize_0.Name = "lblCFontSize_0"
        Me.lblCFontSize_0.Size = New System.Drawing.Size(64, 20)
        Me.lblCFontSize_0.TabIndex = 4
        Me.lblCFontSize_0.Text = ""
        Me.lblCFontSize_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCFontStyle_0
        '
        Me.lblCFontStyle_0.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontStyle_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontStyle_0.Location = New System.Drawing.Point(490, 10)
        Me.lblCFontStyle_0.Name = "lblCFontStyle_0"
        Me.lblCFontStyle_0.Size = New System.Drawing.Size(64, 20)
        Me.lblCFontStyle_0.TabIndex = 5
        Me.lblCFontStyle_0.Text = ""
        Me.lblCFontStyle_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCAlign_0
        '
        Me.lblCAlign_0.BackColor = System.Drawing.SystemColors.Control
        Me.lblCAlign_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCAlign_0.Location = New System.Drawing.Point(558, 10)
        Me.lblCAlign_0.Name = "lblCAlign_0"
        Me.lblCAlign_0.Size = New System.Drawing.Size(64, 20)
        Me.lblCAlign_0.TabIndex = 6
        Me.lblCAlign_0.Text = ""
        Me.lblCAlign_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckName
        '
        Me.CheckName.Location = New System.Drawing.Point(8, 42)
        Me.CheckName.Name = "CheckName"
        Me.CheckName.Size = New System.Drawing.Size(110, 20)
        Me.CheckName.TabIndex = 7
        Me.CheckName.Text = "商品名"
        Me.CheckName.UseVisualStyleBackColor = True
        '
        'cmdCFont_1
        '
        Me.cmdCFont_1.Enabled = False
        Me.cmdCFont_1.Location = New System.Drawing.Point(122, 40)
        Me.cmdCFont_1.Name = "cmdCFont_1"
        Me.cmdCFont_1.Size = New System.Drawing.Size(84, 25)
        Me.cmdCFont_1.TabIndex = 8
        Me.cmdCFont_1.Text = "フォント..."
        Me.cmdCFont_1.UseVisualStyleBackColor = True
        '
        'picCFontColor_1
        '
        Me.picCFontColor_1.BackColor = System.Drawing.Color.Black
        Me.picCFontColor_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCFontColor_1.Location = New System.Drawing.Point(212, 42)
        Me.picCFontColor_1.Name = "picCFontColor_1"
        Me.picCFontColor_1.Size = New System.Drawing.Size(20, 20)
        Me.picCFontColor_1.TabIndex = 9
        Me.picCFontColor_1.TabStop = False
        '
        'lblCFontName_1
        '
        Me.lblCFontName_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontName_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontName_1.Location = New System.Drawing.Point(238, 42)
        Me.lblCFontName_1.Name = "lblCFontName_1"
        Me.lblCFontName_1.Size = New System.Drawing.Size(180, 20)
        Me.lblCFontName_1.TabIndex = 10
        Me.lblCFontName_1.Text = ""
        Me.lblCFontName_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCFontSize_1
        '
        Me.lblCFontSize_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontSize_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontSize_1.Location = New System.Drawing.Point(422, 42)
        Me.lblCFontSize_1.Name = "lblCFontSize_1"
        Me.lblCFontSize_1.Size = New System.Drawing.Size(64, 20)
        Me.lblCFontSize_1.TabIndex = 11
        Me.lblCFontSize_1.Text = ""
        Me.lblCFontSize_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCFontStyle_1
        '
        Me.lblCFontStyle_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontStyle_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontStyle_1.Location = New System.Drawing.Point(490, 42)
        Me.lblCFontStyle_1.Name = "lblCFontStyle_1"
        Me.lblCFontStyle_1.Size = New System.Drawing.Size(64, 20)
        Me.lblCFontStyle_1.TabIndex = 12
        Me.lblCFontStyle_1.Text = ""
        Me.lblCFontStyle_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCAlign_1
        '
        Me.lblCAlign_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblCAlign_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCAlign_1.Location = New System.Drawing.Point(558, 42)
        Me.lblCAlign_1.Name = "lblCAlign_1"
        Me.lblCAlign_1.Size = New System.Drawing.Size(64, 20)
        Me.lblCAlign_1.TabIndex = 13
        Me.lblCAlign_1.Text = ""
        Me.lblCAlign_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxCKakaku
        '
        Me.CheckBoxCKakaku.Location = New System.Drawing.Point(8, 74)
        Me.CheckBoxCKakaku.Name = "CheckBoxCKakaku"
        Me.CheckBoxCKakaku.Size = New System.Drawing.Size(110, 20)
        Me.CheckBoxCKakaku.TabIndex = 14
        Me.CheckBoxCKakaku.Text = "税込価格"
        Me.CheckBoxCKakaku.UseVisualStyleBackColor = True
        '
        'cmdCFont_2
        '
        Me.cmdCFont_2.Enabled = False
        Me.cmdCFont_2.Location = New System.Drawing.Point(122, 72)
        Me.cmdCFont_2.Name = "cmdCFont_2"
        Me.cmdCFont_2.Size = New System.Drawing.Size(84, 25)
        Me.cmdCFont_2.TabIndex = 15
        Me.cmdCFont_2.Text = "フォント..."
        Me.cmdCFont_2.UseVisualStyleBackColor = True
        '
        'picCFontColor_2
        '
        Me.picCFontColor_2.BackColor = System.Drawing.Color.Black
        Me.picCFontColor_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCFontColor_2.Location = New System.Drawing.Point(212, 74)
        Me.picCFontColor_2.Name = "picCFontColor_2"
        Me.picCFontColor_2.Size = New System.Drawing.Size(20, 20)
        Me.picCFontColor_2.TabIndex = 16
        Me.picCFontColor_2.TabStop = False
        '
        'lblCFontName_2
        '
        Me.lblCFontName_2.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontName_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontName_2.Location = New System.Drawing.Point(238, 74)
        Me.lblCFontName_2.Name = "lblCFontName_2"
        Me.lblCFontName_2.Size = New System.Drawing.Size(180, 20)
        Me.lblCFontName_2.TabIndex = 17
        Me.lblCFontName_2.Text = ""
        Me.lblCFontName_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCFontSize_2
        '
        Me.lblCFontSize_2.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontSize_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontSize_2.Location = New System.Drawing.Point(422, 74)
        Me.lblCFontSize_2.Name = "lblCFontSize_2"
        Me.lblCFontSize_2.Size = New System.Drawing.Size(64, 20)
        Me.lblCFontSize_2.TabIndex = 18
        Me.lblCFontSize_2.Text = ""
        Me.lblCFontSize_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCFontStyle_2
        '
        Me.lblCFontStyle_2.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontStyle_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontStyle_2.Location = New System.Drawing.Point(490, 74)
        Me.lblCFontStyle_2.Name = "lblCFontStyle_2"
        Me.lblCFontStyle_2.Size = New System.Drawing.Size(64, 20)
        Me.lblCFontStyle_2.TabIndex = 19
        Me.lblCFontStyle_2.Text = ""
        Me.lblCFontStyle_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCAlign_2
        '
        Me.lblCAlign_2.BackColor = System.Drawing.SystemColors.Control
        Me.lblCAlign_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCAlign_2.Location = New System.Drawing.Point(558, 74)
        Me.lblCAlign_2.Name = "lblCAlign_2"
        Me.lblCAlign_2.Size = New System.Drawing.Size(64, 20)
        Me.lblCAlign_2.TabIndex = 20
        Me.lblCAlign_2.Text = ""
        Me.lblCAlign_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckCZeikomi
        '
        Me.CheckCZeikomi.Enabled = False
        Me.CheckCZeikomi.Location = New System.Drawing.Point(8, 106)
        Me.CheckCZeikomi.Name = "CheckCZeikomi"
        Me.CheckCZeikomi.Size = New System.Drawing.Size(110, 20)
        Me.CheckCZeikomi.TabIndex = 21
        Me.CheckCZeikomi.Text = "(税込)表示"
        Me.CheckCZeikomi.UseVisualStyleBackColor = True
        '
        'cmdCFont_3
        '
        Me.cmdCFont_3.Enabled = False
        Me.cmdCFont_3.Location = New System.Drawing.Point(122, 104)
        Me.cmdCFont_3.Name = "cmdCFont_3"
        Me.cmdCFont_3.Size = New System.Drawing.Size(84, 25)
        Me.cmdCFont_3.TabIndex = 22
        Me.cmdCFont_3.Text = "フォント..."
        Me.cmdCFont_3.UseVisualStyleBackColor = True
        '
        'picCFontColor_3
        '
        Me.picCFontColor_3.BackColor = System.Drawing.Color.Black
        Me.picCFontColor_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCFontColor_3.Location = New System.Drawing.Point(212, 106)
        Me.picCFontColor_3.Name = "picCFontColor_3"
        Me.picCFontColor_3.Size = New System.Drawing.Size(20, 20)
        Me.picCFontColor_3.TabIndex = 23
        Me.picCFontColor_3.TabStop = False
        '
        'lblCFontName_3
        '
        Me.lblCFontName_3.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontName_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontName_3.Location = New System.Drawing.Point(238, 106)
        Me.lblCFontName_3.Name = "lblCFontName_3"
        Me.lblCFontName_3.Size = New System.Drawing.Size(180, 20)
        Me.lblCFontName_3.TabIndex = 24
        Me.lblCFontName_3.Text = ""
        Me.lblCFontName_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCFontSize_3
        '
        Me.lblCFontSize_3.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontSize_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontSize_3.Location = New System.Drawing.Point(422, 106)
        Me.lblCFontSize_3.Name = "lblCFontSize_3"
        Me.lblCFontSize_3.Size = New System.Drawing.Size(64, 20)
        Me.lblCFontSize_3.TabIndex = 25
        Me.lblCFontSize_3.Text = ""
        Me.lblCFontSize_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCFontStyle_3
        '
        Me.lblCFontStyle_3.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontStyle_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontStyle_3.Location = New System.Drawing.Point(490, 106)
        Me.lblCFontStyle_3.Name = "lblCFontStyle_3"
        Me.lblCFontStyle_3.Size = New System.Drawing.Size(64, 20)
        Me.lblCFontStyle_3.TabIndex = 26
        Me.lblCFontStyle_3.Text = ""
        Me.lblCFontStyle_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCAlign_3
        '
        Me.lblCAlign_3.BackColor = System.Drawing.SystemColors.Control
        Me.lblCAlign_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCAlign_3.Location = New System.Drawing.Point(558, 106)
        Me.lblCAlign_3.Name = "lblCAlign_3"
        Me.lblCAlign_3.Size = New System.Drawing.Size(64, 20)
        Me.lblCAlign_3.TabIndex = 27
        Me.lblCAlign_3.Text = ""
        Me.lblCAlign_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckCHontai
        '
        Me.CheckCHontai.Enabled = False
        Me.CheckCHontai.Location = New System.Drawing.Point(8, 138)
        Me.CheckCHontai.Name = "CheckCHontai"
        Me.CheckCHontai.Size = New System.Drawing.Size(110, 20)
        Me.CheckCHontai.TabIndex = 28
        Me.CheckCHontai.Text = "本体価格"
        Me.CheckCHontai.UseVisualStyleBackColor = True
        '
        'cmdCFont_4
        '
        Me.cmdCFont_4.Enabled = False
        Me.cmdCFont_4.Location = New System.Drawing.Point(122, 136)
        Me.cmdCFont_4.Name = "cmdCFont_4"
        Me.cmdCFont_4.Size = New System.Drawing.Size(84, 25)
        Me.cmdCFont_4.TabIndex = 29
        Me.cmdCFont_4.Text = "フォント..."
        Me.cmdCFont_4.UseVisualStyleBackColor = True
        '
        'picCFontColor_4
        '
        Me.picCFontColor_4.BackColor = System.Drawing.Color.Black
        Me.picCFontColor_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCFontColor_4.Location = New System.Drawing.Point(212, 138)
        Me.picCFontColor_4.Name = "picCFontColor_4"
        Me.picCFontColor_4.Size = New System.Drawing.Size(20, 20)
        Me.picCFontColor_4.TabIndex = 30
        Me.picCFontColor_4.TabStop = False
        '
        'lblCFontName_4
        '
        Me.lblCFontName_4.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontName_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontName_4.Location = New System.Drawing.Point(238, 138)
        Me.lblCFontName_4.Name = "lblCFontName_4"
        Me.lblCFontName_4.Size = New System.Drawing.Size(180, 20)
        Me.lblCFontName_4.TabIndex = 31
        Me.lblCFontName_4.Text = ""
        Me.lblCFontName_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCFontSize_4
        '
        Me.lblCFontSize_4.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontSize_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontSize_4.Location = New System.Drawing.Point(422, 138)
        Me.lblCFontSize_4.Name = "lblCFontSize_4"
        Me.lblCFontSize_4.Size = New System.Drawing.Size(64, 20)
        Me.lblCFontSize_4.TabIndex = 32
        Me.lblCFontSize_4.Text = ""
        Me.lblCFontSize_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCFontStyle_4
        '
        Me.lblCFontStyle_4.BackColor = System.Drawing.SystemColors.Control
        Me.lblCFontStyle_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFontStyle_4.Location = New System.Drawing.Point(490, 138)
        Me.lblCFontStyle_4.Name = "lblCFontStyle_4"
        Me.lblCFontStyle_4.Size = New System.Drawing.Size(64, 20)
        Me.lblCFontStyle_4.TabIndex = 33
        Me.lblCFontStyle_4.Text = ""
        Me.lblCFontStyle_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCAlign_4
        '
        Me.lblCAlign_4.BackColor = System.Drawing.SystemColors.Control
        Me.lblCAlign_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCAlign_4.Location = New System.Drawing.Point(558, 138)
        Me.lblCAlign_4.Name = "lblCAlign_4"
        Me.lblCAlign_4.Size = New System.Drawing.Size(64, 20)
        Me.lblCAlign_4.TabIndex = 34
        Me.lblCAlign_4.Text = ""
        Me.lblCAlign_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label6_0
        '
        Me._Label6_0.Location = New System.Drawing.Point(8, 174)
        Me._Label6_0.Name = "_Label6_0"
        Me._Label6_0.Size = New System.Drawing.Size(110, 20)
        Me._Label6_0.TabIndex = 35
        Me._Label6_0.Text = "価格の基準:"
        Me._Label6_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox消費税
        '
        Me.ComboBox消費税.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox消費税.FormattingEnabled = True
        Me.ComboBox消費税.Items.AddRange(New Object() {"本体価格 (税抜)", "税込価格"})
        Me.ComboBox消費税.Location = New System.Drawing.Point(122, 174)
        Me.ComboBox消費税.Name = "ComboBox消費税"
        Me.ComboBox消費税.Size = New System.Drawing.Size(150, 20)
        Me.ComboBox消費税.TabIndex = 36
        '
        'FrameTax
        '
        Me.FrameTax.Controls.Add(Me.Picture6)
        Me.FrameTax.Enabled = False
        Me.FrameTax.Location = New System.Drawing.Point(8, 206)
        Me.FrameTax.Name = "FrameTax"
        Me.FrameTax.Size = New System.Drawing.Size(230, 84)
        Me.FrameTax.TabIndex = 37
        Me.FrameTax.TabStop = False
        Me.FrameTax.Text = "(税込)表示"
        '
        'Picture6
        '
        Me.Picture6.Controls.Add(Me.Check2Dan)
        Me.Picture6.Controls.Add(Me.CheckBoxCZeihyuji)
        Me.Picture6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture6.Name = "Picture6"
        Me.Picture6.TabIndex = 0
        '
        'Check2Dan
        '
        Me.Check2Dan.Enabled = False
        Me.Check2Dan.Location = New System.Drawing.Point(8, 8)
        Me.Check2Dan.Name = "Check2Dan"
        Me.Check2Dan.Size = New System.Drawing.Size(210, 20)
        Me.Check2Dan.TabIndex = 0
        Me.Check2Dan.Text = "価格と2段に分けて表示"
        Me.Check2Dan.UseVisualStyleBackColor = True
        '
        'CheckBoxCZeihyuji
        '
        Me.CheckBoxCZeihyuji.Enabled = False
        Me.CheckBoxCZeihyuji.Location = New System.Drawing.Point(8, 36)
        Me.CheckBoxCZeihyuji.Name = "CheckBoxCZeihyuji"
        Me.CheckBoxCZeihyuji.Size = New System.Drawing.Size(210, 20)
        Me.CheckBoxCZeihyuji.TabIndex = 1
        Me.CheckBoxCZeihyuji.Text = "税率も表示"
        Me.CheckBoxCZeihyuji.UseVisualStyleBackColor = True
        '
        'FrameMark
        '
        Me.FrameMark.Controls.Add(Me.Picture7)
        Me.FrameMark.Location = New System.Drawing.Point(246, 206)
        Me.FrameMark.Name = "FrameMark"
        Me.FrameMark.Size = New System.Drawing.Size(150, 84)
        Me.FrameMark.TabIndex = 38
        Me.FrameMark.TabStop = False
        Me.FrameMark.Text = "円記号"
        '
        'Picture7
        '
        Me.Picture7.Controls.Add(Me.cmbYMark)
        Me.Picture7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture7.Name = "Picture7"
        Me.Picture7.TabIndex = 0
        '
        'cmbYMark
        '
        Me.cmbYMark.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYMark.Enabled = False
        Me.cmbYMark.FormattingEnabled = True
        Me.cmbYMark.Items.AddRange(New Object() {"\ マーク", "円マーク", "付けない"})
        Me.cmbYMark.Location = New System.Drawing.Point(8, 20)
        Me.cmbYMark.Name = "cmbYMark"
        Me.cmbYMark.Size = New System.Drawing.Size(126, 20)
        Me.cmbYMark.TabIndex = 0
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.Picture4)
        Me.Frame3.Location = New System.Drawing.Point(404, 206)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(244, 148)
        Me.Frame3.TabIndex = 39
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "JANコード"
        '
        'Picture4
        '
        Me.Picture4.Controls.Add(Me.CheckJanCode)
        Me.Picture4.Controls.Add(Me.OptionNum_0)
        Me.Picture4.Controls.Add(Me.OptionNum_1)
        Me.Picture4.Controls.Add(Me.Label10)
        Me.Picture4.Controls.Add(Me.cmbJanImageHeight)
        Me.Picture4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture4.Name = "Picture4"
        Me.Picture4.TabIndex = 0
        '
        'CheckJanCode
        '
        Me.CheckJanCode.Location = New System.Drawing.Point(8, 8)
        Me.CheckJanCode.Name = "CheckJanCode"
        Me.CheckJanCode.Size = New System.Drawing.Size(200, 20)
        Me.CheckJanCode.TabIndex = 0
        Me.CheckJanCode.Text = "JANコードを表示"
        Me.CheckJanCode.UseVisualStyleBackColor = True
        '
        'OptionNum_0
        '
        Me.OptionNum_0.Enabled = False
        Me.OptionNum_0.Location = New System.Drawing.Point(24, 34)
        Me.OptionNum_0.Name = "OptionNum_0"
        Me.OptionNum_0.Size = New System.Drawing.Size(200, 20)
        Me.OptionNum_0.TabIndex = 1
        Me.OptionNum_0.Text = "バーコードのみ"
        Me.OptionNum_0.UseVisualStyleBackColor = True
        '
        'OptionNum_1
        '
        Me.OptionNum_1.Checked = True
        Me.OptionNum_1.Enabled = False
        Me.OptionNum_1.Location = New System.Drawing.Point(24, 58)
        Me.OptionNum_1.Name = "OptionNum_1"
        Me.OptionNum_1.Size = New System.Drawing.Size(200, 20)
        Me.OptionNum_1.TabIndex = 2
        Me.OptionNum_1.TabStop = True
        Me.OptionNum_1.Text = "バーコードと数字"
        Me.OptionNum_1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 20)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "バーコードの高さ:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbJanImageHeight
        '
        Me.cmbJanImageHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJanImageHeight.FormattingEnabled = True
        Me.cmbJanImageHeight.Location = New System.Drawing.Point(132, 92)
        Me.cmbJanImageHeight.Name = "cmbJanImageHeight"
        Me.cmbJanImageHeight.Size = New System.Drawing.Size(60, 20)
        Me.cmbJanImageHeight.TabIndex = 4
        '
        'FrameCLogo
        '
        Me.FrameCLogo.Controls.Add(Me.Picture5)
        Me.FrameCLogo.Location = New System.Drawing.Point(6, 6)
        Me.FrameCLogo.Name = "FrameCLogo"
        Me.FrameCLogo.Size = New System.Drawing.Size(664, 374)
        Me.FrameCLogo.TabIndex = 0
        Me.FrameCLogo.TabStop = False
        Me.FrameCLogo.Text = "ロゴマーク"
        '
        'Picture5
        '
        Me.Picture5.Controls.Add(Me.CheckLogo)
        Me.Picture5.Controls.Add(Me.Label11)
        Me.Picture5.Controls.Add(Me.lblCLogo)
        Me.Picture5.Controls.Add(Me.cmdCLogo)
        Me.Picture5.Controls.Add(Me.cmdCClear)
        Me.Picture5.Controls.Add(Me._Label8_2)
        Me.Picture5.Controls.Add(Me.cmbCLogoAlign)
        Me.Picture5.Controls.Add(Me.Frameリサイズ)
        Me.Picture5.Controls.Add(Me._Label7_1)
        Me.Picture5.Controls.Add(Me.picClogo)
        Me.Picture5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture5.Name = "Picture5"
        Me.Picture5.TabIndex = 0
        '
        'CheckLogo
        '
        Me.CheckLogo.Location = New System.Drawing.Point(8, 8)
        Me.CheckLogo.Name = "CheckLogo"
        Me.CheckLogo.Size = New System.Drawing.Size(200, 20)
        Me.CheckLogo.TabIndex = 0
        Me.CheckLogo.Text = "ロゴマークを表示"
        Me.CheckLogo.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 20)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "画像:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCLogo
        '
        Me.lblCLogo.BackColor = System.Drawing.SystemColors.Window
        Me.lblCLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCLogo.Location = New System.Drawing.Point(68, 40)
        Me.lblCLogo.Name = "lblCLogo"
        Me.lblCLogo.Size = New System.Drawing.Size(396, 20)
        Me.lblCLogo.TabIndex = 2
        Me.lblCLogo.Text = ""
        Me.lblCLogo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCLogo
        '
        Me.cmdCLogo.Location = New System.Drawing.Point(470, 37)
        Me.cmdCLogo.Name = "cmdCLogo"
        Me.cmdCLogo.Size = New System.Drawing.Size(84, 26)
        Me.cmdCLogo.TabIndex = 3
        Me.cmdCLogo.Text = "参照..."
        Me.cmdCLogo.UseVisualStyleBackColor = True
        '
        'cmdCClear
        '
        Me.cmdCClear.Location = New System.Drawing.Point(560, 37)
        Me.cmdCClear.Name = "cmdCClear"
        Me.cmdCClear.Size = New System.Drawing.Size(84, 26)
        Me.cmdCClear.TabIndex = 4
        Me.cmdCClear.Text = "クリア"
        Me.cmdCClear.UseVisualStyleBackColor = True
        '
        '_Label8_2
        '
        Me._Label8_2.Location = New System.Drawing.Point(8, 74)
        Me._Label8_2.Name = "_Label8_2"
        Me._Label8_2.Size = New System.Drawing.Size(56, 20)
        Me._Label8_2.TabIndex = 5
        Me._Label8_2.Text = "配置:"
        Me._Label8_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCLogoAlign
        '
        Me.cmbCLogoAlign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCLogoAlign.Enabled = False
        Me.cmbCLogoAlign.FormattingEnabled = True
        Me.cmbCLogoAlign.Items.AddRange(New Object() {"右", "中央", "左"})
        Me.cmbCLogoAlign.Location = New System.Drawing.Point(68, 74)
        Me.cmbCLogoAlign.Name = "cmbCLogoAlign"
        Me.cmbCLogoAlign.Size = New System.Drawing.Size(80, 20)
        Me.cmbCLogoAlign.TabIndex = 6
        '
        'Frameリサイズ
        '
        Me.Frameリサイズ.Controls.Add(Me.Picture13)
        Me.Frameリサイズ.Enabled = False
        Me.Frameリサイズ.Location = New System.Drawing.Point(8, 108)
        Me.Frameリサイズ.Name = "Frameリサイズ"
        Me.Frameリサイズ.Size = New System.Drawing.Size(230, 150)
        Me.Frameリサイズ.TabIndex = 7
        Me.Frameリサイズ.TabStop = False
        Me.Frameリサイズ.Text = "画像のサイズ (ピクセル)"
        '
        'Picture13
        '
        Me.Picture13.Controls.Add(Me.Label13)
        Me.Picture13.Controls.Add(Me.NUDLogoWidth)
        Me.Picture13.Controls.Add(Me.Label12)
        Me.Picture13.Controls.Add(Me.NUDLogoHeight)
        Me.Picture13.Controls.Add(Me.Label14)
        Me.Picture13.Controls.Add(Me.Check比率)
        Me.Picture13.Controls.Add(Me.cmdResize)
        Me.Picture13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture13.Name = "Picture13"
        Me.Picture13.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 20)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "幅:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDLogoWidth
        '
        Me.NUDLogoWidth.Enabled = False
        Me.NUDLogoWidth.Location = New System.Drawing.Point(62, 10)
        Me.NUDLogoWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUDLogoWidth.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUDLogoWidth.Name = "NUDLogoWidth"
        Me.NUDLogoWidth.Size = New System.Drawing.Size(80, 19)
        Me.NUDLogoWidth.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 20)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "高さ:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDLogoHeight
        '
        Me.NUDLogoHeight.Enabled = False
        Me.NUDLogoHeight.Location = New System.Drawing.Point(62, 40)
        Me.NUDLogoHeight.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUDLogoHeight.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUDLogoHeight.Name = "NUDLogoHeight"
        Me.NUDLogoHeight.Size = New System.Drawing.Size(80, 19)
        Me.NUDLogoHeight.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(148, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 20)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "px"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Check比率
        '
        Me.Check比率.Enabled = False
        Me.Check比率.Location = New System.Drawing.Point(8, 68)
        Me.Check比率.Name = "Check比率"
        Me.Check比率.Size = New System.Drawing.Size(200, 20)
        Me.Check比率.TabIndex = 5
        Me.Check比率.Text = "縦横比を保つ"
        Me.Check比率.UseVisualStyleBackColor = True
        '
        'cmdResize
        '
        Me.cmdResize.Enabled = False
        Me.cmdResize.Location = New System.Drawing.Point(8, 96)
        Me.cmdResize.Name = "cmdResize"
        Me.cmdResize.Size = New System.Drawing.Size(120, 26)
        Me.cmdResize.TabIndex = 6
        Me.cmdResize.Text = "サイズを変更"
        Me.cmdResize.UseVisualStyleBackColor = True
        '
        '_Label7_1
        '
        Me._Label7_1.Location = New System.Drawing.Point(248, 110)
        Me._Label7_1.Name = "_Label7_1"
        Me._Label7_1.Size = New System.Drawing.Size(200, 16)
        Me._Label7_1.TabIndex = 8
        Me._Label7_1.Text = "プレビュー:"
        '
        'picClogo
        '
        Me.picClogo.AutoScroll = True
        Me.picClogo.BackColor = System.Drawing.SystemColors.Window
        Me.picClogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picClogo.Controls.Add(Me.Image1)
        Me.picClogo.Location = New System.Drawing.Point(248, 130)
        Me.picClogo.Name = "picClogo"
        Me.picClogo.Size = New System.Drawing.Size(396, 224)
        Me.picClogo.TabIndex = 9
        '
        'Image1
        '
        Me.Image1.Location = New System.Drawing.Point(0, 0)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(100, 50)
        Me.Image1.TabIndex = 0
        Me.Image1.TabStop = False
        '
        'FramePreview
        '
        Me.FramePreview.Controls.Add(Me.wbCPreView)
        Me.FramePreview.Location = New System.Drawing.Point(6, 6)
        Me.FramePreview.Name = "FramePreview"
        Me.FramePreview.Size = New System.Drawing.Size(664, 374)
        Me.FramePreview.TabIndex = 0
        Me.FramePreview.TabStop = False
        Me.FramePreview.Text = "プレビュー (サンプルの値札)"
        '
        'wbCPreView
        '
        Me.wbCPreView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbCPreView.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbCPreView.Name = "wbCPreView"
        Me.wbCPreView.TabIndex = 0
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmNefuda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 508)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd作成)
        Me.Controls.Add(Me.cmdExplorer)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MainMenu1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNefuda"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "貼付用値札作成ツール"
        Me.FramePreview.ResumeLayout(False)
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picClogo.ResumeLayout(False)
        CType(Me.NUDLogoHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDLogoWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture13.ResumeLayout(False)
        Me.Picture13.PerformLayout()
        Me.Frameリサイズ.ResumeLayout(False)
        Me.Picture5.ResumeLayout(False)
        Me.Picture5.PerformLayout()
        Me.FrameCLogo.ResumeLayout(False)
        Me.Picture4.ResumeLayout(False)
        Me.Picture4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Picture7.ResumeLayout(False)
        Me.FrameMark.ResumeLayout(False)
        Me.Picture6.ResumeLayout(False)
        Me.Picture6.PerformLayout()
        Me.FrameTax.ResumeLayout(False)
        CType(Me.picCFontColor_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCFontColor_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCFontColor_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCFontColor_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCFontColor_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture3.ResumeLayout(False)
        Me.Picture3.PerformLayout()
        Me.FrameDesign.ResumeLayout(False)
        Me.Picture10.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Picture9.ResumeLayout(False)
        Me.Picture9.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Picture18.ResumeLayout(False)
        Me.Picture18.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        CType(Me.NUDCardPaddingRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCardPaddingLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCardPaddingBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCardPaddingTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture17.ResumeLayout(False)
        Me.Picture17.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        CType(Me.NUDCardWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCardHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture16.ResumeLayout(False)
        Me.Picture16.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Picture8.ResumeLayout(False)
        Me.FramePage.ResumeLayout(False)
        CType(Me.NUDCCount_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCCount_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCCount_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCCount_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCCount_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCCount_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCCount_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCCount_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCCount_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCCount_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        Me.FrameData.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
#Enable Warning BC36593 ' 関数を伴って使われる For Each 変数の型を確定できません
#Enable Warning BC42105 ' 値を返すことができません
#Enable Warning BC42105 ' 関数は、すべてのパスで値を返すわけではありません。
#Enable Warning BC42105 ' 戻り値を使用できない関数です。
