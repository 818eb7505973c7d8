<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDaicyo
#Region "Windows フォーム デザイナーで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナーで必要です。
        InitializeComponent()
    End Sub
    'Form は、デスクトップのクリーンアップ処理を実行するとき dispose をオーバーライドします
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblFont As System.Windows.Forms.Label
    Public WithEvents lblFontSize As System.Windows.Forms.Label
    Public WithEvents cmdFont As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents PicColorLine As System.Windows.Forms.PictureBox
    Public WithEvents cmdColorLine As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents picBackColor As System.Windows.Forms.PictureBox
    Public WithEvents cmdBackColor As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents NUDLinesInPage As System.Windows.Forms.NumericUpDown
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents NUDPadding As System.Windows.Forms.NumericUpDown
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents NUDJanImageHeight As System.Windows.Forms.NumericUpDown
    Public WithEvents CheckPageNum As System.Windows.Forms.CheckBox
    Public WithEvents cmd作成 As System.Windows.Forms.Button
    Public WithEvents cmdExplorer As System.Windows.Forms.Button
    Public WithEvents cmdQuit As System.Windows.Forms.Button
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDaicyo))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.lblFontSize = New System.Windows.Forms.Label()
        Me.cmdFont = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PicColorLine = New System.Windows.Forms.PictureBox()
        Me.cmdColorLine = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picBackColor = New System.Windows.Forms.PictureBox()
        Me.cmdBackColor = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUDLinesInPage = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUDPadding = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NUDJanImageHeight = New System.Windows.Forms.NumericUpDown()
        Me.CheckPageNum = New System.Windows.Forms.CheckBox()
        Me.cmd作成 = New System.Windows.Forms.Button()
        Me.cmdExplorer = New System.Windows.Forms.Button()
        Me.cmdQuit = New System.Windows.Forms.Button()
        CType(Me.PicColorLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDLinesInPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDPadding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDJanImageHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "フォント"
        '
        'lblFont
        '
        Me.lblFont.BackColor = System.Drawing.SystemColors.Window
        Me.lblFont.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFont.Location = New System.Drawing.Point(130, 14)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(130, 20)
        Me.lblFont.TabIndex = 1
        Me.lblFont.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFontSize
        '
        Me.lblFontSize.BackColor = System.Drawing.SystemColors.Window
        Me.lblFontSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFontSize.Location = New System.Drawing.Point(264, 14)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(36, 20)
        Me.lblFontSize.TabIndex = 2
        Me.lblFontSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdFont
        '
        Me.cmdFont.Location = New System.Drawing.Point(306, 12)
        Me.cmdFont.Name = "cmdFont"
        Me.cmdFont.Size = New System.Drawing.Size(75, 24)
        Me.cmdFont.TabIndex = 3
        Me.cmdFont.Text = "変更(&F)..."
        Me.cmdFont.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "罫線の色"
        '
        'PicColorLine
        '
        Me.PicColorLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicColorLine.Location = New System.Drawing.Point(130, 44)
        Me.PicColorLine.Name = "PicColorLine"
        Me.PicColorLine.Size = New System.Drawing.Size(40, 20)
        Me.PicColorLine.TabIndex = 5
        Me.PicColorLine.TabStop = False
        '
        'cmdColorLine
        '
        Me.cmdColorLine.Location = New System.Drawing.Point(306, 42)
        Me.cmdColorLine.Name = "cmdColorLine"
        Me.cmdColorLine.Size = New System.Drawing.Size(75, 24)
        Me.cmdColorLine.TabIndex = 6
        Me.cmdColorLine.Text = "変更(&L)..."
        Me.cmdColorLine.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "見出しの背景色"
        '
        'picBackColor
        '
        Me.picBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBackColor.Location = New System.Drawing.Point(130, 74)
        Me.picBackColor.Name = "picBackColor"
        Me.picBackColor.Size = New System.Drawing.Size(40, 20)
        Me.picBackColor.TabIndex = 8
        Me.picBackColor.TabStop = False
        '
        'cmdBackColor
        '
        Me.cmdBackColor.Location = New System.Drawing.Point(306, 72)
        Me.cmdBackColor.Name = "cmdBackColor"
        Me.cmdBackColor.Size = New System.Drawing.Size(75, 24)
        Me.cmdBackColor.TabIndex = 9
        Me.cmdBackColor.Text = "変更(&B)..."
        Me.cmdBackColor.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "1ページの行数"
        '
        'NUDLinesInPage
        '
        Me.NUDLinesInPage.Location = New System.Drawing.Point(130, 104)
        Me.NUDLinesInPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDLinesInPage.Name = "NUDLinesInPage"
        Me.NUDLinesInPage.Size = New System.Drawing.Size(60, 19)
        Me.NUDLinesInPage.TabIndex = 11
        Me.NUDLinesInPage.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "セルの余白(px)"
        '
        'NUDPadding
        '
        Me.NUDPadding.Location = New System.Drawing.Point(130, 134)
        Me.NUDPadding.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUDPadding.Name = "NUDPadding"
        Me.NUDPadding.Size = New System.Drawing.Size(60, 19)
        Me.NUDPadding.TabIndex = 13
        Me.NUDPadding.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "バーコードの高さ(px)"
        '
        'NUDJanImageHeight
        '
        Me.NUDJanImageHeight.Location = New System.Drawing.Point(130, 164)
        Me.NUDJanImageHeight.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NUDJanImageHeight.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUDJanImageHeight.Name = "NUDJanImageHeight"
        Me.NUDJanImageHeight.Size = New System.Drawing.Size(60, 19)
        Me.NUDJanImageHeight.TabIndex = 15
        Me.NUDJanImageHeight.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'CheckPageNum
        '
        Me.CheckPageNum.AutoSize = True
        Me.CheckPageNum.Location = New System.Drawing.Point(14, 196)
        Me.CheckPageNum.Name = "CheckPageNum"
        Me.CheckPageNum.TabIndex = 16
        Me.CheckPageNum.Text = "ページ番号を付ける(&N)"
        Me.CheckPageNum.UseVisualStyleBackColor = True
        '
        'cmd作成
        '
        Me.cmd作成.Location = New System.Drawing.Point(52, 232)
        Me.cmd作成.Name = "cmd作成"
        Me.cmd作成.Size = New System.Drawing.Size(100, 28)
        Me.cmd作成.TabIndex = 17
        Me.cmd作成.Text = "作成(&M)"
        Me.cmd作成.UseVisualStyleBackColor = True
        '
        'cmdExplorer
        '
        Me.cmdExplorer.Location = New System.Drawing.Point(164, 232)
        Me.cmdExplorer.Name = "cmdExplorer"
        Me.cmdExplorer.Size = New System.Drawing.Size(100, 28)
        Me.cmdExplorer.TabIndex = 18
        Me.cmdExplorer.Text = "表示(&V)"
        Me.cmdExplorer.UseVisualStyleBackColor = True
        '
        'cmdQuit
        '
        Me.cmdQuit.Location = New System.Drawing.Point(276, 232)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(100, 28)
        Me.cmdQuit.TabIndex = 19
        Me.cmdQuit.Text = "閉じる(&C)"
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'frmDaicyo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdQuit
        Me.ClientSize = New System.Drawing.Size(393, 274)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblFont)
        Me.Controls.Add(Me.lblFontSize)
        Me.Controls.Add(Me.cmdFont)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PicColorLine)
        Me.Controls.Add(Me.cmdColorLine)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.picBackColor)
        Me.Controls.Add(Me.cmdBackColor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NUDLinesInPage)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NUDPadding)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.NUDJanImageHeight)
        Me.Controls.Add(Me.CheckPageNum)
        Me.Controls.Add(Me.cmd作成)
        Me.Controls.Add(Me.cmdExplorer)
        Me.Controls.Add(Me.cmdQuit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDaicyo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品台帳作成"
        CType(Me.PicColorLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDLinesInPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDPadding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDJanImageHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
