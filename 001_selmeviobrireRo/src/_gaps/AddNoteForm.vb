' placeholder until its issue fills it
Partial Class AddNoteForm
    Private Sub InitializeComponent()
    End Sub
    Private Sub AddNoteForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
    End Sub
End Class
