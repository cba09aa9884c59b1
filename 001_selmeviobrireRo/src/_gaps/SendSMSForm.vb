' placeholder until its issue fills it
Partial Class SendSMSForm
    Private Sub InitializeComponent()
    End Sub
    Public Sub AddSMSContent(ByVal n As String, ByVal t As DateTime, ByVal c As String, ByVal b As Boolean)
    End Sub
    Private Sub txt_SMS_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
End Class
