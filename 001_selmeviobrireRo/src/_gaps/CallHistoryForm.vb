' placeholder until its issue fills it
Partial Class CallHistoryForm
    Private Sub InitializeComponent()
    End Sub
    Private Sub lvwList_ClientSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub DelHistory()
    End Sub
    Private Sub ExportToExcel()
    End Sub
    Private Sub LoadLabel()
    End Sub
End Class
Partial Class CallHistoryForm
    Friend cContactManager As solvaVel.PhoneData.ContactManager
End Class
