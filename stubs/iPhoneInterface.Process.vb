' Stand-in: the phone's processes, a line each in processes.txt (PID, name, window title or "").
Namespace selmevio.iPhone
    Partial Public Class iPhoneInterface
        Public Function GetProcesses() As List(Of String())
            Return ReadRecords("processes.txt")
        End Function

        ''' <summary>The processes that show a window.</summary>
        Public Function GetWindows() As List(Of String())
            Return GetProcesses().Where(Function(r) r.Length > 2 AndAlso r(2) <> "").ToList()
        End Function

        Public Sub KillProcess(ByVal pid As String)
            WriteRecords("processes.txt", GetProcesses().Where(Function(r) r(0) <> pid))
            Log("kill", pid)
        End Sub

        Public Sub ShowWindow(ByVal pid As String)
            Log("show window", pid)
        End Sub
    End Class
End Namespace
