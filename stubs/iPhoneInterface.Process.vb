' Stand-in for the phone library selmevio.iPhone: the phone's running processes and their windows.
' processes.txt holds a process a line: PID, name, window title (empty when it shows no window).
' Ending a process takes its line out; both actions are recorded in device.log.
Namespace selmevio.iPhone
    Partial Public Class iPhoneInterface
        ''' <summary>The running processes: PID, name, window title.</summary>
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

        ''' <summary>Brings the window of that process to the front.</summary>
        Public Sub ShowWindow(ByVal pid As String)
            Log("show window", pid)
        End Sub
    End Class
End Namespace
