' Stand-in for the phone library selmevio.iPhone: dialing. A call made is logged in device.log and
' recorded in calls.txt (id, number, CallType name, time yyyy-MM-dd HH:mm:ss, duration in seconds).
Namespace selmevio.iPhone
    Partial Public Class iPhoneInterface
        ''' <summary>Dials the number: an outgoing call, recorded with the next id and no duration yet.</summary>
        Public Sub Dial(ByVal number As String)
            Log("dial", number)
            Dim id As Integer = ReadRecords("calls.txt").Select(Function(r) CInt(r(0))).DefaultIfEmpty(0).Max() + 1
            AppendRecord("calls.txt", id.ToString(), number, "CallOut", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), "0")
        End Sub
    End Class
End Namespace
