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

    ''' <summary>
    ''' Opens Outlook, late bound, and its calendar: the default MAPI folder of kind 9 (olFolderCalendar).
    ''' </summary>
    Public Sub New()
        mOutlookApp = CreateObject("Outlook.Application")
        mOutlookNamespace = mOutlookApp.GetNamespace("MAPI")
        mCalendarFolders = mOutlookNamespace.GetDefaultFolder(9)
    End Sub

    ''' <summary>
    ''' The appointments of the Outlook calendar (Outlook has one reminder and no second alert).
    ''' </summary>
    Public Function GetAppointments() As List(Of WMAppointment)
        Dim list As New List(Of WMAppointment)
        For Each item As Object In mCalendarFolders.Items
            Dim appt As New WMAppointment With {.Subject = item.Subject, .Location = If(item.Location, ""),
                .StartDate = item.Start, .EndDate = item.End, .AllDay = item.AllDayEvent, .Body = If(item.Body, "")}
            If item.ReminderSet Then appt.Alert = item.ReminderMinutesBeforeStart
            list.Add(appt)
        Next
        Return list
    End Function

    ''' <summary>
    ''' Saves the appointment as a new item (1 = olAppointmentItem) of the Outlook calendar.
    ''' </summary>
    Public Sub Add(ByVal appt As WMAppointment)
        Dim item As Object = mOutlookApp.CreateItem(1)
        item.Subject = appt.Subject
        item.Location = appt.Location
        item.Start = appt.StartDate
        item.End = appt.EndDate
        item.AllDayEvent = appt.AllDay
        item.Body = appt.Body
        item.ReminderSet = appt.Alert.HasValue
        If appt.Alert.HasValue Then item.ReminderMinutesBeforeStart = appt.Alert.Value
        item.Save()
        If Runtime.InteropServices.Marshal.IsComObject(item) Then Runtime.InteropServices.Marshal.ReleaseComObject(item)
    End Sub

    ''' <summary>
    ''' Releases the calendar folder, the namespace and Outlook itself (those that are COM objects).
    ''' </summary>
    Private Sub FreeComObject()
        For Each obj As Object In New Object() {mCalendarFolders, mOutlookNamespace, mOutlookApp}
            If obj IsNot Nothing AndAlso Runtime.InteropServices.Marshal.IsComObject(obj) Then Runtime.InteropServices.Marshal.ReleaseComObject(obj)
        Next
        mCalendarFolders = Nothing
        mOutlookNamespace = Nothing
        mOutlookApp = Nothing
    End Sub
End Class
