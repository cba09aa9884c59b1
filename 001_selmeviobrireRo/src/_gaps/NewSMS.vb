' placeholder until its issue fills it
Partial Class NewSMS
    Private Sub InitializeComponent()
    End Sub
End Class
