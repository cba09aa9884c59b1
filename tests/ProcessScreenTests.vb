Public Class ProcessScreenTests
    Private Function ShownProcesses() As ProcessForm
        NewPhone()
        MyPhone.WriteRecords("processes.txt", {New String() {"1", "launchd", ""}, New String() {"42", "Mail", "Inbox"}})
        Dim f As New ProcessForm
        f.Show()
        Return f
    End Function

    Private Function Pids(ByVal f As Form) As String
        Return String.Join(" ", CType(Ctl(f, "lvwList"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    <Fact> Public Sub ListsBothViews()
        Dim f As ProcessForm = ShownProcesses()
        Dim tree As TreeView = Ctl(f, "tvwTree")
        Assert.Equal("42", Pids(f))
        tree.SelectedNode = tree.Nodes(1)
        Assert.Equal("1 42", Pids(f))
        f.Close()
    End Sub

    <Fact> Public Sub EndsTheSelectedProcess()
        Dim f As ProcessForm = ShownProcesses()
        Dim tree As TreeView = Ctl(f, "tvwTree")
        tree.SelectedNode = tree.Nodes(1)
        CType(Ctl(f, "lvwList"), ListView).Items(0).Selected = True
        Answer(Reply(DialogResult.Yes))
        Click(f, "btnKill")
        Assert.Equal("42", Pids(f))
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
        Assert.Equal(New Size(320, 480), CType(Ctl(f, "picScreen"), PictureBox).Image.Size)
        f.Close()
    End Sub

    <Fact> Public Sub SavesToFolderUnderTwoNames()
        Dim f As ScreenControl = ShownScreen()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "NDScreen")
        Directory.CreateDirectory(folder)
        Dim before As Integer = Directory.GetFiles(folder).Length
        Answer(Reply(DialogResult.OK))
        Click(f, "btnSave2Folder")
        Answer(Reply(DialogResult.OK))
        Click(f, "btnSave2Folder")
        Assert.Equal(before + 2, Directory.GetFiles(folder).Length)
        f.Close()
    End Sub

    <Fact> Public Sub ClickReachesPhoneScaled()
        Dim f As ScreenControl = ShownScreen()
        Dim pic As PictureBox = Ctl(f, "picScreen")
        CType(Ctl(f, "checkBoxControl"), CheckBox).Checked = True
        For Each ev As String In {"OnMouseDown", "OnMouseUp"}
            GetType(Control).GetMethod(ev, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pic, {New MouseEventArgs(MouseButtons.Left, 1, pic.Width \ 2, pic.Height \ 4, 0)})
        Next
        Dim x As Integer = (pic.Width \ 2) * 320 \ pic.Width, y As Integer = (pic.Height \ 4) * 480 \ pic.Height
        Dim log As String() = MyPhone.ReadRecords("device.log").Select(Function(r) String.Join(" ", r.Skip(1))).ToArray()
        Assert.Equal({"mouse 2 " & x & " " & y, "mouse 4 " & x & " " & y}, log)
        Assert.InRange(x, 158, 160)
        f.Close()
    End Sub
End Class
