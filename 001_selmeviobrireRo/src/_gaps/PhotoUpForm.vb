' placeholder until its issue fills it
Partial Class PhotoUpForm
    Private Sub InitializeComponent()
    End Sub
    Private Sub CheckFolder()
    End Sub
    Private Sub ShowStep(ByVal i As Integer)
    End Sub
    Private Sub ClearTempFolder()
    End Sub
End Class
