' placeholder until its issue fills it
Partial Class NotesForm
    Private Sub InitializeComponent()
    End Sub
    Private Sub NotesForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
    End Sub
    Private Function LoadList() As Boolean
    End Function
End Class
