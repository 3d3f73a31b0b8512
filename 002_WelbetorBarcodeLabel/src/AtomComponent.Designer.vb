Partial Public Class AtomComponent

    Private Sub InitializeComponent()
        componentID = 1
        Me.Name = "AtomComponent"
    End Sub

End Class
