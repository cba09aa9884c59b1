''' <summary>Shows each message the phone receives in the NewSMS popup: the open one, else a new one.</summary>
Partial Class MainForm
    Private Sub MainForm_NewSMS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler MyPhone.SMSReceived, AddressOf Me.myPhone_SMSReceived
    End Sub

    Private Sub myPhone_SMSReceived(ByVal sender As Object, ByVal number As String, ByVal content As String)
        Dim frm As NewSMS = MyResource.MessageformHashtable(NewSMS.FormKey)
        If frm Is Nothing Then
            frm = New NewSMS(MyPhone, mContactManager)
            MyResource.MessageformHashtable.Add(NewSMS.FormKey, frm)
        End If
        frm.AddSMS(New solvaVel.PhoneData.SMSData With {.Contact = number, .Content = content, .Time = Now})
        frm.Show()
    End Sub
End Class
