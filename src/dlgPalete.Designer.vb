<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgPalete
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化を追加します。
	End Sub

	'Windows フォームが コンポーネントの一覧をクリーンアップするために dispose をオーバーライド
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents PicPalete_15 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_14 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_13 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_12 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_11 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_10 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_9 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_8 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_7 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_6 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_5 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_4 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_3 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_2 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_1 As System.Windows.Forms.PictureBox
	Public WithEvents PicPalete_0 As System.Windows.Forms.PictureBox
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents lblColorName_15 As System.Windows.Forms.Label
	Public WithEvents lblColorName_14 As System.Windows.Forms.Label
	Public WithEvents lblColorName_13 As System.Windows.Forms.Label
	Public WithEvents lblColorName_12 As System.Windows.Forms.Label
	Public WithEvents lblColorName_11 As System.Windows.Forms.Label
	Public WithEvents lblColorName_10 As System.Windows.Forms.Label
	Public WithEvents lblColorName_9 As System.Windows.Forms.Label
	Public WithEvents lblColorName_8 As System.Windows.Forms.Label
	Public WithEvents lblColorName_7 As System.Windows.Forms.Label
	Public WithEvents lblColorName_6 As System.Windows.Forms.Label
	Public WithEvents lblColorName_5 As System.Windows.Forms.Label
	Public WithEvents lblColorName_4 As System.Windows.Forms.Label
	Public WithEvents lblColorName_3 As System.Windows.Forms.Label
	Public WithEvents lblColorName_2 As System.Windows.Forms.Label
	Public WithEvents lblColorName_1 As System.Windows.Forms.Label
	Public WithEvents lblColorName_0 As System.Windows.Forms.Label
	Public WithEvents PicPalete As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents lblColorName As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgPalete))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.PicPalete_15 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_14 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_13 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_12 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_11 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_10 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_9 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_8 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_7 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_6 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_5 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_4 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_3 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_2 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_1 = New System.Windows.Forms.PictureBox()
		Me.PicPalete_0 = New System.Windows.Forms.PictureBox()
		Me.CancelButton_Renamed = New System.Windows.Forms.Button()
		Me.OKButton = New System.Windows.Forms.Button()
		Me.lblColorName_15 = New System.Windows.Forms.Label()
		Me.lblColorName_14 = New System.Windows.Forms.Label()
		Me.lblColorName_13 = New System.Windows.Forms.Label()
		Me.lblColorName_12 = New System.Windows.Forms.Label()
		Me.lblColorName_11 = New System.Windows.Forms.Label()
		Me.lblColorName_10 = New System.Windows.Forms.Label()
		Me.lblColorName_9 = New System.Windows.Forms.Label()
		Me.lblColorName_8 = New System.Windows.Forms.Label()
		Me.lblColorName_7 = New System.Windows.Forms.Label()
		Me.lblColorName_6 = New System.Windows.Forms.Label()
		Me.lblColorName_5 = New System.Windows.Forms.Label()
		Me.lblColorName_4 = New System.Windows.Forms.Label()
		Me.lblColorName_3 = New System.Windows.Forms.Label()
		Me.lblColorName_2 = New System.Windows.Forms.Label()
		Me.lblColorName_1 = New System.Windows.Forms.Label()
		Me.lblColorName_0 = New System.Windows.Forms.Label()
		Me.PicPalete = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
		Me.lblColorName = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.lblSelectedColor = New System.Windows.Forms.Label()
		Me.Button1 = New System.Windows.Forms.Button()
		CType(Me.PicPalete_15, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_14, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_13, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete_0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicPalete, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblColorName, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'PicPalete_15
		'
		Me.PicPalete_15.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_15.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_15, CType(15, Short))
		Me.PicPalete_15.Location = New System.Drawing.Point(208, 128)
		Me.PicPalete_15.Name = "PicPalete_15"
		Me.PicPalete_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_15.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_15.TabIndex = 15
		Me.PicPalete_15.TabStop = False
		'
		'PicPalete_14
		'
		Me.PicPalete_14.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_14.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_14, CType(14, Short))
		Me.PicPalete_14.Location = New System.Drawing.Point(144, 128)
		Me.PicPalete_14.Name = "PicPalete_14"
		Me.PicPalete_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_14.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_14.TabIndex = 14
		Me.PicPalete_14.TabStop = False
		'
		'PicPalete_13
		'
		Me.PicPalete_13.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_13.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_13, CType(13, Short))
		Me.PicPalete_13.Location = New System.Drawing.Point(80, 128)
		Me.PicPalete_13.Name = "PicPalete_13"
		Me.PicPalete_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_13.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_13.TabIndex = 13
		Me.PicPalete_13.TabStop = False
		'
		'PicPalete_12
		'
		Me.PicPalete_12.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_12.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_12, CType(12, Short))
		Me.PicPalete_12.Location = New System.Drawing.Point(16, 128)
		Me.PicPalete_12.Name = "PicPalete_12"
		Me.PicPalete_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_12.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_12.TabIndex = 12
		Me.PicPalete_12.TabStop = False
		'
		'PicPalete_11
		'
		Me.PicPalete_11.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_11.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_11, CType(11, Short))
		Me.PicPalete_11.Location = New System.Drawing.Point(208, 88)
		Me.PicPalete_11.Name = "PicPalete_11"
		Me.PicPalete_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_11.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_11.TabIndex = 11
		Me.PicPalete_11.TabStop = False
		'
		'PicPalete_10
		'
		Me.PicPalete_10.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_10.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_10, CType(10, Short))
		Me.PicPalete_10.Location = New System.Drawing.Point(144, 88)
		Me.PicPalete_10.Name = "PicPalete_10"
		Me.PicPalete_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_10.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_10.TabIndex = 10
		Me.PicPalete_10.TabStop = False
		'
		'PicPalete_9
		'
		Me.PicPalete_9.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_9.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_9, CType(9, Short))
		Me.PicPalete_9.Location = New System.Drawing.Point(80, 88)
		Me.PicPalete_9.Name = "PicPalete_9"
		Me.PicPalete_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_9.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_9.TabIndex = 9
		Me.PicPalete_9.TabStop = False
		'
		'PicPalete_8
		'
		Me.PicPalete_8.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_8.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_8, CType(8, Short))
		Me.PicPalete_8.Location = New System.Drawing.Point(16, 88)
		Me.PicPalete_8.Name = "PicPalete_8"
		Me.PicPalete_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_8.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_8.TabIndex = 8
		Me.PicPalete_8.TabStop = False
		'
		'PicPalete_7
		'
		Me.PicPalete_7.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_7.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_7, CType(7, Short))
		Me.PicPalete_7.Location = New System.Drawing.Point(208, 48)
		Me.PicPalete_7.Name = "PicPalete_7"
		Me.PicPalete_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_7.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_7.TabIndex = 7
		Me.PicPalete_7.TabStop = False
		'
		'PicPalete_6
		'
		Me.PicPalete_6.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_6.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_6, CType(6, Short))
		Me.PicPalete_6.Location = New System.Drawing.Point(144, 48)
		Me.PicPalete_6.Name = "PicPalete_6"
		Me.PicPalete_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_6.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_6.TabIndex = 6
		Me.PicPalete_6.TabStop = False
		'
		'PicPalete_5
		'
		Me.PicPalete_5.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_5.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_5, CType(5, Short))
		Me.PicPalete_5.Location = New System.Drawing.Point(80, 48)
		Me.PicPalete_5.Name = "PicPalete_5"
		Me.PicPalete_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_5.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_5.TabIndex = 5
		Me.PicPalete_5.TabStop = False
		'
		'PicPalete_4
		'
		Me.PicPalete_4.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_4.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_4, CType(4, Short))
		Me.PicPalete_4.Location = New System.Drawing.Point(16, 48)
		Me.PicPalete_4.Name = "PicPalete_4"
		Me.PicPalete_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_4.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_4.TabIndex = 4
		Me.PicPalete_4.TabStop = False
		'
		'PicPalete_3
		'
		Me.PicPalete_3.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_3, CType(3, Short))
		Me.PicPalete_3.Location = New System.Drawing.Point(208, 8)
		Me.PicPalete_3.Name = "PicPalete_3"
		Me.PicPalete_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_3.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_3.TabIndex = 3
		Me.PicPalete_3.TabStop = False
		'
		'PicPalete_2
		'
		Me.PicPalete_2.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_2, CType(2, Short))
		Me.PicPalete_2.Location = New System.Drawing.Point(144, 8)
		Me.PicPalete_2.Name = "PicPalete_2"
		Me.PicPalete_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_2.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_2.TabIndex = 2
		Me.PicPalete_2.TabStop = False
		'
		'PicPalete_1
		'
		Me.PicPalete_1.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_1, CType(1, Short))
		Me.PicPalete_1.Location = New System.Drawing.Point(80, 8)
		Me.PicPalete_1.Name = "PicPalete_1"
		Me.PicPalete_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_1.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_1.TabIndex = 1
		Me.PicPalete_1.TabStop = False
		'
		'PicPalete_0
		'
		Me.PicPalete_0.BackColor = System.Drawing.SystemColors.Control
		Me.PicPalete_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicPalete_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicPalete_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicPalete.SetIndex(Me.PicPalete_0, CType(0, Short))
		Me.PicPalete_0.Location = New System.Drawing.Point(16, 8)
		Me.PicPalete_0.Name = "PicPalete_0"
		Me.PicPalete_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicPalete_0.Size = New System.Drawing.Size(57, 17)
		Me.PicPalete_0.TabIndex = 0
		Me.PicPalete_0.TabStop = False
		'
		'CancelButton_Renamed
		'
		Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.CancelButton_Renamed.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CancelButton_Renamed.Location = New System.Drawing.Point(280, 169)
		Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
		Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CancelButton_Renamed.Size = New System.Drawing.Size(108, 25)
		Me.CancelButton_Renamed.TabIndex = 17
		Me.CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
		Me.CancelButton_Renamed.UseVisualStyleBackColor = True
		'
		'OKButton
		'
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(280, 138)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.Size = New System.Drawing.Size(108, 25)
		Me.OKButton.TabIndex = 16
		Me.OKButton.Text = "O　K"
		Me.OKButton.UseVisualStyleBackColor = True
		'
		'lblColorName_15
		'
		Me.lblColorName_15.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_15.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_15, CType(15, Short))
		Me.lblColorName_15.Location = New System.Drawing.Point(208, 144)
		Me.lblColorName_15.Name = "lblColorName_15"
		Me.lblColorName_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_15.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_15.TabIndex = 34
		Me.lblColorName_15.Text = "red"
		Me.lblColorName_15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_14
		'
		Me.lblColorName_14.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_14.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_14, CType(14, Short))
		Me.lblColorName_14.Location = New System.Drawing.Point(144, 144)
		Me.lblColorName_14.Name = "lblColorName_14"
		Me.lblColorName_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_14.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_14.TabIndex = 33
		Me.lblColorName_14.Text = "maroon"
		Me.lblColorName_14.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_13
		'
		Me.lblColorName_13.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_13.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_13, CType(13, Short))
		Me.lblColorName_13.Location = New System.Drawing.Point(80, 144)
		Me.lblColorName_13.Name = "lblColorName_13"
		Me.lblColorName_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_13.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_13.TabIndex = 32
		Me.lblColorName_13.Text = "purple"
		Me.lblColorName_13.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_12
		'
		Me.lblColorName_12.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_12.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_12, CType(12, Short))
		Me.lblColorName_12.Location = New System.Drawing.Point(16, 144)
		Me.lblColorName_12.Name = "lblColorName_12"
		Me.lblColorName_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_12.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_12.TabIndex = 31
		Me.lblColorName_12.Text = "olive"
		Me.lblColorName_12.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_11
		'
		Me.lblColorName_11.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_11.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_11, CType(11, Short))
		Me.lblColorName_11.Location = New System.Drawing.Point(208, 104)
		Me.lblColorName_11.Name = "lblColorName_11"
		Me.lblColorName_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_11.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_11.TabIndex = 30
		Me.lblColorName_11.Text = "fuchsia"
		Me.lblColorName_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_10
		'
		Me.lblColorName_10.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_10.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_10, CType(10, Short))
		Me.lblColorName_10.Location = New System.Drawing.Point(144, 104)
		Me.lblColorName_10.Name = "lblColorName_10"
		Me.lblColorName_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_10.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_10.TabIndex = 29
		Me.lblColorName_10.Text = "yellow"
		Me.lblColorName_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_9
		'
		Me.lblColorName_9.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_9.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_9, CType(9, Short))
		Me.lblColorName_9.Location = New System.Drawing.Point(80, 104)
		Me.lblColorName_9.Name = "lblColorName_9"
		Me.lblColorName_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_9.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_9.TabIndex = 28
		Me.lblColorName_9.Text = "lime"
		Me.lblColorName_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_8
		'
		Me.lblColorName_8.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_8.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_8, CType(8, Short))
		Me.lblColorName_8.Location = New System.Drawing.Point(16, 104)
		Me.lblColorName_8.Name = "lblColorName_8"
		Me.lblColorName_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_8.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_8.TabIndex = 27
		Me.lblColorName_8.Text = "aqua"
		Me.lblColorName_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_7
		'
		Me.lblColorName_7.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_7.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_7, CType(7, Short))
		Me.lblColorName_7.Location = New System.Drawing.Point(208, 64)
		Me.lblColorName_7.Name = "lblColorName_7"
		Me.lblColorName_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_7.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_7.TabIndex = 26
		Me.lblColorName_7.Text = "green"
		Me.lblColorName_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_6
		'
		Me.lblColorName_6.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_6.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_6, CType(6, Short))
		Me.lblColorName_6.Location = New System.Drawing.Point(144, 64)
		Me.lblColorName_6.Name = "lblColorName_6"
		Me.lblColorName_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_6.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_6.TabIndex = 25
		Me.lblColorName_6.Text = "teal"
		Me.lblColorName_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_5
		'
		Me.lblColorName_5.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_5.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_5, CType(5, Short))
		Me.lblColorName_5.Location = New System.Drawing.Point(80, 64)
		Me.lblColorName_5.Name = "lblColorName_5"
		Me.lblColorName_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_5.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_5.TabIndex = 24
		Me.lblColorName_5.Text = "navy"
		Me.lblColorName_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_4
		'
		Me.lblColorName_4.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_4, CType(4, Short))
		Me.lblColorName_4.Location = New System.Drawing.Point(16, 64)
		Me.lblColorName_4.Name = "lblColorName_4"
		Me.lblColorName_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_4.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_4.TabIndex = 23
		Me.lblColorName_4.Text = "blue"
		Me.lblColorName_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_3
		'
		Me.lblColorName_3.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_3, CType(3, Short))
		Me.lblColorName_3.Location = New System.Drawing.Point(208, 24)
		Me.lblColorName_3.Name = "lblColorName_3"
		Me.lblColorName_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_3.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_3.TabIndex = 22
		Me.lblColorName_3.Text = "white"
		Me.lblColorName_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_2
		'
		Me.lblColorName_2.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_2, CType(2, Short))
		Me.lblColorName_2.Location = New System.Drawing.Point(144, 24)
		Me.lblColorName_2.Name = "lblColorName_2"
		Me.lblColorName_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_2.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_2.TabIndex = 21
		Me.lblColorName_2.Text = "silver"
		Me.lblColorName_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_1
		'
		Me.lblColorName_1.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_1, CType(1, Short))
		Me.lblColorName_1.Location = New System.Drawing.Point(80, 24)
		Me.lblColorName_1.Name = "lblColorName_1"
		Me.lblColorName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_1.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_1.TabIndex = 20
		Me.lblColorName_1.Text = "gray"
		Me.lblColorName_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName_0
		'
		Me.lblColorName_0.BackColor = System.Drawing.SystemColors.Control
		Me.lblColorName_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColorName_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColorName.SetIndex(Me.lblColorName_0, CType(0, Short))
		Me.lblColorName_0.Location = New System.Drawing.Point(16, 24)
		Me.lblColorName_0.Name = "lblColorName_0"
		Me.lblColorName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColorName_0.Size = New System.Drawing.Size(57, 18)
		Me.lblColorName_0.TabIndex = 19
		Me.lblColorName_0.Text = "black"
		Me.lblColorName_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColorName
		'
		'
		'ColorDialog1
		'
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.PictureBox1)
		Me.GroupBox1.Controls.Add(Me.lblSelectedColor)
		Me.GroupBox1.Location = New System.Drawing.Point(285, 8)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(103, 74)
		Me.GroupBox1.TabIndex = 36
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "選択色"
		'
		'PictureBox1
		'
		Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureBox1.Location = New System.Drawing.Point(6, 42)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(91, 19)
		Me.PictureBox1.TabIndex = 37
		Me.PictureBox1.TabStop = False
		'
		'lblSelectedColor
		'
		Me.lblSelectedColor.BackColor = System.Drawing.SystemColors.Window
		Me.lblSelectedColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblSelectedColor.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSelectedColor.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblSelectedColor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSelectedColor.Location = New System.Drawing.Point(6, 20)
		Me.lblSelectedColor.Name = "lblSelectedColor"
		Me.lblSelectedColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSelectedColor.Size = New System.Drawing.Size(91, 19)
		Me.lblSelectedColor.TabIndex = 36
		Me.lblSelectedColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Button1
		'
		Me.Button1.Location = New System.Drawing.Point(16, 169)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(121, 25)
		Me.Button1.TabIndex = 37
		Me.Button1.Text = "その他の色(&A)..."
		Me.Button1.UseVisualStyleBackColor = True
		'
		'dlgPalete
		'
		Me.AcceptButton = Me.OKButton
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.CancelButton_Renamed
		Me.ClientSize = New System.Drawing.Size(400, 209)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.PicPalete_15)
		Me.Controls.Add(Me.PicPalete_14)
		Me.Controls.Add(Me.PicPalete_13)
		Me.Controls.Add(Me.PicPalete_12)
		Me.Controls.Add(Me.PicPalete_11)
		Me.Controls.Add(Me.PicPalete_10)
		Me.Controls.Add(Me.PicPalete_9)
		Me.Controls.Add(Me.PicPalete_8)
		Me.Controls.Add(Me.PicPalete_7)
		Me.Controls.Add(Me.PicPalete_6)
		Me.Controls.Add(Me.PicPalete_5)
		Me.Controls.Add(Me.PicPalete_4)
		Me.Controls.Add(Me.PicPalete_3)
		Me.Controls.Add(Me.PicPalete_2)
		Me.Controls.Add(Me.PicPalete_1)
		Me.Controls.Add(Me.PicPalete_0)
		Me.Controls.Add(Me.CancelButton_Renamed)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.lblColorName_15)
		Me.Controls.Add(Me.lblColorName_14)
		Me.Controls.Add(Me.lblColorName_13)
		Me.Controls.Add(Me.lblColorName_12)
		Me.Controls.Add(Me.lblColorName_11)
		Me.Controls.Add(Me.lblColorName_10)
		Me.Controls.Add(Me.lblColorName_9)
		Me.Controls.Add(Me.lblColorName_8)
		Me.Controls.Add(Me.lblColorName_7)
		Me.Controls.Add(Me.lblColorName_6)
		Me.Controls.Add(Me.lblColorName_5)
		Me.Controls.Add(Me.lblColorName_4)
		Me.Controls.Add(Me.lblColorName_3)
		Me.Controls.Add(Me.lblColorName_2)
		Me.Controls.Add(Me.lblColorName_1)
		Me.Controls.Add(Me.lblColorName_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(184, 251)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dlgPalete"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "色の選択"
		CType(Me.PicPalete_15, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_14, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_13, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_12, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_10, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicPalete, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblColorName, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Public WithEvents lblSelectedColor As System.Windows.Forms.Label
	Friend WithEvents Button1 As System.Windows.Forms.Button
#End Region
End Class
