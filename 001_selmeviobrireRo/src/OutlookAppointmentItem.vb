Partial Public Class OutlookAppointmentItem
    Implements IDisposable

    Private mOutlookApp As Object = Nothing
    Private mOutlookNamespace As Object = Nothing
    Private mCalendarFolders As Object = Nothing
    #Region "外部对话框"
    Shared Sub New()
        PriviZo.Startup()
    End Sub
    ''' <summary>
    ''' FreeComObject runs first, so the finalizer is skipped only after cleanup has been attempted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        FreeComObject()
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
