' Placeholder until the real form lands; deleted then.
Friend Class dlgReReg
    Inherits System.Windows.Forms.Form
End Class
