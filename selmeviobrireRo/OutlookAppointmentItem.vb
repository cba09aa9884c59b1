Partial Public Class OutlookAppointmentItem
    Implements IDisposable

    ''' <summary>
    ''' All three are late bound, set in the constructor and released together by FreeComObject; the
    ''' member calls on them need Option Strict Off.
    ''' </summary>
    Private mOutlookApp As Object = Nothing
    Private mOutlookNamespace As Object = Nothing
    Private mCalendarFolders As Object = Nothing
    #Region "外部对话框"
    Shared Sub New()
        Program.Startup()
    End Sub
    ''' <summary>
    ''' FreeComObject runs first, so the finalizer is skipped only after cleanup has been attempted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        FreeComObject()
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>Outlook, late bound, and its calendar (9, olFolderCalendar).</summary>
    Public Sub New()
        mOutlookApp = CreateObject("Outlook.Application")
        mOutlookNamespace = mOutlookApp.GetNamespace("MAPI")
        mCalendarFolders = mOutlookNamespace.GetDefaultFolder(9)
    End Sub

    Public Function GetAppointments() As List(Of WMAppointment)
        Dim list As New List(Of WMAppointment)
        ' ID, Repeat, RepeatEnd and Alert2 keep their defaults, and Alert stays Nothing when the
        ' item has no reminder set.
        For Each item As Object In mCalendarFolders.Items
            list.Add(New WMAppointment With {.Subject = item.Subject, .Location = item.Location, .StartDate = item.Start, .EndDate = item.End,
                .AllDay = item.AllDayEvent, .Body = item.Body, .Alert = If(item.ReminderSet, item.ReminderMinutesBeforeStart, Nothing)})
        Next
        Return list
    End Function

    Public Sub Add(ByVal appt As WMAppointment)
        ' The new item is saved to Outlook's default calendar, the same folder that
        ' GetAppointments reads.
        With mOutlookApp.CreateItem(1) ' olAppointmentItem
            .Subject = appt.Subject
            .Location = appt.Location
            .Start = appt.StartDate
            .End = appt.EndDate
            .AllDayEvent = appt.AllDay
            .Body = appt.Body
            ' ReminderSet follows Alert, so an appointment added and read back keeps its Alert: 15
            ' stays 15 and Nothing stays Nothing.
            .ReminderSet = appt.Alert.HasValue
            If appt.Alert.HasValue Then .ReminderMinutesBeforeStart = appt.Alert.Value
            .Save()
        End With
    End Sub

    Private Sub FreeComObject()
        ' The objects are released in the reverse order of their creation: the folder first, then
        ' the namespace, then the application.
        For Each obj As Object In {mCalendarFolders, mOutlookNamespace, mOutlookApp}
            If Runtime.InteropServices.Marshal.IsComObject(obj) Then Runtime.InteropServices.Marshal.ReleaseComObject(obj)
        Next
    End Sub
End Class
