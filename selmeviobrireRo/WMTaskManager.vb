Public Class WMTaskManager

    Private pInvokeParameter As Byte() = New Byte(0) {}

    ''' <summary>
    ''' Returns a new, empty task on each call. The manager keeps no reference to it.
    ''' </summary>
    Public Function Add() As WMTask
        Return New WMTask()
    End Function

    Shared Sub New()
        Program.Startup()

    End Sub

End Class
