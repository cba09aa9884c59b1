''' <summary>
''' Drives the applications window AppFormEx against a fresh phone whose apps.txt each test sets.
''' The tests cover installing a package, uninstalling after confirmation, and showing the update
''' server's answer. A dialog's reply is given to Answer before the click that opens it. The server
''' test runs an UpdateServer on port 8765 and expects the form to post its list when it opens.
''' </summary>
Public Class AppsTests
    ''' <summary>An applications window on a phone with Maps 1.2 and Mail 3.0.</summary>
    Private Function Open() As AppFormEx
        NewPhone()
        MyPhone.WriteRecords("apps.txt", {New String() {"Maps", "1.2", "7"}, New String() {"Mail", "3.0", "9"}})
        Dim f As New AppFormEx
        f.Show()
        Return f
    End Function

    <Fact> Public Sub InstallThenListed()
        NewPhone()
        Dim pkg As String = Path.Combine(Path.GetTempPath(), "Maps_1.2.ipa")
        File.WriteAllText(pkg, "package")
        Dim f As New AppFormEx
        f.Show()
        Answer(ChooseFile(pkg))
        Click(f, "btn_add")
        Dim item As ListViewItem = Ctl(f, "lvwList").Items(0)
        ' Maps_1.2.ipa gives name Maps and version 1.2; the size 7 is the byte length of
        ' "package".
        Assert.Equal({"Maps", "1.2", "7"}, item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        Assert.True(MyPhone.FileExists("Applications/Maps.ipa"))
        f.Close()
    End Sub

    <Fact> Public Sub UninstallAfterConfirmation()
        Dim f As AppFormEx = Open()
        ' With nothing selected, delete leaves both applications.
        Click(f, "btn_delete")
        Assert.Equal(2, MyPhone.GetApplications().Count)
        Ctl(f, "lvwList").Items(0).Selected = True
        Answer(Reply(DialogResult.Yes))
        Click(f, "btn_delete")
        Assert.Equal("Mail", MyPhone.GetApplications().Single()(0))
        Assert.Equal(1, Ctl(f, "lvwList").Items.Count)
        f.Close()
    End Sub

    <Fact> Public Sub ThePostReachesTheServerAndItsAnswerShows()
        Dim catalogue As String = Path.GetTempFileName()
        File.WriteAllText(catalogue, "Maps" & vbTab & "1.10" & vbLf & "Mail" & vbTab & "3.0" & vbLf)
        Dim server As New selmevio.SoftApi.UpdateServer(8765, catalogue)
        Try
            Dim f As AppFormEx = Open()
            ' 1.10 counts as newer than 1.2 because both parse as Version (10 > 2). Mail 3.0
            ' matches its catalogue entry, so it isn't listed.
            Assert.Contains("Maps: 1.2 -> 1.10", f.lblWebSite.Text)
            Assert.DoesNotContain("Mail", f.lblWebSite.Text)
            f.Close()
        Finally
            server.Stop()
        End Try
    End Sub
End Class
