''' <summary>
''' Covers the process list and the screen view. ShownProcesses writes two process records, a pid
''' and name with an optional third field. ShownScreen saves a 320×480 bitmap as the phone's screen
''' before opening the view.
''' </summary>
Public Class ProcessScreenTests
    Private Function ShownProcesses() As ProcessForm
        NewPhone()
        ' Only the three-field record is listed in the starting view; the second tree node lists
        ' both records.
        MyPhone.WriteRecords("processes.txt", {New String() {"1", "launchd"}, New String() {"42", "Mail", "Inbox"}})
        Dim f As New ProcessForm
        f.Show()
        Return f
    End Function

    Private Function Pids(ByVal f As Form) As String
        Return String.Join(" ", CType(Ctl(f, "lvwList"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    <Fact> Public Sub ListsBothViews()
        Dim f As ProcessForm = ShownProcesses()
        Assert.Equal("42", Pids(f))
        Ctl(f, "tvwTree").SelectedNode = Ctl(f, "tvwTree").Nodes(1)
        Assert.Equal("1 42", Pids(f))
        f.Close()
    End Sub

    <Fact> Public Sub EndsTheSelectedProcess()
        Dim f As ProcessForm = ShownProcesses()
        Ctl(f, "tvwTree").SelectedNode = Ctl(f, "tvwTree").Nodes(1)
        Ctl(f, "lvwList").Items(0).Selected = True
        Answer(Reply(DialogResult.Yes))
        Click(f, "btnKill")
        Assert.Equal("42", Pids(f))
        ' Ending the process removes its record from the file, so one record is left.
        Assert.Equal(1, MyPhone.ReadRecords("processes.txt").Count)
        f.Close()
    End Sub

    Private Function ShownScreen() As ScreenControl
        Using bmp As New Bitmap(320, 480)
            bmp.Save(Path.Combine(NewPhone(), "screen.bmp"), Imaging.ImageFormat.Bmp)
        End Using
        Dim f As New ScreenControl
        f.Show()
        Return f
    End Function

    <Fact> Public Sub ShowsTheScreen()
        Dim f As ScreenControl = ShownScreen()
        Assert.Equal(New Size(320, 480), Ctl(f, "picScreen").Image.Size)
        f.Close()
    End Sub

    <Fact> Public Sub SavesToFolderUnderTwoNames()
        Dim f As ScreenControl = ShownScreen()
        ' This folder under the temp path is not cleared between runs, so the test compares the
        ' file count before and after. Two saves must create two different files.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "NDScreen")
        Directory.CreateDirectory(folder)
        Dim before As Integer = Directory.GetFiles(folder).Length
        Click(f, "btnSave2Folder")
        Click(f, "btnSave2Folder")
        Assert.Equal(before + 2, Directory.GetFiles(folder).Length)
        f.Close()
    End Sub

    <Fact> Public Sub ClickReachesPhoneScaled()
        Dim f As ScreenControl = ShownScreen()
        Dim pic As PictureBox = Ctl(f, "picScreen")
        ' Ticking this box makes clicks on the picture reach the phone.
        Ctl(f, "checkBoxControl").Checked = True
        For Each ev As String In {"OnMouseDown", "OnMouseUp"}
            ' OnMouseDown and OnMouseUp are protected on Control, so they are invoked through
            ' reflection at half the width and a quarter of the height.
            GetType(Control).GetMethod(ev, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pic, {New MouseEventArgs(MouseButtons.Left, 1, pic.Width \ 2, pic.Height \ 4, 0)})
        Next
        ' Picture coordinates are scaled to the phone's 320×480 with integer division. For
        ' example, width 320 gives 160*320\320 = 160, and width 321 gives 160*320\321 = 159, which
        ' is why x is only checked for a range.
        Dim x As Integer = (pic.Width \ 2) * 320 \ pic.Width, y As Integer = (pic.Height \ 4) * 480 \ pic.Height
        ' The first field of each log record is skipped. A press logs "mouse 2 x y" and a release
        ' logs "mouse 4 x y", in that order.
        Assert.Equal({"mouse 2 " & x & " " & y, "mouse 4 " & x & " " & y}, MyPhone.ReadRecords("device.log").Select(Function(r) String.Join(" ", r.Skip(1))))
        Assert.InRange(x, 158, 160)
        f.Close()
    End Sub
End Class
