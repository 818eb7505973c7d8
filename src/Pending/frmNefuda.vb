' Placeholder until the real layout lands; deleted then.
Partial Friend Class frmNefuda
    Private Sub InitializeComponent()
    End Sub
End Class
