Partial Public Class ExcelTool
    Implements IDisposable

    Private xlApp, xlBooks, xlSheet As Object

    Protected disposed As Boolean = False
    Shared Sub New()
        PriviZo.Startup()

    End Sub
    ''' <summary>
    ''' Finalization is suppressed only after the explicit cleanup call has returned.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
