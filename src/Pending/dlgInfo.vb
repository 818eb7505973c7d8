' Placeholder until the real form lands; deleted then.
Friend Class dlgInfo
    Inherits System.Windows.Forms.Form
End Class
