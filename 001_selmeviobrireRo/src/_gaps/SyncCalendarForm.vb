' placeholder until its issue fills it
Partial Class SyncCalendarForm
    Private Sub InitializeComponent()
    End Sub
End Class
