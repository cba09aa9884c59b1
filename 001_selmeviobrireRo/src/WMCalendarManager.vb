Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions

Public Class WMCalendarManager

    ''' <summary>
    ''' The phone's calendar file: one appointment a line; id, title, location, start, end, all day
    ''' (1 or 0), repeat, repeat end, alert, second alert, note (times yyyy-MM-dd HH:mm:ss, alerts in
    ''' minutes before the start, empty for none or never).
    ''' </summary>
    Private Const CalendarFile As String = "calendar.txt"
    Private Const TimeFormat As String = "yyyy-MM-dd HH:mm:ss"

    ''' <summary>
    ''' vCalendar repeat rules (first word of RRULE) by WMAppointment.Repeat.
    ''' </summary>
    Private Shared ReadOnly VRules As New Dictionary(Of String, String) From {
        {"Daily", "D1"}, {"Weekly", "W1"}, {"Biweekly", "W2"}, {"Monthly", "MD1"}, {"Yearly", "YM1"}}

    Public ReadOnly Appointments As New List(Of WMAppointment)

    ''' <summary>
    ''' Reads the appointments from the phone.
    ''' </summary>
    Public Sub Load()
        Me.Appointments.Clear()
        For Each r As String() In MyPhone.ReadRecords(CalendarFile)
            Dim f As Func(Of Integer, String) = Function(i) If(i < r.Length, r(i), "")
            Me.Appointments.Add(New WMAppointment With {.ID = CInt(f(0)), .Subject = f(1), .Location = f(2),
                .StartDate = ToDate(f(3)).Value, .EndDate = ToDate(f(4)).Value, .AllDay = f(5) = "1",
                .Repeat = If(f(6) = "", "None", f(6)), .RepeatEnd = ToDate(f(7)),
                .Alert = ToMinutes(f(8)), .Alert2 = ToMinutes(f(9)), .Body = f(10)})
        Next
    End Sub

    ''' <summary>
    ''' Gives the appointment the next id and writes it to the phone.
    ''' </summary>
    Public Sub Add(ByVal appt As WMAppointment)
        appt.ID = If(Me.Appointments.Count = 0, 0, Me.Appointments.Max(Function(a) a.ID)) + 1
        Me.Appointments.Add(appt)
        Save()
    End Sub

    ''' <summary>
    ''' Replaces the appointment of the same id.
    ''' </summary>
    Public Sub Update(ByVal appt As WMAppointment)
        Me.Appointments(Me.Appointments.FindIndex(Function(a) a.ID = appt.ID)) = appt
        Save()
    End Sub

    Public Sub Delete(ByVal appt As WMAppointment)
        Me.Appointments.RemoveAll(Function(a) a.ID = appt.ID)
        Save()
    End Sub

    Private Sub Save()
        MyPhone.WriteRecords(CalendarFile, Me.Appointments.Select(Function(a) New String() {
            CStr(a.ID), a.Subject, a.Location, a.StartDate.ToString(TimeFormat, CultureInfo.InvariantCulture),
            a.EndDate.ToString(TimeFormat, CultureInfo.InvariantCulture), If(a.AllDay, "1", "0"), a.Repeat,
            If(a.RepeatEnd.HasValue, a.RepeatEnd.Value.ToString(TimeFormat, CultureInfo.InvariantCulture), ""),
            a.Alert.ToString(), a.Alert2.ToString(), a.Body}))
    End Sub

    Private Shared Function ToDate(ByVal s As String) As Nullable(Of DateTime)
        If s = "" Then Return Nothing
        Return DateTime.ParseExact(s, TimeFormat, CultureInfo.InvariantCulture)
    End Function

    Private Shared Function ToMinutes(ByVal s As String) As Nullable(Of Integer)
        If s = "" Then Return Nothing
        Return CInt(s)
    End Function

#Region "vCalendar 1.0 (.vcs) files"
    ''' <summary>
    ''' The appointments of a vCalendar file. An all-day appointment has dates without times; an
    ''' alert is a DALARM time before the start.
    ''' </summary>
    Public Shared Function ReadVCalendar(ByVal fileName As String) As List(Of WMAppointment)
        Dim list As New List(Of WMAppointment)
        Dim appt As WMAppointment = Nothing
        Dim alarms As New List(Of DateTime)
        For Each line As String In File.ReadAllLines(fileName)
            Dim colon As Integer = line.IndexOf(":"c)
            If colon < 0 Then Continue For
            Dim name As String = line.Substring(0, colon).Split(";"c)(0).ToUpperInvariant()
            Dim value As String = line.Substring(colon + 1)
            Select Case name
                Case "BEGIN"
                    If value.ToUpperInvariant() = "VEVENT" Then appt = New WMAppointment : alarms.Clear()
                Case "END"
                    If value.ToUpperInvariant() = "VEVENT" AndAlso appt IsNot Nothing Then
                        Dim starts As DateTime = appt.StartDate
                        If alarms.Count > 0 Then appt.Alert = CInt((starts - alarms(0)).TotalMinutes)
                        If alarms.Count > 1 Then appt.Alert2 = CInt((starts - alarms(1)).TotalMinutes)
                        list.Add(appt)
                        appt = Nothing
                    End If
                Case Else
                    If appt Is Nothing Then Continue For
                    Select Case name
                        Case "SUMMARY" : appt.Subject = VUnescape(value)
                        Case "LOCATION" : appt.Location = VUnescape(value)
                        Case "DESCRIPTION" : appt.Body = VUnescape(value)
                        Case "DTSTART"
                            appt.StartDate = VDate(value)
                            appt.AllDay = value.Length = 8
                        Case "DTEND" : appt.EndDate = VDate(value)
                        Case "DALARM" : alarms.Add(VDate(value.Split(";"c)(0)))
                        Case "RRULE"
                            Dim words As String() = value.Split(" "c)
                            appt.Repeat = If(VRules.FirstOrDefault(Function(p) p.Value = words(0)).Key, "None")
                            If Not words.Last().StartsWith("#") Then appt.RepeatEnd = VDate(words.Last())
                    End Select
            End Select
        Next
        Return list
    End Function

    Public Shared Sub WriteVCalendar(ByVal fileName As String, ByVal appointments As IEnumerable(Of WMAppointment))
        Dim sb As New System.Text.StringBuilder("BEGIN:VCALENDAR" & vbCrLf & "VERSION:1.0" & vbCrLf)
        For Each a As WMAppointment In appointments
            Dim dateFormat As String = If(a.AllDay, "yyyyMMdd", "yyyyMMdd\THHmmss")
            sb.Append("BEGIN:VEVENT" & vbCrLf)
            sb.Append("SUMMARY:" & VEscape(a.Subject) & vbCrLf)
            sb.Append("LOCATION:" & VEscape(a.Location) & vbCrLf)
            sb.Append("DTSTART:" & a.StartDate.ToString(dateFormat, CultureInfo.InvariantCulture) & vbCrLf)
            sb.Append("DTEND:" & a.EndDate.ToString(dateFormat, CultureInfo.InvariantCulture) & vbCrLf)
            If VRules.ContainsKey(a.Repeat) Then
                sb.Append("RRULE:" & VRules(a.Repeat) & " " & If(a.RepeatEnd.HasValue, a.RepeatEnd.Value.ToString("yyyyMMdd\THHmmss", CultureInfo.InvariantCulture), "#0") & vbCrLf)
            End If
            For Each alert As Nullable(Of Integer) In {a.Alert, a.Alert2}
                If alert.HasValue Then sb.Append("DALARM:" & a.StartDate.AddMinutes(-alert.Value).ToString("yyyyMMdd\THHmmss", CultureInfo.InvariantCulture) & vbCrLf)
            Next
            sb.Append("DESCRIPTION:" & VEscape(a.Body) & vbCrLf)
            sb.Append("END:VEVENT" & vbCrLf)
        Next
        sb.Append("END:VCALENDAR" & vbCrLf)
        File.WriteAllText(fileName, sb.ToString())
    End Sub

    ''' <summary>
    ''' A vCalendar time: local yyyyMMddTHHmmss, UTC when it ends with Z, or a date yyyyMMdd.
    ''' </summary>
    Private Shared Function VDate(ByVal s As String) As DateTime
        If s.Length = 8 Then Return DateTime.ParseExact(s, "yyyyMMdd", CultureInfo.InvariantCulture)
        Dim d As DateTime = DateTime.ParseExact(s.TrimEnd("Z"c), "yyyyMMdd\THHmmss", CultureInfo.InvariantCulture)
        Return If(s.EndsWith("Z"), DateTime.SpecifyKind(d, DateTimeKind.Utc).ToLocalTime(), d)
    End Function

    Private Shared Function VEscape(ByVal s As String) As String
        Return If(s, "").Replace("\", "\\").Replace(vbCrLf, "\n").Replace(vbLf, "\n")
    End Function

    Private Shared Function VUnescape(ByVal s As String) As String
        Return Regex.Replace(s, "\\(.)", Function(m) If(m.Groups(1).Value.ToLowerInvariant() = "n", vbCrLf, m.Groups(1).Value))
    End Function
#End Region

    Shared Sub New()
        PriviZo.Startup()

    End Sub

End Class
