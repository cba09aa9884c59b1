' placeholder until its issue fills it
Partial Class PhotoChooseForm
    Private Sub InitializeComponent()
    End Sub
    Private Sub CheckFolder()
    End Sub
End Class
