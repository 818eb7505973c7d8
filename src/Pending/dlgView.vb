' Placeholder until the real form lands; deleted then.
Friend Class dlgView
    Inherits System.Windows.Forms.Form
End Class
