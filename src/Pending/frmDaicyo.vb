' Placeholder until the real form lands; deleted then.
Friend Class frmDaicyo
    Inherits System.Windows.Forms.Form
    Public cmd作成 As New Button, lblFont As New Label, lblFontSize As New Label, PicColorLine As New PictureBox, picBackColor As New PictureBox
End Class
