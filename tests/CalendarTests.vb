Imports Microsoft.Win32

Public Class CalendarTests
    Private ReadOnly Dentist As String() = {"1", "Dentist", "Town", "2026-12-20 09:00:00", "2026-12-20 10:00:00", "0", "None", "", "15", "", ""}

    Private Function Open(ByVal ParamArray records As String()()) As CalendarForm
        NewPhone()
        MyPhone.WriteRecords("calendar.txt", records)
        Dim f As New CalendarForm
        f.Show()
        Return f
    End Function

    Private Function Sync(ByVal direction As String) As Action(Of Form)
        Return Sub(d)
                   CType(Ctl(d, direction), RadioButton).Checked = True
                   Click(d, "NdBtnSync")
               End Sub
    End Function

    Private Function Saved() As List(Of String())
        Return MyPhone.ReadRecords("calendar.txt")
    End Function

    <Fact> Public Sub AddsFromTheFields()
        Dim f = Open()
        f.txt_Title.Text = "Dentist"
        Click(f, "btn_add")
        Dim r As String() = Saved().Single()
        Assert.Equal({"1", "Dentist"}, r.Take(2))
        Assert.Equal(Today.ToString("yyyy-MM-dd") & " 09:00:00", r(3))
        Assert.Equal(1, f.lvwList.Items.Count)
        f.Close()
    End Sub

    <Fact> Public Sub SavesTheSelectedOne()
        Dim f = Open(Dentist)
        f.lvwList.Items(0).Selected = True
        f.txt_Location.Text = "Clinic"
        Click(f, "btn_savemodify")
        Assert.Equal("Clinic", Saved()(0)(2))
        f.Close()
    End Sub

    <Fact> Public Sub DeletesAfterYes()
        Dim f = Open(Dentist)
        f.lvwList.Items(0).Selected = True
        Answer(Reply(DialogResult.Yes))
        Click(f, "btn_delete")
        Assert.Empty(Saved())
        f.Close()
    End Sub

    <Fact> Public Sub RefusesAnEmptyTitle()
        Dim f = Open()
        Click(f, "btn_add")
        Assert.NotEqual("", f.ErrorProvider1.GetError(f.txt_Title))
        Assert.Empty(Saved())
        f.Close()
    End Sub

    <Fact> Public Sub RefusesAnEndBeforeTheStart()
        Dim f = Open()
        f.txt_Title.Text = "Dentist"
        f.txtEndTime.Text = "08:00"
        Click(f, "btn_add")
        Assert.NotEqual("", f.ErrorProvider1.GetError(f.dtEnd))
        Assert.Empty(Saved())
        f.Close()
    End Sub

    <Fact> Public Sub VCalendarRoundTrip()
        Dim vcs As String = Path.GetTempFileName() & ".vcs"
        Dim all As String() = {"2", "Trip", "", "2026-12-24 00:00:00", "2026-12-26 00:00:00", "1", "Yearly", "2030-12-24 00:00:00", "0", "1440", "a" & vbCrLf & "b\c"}
        Dim f = Open(Dentist, all)
        Answer(Sync("rBtniPhoneTovCalendar"), ChooseFile(vcs))
        Click(f, "NdBtnSync")
        f.Close()
        f = Open()
        Answer(Sync("rBtnvCalendarToiPhone"), ChooseFile(vcs))
        Click(f, "NdBtnSync")
        Assert.Equal({Dentist, all}, Saved())
        Assert.Equal(2, f.lvwList.Items.Count)
        f.Close()
    End Sub

    <Fact> Public Sub OutlookRoundTripWithoutDoubles()
        Const key As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\OUTLOOK.EXE"
        Registry.LocalMachine.CreateSubKey(key).Close()
        Environment.SetEnvironmentVariable("OUTLOOK_CALENDAR", Path.GetTempFileName() & ".xml")
        Dim f = Open(Dentist)
        Answer(Sync("RadioButton2"))
        Click(f, "NdBtnSync")
        f.Close()
        f = Open()
        For i As Integer = 1 To 2
            Answer(Sync("RadioButton1"))
            Click(f, "NdBtnSync")
        Next
        Registry.LocalMachine.DeleteSubKeyTree(key)
        Assert.Equal({Dentist}, Saved())
        f.Close()
    End Sub
End Class
