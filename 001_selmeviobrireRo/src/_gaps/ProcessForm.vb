' placeholder until its issue fills it
Partial Class ProcessForm
    Private Sub InitializeComponent()
    End Sub
    Private Sub RefreshWindow()
    End Sub
    Private Sub KillWindow()
    End Sub
    Private Sub ShowWindow()
    End Sub
End Class
