' placeholder until its issue fills it
Partial Class SMSForm
    Private cContactManager As solvaVel.PhoneData.ContactManager
    Private Sub InitializeComponent()
    End Sub
    Private Sub myPhone_Connect(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub myPhone_Disconnect(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub LoadList()
    End Sub
    Private Sub LoadLabel()
    End Sub
    Private Sub AddSms2SendSMSForm()
    End Sub
    Private Sub SendToSMS()
    End Sub
    Private Sub DelSMS()
    End Sub
    Private Sub SetCountLabel()
    End Sub
End Class
