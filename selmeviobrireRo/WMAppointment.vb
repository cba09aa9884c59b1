''' <summary>One appointment of the phone's calendar, as CalendarForm edits it.</summary>
Public Class WMAppointment
    Public Property ID As Integer
    Public Property Subject As String = ""
    Public Property Location As String = ""
    Public Property StartDate As DateTime
    Public Property EndDate As DateTime
    Public Property AllDay As Boolean
    Public Property Repeat As String = "None"
    ''' <summary>Nothing: the repeat never ends.</summary>
    Public Property RepeatEnd As DateTime?
    ''' <summary>Minutes before the start; Nothing: none.</summary>
    Public Property Alert As Integer?
    Public Property Alert2 As Integer?
    Public Property Body As String = ""
End Class
