' Stand-in phone: messages. A line "number<TAB>text" dropped into incoming.txt arrives as an unread Inbox message.
Namespace selmevio.iPhone
    Partial Public Class iPhoneInterface
        Public Event SMSReceived(ByVal sender As Object, ByVal number As String, ByVal content As String)

        Private WithEvents mIncomingTimer As New Timer With {.Interval = 1000, .Enabled = True}

        Public Sub SendSMS(ByVal number As String, ByVal content As String)
            AddSMSRecord(number, content, "Sent")
        End Sub

        ''' <summary>Receives the messages waiting in incoming.txt now.</summary>
        Public Sub CheckIncomingSMS() Handles mIncomingTimer.Tick
            If Not FileExists("incoming.txt") Then Return
            Dim records = ReadRecords("incoming.txt")
            DeleteFile("incoming.txt")
            For Each r As String() In records
                AddSMSRecord(r(0), r(1), "Inbox")
                RaiseEvent SMSReceived(Me, r(0), r(1))
            Next
        End Sub

        ''' <summary>Adds a message to sms.txt with the highest id + 1.</summary>
        Private Sub AddSMSRecord(ByVal number As String, ByVal content As String, ByVal box As String)
            Dim id As Integer = ReadRecords("sms.txt").Select(Function(r) Val(r(0))).DefaultIfEmpty(0).Max() + 1
            AppendRecord("sms.txt", CStr(id), If(box = "Inbox", "1", "0"), number, content, Now.ToString("yyyy-MM-dd HH:mm:ss"), box)
            Log(box, number)
        End Sub
    End Class
End Namespace
