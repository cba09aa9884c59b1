' placeholder until its issue fills it
Partial Class CalendarForm
    Private Sub InitializeComponent()
    End Sub
    Private Sub LoadList(Optional ByVal sync As Boolean = False)
    End Sub
End Class
