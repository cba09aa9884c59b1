' placeholder until its issue fills it
Partial Class AppFormEx
    Private Sub InitializeComponent()
    End Sub
    Private Sub AppFormEx_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
    End Sub
    Private Sub AppFormEx_Resize(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub LoadList()
    End Sub
End Class
