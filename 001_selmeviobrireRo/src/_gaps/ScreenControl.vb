' placeholder until its issue fills it
Partial Class ScreenControl
    Private Sub InitializeComponent()
    End Sub
    Private Sub myPhone_Connect(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub myPhone_Disconnect(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub SetPic()
    End Sub
End Class
