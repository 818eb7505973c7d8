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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTanafuda))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuOperate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDsgnOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDsgnSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDsgnSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDsgnDefault = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDafaultAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDefaultTab = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.FrameLot = New System.Windows.Forms.GroupBox
        Me.Picture8 = New System.Windows.Forms.Panel
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.cmbCountW = New System.Windows.Forms.ComboBox
        Me._Label1_1 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me.cmbCountH = New System.Windows.Forms.ComboBox
        Me._Label1_3 = New System.Windows.Forms.Label
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.Picture18 = New System.Windows.Forms.Panel
        Me.OptionStyle_0 = New System.Windows.Forms.RadioButton
        Me.OptionStyle_1 = New System.Windows.Forms.RadioButton
        Me.FrameKeisen = New System.Windows.Forms.GroupBox
        Me.Picture9 = New System.Windows.Forms.Panel
        Me.Check罫線 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.PicColorLine = New System.Windows.Forms.PictureBox
        Me.cmdColorLine = New System.Windows.Forms.Button
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me.Picture19 = New System.Windows.Forms.Panel
        Me.cmbStartPos = New System.Windows.Forms.ComboBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Picture14 = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbBorderStyle = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.NUDBorderWidth = New System.Windows.Forms.NumericUpDown
        Me._Label19_3 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.picBorderColor = New System.Windows.Forms.PictureBox
        Me.cmdBorderColor = New System.Windows.Forms.Button
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.Picture17 = New System.Windows.Forms.Panel
        Me._Label20_0 = New System.Windows.Forms.Label
        Me.NUDPaddingTop = New System.Windows.Forms.NumericUpDown
        Me._Label20_3 = New System.Windows.Forms.Label
        Me.NUDPaddingRight = New System.Windows.Forms.NumericUpDown
        Me._Label20_1 = New System.Windows.Forms.Label
        Me.NUDPaddingBottom = New System.Windows.Forms.NumericUpDown
        Me._Label20_2 = New System.Windows.Forms.Label
        Me.NUDPaddingLeft = New System.Windows.Forms.NumericUpDown
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.Picture16 = New System.Windows.Forms.Panel
        Me.CheckCardHeight = New System.Windows.Forms.CheckBox
        Me.NUDCardHeight = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.CheckCardWidth = New System.Windows.Forms.CheckBox
        Me.NUDCardWidth = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me._Label6_0 = New System.Windows.Forms.Label
        Me._Label7_0 = New System.Windows.Forms.Label
        Me._Label8_0 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.CheckHeader = New System.Windows.Forms.CheckBox
        Me.lblFontName_Header = New System.Windows.Forms.Label
        Me.lblFontSize_Header = New System.Windows.Forms.Label
        Me.lblFontStyle_Header = New System.Windows.Forms.Label
        Me.lblAlign_Header = New System.Windows.Forms.Label
        Me.picFontColor_Header = New System.Windows.Forms.PictureBox
        Me.cmdFont_Header = New System.Windows.Forms.Button
        Me.CheckGoodNum = New System.Windows.Forms.CheckBox
        Me.lblFontName_Hinban = New System.Windows.Forms.Label
        Me.lblFontSize_Hinban = New System.Windows.Forms.Label
        Me.lblFontStyle_Hinban = New System.Windows.Forms.Label
        Me.lblAlign_Hinban = New System.Windows.Forms.Label
        Me.picFontColor_Hinban = New System.Windows.Forms.PictureBox
        Me.cmdFont_Hinban = New System.Windows.Forms.Button
        Me._Label3_2 = New System.Windows.Forms.Label
        Me.lblFontName_Hinmei = New System.Windows.Forms.Label
        Me.lblFontSize_Hinmei = New System.Windows.Forms.Label
        Me.lblFontStyle_Hinmei = New System.Windows.Forms.Label
        Me.lblAlign_Hinmei = New System.Windows.Forms.Label
        Me.picFontColor_Hinmei = New System.Windows.Forms.PictureBox
        Me.cmdFont_Hinmei = New System.Windows.Forms.Button
        Me._Label3_3 = New System.Windows.Forms.Label
        Me.lblFontName_Kingaku = New System.Windows.Forms.Label
        Me.lblFontSize_Kingaku = New System.Windows.Forms.Label
        Me.lblFontStyle_Kingaku = New System.Windows.Forms.Label
        Me.lblAlign_Kingaku = New System.Windows.Forms.Label
        Me.picFontColor_Kingaku = New System.Windows.Forms.PictureBox
        Me.cmdFont_Kingaku = New System.Windows.Forms.Button
        Me._Label3_4 = New System.Windows.Forms.Label
        Me.lblFontName_Tax = New System.Windows.Forms.Label
        Me.lblFontSize_Tax = New System.Windows.Forms.Label
        Me.lblFontStyle_Tax = New System.Windows.Forms.Label
        Me.lblAlign_Tax = New System.Windows.Forms.Label
        Me.picFontColor_Tax = New System.Windows.Forms.PictureBox
        Me.cmdFont_Tax = New System.Windows.Forms.Button
        Me.CheckAlt = New System.Windows.Forms.CheckBox
        Me.lblFontName_Alt = New System.Windows.Forms.Label
        Me.lblFontSize_Alt = New System.Windows.Forms.Label
        Me.lblFontStyle_Alt = New System.Windows.Forms.Label
        Me.lblAlign_Alt = New System.Windows.Forms.Label
        Me.picFontColor_Alt = New System.Windows.Forms.PictureBox
        Me.cmdFont_Alt = New System.Windows.Forms.Button
        Me.FrameHeader = New System.Windows.Forms.GroupBox
        Me.Picture3 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSale = New System.Windows.Forms.TextBox
        Me.PicColorH = New System.Windows.Forms.PictureBox
        Me.cmdColorH = New System.Windows.Forms.Button
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.Picture2 = New System.Windows.Forms.Panel
        Me.CheckBarCode = New System.Windows.Forms.CheckBox
        Me.OptionJanNum_0 = New System.Windows.Forms.RadioButton
        Me.OptionJanNum_1 = New System.Windows.Forms.RadioButton
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmbJanImageHeight = New System.Windows.Forms.ComboBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Picture10 = New System.Windows.Forms.Panel
        Me.cmbYMark = New System.Windows.Forms.ComboBox
        Me._Label6_1 = New System.Windows.Forms.Label
        Me._Label7_1 = New System.Windows.Forms.Label
        Me._Label8_1 = New System.Windows.Forms.Label
        Me.lblFontName_YMark = New System.Windows.Forms.Label
        Me.lblFontSize_YMark = New System.Windows.Forms.Label
        Me.lblFontStyle_Ymark = New System.Windows.Forms.Label
        Me.cmdFont_Ymark = New System.Windows.Forms.Button
        Me.ComboBox税込 = New System.Windows.Forms.ComboBox
        Me.Frame消費税表示 = New System.Windows.Forms.GroupBox
        Me.Picture7 = New System.Windows.Forms.Panel
        Me.Option税表示_0 = New System.Windows.Forms.RadioButton
        Me.Option税表示_1 = New System.Windows.Forms.RadioButton
        Me.Option税表示_2 = New System.Windows.Forms.RadioButton
        Me.Option税表示_3 = New System.Windows.Forms.RadioButton
        Me.Option税表示_4 = New System.Windows.Forms.RadioButton
        Me.GroupBox税表示 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.Picture11 = New System.Windows.Forms.Panel
        Me.CheckLogo = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblLogoName = New System.Windows.Forms.Label
        Me.cmdLogoName = New System.Windows.Forms.Button
        Me.cmdLogoClear = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbLogoAlign = New System.Windows.Forms.ComboBox
        Me.picLogo = New System.Windows.Forms.Panel
        Me.ImageLogo = New System.Windows.Forms.PictureBox
        Me.Frameリサイズ = New System.Windows.Forms.GroupBox
        Me.Picture13 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.NUDLogoWidth = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.NUDLogoHeight = New System.Windows.Forms.NumericUpDown
        Me.Check比率 = New System.Windows.Forms.CheckBox
        Me.cmdResize = New System.Windows.Forms.Button
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.cmd作成 = New System.Windows.Forms.Button
        Me.cmdExplorer = New System.Windows.Forms.Button
        Me.cmdQuit = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
        Me.MainMenu1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.FrameLot.SuspendLayout()
        Me.Picture8.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Picture18.SuspendLayout()
        Me.FrameKeisen.SuspendLayout()
        Me.Picture9.SuspendLayout()
        CType(Me.PicColorLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame8.SuspendLayout()
        Me.Picture19.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Picture14.SuspendLayout()
        CType(Me.NUDBorderWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBorderColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame6.SuspendLayout()
        Me.Picture17.SuspendLayout()
        CType(Me.NUDPaddingTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDPaddingRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDPaddingBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDPaddingLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame5.SuspendLayout()
        Me.Picture16.SuspendLayout()
        CType(Me.NUDCardHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCardWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFontColor_Header, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFontColor_Hinban, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFontColor_Hinmei, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFontColor_Kingaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFontColor_Tax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFontColor_Alt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameHeader.SuspendLayout()
        Me.Picture3.SuspendLayout()
        CType(Me.PicColorH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame4.SuspendLayout()
        Me.Picture2.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Picture10.SuspendLayout()
        Me.Frame消費税表示.SuspendLayout()
        Me.Picture7.SuspendLayout()
        Me.GroupBox税表示.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Picture11.SuspendLayout()
        Me.picLogo.SuspendLayout()
        CType(Me.ImageLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frameリサイズ.SuspendLayout()
        Me.Picture13.SuspendLayout()
        CType(Me.NUDLogoWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDLogoHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOperate, Me.mnuEdit})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(560, 24)
        '
        'mnuOperate
        '
        Me.mnuOperate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDsgnOpen, Me.mnuDsgnSave, Me.mnuDsgnSaveAs})
        Me.mnuOperate.Name = "mnuOperate"
        Me.mnuOperate.Size = New System.Drawing.Size(85, 20)
        Me.mnuOperate.Text = "デザイン(&F)"
        '
        'mnuDsgnOpen
        '
        Me.mnuDsgnOpen.Name = "mnuDsgnOpen"
        Me.mnuDsgnOpen.Size = New System.Drawing.Size(220, 22)
        Me.mnuDsgnOpen.Text = "デザインを開く(&O)..."
        '
        'mnuDsgnSave
        '
        Me.mnuDsgnSave.Enabled = False
        Me.mnuDsgnSave.Name = "mnuDsgnSave"
        Me.mnuDsgnSave.Size = New System.Drawing.Size(220, 22)
        Me.mnuDsgnSave.Text = "デザインを上書き保存(&S)"
        '
        'mnuDsgnSaveAs
        '
        Me.mnuDsgnSaveAs.Name = "mnuDsgnSaveAs"
        Me.mnuDsgnSaveAs.Size = New System.Drawing.Size(220, 22)
        Me.mnuDsgnSaveAs.Text = "デザインに名前を付けて保存(&A)..."
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDsgnDefault})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(60, 20)
        Me.mnuEdit.Text = "編集(&E)"
        '
        'mnuDsgnDefault
        '
        Me.mnuDsgnDefault.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDafaultAll, Me.mnuDefaultTab})
        Me.mnuDsgnDefault.Name = "mnuDsgnDefault"
        Me.mnuDsgnDefault.Size = New System.Drawing.Size(180, 22)
        Me.mnuDsgnDefault.Text = "初期設定に戻す(&D)"
        '
        'mnuDafaultAll
        '
        Me.mnuDafaultAll.Name = "mnuDafaultAll"
        Me.mnuDafaultAll.Size = New System.Drawing.Size(220, 22)
        Me.mnuDafaultAll.Text = "標準の棚札 (3列×4段)(&A)"
        '
        'mnuDefaultTab
        '
        Me.mnuDefaultTab.Name = "mnuDefaultTab"
        Me.mnuDefaultTab.Size = New System.Drawing.Size(220, 22)
        Me.mnuDefaultTab.Text = "横長の棚札 (2列×8段)(&T)"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(8, 30)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(544, 390)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.FrameLot)
        Me.TabPage1.Controls.Add(Me.Frame7)
        Me.TabPage1.Controls.Add(Me.FrameKeisen)
        Me.TabPage1.Controls.Add(Me.Frame8)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(536, 364)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "基本設定"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Frame1)
        Me.TabPage2.Controls.Add(Me.Frame6)
        Me.TabPage2.Controls.Add(Me.Frame5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(536, 364)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "枠とサイズ"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me._Label6_0)
        Me.TabPage3.Controls.Add(Me._Label7_0)
        Me.TabPage3.Controls.Add(Me._Label8_0)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.CheckHeader)
        Me.TabPage3.Controls.Add(Me.lblFontName_Header)
        Me.TabPage3.Controls.Add(Me.lblFontSize_Header)
        Me.TabPage3.Controls.Add(Me.lblFontStyle_Header)
        Me.TabPage3.Controls.Add(Me.lblAlign_Header)
        Me.TabPage3.Controls.Add(Me.picFontColor_Header)
        Me.TabPage3.Controls.Add(Me.cmdFont_Header)
        Me.TabPage3.Controls.Add(Me.CheckGoodNum)
        Me.TabPage3.Controls.Add(Me.lblFontName_Hinban)
        Me.TabPage3.Controls.Add(Me.lblFontSize_Hinban)
        Me.TabPage3.Controls.Add(Me.lblFontStyle_Hinban)
        Me.TabPage3.Controls.Add(Me.lblAlign_Hinban)
        Me.TabPage3.Controls.Add(Me.picFontColor_Hinban)
        Me.TabPage3.Controls.Add(Me.cmdFont_Hinban)
        Me.TabPage3.Controls.Add(Me._Label3_2)
        Me.TabPage3.Controls.Add(Me.lblFontName_Hinmei)
        Me.TabPage3.Controls.Add(Me.lblFontSize_Hinmei)
        Me.TabPage3.Controls.Add(Me.lblFontStyle_Hinmei)
        Me.TabPage3.Controls.Add(Me.lblAlign_Hinmei)
        Me.TabPage3.Controls.Add(Me.picFontColor_Hinmei)
        Me.TabPage3.Controls.Add(Me.cmdFont_Hinmei)
        Me.TabPage3.Controls.Add(Me._Label3_3)
        Me.TabPage3.Controls.Add(Me.lblFontName_Kingaku)
        Me.TabPage3.Controls.Add(Me.lblFontSize_Kingaku)
        Me.TabPage3.Controls.Add(Me.lblFontStyle_Kingaku)
        Me.TabPage3.Controls.Add(Me.lblAlign_Kingaku)
        Me.TabPage3.Controls.Add(Me.picFontColor_Kingaku)
        Me.TabPage3.Controls.Add(Me.cmdFont_Kingaku)
        Me.TabPage3.Controls.Add(Me._Label3_4)
        Me.TabPage3.Controls.Add(Me.lblFontName_Tax)
        Me.TabPage3.Controls.Add(Me.lblFontSize_Tax)
        Me.TabPage3.Controls.Add(Me.lblFontStyle_Tax)
        Me.TabPage3.Controls.Add(Me.lblAlign_Tax)
        Me.TabPage3.Controls.Add(Me.picFontColor_Tax)
        Me.TabPage3.Controls.Add(Me.cmdFont_Tax)
        Me.TabPage3.Controls.Add(Me.CheckAlt)
        Me.TabPage3.Controls.Add(Me.lblFontName_Alt)
        Me.TabPage3.Controls.Add(Me.lblFontSize_Alt)
        Me.TabPage3.Controls.Add(Me.lblFontStyle_Alt)
        Me.TabPage3.Controls.Add(Me.lblAlign_Alt)
        Me.TabPage3.Controls.Add(Me.picFontColor_Alt)
        Me.TabPage3.Controls.Add(Me.cmdFont_Alt)
        Me.TabPage3.Controls.Add(Me.FrameHeader)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(536, 364)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "文字"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Frame4)
        Me.TabPage4.Controls.Add(Me.Frame2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(536, 364)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "バーコード・通貨記号"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.ComboBox税込)
        Me.TabPage5.Controls.Add(Me.Frame消費税表示)
        Me.TabPage5.Controls.Add(Me.GroupBox税表示)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(536, 364)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "消費税"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Picture11)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(536, 364)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "ロゴ"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.WebBrowser1)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(536, 364)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "プレビュー"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'FrameLot
        '
        Me.FrameLot.Controls.Add(Me.Picture8)
        Me.FrameLot.Location = New System.Drawing.Point(8, 8)
        Me.FrameLot.Name = "FrameLot"
        Me.FrameLot.Size = New System.Drawing.Size(256, 70)
        Me.FrameLot.TabIndex = 0
        Me.FrameLot.TabStop = False
        Me.FrameLot.Text = "1ページの棚札の数"
        '
        'Picture8
        '
        Me.Picture8.Controls.Add(Me._Label1_0)
        Me.Picture8.Controls.Add(Me.cmbCountW)
        Me.Picture8.Controls.Add(Me._Label1_1)
        Me.Picture8.Controls.Add(Me._Label1_2)
        Me.Picture8.Controls.Add(Me.cmbCountH)
        Me.Picture8.Controls.Add(Me._Label1_3)
        Me.Picture8.Location = New System.Drawing.Point(6, 16)
        Me.Picture8.Name = "Picture8"
        Me.Picture8.Size = New System.Drawing.Size(244, 48)
        Me.Picture8.TabIndex = 0
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.Location = New System.Drawing.Point(6, 12)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.Size = New System.Drawing.Size(16, 12)
        Me._Label1_0.TabIndex = 0
        Me._Label1_0.Text = "横"
        '
        'cmbCountW
        '
        Me.cmbCountW.FormattingEnabled = True
        Me.cmbCountW.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbCountW.Location = New System.Drawing.Point(26, 8)
        Me.cmbCountW.MaxLength = 2
        Me.cmbCountW.Name = "cmbCountW"
        Me.cmbCountW.Size = New System.Drawing.Size(48, 20)
        Me.cmbCountW.TabIndex = 1
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.Location = New System.Drawing.Point(78, 12)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.Size = New System.Drawing.Size(16, 12)
        Me._Label1_1.TabIndex = 2
        Me._Label1_1.Text = "列"
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.Location = New System.Drawing.Point(118, 12)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.Size = New System.Drawing.Size(16, 12)
        Me._Label1_2.TabIndex = 3
        Me._Label1_2.Text = "縦"
        '
        'cmbCountH
        '
        Me.cmbCountH.FormattingEnabled = True
        Me.cmbCountH.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbCountH.Location = New System.Drawing.Point(138, 8)
        Me.cmbCountH.MaxLength = 2
        Me.cmbCountH.Name = "cmbCountH"
        Me.cmbCountH.Size = New System.Drawing.Size(48, 20)
        Me.cmbCountH.TabIndex = 4
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.Location = New System.Drawing.Point(190, 12)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.Size = New System.Drawing.Size(16, 12)
        Me._Label1_3.TabIndex = 5
        Me._Label1_3.Text = "段"
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.Picture18)
        Me.Frame7.Location = New System.Drawing.Point(272, 8)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(256, 70)
        Me.Frame7.TabIndex = 1
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "棚札の配置"
        '
        'Picture18
        '
        Me.Picture18.Controls.Add(Me.OptionStyle_0)
        Me.Picture18.Controls.Add(Me.OptionStyle_1)
        Me.Picture18.Location = New System.Drawing.Point(6, 16)
        Me.Picture18.Name = "Picture18"
        Me.Picture18.Size = New System.Drawing.Size(244, 48)
        Me.Picture18.TabIndex = 0
        '
        'OptionStyle_0
        '
        Me.OptionStyle_0.Location = New System.Drawing.Point(6, 4)
        Me.OptionStyle_0.Name = "OptionStyle_0"
        Me.OptionStyle_0.Size = New System.Drawing.Size(236, 18)
        Me.OptionStyle_0.TabIndex = 0
        Me.OptionStyle_0.Text = "縦型 (バーコードを下に)"
        Me.OptionStyle_0.UseVisualStyleBackColor = True
        '
        'OptionStyle_1
        '
        Me.OptionStyle_1.Location = New System.Drawing.Point(6, 26)
        Me.OptionStyle_1.Name = "OptionStyle_1"
        Me.OptionStyle_1.Size = New System.Drawing.Size(236, 18)
        Me.OptionStyle_1.TabIndex = 1
        Me.OptionStyle_1.Text = "横型 (バーコードを価格の右に)"
        Me.OptionStyle_1.UseVisualStyleBackColor = True
        '
        'FrameKeisen
        '
        Me.FrameKeisen.Controls.Add(Me.Picture9)
        Me.FrameKeisen.Location = New System.Drawing.Point(8, 86)
        Me.FrameKeisen.Name = "FrameKeisen"
        Me.FrameKeisen.Size = New System.Drawing.Size(256, 80)
        Me.FrameKeisen.TabIndex = 2
        Me.FrameKeisen.TabStop = False
        Me.FrameKeisen.Text = "罫線"
        '
        'Picture9
        '
        Me.Picture9.Controls.Add(Me.Check罫線)
        Me.Picture9.Controls.Add(Me.Label4)
        Me.Picture9.Controls.Add(Me.PicColorLine)
        Me.Picture9.Controls.Add(Me.cmdColorLine)
        Me.Picture9.Location = New System.Drawing.Point(6, 16)
        Me.Picture9.Name = "Picture9"
        Me.Picture9.Size = New System.Drawing.Size(244, 58)
        Me.Picture9.TabIndex = 0
        '
        'Check罫線
        '
        Me.Check罫線.Location = New System.Drawing.Point(6, 4)
        Me.Check罫線.Name = "Check罫線"
        Me.Check罫線.Size = New System.Drawing.Size(200, 18)
        Me.Check罫線.TabIndex = 0
        Me.Check罫線.Text = "罫線を引く"
        Me.Check罫線.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "罫線の色:"
        '
        'PicColorLine
        '
        Me.PicColorLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicColorLine.Location = New System.Drawing.Point(72, 30)
        Me.PicColorLine.Name = "PicColorLine"
        Me.PicColorLine.Size = New System.Drawing.Size(30, 20)
        Me.PicColorLine.TabIndex = 2
        Me.PicColorLine.TabStop = False
        '
        'cmdColorLine
        '
        Me.cmdColorLine.Enabled = False
        Me.cmdColorLine.Location = New System.Drawing.Point(110, 28)
        Me.cmdColorLine.Name = "cmdColorLine"
        Me.cmdColorLine.Size = New System.Drawing.Size(100, 24)
        Me.cmdColorLine.TabIndex = 3
        Me.cmdColorLine.Text = "色の選択..."
        Me.cmdColorLine.UseVisualStyleBackColor = True
        '
        'Frame8
        '
        Me.Frame8.Controls.Add(Me.Picture19)
        Me.Frame8.Location = New System.Drawing.Point(272, 86)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(256, 80)
        Me.Frame8.TabIndex = 3
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "出力の開始位置"
        '
        'Picture19
        '
        Me.Picture19.Controls.Add(Me.cmbStartPos)
        Me.Picture19.Location = New System.Drawing.Point(6, 16)
        Me.Picture19.Name = "Picture19"
        Me.Picture19.Size = New System.Drawing.Size(244, 58)
        Me.Picture19.TabIndex = 0
        '
        'cmbStartPos
        '
        Me.cmbStartPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartPos.FormattingEnabled = True
        Me.cmbStartPos.Location = New System.Drawing.Point(6, 8)
        Me.cmbStartPos.Name = "cmbStartPos"
        Me.cmbStartPos.Size = New System.Drawing.Size(60, 20)
        Me.cmbStartPos.TabIndex = 0
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Picture14)
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(256, 118)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "棚札の枠"
        '
        'Picture14
        '
        Me.Picture14.Controls.Add(Me.Label14)
        Me.Picture14.Controls.Add(Me.cmbBorderStyle)
        Me.Picture14.Controls.Add(Me.Label15)
        Me.Picture14.Controls.Add(Me.NUDBorderWidth)
        Me.Picture14.Controls.Add(Me._Label19_3)
        Me.Picture14.Controls.Add(Me.Label16)
        Me.Picture14.Controls.Add(Me.picBorderColor)
        Me.Picture14.Controls.Add(Me.cmdBorderColor)
        Me.Picture14.Location = New System.Drawing.Point(6, 16)
        Me.Picture14.Name = "Picture14"
        Me.Picture14.Size = New System.Drawing.Size(244, 96)
        Me.Picture14.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 12)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "種類:"
        '
        'cmbBorderStyle
        '
        Me.cmbBorderStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBorderStyle.FormattingEnabled = True
        Me.cmbBorderStyle.Items.AddRange(New Object() {"(枠飾りなし)", "実線", "二重線", "点線", "破線", "稜線", "溝線", "凸線", "凹線"})
        Me.cmbBorderStyle.Location = New System.Drawing.Point(56, 6)
        Me.cmbBorderStyle.Name = "cmbBorderStyle"
        Me.cmbBorderStyle.Size = New System.Drawing.Size(130, 20)
        Me.cmbBorderStyle.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 12)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "太さ:"
        '
        'NUDBorderWidth
        '
        Me.NUDBorderWidth.Location = New System.Drawing.Point(56, 36)
        Me.NUDBorderWidth.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUDBorderWidth.Name = "NUDBorderWidth"
        Me.NUDBorderWidth.Size = New System.Drawing.Size(60, 19)
        Me.NUDBorderWidth.TabIndex = 3
        '
        '_Label19_3
        '
        Me._Label19_3.AutoSize = True
        Me._Label19_3.Location = New System.Drawing.Point(120, 40)
        Me._Label19_3.Name = "_Label19_3"
        Me._Label19_3.Size = New System.Drawing.Size(28, 12)
        Me._Label19_3.TabIndex = 4
        Me._Label19_3.Text = "pt"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 12)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "色:"
        '
        'picBorderColor
        '
        Me.picBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBorderColor.Location = New System.Drawing.Point(56, 66)
        Me.picBorderColor.Name = "picBorderColor"
        Me.picBorderColor.Size = New System.Drawing.Size(30, 20)
        Me.picBorderColor.TabIndex = 6
        Me.picBorderColor.TabStop = False
        '
        'cmdBorderColor
        '
        Me.cmdBorderColor.Location = New System.Drawing.Point(94, 64)
        Me.cmdBorderColor.Name = "cmdBorderColor"
        Me.cmdBorderColor.Size = New System.Drawing.Size(100, 24)
        Me.cmdBorderColor.TabIndex = 7
        Me.cmdBorderColor.Text = "色の選択..."
        Me.cmdBorderColor.UseVisualStyleBackColor = True
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.Picture17)
        Me.Frame6.Location = New System.Drawing.Point(272, 8)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(256, 118)
        Me.Frame6.TabIndex = 1
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "棚札の余白 (mm)"
        '
        'Picture17
        '
        Me.Picture17.Controls.Add(Me._Label20_0)
        Me.Picture17.Controls.Add(Me.NUDPaddingTop)
        Me.Picture17.Controls.Add(Me._Label20_3)
        Me.Picture17.Controls.Add(Me.NUDPaddingRight)
        Me.Picture17.Controls.Add(Me._Label20_1)
        Me.Picture17.Controls.Add(Me.NUDPaddingBottom)
        Me.Picture17.Controls.Add(Me._Label20_2)
        Me.Picture17.Controls.Add(Me.NUDPaddingLeft)
        Me.Picture17.Location = New System.Drawing.Point(6, 16)
        Me.Picture17.Name = "Picture17"
        Me.Picture17.Size = New System.Drawing.Size(244, 96)
        Me.Picture17.TabIndex = 0
        '
        '_Label20_0
        '
        Me._Label20_0.AutoSize = True
        Me._Label20_0.Location = New System.Drawing.Point(6, 10)
        Me._Label20_0.Name = "_Label20_0"
        Me._Label20_0.Size = New System.Drawing.Size(28, 12)
        Me._Label20_0.TabIndex = 0
        Me._Label20_0.Text = "上:"
        '
        'NUDPaddingTop
        '
        Me.NUDPaddingTop.Location = New System.Drawing.Point(34, 6)
        Me.NUDPaddingTop.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUDPaddingTop.Name = "NUDPaddingTop"
        Me.NUDPaddingTop.Size = New System.Drawing.Size(60, 19)
        Me.NUDPaddingTop.TabIndex = 1
        '
        '_Label20_3
        '
        Me._Label20_3.AutoSize = True
        Me._Label20_3.Location = New System.Drawing.Point(120, 10)
        Me._Label20_3.Name = "_Label20_3"
        Me._Label20_3.Size = New System.Drawing.Size(28, 12)
        Me._Label20_3.TabIndex = 2
        Me._Label20_3.Text = "右:"
        '
        'NUDPaddingRight
        '
        Me.NUDPaddingRight.Location = New System.Drawing.Point(148, 6)
        Me.NUDPaddingRight.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUDPaddingRight.Name = "NUDPaddingRight"
        Me.NUDPaddingRight.Size = New System.Drawing.Size(60, 19)
        Me.NUDPaddingRight.TabIndex = 3
        '
        '_Label20_1
        '
        Me._Label20_1.AutoSize = True
        Me._Label20_1.Location = New System.Drawing.Point(6, 40)
        Me._Label20_1.Name = "_Label20_1"
        Me._Label20_1.Size = New System.Drawing.Size(28, 12)
        Me._Label20_1.TabIndex = 4
        Me._Label20_1.Text = "下:"
        '
        'NUDPaddingBottom
        '
        Me.NUDPaddingBottom.Location = New System.Drawing.Point(34, 36)
        Me.NUDPaddingBottom.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUDPaddingBottom.Name = "NUDPaddingBottom"
        Me.NUDPaddingBottom.Size = New System.Drawing.Size(60, 19)
        Me.NUDPaddingBottom.TabIndex = 5
        '
        '_Label20_2
        '
        Me._Label20_2.AutoSize = True
        Me._Label20_2.Location = New System.Drawing.Point(120, 40)
        Me._Label20_2.Name = "_Label20_2"
        Me._Label20_2.Size = New System.Drawing.Size(28, 12)
        Me._Label20_2.TabIndex = 6
        Me._Label20_2.Text = "左:"
        '
        'NUDPaddingLeft
        '
        Me.NUDPaddingLeft.Location = New System.Drawing.Point(148, 36)
        Me.NUDPaddingLeft.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUDPaddingLeft.Name = "NUDPaddingLeft"
        Me.NUDPaddingLeft.Size = New System.Drawing.Size(60, 19)
        Me.NUDPaddingLeft.TabIndex = 7
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.Picture16)
        Me.Frame5.Location = New System.Drawing.Point(8, 134)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(520, 86)
        Me.Frame5.TabIndex = 2
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "棚札のサイズ"
        '
        'Picture16
        '
        Me.Picture16.Controls.Add(Me.CheckCardHeight)
        Me.Picture16.Controls.Add(Me.NUDCardHeight)
        Me.Picture16.Controls.Add(Me.Label17)
        Me.Picture16.Controls.Add(Me.CheckCardWidth)
        Me.Picture16.Controls.Add(Me.NUDCardWidth)
        Me.Picture16.Controls.Add(Me.Label18)
        Me.Picture16.Location = New System.Drawing.Point(6, 16)
        Me.Picture16.Name = "Picture16"
        Me.Picture16.Size = New System.Drawing.Size(508, 64)
        Me.Picture16.TabIndex = 0
        '
        'CheckCardHeight
        '
        Me.CheckCardHeight.Location = New System.Drawing.Point(6, 6)
        Me.CheckCardHeight.Name = "CheckCardHeight"
        Me.CheckCardHeight.Size = New System.Drawing.Size(180, 18)
        Me.CheckCardHeight.TabIndex = 0
        Me.CheckCardHeight.Text = "縦のサイズを指定する"
        Me.CheckCardHeight.UseVisualStyleBackColor = True
        '
        'NUDCardHeight
        '
        Me.NUDCardHeight.Enabled = False
        Me.NUDCardHeight.Location = New System.Drawing.Point(190, 4)
        Me.NUDCardHeight.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NUDCardHeight.Name = "NUDCardHeight"
        Me.NUDCardHeight.Size = New System.Drawing.Size(60, 19)
        Me.NUDCardHeight.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(254, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 12)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "mm"
        '
        'CheckCardWidth
        '
        Me.CheckCardWidth.Location = New System.Drawing.Point(6, 36)
        Me.CheckCardWidth.Name = "CheckCardWidth"
        Me.CheckCardWidth.Size = New System.Drawing.Size(180, 18)
        Me.CheckCardWidth.TabIndex = 3
        Me.CheckCardWidth.Text = "横のサイズを指定する"
        Me.CheckCardWidth.UseVisualStyleBackColor = True
        '
        'NUDCardWidth
        '
        Me.NUDCardWidth.Enabled = False
        Me.NUDCardWidth.Location = New System.Drawing.Point(190, 34)
        Me.NUDCardWidth.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NUDCardWidth.Name = "NUDCardWidth"
        Me.NUDCardWidth.Size = New System.Drawing.Size(60, 19)
        Me.NUDCardWidth.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(254, 38)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(28, 12)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "mm"
        '
        '_Label6_0
        '
        Me._Label6_0.AutoSize = True
        Me._Label6_0.Location = New System.Drawing.Point(104, 12)
        Me._Label6_0.Name = "_Label6_0"
        Me._Label6_0.Size = New System.Drawing.Size(64, 12)
        Me._Label6_0.TabIndex = 0
        Me._Label6_0.Text = "フォント名"
        '
        '_Label7_0
        '
        Me._Label7_0.AutoSize = True
        Me._Label7_0.Location = New System.Drawing.Point(258, 12)
        Me._Label7_0.Name = "_Label7_0"
        Me._Label7_0.Size = New System.Drawing.Size(40, 12)
        Me._Label7_0.TabIndex = 1
        Me._Label7_0.Text = "サイズ"
        '
        '_Label8_0
        '
        Me._Label8_0.AutoSize = True
        Me._Label8_0.Location = New System.Drawing.Point(314, 12)
        Me._Label8_0.Name = "_Label8_0"
        Me._Label8_0.Size = New System.Drawing.Size(52, 12)
        Me._Label8_0.TabIndex = 2
        Me._Label8_0.Text = "スタイル"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(370, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 12)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "揃え"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(418, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "色"
        '
        'CheckHeader
        '
        Me.CheckHeader.Location = New System.Drawing.Point(8, 33)
        Me.CheckHeader.Name = "CheckHeader"
        Me.CheckHeader.Size = New System.Drawing.Size(92, 18)
        Me.CheckHeader.TabIndex = 5
        Me.CheckHeader.Text = "見出し"
        Me.CheckHeader.UseVisualStyleBackColor = True
        '
        'lblFontName_Header
        '
        Me.lblFontName_Header.BackColor = System.Drawing.SystemColors.Control
        Me.lblFontName_Header.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontName_Header.Location = New System.Drawing.Point(104, 32)
        Me.lblFontName_Header.Name = "lblFontName_Header"
        Me.lblFontName_Header.Size = New System.Drawing.Size(150, 20)
        Me.lblFontName_Header.TabIndex = 6
        Me.lblFontName_Header.Text = "ＭＳ Ｐゴシック"
        Me.lblFontName_Header.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontSize_Header
        '
        Me.lblFontSize_Header.BackColor = System.Drawing.SystemColors.Control
        Me.lblFontSize_Header.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontSize_Header.Location = New System.Drawing.Point(258, 32)
        Me.lblFontSize_Header.Name = "lblFontSize_Header"
        Me.lblFontSize_Header.Size = New System.Drawing.Size(52, 20)
        Me.lblFontSize_Header.TabIndex = 7
        Me.lblFontSize_Header.Text = "20pt"
        Me.lblFontSize_Header.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontStyle_Header
        '
        Me.lblFontStyle_Header.BackColor = System.Drawing.SystemColors.Control
        Me.lblFontStyle_Header.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontStyle_Header.Location = New System.Drawing.Point(314, 32)
        Me.lblFontStyle_Header.Name = "lblFontStyle_Header"
        Me.lblFontStyle_Header.Size = New System.Drawing.Size(52, 20)
        Me.lblFontStyle_Header.TabIndex = 8
        Me.lblFontStyle_Header.Text = "太字"
        Me.lblFontStyle_Header.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAlign_Header
        '
        Me.lblAlign_Header.BackColor = System.Drawing.SystemColors.Control
        Me.lblAlign_Header.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAlign_Header.Location = New System.Drawing.Point(370, 32)
        Me.lblAlign_Header.Name = "lblAlign_Header"
        Me.lblAlign_Header.Size = New System.Drawing.Size(44, 20)
        Me.lblAlign_Header.TabIndex = 9
        Me.lblAlign_Header.Text = "中央"
        Me.lblAlign_Header.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picFontColor_Header
        '
        Me.picFontColor_Header.BackColor = System.Drawing.Color.White
        Me.picFontColor_Header.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFontColor_Header.Location = New System.Drawing.Point(418, 32)
        Me.picFontColor_Header.Name = "picFontColor_Header"
        Me.picFontColor_Header.Size = New System.Drawing.Size(30, 20)
        Me.picFontColor_Header.TabIndex = 10
        Me.picFontColor_Header.TabStop = False
        '
        'cmdFont_Header
        '
        Me.cmdFont_Header.Enabled = False
        Me.cmdFont_Header.Location = New System.Drawing.Point(454, 30)
        Me.cmdFont_Header.Name = "cmdFont_Header"
        Me.cmdFont_Header.Size = New System.Drawing.Size(72, 24)
        Me.cmdFont_Header.TabIndex = 11
        Me.cmdFont_Header.Text = "変更..."
        Me.cmdFont_Header.UseVisualStyleBackColor = True
        '
        'CheckGoodNum
        '
        Me.CheckGoodNum.Location = New System.Drawing.Point(8, 61)
        Me.CheckGoodNum.Name = "CheckGoodNum"
        Me.CheckGoodNum.Size = New System.Drawing.Size(92, 18)
        Me.CheckGoodNum.TabIndex = 12
        Me.CheckGoodNum.Text = "品番"
        Me.CheckGoodNum.UseVisualStyleBackColor = True
        '
        'lblFontName_Hinban
        '
        Me.lblFontName_Hinban.BackColor = System.Drawing.SystemColors.Control
        Me.lblFontName_Hinban.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontName_Hinban.Location = New System.Drawing.Point(104, 60)
        Me.lblFontName_Hinban.Name = "lblFontName_Hinban"
        Me.lblFontName_Hinban.Size = New System.Drawing.Size(150, 20)
        Me.lblFontName_Hinban.TabIndex = 13
        Me.lblFontName_Hinban.Text = "ＭＳ Ｐゴシック"
        Me.lblFontName_Hinban.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontSize_Hinban
        '
        Me.lblFontSize_Hinban.BackColor = System.Drawing.SystemColors.Control
        Me.lblFontSize_Hinban.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontSize_Hinban.Location = New System.Drawing.Point(258, 60)
        Me.lblFontSize_Hinban.Name = "lblFontSize_Hinban"
        Me.lblFontSize_Hinban.Size = New System.Drawing.Size(52, 20)
        Me.lblFontSize_Hinban.TabIndex = 14
        Me.lblFontSize_Hinban.Text = "12pt"
        Me.lblFontSize_Hinban.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontStyle_Hinban
        '
        Me.lblFontStyle_Hinban.BackColor = System.Drawing.SystemColors.Control
        Me.lblFontStyle_Hinban.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontStyle_Hinban.Location = New System.Drawing.Point(314, 60)
        Me.lblFontStyle_Hinban.Name = "lblFontStyle_Hinban"
        Me.lblFontStyle_Hinban.Size = New System.Drawing.Size(52, 20)
        Me.lblFontStyle_Hinban.TabIndex = 15
        Me.lblFontStyle_Hinban.Text = "通常"
        Me.lblFontStyle_Hinban.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAlign_Hinban
        '
        Me.lblAlign_Hinban.BackColor = System.Drawing.SystemColors.Control
        Me.lblAlign_Hinban.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAlign_Hinban.Location = New System.Drawing.Point(370, 60)
        Me.lblAlign_Hinban.Name = "lblAlign_Hinban"
        Me.lblAlign_Hinban.Size = New System.Drawing.Size(44, 20)
        Me.lblAlign_Hinban.TabIndex = 16
        Me.lblAlign_Hinban.Text = "左"
        Me.lblAlign_Hinban.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picFontColor_Hinban
        '
        Me.picFontColor_Hinban.BackColor = System.Drawing.Color.Black
        Me.picFontColor_Hinban.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFontColor_Hinban.Location = New System.Drawing.Point(418, 60)
        Me.picFontColor_Hinban.Name = "picFontColor_Hinban"
        Me.picFontColor_Hinban.Size = New System.Drawing.Size(30, 20)
        Me.picFontColor_Hinban.TabIndex = 17
        Me.picFontColor_Hinban.TabStop = False
        '
        'cmdFont_Hinban
        '
        Me.cmdFont_Hinban.Enabled = False
        Me.cmdFont_Hinban.Location = New System.Drawing.Point(454, 58)
        Me.cmdFont_Hinban.Name = "cmdFont_Hinban"
        Me.cmdFont_Hinban.Size = New System.Drawing.Size(72, 24)
        Me.cmdFont_Hinban.TabIndex = 18
        Me.cmdFont_Hinban.Text = "変更..."
        Me.cmdFont_Hinban.UseVisualStyleBackColor = True
        '
        '_Label3_2
        '
        Me._Label3_2.AutoSize = True
        Me._Label3_2.Location = New System.Drawing.Point(24, 92)
        Me._Label3_2.Name = "_Label3_2"
        Me._Label3_2.Size = New System.Drawing.Size(40, 12)
        Me._Label3_2.TabIndex = 19
        Me._Label3_2.Text = "商品名"
        '
        'lblFontName_Hinmei
        '
        Me.lblFontName_Hinmei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontName_Hinmei.Location = New System.Drawing.Point(104, 88)
        Me.lblFontName_Hinmei.Name = "lblFontName_Hinmei"
        Me.lblFontName_Hinmei.Size = New System.Drawing.Size(150, 20)
        Me.lblFontName_Hinmei.TabIndex = 20
        Me.lblFontName_Hinmei.Text = "ＭＳ Ｐゴシック"
        Me.lblFontName_Hinmei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontSize_Hinmei
        '
        Me.lblFontSize_Hinmei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontSize_Hinmei.Location = New System.Drawing.Point(258, 88)
        Me.lblFontSize_Hinmei.Name = "lblFontSize_Hinmei"
        Me.lblFontSize_Hinmei.Size = New System.Drawing.Size(52, 20)
        Me.lblFontSize_Hinmei.TabIndex = 21
        Me.lblFontSize_Hinmei.Text = "12pt"
        Me.lblFontSize_Hinmei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontStyle_Hinmei
        '
        Me.lblFontStyle_Hinmei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontStyle_Hinmei.Location = New System.Drawing.Point(314, 88)
        Me.lblFontStyle_Hinmei.Name = "lblFontStyle_Hinmei"
        Me.lblFontStyle_Hinmei.Size = New System.Drawing.Size(52, 20)
        Me.lblFontStyle_Hinmei.TabIndex = 22
        Me.lblFontStyle_Hinmei.Text = "太字"
        Me.lblFontStyle_Hinmei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAlign_Hinmei
        '
        Me.lblAlign_Hinmei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAlign_Hinmei.Location = New System.Drawing.Point(370, 88)
        Me.lblAlign_Hinmei.Name = "lblAlign_Hinmei"
        Me.lblAlign_Hinmei.Size = New System.Drawing.Size(44, 20)
        Me.lblAlign_Hinmei.TabIndex = 23
        Me.lblAlign_Hinmei.Text = "左"
        Me.lblAlign_Hinmei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picFontColor_Hinmei
        '
        Me.picFontColor_Hinmei.BackColor = System.Drawing.Color.Black
        Me.picFontColor_Hinmei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFontColor_Hinmei.Location = New System.Drawing.Point(418, 88)
        Me.picFontColor_Hinmei.Name = "picFontColor_Hinmei"
        Me.picFontColor_Hinmei.Size = New System.Drawing.Size(30, 20)
        Me.picFontColor_Hinmei.TabIndex = 24
        Me.picFontColor_Hinmei.TabStop = False
        '
        'cmdFont_Hinmei
        '
        Me.cmdFont_Hinmei.Location = New System.Drawing.Point(454, 86)
        Me.cmdFont_Hinmei.Name = "cmdFont_Hinmei"
        Me.cmdFont_Hinmei.Size = New System.Drawing.Size(72, 24)
        Me.cmdFont_Hinmei.TabIndex = 25
        Me.cmdFont_Hinmei.Text = "変更..."
        Me.cmdFont_Hinmei.UseVisualStyleBackColor = True
        '
        '_Label3_3
        '
        Me._Label3_3.AutoSize = True
        Me._Label3_3.Location = New System.Drawing.Point(24, 120)
        Me._Label3_3.Name = "_Label3_3"
        Me._Label3_3.Size = New System.Drawing.Size(28, 12)
        Me._Label3_3.TabIndex = 26
        Me._Label3_3.Text = "価格"
        '
        'lblFontName_Kingaku
        '
        Me.lblFontName_Kingaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontName_Kingaku.Location = New System.Drawing.Point(104, 116)
        Me.lblFontName_Kingaku.Name = "lblFontName_Kingaku"
        Me.lblFontName_Kingaku.Size = New System.Drawing.Size(150, 20)
        Me.lblFontName_Kingaku.TabIndex = 27
        Me.lblFontName_Kingaku.Text = "ＭＳ Ｐゴシック"
        Me.lblFontName_Kingaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontSize_Kingaku
        '
        Me.lblFontSize_Kingaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontSize_Kingaku.Location = New System.Drawing.Point(258, 116)
        Me.lblFontSize_Kingaku.Name = "lblFontSize_Kingaku"
        Me.lblFontSize_Kingaku.Size = New System.Drawing.Size(52, 20)
        Me.lblFontSize_Kingaku.TabIndex = 28
        Me.lblFontSize_Kingaku.Text = "34pt"
        Me.lblFontSize_Kingaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontStyle_Kingaku
        '
        Me.lblFontStyle_Kingaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontStyle_Kingaku.Location = New System.Drawing.Point(314, 116)
        Me.lblFontStyle_Kingaku.Name = "lblFontStyle_Kingaku"
        Me.lblFontStyle_Kingaku.Size = New System.Drawing.Size(52, 20)
        Me.lblFontStyle_Kingaku.TabIndex = 29
        Me.lblFontStyle_Kingaku.Text = "太字"
        Me.lblFontStyle_Kingaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAlign_Kingaku
        '
        Me.lblAlign_Kingaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAlign_Kingaku.Location = New System.Drawing.Point(370, 116)
        Me.lblAlign_Kingaku.Name = "lblAlign_Kingaku"
        Me.lblAlign_Kingaku.Size = New System.Drawing.Size(44, 20)
        Me.lblAlign_Kingaku.TabIndex = 30
        Me.lblAlign_Kingaku.Text = "中央"
        Me.lblAlign_Kingaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picFontColor_Kingaku
        '
        Me.picFontColor_Kingaku.BackColor = System.Drawing.Color.Black
        Me.picFontColor_Kingaku.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFontColor_Kingaku.Location = New System.Drawing.Point(418, 116)
        Me.picFontColor_Kingaku.Name = "picFontColor_Kingaku"
        Me.picFontColor_Kingaku.Size = New System.Drawing.Size(30, 20)
        Me.picFontColor_Kingaku.TabIndex = 31
        Me.picFontColor_Kingaku.TabStop = False
        '
        'cmdFont_Kingaku
        '
        Me.cmdFont_Kingaku.Location = New System.Drawing.Point(454, 114)
        Me.cmdFont_Kingaku.Name = "cmdFont_Kingaku"
        Me.cmdFont_Kingaku.Size = New System.Drawing.Size(72, 24)
        Me.cmdFont_Kingaku.TabIndex = 32
        Me.cmdFont_Kingaku.Text = "変更..."
        Me.cmdFont_Kingaku.UseVisualStyleBackColor = True
        '
        '_Label3_4
        '
        Me._Label3_4.AutoSize = True
        Me._Label3_4.Location = New System.Drawing.Point(24, 148)
        Me._Label3_4.Name = "_Label3_4"
        Me._Label3_4.Size = New System.Drawing.Size(40, 12)
        Me._Label3_4.TabIndex = 33
        Me._Label3_4.Text = "消費税"
        '
        'lblFontName_Tax
        '
        Me.lblFontName_Tax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontName_Tax.Location = New System.Drawing.Point(104, 144)
        Me.lblFontName_Tax.Name = "lblFontName_Tax"
        Me.lblFontName_Tax.Size = New System.Drawing.Size(150, 20)
        Me.lblFontName_Tax.TabIndex = 34
        Me.lblFontName_Tax.Text = "ＭＳ Ｐゴシック"
        Me.lblFontName_Tax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontSize_Tax
        '
        Me.lblFontSize_Tax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontSize_Tax.Location = New System.Drawing.Point(258, 144)
        Me.lblFontSize_Tax.Name = "lblFontSize_Tax"
        Me.lblFontSize_Tax.Size = New System.Drawing.Size(52, 20)
        Me.lblFontSize_Tax.TabIndex = 35
        Me.lblFontSize_Tax.Text = "12pt"
        Me.lblFontSize_Tax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontStyle_Tax
        '
        Me.lblFontStyle_Tax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontStyle_Tax.Location = New System.Drawing.Point(314, 144)
        Me.lblFontStyle_Tax.Name = "lblFontStyle_Tax"
        Me.lblFontStyle_Tax.Size = New System.Drawing.Size(52, 20)
        Me.lblFontStyle_Tax.TabIndex = 36
        Me.lblFontStyle_Tax.Text = "通常"
        Me.lblFontStyle_Tax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAlign_Tax
        '
        Me.lblAlign_Tax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAlign_Tax.Location = New System.Drawing.Point(370, 144)
        Me.lblAlign_Tax.Name = "lblAlign_Tax"
        Me.lblAlign_Tax.Size = New System.Drawing.Size(44, 20)
        Me.lblAlign_Tax.TabIndex = 37
        Me.lblAlign_Tax.Text = "右"
        Me.lblAlign_Tax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picFontColor_Tax
        '
        Me.picFontColor_Tax.BackColor = System.Drawing.Color.Black
        Me.picFontColor_Tax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFontColor_Tax.Location = New System.Drawing.Point(418, 144)
        Me.picFontColor_Tax.Name = "picFontColor_Tax"
        Me.picFontColor_Tax.Size = New System.Drawing.Size(30, 20)
        Me.picFontColor_Tax.TabIndex = 38
        Me.picFontColor_Tax.TabStop = False
        '
        'cmdFont_Tax
        '
        Me.cmdFont_Tax.Location = New System.Drawing.Point(454, 142)
        Me.cmdFont_Tax.Name = "cmdFont_Tax"
        Me.cmdFont_Tax.Size = New System.Drawing.Size(72, 24)
        Me.cmdFont_Tax.TabIndex = 39
        Me.cmdFont_Tax.Text = "変更..."
        Me.cmdFont_Tax.UseVisualStyleBackColor = True
        '
        'CheckAlt
        '
        Me.CheckAlt.Location = New System.Drawing.Point(8, 173)
        Me.CheckAlt.Name = "CheckAlt"
        Me.CheckAlt.Size = New System.Drawing.Size(92, 18)
        Me.CheckAlt.TabIndex = 40
        Me.CheckAlt.Text = "備考"
        Me.CheckAlt.UseVisualStyleBackColor = True
        '
        'lblFontName_Alt
        '
        Me.lblFontName_Alt.BackColor = System.Drawing.SystemColors.Control
        Me.lblFontName_Alt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontName_Alt.Location = New System.Drawing.Point(104, 172)
        Me.lblFontName_Alt.Name = "lblFontName_Alt"
        Me.lblFontName_Alt.Size = New System.Drawing.Size(150, 20)
        Me.lblFontName_Alt.TabIndex = 41
        Me.lblFontName_Alt.Text = "ＭＳ Ｐゴシック"
        Me.lblFontName_Alt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontSize_Alt
        '
        Me.lblFontSize_Alt.BackColor = System.Drawing.SystemColors.Control
        Me.lblFontSize_Alt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontSize_Alt.Location = New System.Drawing.Point(258, 172)
        Me.lblFontSize_Alt.Name = "lblFontSize_Alt"
        Me.lblFontSize_Alt.Size = New System.Drawing.Size(52, 20)
        Me.lblFontSize_Alt.TabIndex = 42
        Me.lblFontSize_Alt.Text = "12pt"
        Me.lblFontSize_Alt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontStyle_Alt
        '
        Me.lblFontStyle_Alt.BackColor = System.Drawing.SystemColors.Control
        Me.lblFontStyle_Alt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontStyle_Alt.Location = New System.Drawing.Point(314, 172)
        Me.lblFontStyle_Alt.Name = "lblFontStyle_Alt"
        Me.lblFontStyle_Alt.Size = New System.Drawing.Size(52, 20)
        Me.lblFontStyle_Alt.TabIndex = 43
        Me.lblFontStyle_Alt.Text = "通常"
        Me.lblFontStyle_Alt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAlign_Alt
        '
        Me.lblAlign_Alt.BackColor = System.Drawing.SystemColors.Control
        Me.lblAlign_Alt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAlign_Alt.Location = New System.Drawing.Point(370, 172)
        Me.lblAlign_Alt.Name = "lblAlign_Alt"
        Me.lblAlign_Alt.Size = New System.Drawing.Size(44, 20)
        Me.lblAlign_Alt.TabIndex = 44
        Me.lblAlign_Alt.Text = "左"
        Me.lblAlign_Alt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picFontColor_Alt
        '
        Me.picFontColor_Alt.BackColor = System.Drawing.Color.Black
        Me.picFontColor_Alt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFontColor_Alt.Location = New System.Drawing.Point(418, 172)
        Me.picFontColor_Alt.Name = "picFontColor_Alt"
        Me.picFontColor_Alt.Size = New System.Drawing.Size(30, 20)
        Me.picFontColor_Alt.TabIndex = 45
        Me.picFontColor_Alt.TabStop = False
        '
        'cmdFont_Alt
        '
        Me.cmdFont_Alt.Enabled = False
        Me.cmdFont_Alt.Location = New System.Drawing.Point(454, 170)
        Me.cmdFont_Alt.Name = "cmdFont_Alt"
        Me.cmdFont_Alt.Size = New System.Drawing.Size(72, 24)
        Me.cmdFont_Alt.TabIndex = 46
        Me.cmdFont_Alt.Text = "変更..."
        Me.cmdFont_Alt.UseVisualStyleBackColor = True
        '
        'FrameHeader
        '
        Me.FrameHeader.Controls.Add(Me.Picture3)
        Me.FrameHeader.Enabled = False
        Me.FrameHeader.Location = New System.Drawing.Point(8, 204)
        Me.FrameHeader.Name = "FrameHeader"
        Me.FrameHeader.Size = New System.Drawing.Size(520, 60)
        Me.FrameHeader.TabIndex = 47
        Me.FrameHeader.TabStop = False
        Me.FrameHeader.Text = "見出しの設定"
        '
        'Picture3
        '
        Me.Picture3.Controls.Add(Me.Label2)
        Me.Picture3.Controls.Add(Me.txtSale)
        Me.Picture3.Controls.Add(Me.PicColorH)
        Me.Picture3.Controls.Add(Me.cmdColorH)
        Me.Picture3.Location = New System.Drawing.Point(6, 16)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.Size = New System.Drawing.Size(508, 38)
        Me.Picture3.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "見出しの文字:"
        '
        'txtSale
        '
        Me.txtSale.Enabled = False
        Me.txtSale.Location = New System.Drawing.Point(100, 8)
        Me.txtSale.MaxLength = 40
        Me.txtSale.Name = "txtSale"
        Me.txtSale.Size = New System.Drawing.Size(200, 19)
        Me.txtSale.TabIndex = 1
        Me.txtSale.Text = "SALE"
        '
        'PicColorH
        '
        Me.PicColorH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicColorH.Location = New System.Drawing.Point(316, 8)
        Me.PicColorH.Name = "PicColorH"
        Me.PicColorH.Size = New System.Drawing.Size(30, 20)
        Me.PicColorH.TabIndex = 2
        Me.PicColorH.TabStop = False
        '
        'cmdColorH
        '
        Me.cmdColorH.Location = New System.Drawing.Point(354, 6)
        Me.cmdColorH.Name = "cmdColorH"
        Me.cmdColorH.Size = New System.Drawing.Size(100, 24)
        Me.cmdColorH.TabIndex = 3
        Me.cmdColorH.Text = "背景色..."
        Me.cmdColorH.UseVisualStyleBackColor = True
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.Picture2)
        Me.Frame4.Location = New System.Drawing.Point(8, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(520, 100)
        Me.Frame4.TabIndex = 0
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "バーコード"
        '
        'Picture2
        '
        Me.Picture2.Controls.Add(Me.CheckBarCode)
        Me.Picture2.Controls.Add(Me.OptionJanNum_0)
        Me.Picture2.Controls.Add(Me.OptionJanNum_1)
        Me.Picture2.Controls.Add(Me.Label21)
        Me.Picture2.Controls.Add(Me.cmbJanImageHeight)
        Me.Picture2.Location = New System.Drawing.Point(6, 16)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.Size = New System.Drawing.Size(508, 78)
        Me.Picture2.TabIndex = 0
        '
        'CheckBarCode
        '
        Me.CheckBarCode.Location = New System.Drawing.Point(6, 4)
        Me.CheckBarCode.Name = "CheckBarCode"
        Me.CheckBarCode.Size = New System.Drawing.Size(300, 18)
        Me.CheckBarCode.TabIndex = 0
        Me.CheckBarCode.Text = "JANコードのバーコードを表示する"
        Me.CheckBarCode.UseVisualStyleBackColor = True
        '
        'OptionJanNum_0
        '
        Me.OptionJanNum_0.Enabled = False
        Me.OptionJanNum_0.Location = New System.Drawing.Point(24, 28)
        Me.OptionJanNum_0.Name = "OptionJanNum_0"
        Me.OptionJanNum_0.Size = New System.Drawing.Size(180, 18)
        Me.OptionJanNum_0.TabIndex = 1
        Me.OptionJanNum_0.Text = "コードの数字を表示しない"
        Me.OptionJanNum_0.UseVisualStyleBackColor = True
        '
        'OptionJanNum_1
        '
        Me.OptionJanNum_1.Enabled = False
        Me.OptionJanNum_1.Location = New System.Drawing.Point(210, 28)
        Me.OptionJanNum_1.Name = "OptionJanNum_1"
        Me.OptionJanNum_1.Size = New System.Drawing.Size(180, 18)
        Me.OptionJanNum_1.TabIndex = 2
        Me.OptionJanNum_1.Text = "コードの数字を表示する"
        Me.OptionJanNum_1.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(24, 56)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(112, 12)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "バーコードの高さ:"
        '
        'cmbJanImageHeight
        '
        Me.cmbJanImageHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJanImageHeight.Enabled = False
        Me.cmbJanImageHeight.FormattingEnabled = True
        Me.cmbJanImageHeight.Location = New System.Drawing.Point(136, 52)
        Me.cmbJanImageHeight.Name = "cmbJanImageHeight"
        Me.cmbJanImageHeight.Size = New System.Drawing.Size(60, 20)
        Me.cmbJanImageHeight.TabIndex = 4
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Picture10)
        Me.Frame2.Location = New System.Drawing.Point(8, 116)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(520, 100)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "価格の通貨記号"
        '
        'Picture10
        '
        Me.Picture10.Controls.Add(Me.cmbYMark)
        Me.Picture10.Controls.Add(Me._Label6_1)
        Me.Picture10.Controls.Add(Me._Label7_1)
        Me.Picture10.Controls.Add(Me._Label8_1)
        Me.Picture10.Controls.Add(Me.lblFontName_YMark)
        Me.Picture10.Controls.Add(Me.lblFontSize_YMark)
        Me.Picture10.Controls.Add(Me.lblFontStyle_Ymark)
        Me.Picture10.Controls.Add(Me.cmdFont_Ymark)
        Me.Picture10.Location = New System.Drawing.Point(6, 16)
        Me.Picture10.Name = "Picture10"
        Me.Picture10.Size = New System.Drawing.Size(508, 78)
        Me.Picture10.TabIndex = 0
        '
        'cmbYMark
        '
        Me.cmbYMark.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYMark.FormattingEnabled = True
        Me.cmbYMark.Items.AddRange(New Object() {"「\」を付ける", "「円」を付ける", "何も付けない"})
        Me.cmbYMark.Location = New System.Drawing.Point(6, 4)
        Me.cmbYMark.Name = "cmbYMark"
        Me.cmbYMark.Size = New System.Drawing.Size(160, 20)
        Me.cmbYMark.TabIndex = 0
        '
        '_Label6_1
        '
        Me._Label6_1.AutoSize = True
        Me._Label6_1.Location = New System.Drawing.Point(6, 34)
        Me._Label6_1.Name = "_Label6_1"
        Me._Label6_1.Size = New System.Drawing.Size(64, 12)
        Me._Label6_1.TabIndex = 1
        Me._Label6_1.Text = "フォント名"
        '
        '_Label7_1
        '
        Me._Label7_1.AutoSize = True
        Me._Label7_1.Location = New System.Drawing.Point(160, 34)
        Me._Label7_1.Name = "_Label7_1"
        Me._Label7_1.Size = New System.Drawing.Size(40, 12)
        Me._Label7_1.TabIndex = 2
        Me._Label7_1.Text = "サイズ"
        '
        '_Label8_1
        '
        Me._Label8_1.AutoSize = True
        Me._Label8_1.Location = New System.Drawing.Point(216, 34)
        Me._Label8_1.Name = "_Label8_1"
        Me._Label8_1.Size = New System.Drawing.Size(52, 12)
        Me._Label8_1.TabIndex = 3
        Me._Label8_1.Text = "スタイル"
        '
        'lblFontName_YMark
        '
        Me.lblFontName_YMark.BackColor = System.Drawing.SystemColors.Window
        Me.lblFontName_YMark.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontName_YMark.Location = New System.Drawing.Point(6, 50)
        Me.lblFontName_YMark.Name = "lblFontName_YMark"
        Me.lblFontName_YMark.Size = New System.Drawing.Size(150, 20)
        Me.lblFontName_YMark.TabIndex = 4
        Me.lblFontName_YMark.Text = "ＭＳ Ｐゴシック"
        Me.lblFontName_YMark.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontSize_YMark
        '
        Me.lblFontSize_YMark.BackColor = System.Drawing.SystemColors.Window
        Me.lblFontSize_YMark.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontSize_YMark.Location = New System.Drawing.Point(160, 50)
        Me.lblFontSize_YMark.Name = "lblFontSize_YMark"
        Me.lblFontSize_YMark.Size = New System.Drawing.Size(52, 20)
        Me.lblFontSize_YMark.TabIndex = 5
        Me.lblFontSize_YMark.Text = "34pt"
        Me.lblFontSize_YMark.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontStyle_Ymark
        '
        Me.lblFontStyle_Ymark.BackColor = System.Drawing.SystemColors.Window
        Me.lblFontStyle_Ymark.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontStyle_Ymark.Location = New System.Drawing.Point(216, 50)
        Me.lblFontStyle_Ymark.Name = "lblFontStyle_Ymark"
        Me.lblFontStyle_Ymark.Size = New System.Drawing.Size(52, 20)
        Me.lblFontStyle_Ymark.TabIndex = 6
        Me.lblFontStyle_Ymark.Text = "太字"
        Me.lblFontStyle_Ymark.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdFont_Ymark
        '
        Me.cmdFont_Ymark.Location = New System.Drawing.Point(276, 48)
        Me.cmdFont_Ymark.Name = "cmdFont_Ymark"
        Me.cmdFont_Ymark.Size = New System.Drawing.Size(72, 24)
        Me.cmdFont_Ymark.TabIndex = 7
        Me.cmdFont_Ymark.Text = "変更..."
        Me.cmdFont_Ymark.UseVisualStyleBackColor = True
        '
        'ComboBox税込
        '
        Me.ComboBox税込.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox税込.FormattingEnabled = True
        Me.ComboBox税込.Items.AddRange(New Object() {"価格を税抜きで表示する", "価格を税込みで表示する"})
        Me.ComboBox税込.Location = New System.Drawing.Point(10, 24)
        Me.ComboBox税込.Name = "ComboBox税込"
        Me.ComboBox税込.Size = New System.Drawing.Size(240, 20)
        Me.ComboBox税込.TabIndex = 0
        '
        'Frame消費税表示
        '
        Me.Frame消費税表示.Controls.Add(Me.Picture7)
        Me.Frame消費税表示.Location = New System.Drawing.Point(10, 63)
        Me.Frame消費税表示.Name = "Frame消費税表示"
        Me.Frame消費税表示.Size = New System.Drawing.Size(516, 160)
        Me.Frame消費税表示.TabIndex = 1
        Me.Frame消費税表示.TabStop = False
        Me.Frame消費税表示.Text = "消費税の表示 (税込価格)"
        Me.Frame消費税表示.Visible = False
        '
        'Picture7
        '
        Me.Picture7.Controls.Add(Me.Option税表示_0)
        Me.Picture7.Controls.Add(Me.Option税表示_1)
        Me.Picture7.Controls.Add(Me.Option税表示_2)
        Me.Picture7.Controls.Add(Me.Option税表示_3)
        Me.Picture7.Controls.Add(Me.Option税表示_4)
        Me.Picture7.Location = New System.Drawing.Point(6, 16)
        Me.Picture7.Name = "Picture7"
        Me.Picture7.Size = New System.Drawing.Size(504, 138)
        Me.Picture7.TabIndex = 0
        '
        'Option税表示_0
        '
        Me.Option税表示_0.Location = New System.Drawing.Point(6, 4)
        Me.Option税表示_0.Name = "Option税表示_0"
        Me.Option税表示_0.Size = New System.Drawing.Size(480, 18)
        Me.Option税表示_0.TabIndex = 0
        Me.Option税表示_0.Text = "表示しない"
        Me.Option税表示_0.UseVisualStyleBackColor = True
        '
        'Option税表示_1
        '
        Me.Option税表示_1.Location = New System.Drawing.Point(6, 30)
        Me.Option税表示_1.Name = "Option税表示_1"
        Me.Option税表示_1.Size = New System.Drawing.Size(480, 18)
        Me.Option税表示_1.TabIndex = 1
        Me.Option税表示_1.Text = "(税込 ？？%)"
        Me.Option税表示_1.UseVisualStyleBackColor = True
        '
        'Option税表示_2
        '
        Me.Option税表示_2.Location = New System.Drawing.Point(6, 56)
        Me.Option税表示_2.Name = "Option税表示_2"
        Me.Option税表示_2.Size = New System.Drawing.Size(480, 18)
        Me.Option税表示_2.TabIndex = 2
        Me.Option税表示_2.Text = "(本体価格 ＊＊＊円)"
        Me.Option税表示_2.UseVisualStyleBackColor = True
        '
        'Option税表示_3
        '
        Me.Option税表示_3.Location = New System.Drawing.Point(6, 82)
        Me.Option税表示_3.Name = "Option税表示_3"
        Me.Option税表示_3.Size = New System.Drawing.Size(480, 18)
        Me.Option税表示_3.TabIndex = 3
        Me.Option税表示_3.Text = "(うち消費税 ？？% ＊＊＊円)"
        Me.Option税表示_3.UseVisualStyleBackColor = True
        '
        'Option税表示_4
        '
        Me.Option税表示_4.Location = New System.Drawing.Point(6, 108)
        Me.Option税表示_4.Name = "Option税表示_4"
        Me.Option税表示_4.Size = New System.Drawing.Size(480, 18)
        Me.Option税表示_4.TabIndex = 4
        Me.Option税表示_4.Text = "(本体価格 ＊＊＊円、消費税 ？？% ＊＊＊円)"
        Me.Option税表示_4.UseVisualStyleBackColor = True
        '
        'GroupBox税表示
        '
        Me.GroupBox税表示.Controls.Add(Me.Panel1)
        Me.GroupBox税表示.Location = New System.Drawing.Point(10, 63)
        Me.GroupBox税表示.Name = "GroupBox税表示"
        Me.GroupBox税表示.Size = New System.Drawing.Size(516, 186)
        Me.GroupBox税表示.TabIndex = 2
        Me.GroupBox税表示.TabStop = False
        Me.GroupBox税表示.Text = "消費税の表示 (税抜価格)"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButton5)
        Me.Panel1.Controls.Add(Me.RadioButton3)
        Me.Panel1.Controls.Add(Me.RadioButton1)
        Me.Panel1.Controls.Add(Me.RadioButton2)
        Me.Panel1.Controls.Add(Me.RadioButton4)
        Me.Panel1.Controls.Add(Me.RadioButton6)
        Me.Panel1.Location = New System.Drawing.Point(6, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 164)
        Me.Panel1.TabIndex = 0
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(6, 4)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(480, 18)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.Text = "表示しない"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(6, 30)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(480, 18)
        Me.RadioButton3.TabIndex = 1
        Me.RadioButton3.Text = "(別途消費税 ？？%)"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(6, 56)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(480, 18)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.Text = "＋消費税 ？？% ＊＊＊円"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(6, 82)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(480, 18)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.Text = "＋消費税 ？？% \＊＊＊"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(6, 108)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(480, 18)
        Me.RadioButton4.TabIndex = 4
        Me.RadioButton4.Text = "税込価格 ＊＊＊円"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(6, 134)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(480, 18)
        Me.RadioButton6.TabIndex = 5
        Me.RadioButton6.Text = "税込価格 \＊＊＊"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'Picture11
        '
        Me.Picture11.Controls.Add(Me.CheckLogo)
        Me.Picture11.Controls.Add(Me.Label13)
        Me.Picture11.Controls.Add(Me.lblLogoName)
        Me.Picture11.Controls.Add(Me.cmdLogoName)
        Me.Picture11.Controls.Add(Me.cmdLogoClear)
        Me.Picture11.Controls.Add(Me.Label5)
        Me.Picture11.Controls.Add(Me.cmbLogoAlign)
        Me.Picture11.Controls.Add(Me.picLogo)
        Me.Picture11.Controls.Add(Me.Frameリサイズ)
        Me.Picture11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture11.Name = "Picture11"
        Me.Picture11.TabIndex = 0
        '
        'CheckLogo
        '
        Me.CheckLogo.Location = New System.Drawing.Point(8, 8)
        Me.CheckLogo.Name = "CheckLogo"
        Me.CheckLogo.Size = New System.Drawing.Size(240, 18)
        Me.CheckLogo.TabIndex = 0
        Me.CheckLogo.Text = "ロゴの画像を表示する"
        Me.CheckLogo.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 12)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "画像:"
        '
        'lblLogoName
        '
        Me.lblLogoName.BackColor = System.Drawing.SystemColors.Window
        Me.lblLogoName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLogoName.Location = New System.Drawing.Point(50, 36)
        Me.lblLogoName.Name = "lblLogoName"
        Me.lblLogoName.Size = New System.Drawing.Size(300, 20)
        Me.lblLogoName.TabIndex = 2
        Me.lblLogoName.Text = ""
        Me.lblLogoName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdLogoName
        '
        Me.cmdLogoName.Enabled = False
        Me.cmdLogoName.Location = New System.Drawing.Point(356, 34)
        Me.cmdLogoName.Name = "cmdLogoName"
        Me.cmdLogoName.Size = New System.Drawing.Size(80, 24)
        Me.cmdLogoName.TabIndex = 3
        Me.cmdLogoName.Text = "参照..."
        Me.cmdLogoName.UseVisualStyleBackColor = True
        '
        'cmdLogoClear
        '
        Me.cmdLogoClear.Location = New System.Drawing.Point(440, 34)
        Me.cmdLogoClear.Name = "cmdLogoClear"
        Me.cmdLogoClear.Size = New System.Drawing.Size(80, 24)
        Me.cmdLogoClear.TabIndex = 4
        Me.cmdLogoClear.Text = "クリア"
        Me.cmdLogoClear.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "配置:"
        '
        'cmbLogoAlign
        '
        Me.cmbLogoAlign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLogoAlign.Enabled = False
        Me.cmbLogoAlign.FormattingEnabled = True
        Me.cmbLogoAlign.Items.AddRange(New Object() {"右", "中央", "左"})
        Me.cmbLogoAlign.Location = New System.Drawing.Point(50, 66)
        Me.cmbLogoAlign.Name = "cmbLogoAlign"
        Me.cmbLogoAlign.Size = New System.Drawing.Size(80, 20)
        Me.cmbLogoAlign.TabIndex = 6
        '
        'picLogo
        '
        Me.picLogo.AutoScroll = True
        Me.picLogo.BackColor = System.Drawing.SystemColors.Window
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLogo.Controls.Add(Me.ImageLogo)
        Me.picLogo.Location = New System.Drawing.Point(8, 98)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(300, 230)
        Me.picLogo.TabIndex = 7
        '
        'ImageLogo
        '
        Me.ImageLogo.Location = New System.Drawing.Point(0, 0)
        Me.ImageLogo.Name = "ImageLogo"
        Me.ImageLogo.Size = New System.Drawing.Size(100, 50)
        Me.ImageLogo.TabIndex = 0
        Me.ImageLogo.TabStop = False
        '
        'Frameリサイズ
        '
        Me.Frameリサイズ.Controls.Add(Me.Picture13)
        Me.Frameリサイズ.Enabled = False
        Me.Frameリサイズ.Location = New System.Drawing.Point(316, 98)
        Me.Frameリサイズ.Name = "Frameリサイズ"
        Me.Frameリサイズ.Size = New System.Drawing.Size(204, 140)
        Me.Frameリサイズ.TabIndex = 8
        Me.Frameリサイズ.TabStop = False
        Me.Frameリサイズ.Text = "画像のサイズ (ピクセル)"
        '
        'Picture13
        '
        Me.Picture13.Controls.Add(Me.Label11)
        Me.Picture13.Controls.Add(Me.NUDLogoWidth)
        Me.Picture13.Controls.Add(Me.Label12)
        Me.Picture13.Controls.Add(Me.NUDLogoHeight)
        Me.Picture13.Controls.Add(Me.Check比率)
        Me.Picture13.Controls.Add(Me.cmdResize)
        Me.Picture13.Location = New System.Drawing.Point(6, 16)
        Me.Picture13.Name = "Picture13"
        Me.Picture13.Size = New System.Drawing.Size(192, 118)
        Me.Picture13.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 12)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "幅:"
        '
        'NUDLogoWidth
        '
        Me.NUDLogoWidth.Enabled = False
        Me.NUDLogoWidth.Location = New System.Drawing.Point(50, 6)
        Me.NUDLogoWidth.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NUDLogoWidth.Name = "NUDLogoWidth"
        Me.NUDLogoWidth.Size = New System.Drawing.Size(80, 19)
        Me.NUDLogoWidth.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 12)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "高さ:"
        '
        'NUDLogoHeight
        '
        Me.NUDLogoHeight.Enabled = False
        Me.NUDLogoHeight.Location = New System.Drawing.Point(50, 36)
        Me.NUDLogoHeight.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NUDLogoHeight.Name = "NUDLogoHeight"
        Me.NUDLogoHeight.Size = New System.Drawing.Size(80, 19)
        Me.NUDLogoHeight.TabIndex = 3
        '
        'Check比率
        '
        Me.Check比率.Enabled = False
        Me.Check比率.Location = New System.Drawing.Point(6, 66)
        Me.Check比率.Name = "Check比率"
        Me.Check比率.Size = New System.Drawing.Size(180, 18)
        Me.Check比率.TabIndex = 4
        Me.Check比率.Text = "縦横の比率を保つ"
        Me.Check比率.UseVisualStyleBackColor = True
        '
        'cmdResize
        '
        Me.cmdResize.Enabled = False
        Me.cmdResize.Location = New System.Drawing.Point(6, 90)
        Me.cmdResize.Name = "cmdResize"
        Me.cmdResize.Size = New System.Drawing.Size(124, 24)
        Me.cmdResize.TabIndex = 5
        Me.cmdResize.Text = "サイズを変更"
        Me.cmdResize.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.TabIndex = 0
        '
        'cmd作成
        '
        Me.cmd作成.Location = New System.Drawing.Point(296, 428)
        Me.cmd作成.Name = "cmd作成"
        Me.cmd作成.Size = New System.Drawing.Size(80, 24)
        Me.cmd作成.TabIndex = 2
        Me.cmd作成.Text = "作成(&M)"
        Me.cmd作成.UseVisualStyleBackColor = True
        '
        'cmdExplorer
        '
        Me.cmdExplorer.Location = New System.Drawing.Point(384, 428)
        Me.cmdExplorer.Name = "cmdExplorer"
        Me.cmdExplorer.Size = New System.Drawing.Size(80, 24)
        Me.cmdExplorer.TabIndex = 3
        Me.cmdExplorer.Text = "表示(&V)"
        Me.cmdExplorer.UseVisualStyleBackColor = True
        '
        'cmdQuit
        '
        Me.cmdQuit.Location = New System.Drawing.Point(472, 428)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(80, 24)
        Me.cmdQuit.TabIndex = 4
        Me.cmdQuit.Text = "閉じる(&Q)"
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmTanafuda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 464)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd作成)
        Me.Controls.Add(Me.cmdExplorer)
        Me.Controls.Add(Me.cmdQuit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MainMenu1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTanafuda"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "棚札作成ツール"
        CType(Me.NUDLogoHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDLogoWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture13.ResumeLayout(False)
        Me.Picture13.PerformLayout()
        Me.Frameリサイズ.ResumeLayout(False)
        Me.Frameリサイズ.PerformLayout()
        CType(Me.ImageLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picLogo.ResumeLayout(False)
        Me.picLogo.PerformLayout()
        Me.Picture11.ResumeLayout(False)
        Me.Picture11.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox税表示.ResumeLayout(False)
        Me.GroupBox税表示.PerformLayout()
        Me.Picture7.ResumeLayout(False)
        Me.Picture7.PerformLayout()
        Me.Frame消費税表示.ResumeLayout(False)
        Me.Frame消費税表示.PerformLayout()
        Me.Picture10.ResumeLayout(False)
        Me.Picture10.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        CType(Me.PicColorH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture3.ResumeLayout(False)
        Me.Picture3.PerformLayout()
        Me.FrameHeader.ResumeLayout(False)
        Me.FrameHeader.PerformLayout()
        CType(Me.picFontColor_Alt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFontColor_Tax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFontColor_Kingaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFontColor_Hinmei, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFontColor_Hinban, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFontColor_Header, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCardWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCardHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture16.ResumeLayout(False)
        Me.Picture16.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        CType(Me.NUDPaddingLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDPaddingBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDPaddingRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDPaddingTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture17.ResumeLayout(False)
        Me.Picture17.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        CType(Me.picBorderColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDBorderWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture14.ResumeLayout(False)
        Me.Picture14.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Picture19.ResumeLayout(False)
        Me.Picture19.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        CType(Me.PicColorLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture9.ResumeLayout(False)
        Me.Picture9.PerformLayout()
        Me.FrameKeisen.ResumeLayout(False)
        Me.FrameKeisen.PerformLayout()
        Me.Picture18.ResumeLayout(False)
        Me.Picture18.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Picture8.ResumeLayout(False)
        Me.Picture8.PerformLayout()
        Me.FrameLot.ResumeLayout(False)
        Me.FrameLot.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
