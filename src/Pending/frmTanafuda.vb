' Placeholder until the real layout lands; deleted then.
Partial Friend Class frmTanafuda
    Private Sub InitializeComponent()
    End Sub
End Class
