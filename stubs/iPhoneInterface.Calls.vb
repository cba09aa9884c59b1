Namespace selmevio.iPhone
    Partial Public Class iPhoneInterface
        ''' <summary>Dials the number: logged, and recorded in calls.txt as an outgoing call.</summary>
        Public Sub Dial(ByVal number As String)
            Log("dial", number)
            AppendRecord("calls.txt", (ReadRecords("calls.txt").Select(Function(r) CInt(r(0))).DefaultIfEmpty(0).Max() + 1).ToString(), number, "CallOut", Now.ToString("yyyy-MM-dd HH:mm:ss"), "0")
        End Sub
    End Class
End Namespace
