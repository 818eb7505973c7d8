' Placeholder until the real form lands; deleted then.
Friend Class dlgReg
    Inherits System.Windows.Forms.Form
End Class
