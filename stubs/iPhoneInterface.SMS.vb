' Stand-in for the phone library selmevio.iPhone: sending and receiving messages.
' sms.txt holds a message a line: id, flags (0 read, 1 unread), number, text, time (yyyy-MM-dd HH:mm:ss),
' box (Inbox or Sent). A sent message is added as a Sent record; each line "number<TAB>text" dropped into
' incoming.txt is added as an unread Inbox record, incoming.txt is deleted, and SMSReceived reports it.
Namespace selmevio.iPhone
    Partial Public Class iPhoneInterface
        ''' <summary>A message arrived from this number.</summary>
        Public Event SMSReceived(ByVal sender As Object, ByVal number As String, ByVal content As String)

        ''' <summary>Looks at incoming.txt every second, on the thread that made the phone.</summary>
        Private WithEvents mIncomingTimer As New Timer With {.Interval = 1000, .Enabled = True}

        Public Sub SendSMS(ByVal number As String, ByVal content As String)
            AddSMSRecord(number, content, "0", "Sent")
            Log("send sms", number)
        End Sub

        ''' <summary>Receives the messages waiting in incoming.txt now.</summary>
        Public Sub CheckIncomingSMS()
            If Not FileExists("incoming.txt") Then Return
            Dim records As List(Of String()) = ReadRecords("incoming.txt")
            DeleteFile("incoming.txt")
            For Each r As String() In records
                Dim content As String = If(r.Length > 1, r(1), "")
                AddSMSRecord(r(0), content, "1", "Inbox")
                Log("receive sms", r(0))
                RaiseEvent SMSReceived(Me, r(0), content)
            Next
        End Sub

        Private Sub mIncomingTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mIncomingTimer.Tick
            CheckIncomingSMS()
        End Sub

        ''' <summary>Adds a message to sms.txt with the highest id + 1.</summary>
        Private Sub AddSMSRecord(ByVal number As String, ByVal content As String, ByVal flags As String, ByVal box As String)
            Dim id As Integer = ReadRecords("sms.txt").Select(Function(r) CInt(Val(r(0)))).DefaultIfEmpty(0).Max() + 1
            AppendRecord("sms.txt", id.ToString(), flags, number, content, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), box)
        End Sub
    End Class
End Namespace
