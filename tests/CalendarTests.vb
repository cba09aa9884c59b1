Imports Microsoft.Win32

Public Class CalendarTests
    ''' <summary>
    ''' The fields follow calendar.txt's order: alert 15, with no second alert, repeat end or note.
    ''' </summary>
    Private ReadOnly Dentist As String() = {"1", "Dentist", "Town", "2026-12-20 09:00:00", "2026-12-20 10:00:00", "0", "None", "", "15", "", ""}

    Private Function Open(ByVal ParamArray records As String()()) As CalendarForm
        NewPhone()
        MyPhone.WriteRecords("calendar.txt", records)
        Open = New CalendarForm
        Open.Show()
    End Function

    ''' <summary>Syncs in that direction (with that file).</summary>
    Private Sub Sync(ByVal f As CalendarForm, ByVal direction As String, ByVal ParamArray file As String())
        ' This first answer handles the sync dialog: it picks the direction's radio button and
        ' presses that dialog's sync button.
        Answer(Sub(d)
                   Ctl(d, direction).Checked = True
                   Click(d, "NdBtnSync")
               End Sub)
        ' One file chooser answer for each file given; Outlook syncs pass none.
        Answer(file.Select(AddressOf ChooseFile).ToArray())
        Click(f, "NdBtnSync")
    End Sub

    Private Function Saved() As List(Of String())
        Return MyPhone.ReadRecords("calendar.txt")
    End Function

    <Fact> Public Sub AddsSavesAndDeletes()
        Dim f = Open()
        f.txt_Title.Text = "Dentist"
        f.chk_NeverEndRepeat.Checked = False
        DirectCast(f.dtRecurrenceEndDate, DateTimePicker).Value = New Date(2027, 1, 31)
        Click(f, "btn_add")
        Dim r As String() = Saved().Single()
        Assert.Equal({"1", "Dentist"}, r.Take(2))
        ' With no time entered, the start is expected at 09:00 today.
        Assert.Equal(Today.ToString("yyyy-MM-dd") & " 09:00:00", r(3))
        ' The chosen repeat end is saved at midnight.
        Assert.Equal("2027-01-31 00:00:00", r(7))
        Assert.Equal(1, f.lvwList.Items.Count)
        f.lvwList.Items(0).Selected = True
        f.txt_Location.Text = "Clinic"
        Click(f, "btn_savemodify")
        Assert.Equal("Clinic", Saved()(0)(2))
        f.lvwList.Items(0).Selected = True
        Answer(Reply(DialogResult.Yes))
        Click(f, "btn_delete")
        Assert.Empty(Saved())
        f.Close()
    End Sub

    <Fact> Public Sub RefusesAnEmptyTitleOrAnEarlyEnd()
        Dim f = Open()
        Click(f, "btn_add")
        Assert.NotEqual("", f.ErrorProvider1.GetError(f.txt_Title))
        f.txt_Title.Text = "Dentist"
        f.txtEndTime.Text = "08:00"
        Click(f, "btn_add")
        ' An end of 08:00, before the default 09:00 start, is flagged on chk_AllDay, and neither
        ' click saves anything.
        Assert.NotEqual("", f.ErrorProvider1.GetError(f.chk_AllDay))
        Assert.Empty(Saved())
        f.Close()
    End Sub

    <Fact> Public Sub VCalendarRoundTrip()
        Dim vcs As String = Path.GetTempFileName() & ".vcs"
        ' The record covers all-day, yearly with an end, alerts 0 and 1440, and a note with a line
        ' break and a backslash. All of these must survive the vCalendar escaping unchanged.
        Dim all As String() = {"2", "Trip", "", "2026-12-24 00:00:00", "2026-12-26 00:00:00", "1", "Yearly", "2030-12-24 00:00:00", "0", "1440", "a" & vbCrLf & "b\c"}
        Dim f = Open(Dentist, all)
        Sync(f, "rBtniPhoneTovCalendar", vcs)
        f.Close()
        f = Open()
        Sync(f, "rBtnvCalendarToiPhone", vcs)
        ' Whole records must match, including IDs 1 and 2 and their order.
        Assert.Equal({Dentist, all}, Saved())
        Assert.Equal(2, f.lvwList.Items.Count)
        f.Close()
    End Sub

    <Fact> Public Sub AllDayExportedOnceWhateverItsEndTime()
        Dim vcs As String = Path.GetTempFileName() & ".vcs"
        Dim f = Open({"1", "Eve", "", "2026-12-24 00:00:00", "2026-12-24 23:59:59", "1", "None", "", "", "", ""})
        Sync(f, "rBtniPhoneTovCalendar", vcs)
        ' Exporting twice to the same file must still leave a single event.
        Sync(f, "rBtniPhoneTovCalendar", vcs)
        Assert.Single(WMCalendarManager.ReadVCalendar(vcs))
        f.Close()
    End Sub

    <Fact> Public Sub OutlookRoundTripWithoutDoubles()
        Const key As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\OUTLOOK.EXE"
        ' The App Paths entry for OUTLOOK.EXE exists only for the syncs and is removed before the
        ' asserts.
        Registry.LocalMachine.CreateSubKey(key).Close()
        ' A fresh XML file keeps earlier runs out of the Outlook stub's calendar.
        Environment.SetEnvironmentVariable("OUTLOOK_CALENDAR", Path.GetTempFileName() & ".xml")
        Dim f = Open(Dentist)
        Sync(f, "rBtniPhoneToOutlook")
        f.Close()
        f = Open()
        Sync(f, "rBtnOutlookToiPhone")
        Sync(f, "rBtnOutlookToiPhone")
        Registry.LocalMachine.DeleteSubKeyTree(key)
        ' Importing twice must not duplicate the appointment.
        Assert.Equal({Dentist}, Saved())
        f.Close()
    End Sub
End Class
