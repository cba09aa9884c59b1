''' <summary>
''' One appointment of the phone's calendar: what CalendarForm edits.
''' </summary>
Public Class WMAppointment

    ''' <summary>
    ''' Given by WMCalendarManager.Add; 0 until then.
    ''' </summary>
    Public Property ID() As Integer

    Public Property Subject() As String = ""

    Public Property Location() As String = ""

    ''' <summary>
    ''' On an all-day appointment, midnight of the first and of the last day.
    ''' </summary>
    Public Property StartDate() As DateTime

    Public Property EndDate() As DateTime

    Public Property AllDay() As Boolean

    ''' <summary>
    ''' None, Daily, Weekly, Biweekly, Monthly or Yearly.
    ''' </summary>
    Public Property Repeat() As String = "None"

    ''' <summary>
    ''' The last day of the repeat; Nothing when it never ends.
    ''' </summary>
    Public Property RepeatEnd() As Nullable(Of DateTime)

    ''' <summary>
    ''' Minutes before the start; Nothing when there is no alert.
    ''' </summary>
    Public Property Alert() As Nullable(Of Integer)

    Public Property Alert2() As Nullable(Of Integer)

    Public Property Body() As String = ""

    ''' <summary>
    ''' The same appointment: same title, start and end (how a sync knows it is already there).
    ''' </summary>
    Public Function IsSame(ByVal other As WMAppointment) As Boolean
        Return Me.Subject = other.Subject AndAlso Me.StartDate = other.StartDate AndAlso Me.EndDate = other.EndDate
    End Function

    Shared Sub New()
        PriviZo.Startup()

    End Sub

End Class
