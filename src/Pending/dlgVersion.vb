' Placeholder until the real form lands; deleted then.
Friend Class dlgVersion
    Inherits System.Windows.Forms.Form
End Class
