' placeholder until its issue fills it
Partial Class PhoneNumberChooseForm
    Private Sub InitializeComponent()
    End Sub
End Class
