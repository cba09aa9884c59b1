Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>The phone's appointments; calendar.txt records: id, title, location, start, end, all day,
''' repeat, repeat end, alert, second alert, note.</summary>
Public Class WMCalendarManager
    ''' <summary>
    ''' TimeFormat is the layout of every date in calendar.txt. Fmt and ToDate both use it with the
    ''' invariant culture, so the file reads back the same whatever the machine's locale.
    ''' </summary>
    Private Const TimeFormat As String = "yyyy-MM-dd HH:mm:ss"
    ''' <summary>
    ''' The backslash keeps the T literal, so 24 Dec 2026 09:00 formats as 20261224T090000.
    ''' </summary>
    Private Const VTime As String = "yyyyMMdd\THHmmss"

    ''' <summary>
    ''' WriteVCalendar looks these up by key and ReadVCalendar by value. A repeat not listed here,
    ''' such as "None", is written without an RRULE and is read back as "None".
    ''' </summary>
    Private Shared ReadOnly VRules As New Dictionary(Of String, String) From {
        {"Daily", "D1"}, {"Weekly", "W1"}, {"Biweekly", "W2"}, {"Monthly", "MD1"}, {"Yearly", "YM1"}}

    Public ReadOnly Appointments As New List(Of WMAppointment)

    ''' <summary>
    ''' Each record needs at least eleven fields. A non-empty date or alert field that doesn't parse
    ''' makes the whole load throw. Only "1" in the all-day field counts as true.
    ''' </summary>
    Public Sub Load()
        Appointments.Clear()
        For Each r As String() In MyPhone.ReadRecords("calendar.txt")
            Appointments.Add(New WMAppointment With {.ID = r(0), .Subject = r(1), .Location = r(2),
                .StartDate = ToDate(r(3)), .EndDate = ToDate(r(4)), .AllDay = r(5) = "1", .Repeat = r(6),
                .RepeatEnd = ToDate(r(7)), .Alert = ToMinutes(r(8)), .Alert2 = ToMinutes(r(9)), .Body = r(10)})
        Next
    End Sub

    Public Sub Add(ByVal appt As WMAppointment)
        ' The new ID is one above the current highest, so the ID of a deleted last appointment is
        ' reused. The tests expect an empty calendar to give 1.
        appt.ID = Appointments.Select(Function(a) a.ID).DefaultIfEmpty().Max() + 1
        Appointments.Add(appt)
        Save()
    End Sub

    Public Sub Update(ByVal appt As WMAppointment)
        ' An ID not in the list gives FindIndex -1, and the indexer then throws before anything is
        ' saved.
        Appointments(Appointments.FindIndex(Function(a) a.ID = appt.ID)) = appt
        Save()
    End Sub

    Public Sub Delete(ByVal appt As WMAppointment)
        Appointments.Remove(appt)
        Save()
    End Sub

    ''' <summary>
    ''' Rewrites the whole file in list order, in the field order Load expects. An alert without a
    ''' value gives "" from ToString, which ToMinutes reads back as Nothing.
    ''' </summary>
    Private Sub Save()
        MyPhone.WriteRecords("calendar.txt", Appointments.Select(Function(a) New String() {
            a.ID, a.Subject, a.Location, Fmt(a.StartDate), Fmt(a.EndDate), If(a.AllDay, "1", "0"),
            a.Repeat, Fmt(a.RepeatEnd), a.Alert.ToString(), a.Alert2.ToString(), a.Body}))
    End Sub

    Private Shared Function Fmt(ByVal d As DateTime?, Optional ByVal format As String = TimeFormat) As String
        Return If(d.HasValue, d.Value.ToString(format, CultureInfo.InvariantCulture), "")
    End Function

    Private Shared Function ToDate(ByVal s As String) As DateTime?
        ' The explicit New DateTime? makes the If typed as nullable; otherwise Nothing would turn
        ' into DateTime.MinValue instead of staying empty. The same holds for the Integer? in
        ' ToMinutes.
        Return If(s = "", Nothing, New DateTime?(DateTime.ParseExact(s, TimeFormat, CultureInfo.InvariantCulture)))
    End Function

    Private Shared Function ToMinutes(ByVal s As String) As Integer?
        Return If(s = "", Nothing, New Integer?(s))
    End Function

    ''' <summary>A vCalendar 1.0 file's appointments (none if it is missing); alerts are DALARM times.</summary>
    Public Shared Function ReadVCalendar(ByVal fileName As String) As List(Of WMAppointment)
        Dim list As New List(Of WMAppointment)
        ' The lazy .*? stops at the first END:VEVENT, so each event is its own match. The s option
        ' lets the dot cross line ends, and m anchors ^ at each line.
        For Each ev As Match In Regex.Matches(If(File.Exists(fileName), File.ReadAllText(fileName), ""), "(?ims)^BEGIN:VEVENT.*?^END:VEVENT")
            ' Takes the first line with that property name, skipping parameters before the colon
            ' and a trailing CR. An absent property gives "".
            Dim v = Function(name As String) VUnescape(Regex.Match(ev.Value, "(?im)^" & name & "(;[^:\n]*)?:(.*?)\r?$").Groups(2).Value)
            Dim rule = v("RRULE").Split(" "c)
            ' An RRULE code not in VRules finds the default pair, whose Key is Nothing, so Repeat
            ' becomes "None". AllDay is set when DTSTART has 8 characters, i.e. yyyyMMdd.
            Dim a As New WMAppointment With {.Subject = v("SUMMARY"), .Location = v("LOCATION"), .Body = v("DESCRIPTION"), .StartDate = VDate(v("DTSTART")),
                .EndDate = VDate(v("DTEND")), .AllDay = v("DTSTART").Length = 8, .Repeat = If(VRules.FirstOrDefault(Function(p) p.Value = rule(0)).Key, "None")}
            ' "YM1 20301224T000000" gives a repeat end of 24 Dec 2030. The "#0" that
            ' WriteVCalendar writes for an open-ended repeat is skipped.
            If rule.Length > 1 AndAlso Not rule.Last().StartsWith("#") Then a.RepeatEnd = VDate(rule.Last())
            ' Each DALARM becomes minutes before the start: start 09:00 with DALARM 08:45 gives
            ' 15. Only the first two alarms are kept, and a missing one gives Nothing.
            Dim alarms = Regex.Matches(ev.Value, "(?im)^DALARM[^:\n]*:([^;\r\n]*)").Cast(Of Match).Select(Function(m) New Integer?((a.StartDate - VDate(m.Groups(1).Value)).TotalMinutes))
            a.Alert = alarms.ElementAtOrDefault(0)
            a.Alert2 = alarms.ElementAtOrDefault(1)
            list.Add(a)
        Next
        Return list
    End Function

    Public Shared Sub WriteVCalendar(ByVal fileName As String, ByVal appointments As IEnumerable(Of WMAppointment))
        Dim lines As New List(Of String) From {"BEGIN:VCALENDAR", "VERSION:1.0"}
        For Each a As WMAppointment In appointments
            ' All-day events are written date-only, which is what makes ReadVCalendar set AllDay
            ' again.
            Dim format = If(a.AllDay, "yyyyMMdd", VTime)
            lines.AddRange({"BEGIN:VEVENT", "SUMMARY:" & VEscape(a.Subject), "LOCATION:" & VEscape(a.Location), "DESCRIPTION:" & VEscape(a.Body),
                "DTSTART:" & Fmt(a.StartDate, format), "DTEND:" & Fmt(a.EndDate, format)})
            If VRules.ContainsKey(a.Repeat) Then lines.Add("RRULE:" & VRules(a.Repeat) & " " & If(a.RepeatEnd.HasValue, Fmt(a.RepeatEnd.Value, VTime), "#0"))
            For Each alert As Integer? In {a.Alert, a.Alert2}
                ' An alert of 1440 on a 24 Dec 2026 00:00 start gives DALARM:20261223T000000.
                If alert.HasValue Then lines.Add("DALARM:" & Fmt(a.StartDate.AddMinutes(-alert.Value), VTime))
            Next
            lines.Add("END:VEVENT")
        Next
        ' Overwrites the file, with CRLF line ends and the closing END:VCALENDAR.
        File.WriteAllText(fileName, String.Join(vbCrLf, lines) & vbCrLf & "END:VCALENDAR" & vbCrLf)
    End Sub

    ''' <summary>yyyyMMdd, or yyyyMMddTHHmmss (UTC if it ends with Z).</summary>
    Private Shared Function VDate(ByVal s As String) As DateTime
        Dim d As DateTime
        ' A failed parse leaves d at DateTime's default instead of throwing. The Z is stripped
        ' before parsing, and ToLocalTime treats the unspecified result as UTC.
        DateTime.TryParseExact(s.TrimEnd("Z"c), {"yyyyMMdd", VTime}, CultureInfo.InvariantCulture, DateTimeStyles.None, d)
        Return If(s.EndsWith("Z"), d.ToLocalTime(), d)
    End Function

    Private Shared Function VEscape(ByVal s As String) As String
        ' Backslashes are doubled first so the escapes added after them aren't doubled too. CRLF
        ' is replaced before LF, so a CRLF becomes a single \n.
        Return s.Replace("\", "\\").Replace(vbCrLf, "\n").Replace(vbLf, "\n")
    End Function

    Private Shared Function VUnescape(ByVal s As String) As String
        ' \n or \N gives CRLF, and any other escaped character gives itself, so "a\nb\\c" returns
        ' "a", CRLF, "b\c".
        Return Regex.Replace(s, "\\(.)", Function(m) If(m.Groups(1).Value.ToLower() = "n", vbCrLf, m.Groups(1).Value))
    End Function
End Class
