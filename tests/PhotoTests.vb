''' <summary>
''' Walks the photo upload and download wizards step by step with the Next button, using tiny 8×8
''' PNG files as pictures and the phone's DCIM folder as the photo store. Pictures creates numbered
''' files in a folder. Download sets the download wizard's options and returns the saved names
''' sorted, so that two tests can compare naming and deletion.
''' </summary>
Public Class PhotoTests
    ''' <summary>A folder with n small pictures p1.png, p2.png, ...</summary>
    Private Function Pictures(ByVal dir As String, ByVal n As Integer) As String
        Directory.CreateDirectory(dir)
        For i As Integer = 1 To n
            ' The bitmap is disposed after saving, so its file is not left locked.
            Using b As New Bitmap(8, 8)
                b.Save(Path.Combine(dir, "p" & i & ".png"), Imaging.ImageFormat.Png)
            End Using
        Next
        Return dir
    End Function

    <Fact>
    Public Sub UploadTwoOfThree()
        ' The pictures sit in a sub folder, but the browse dialog picks the parent folder, so they
        ' are found only with sub folders checked.
        Dim pc As String = Pictures(Path.Combine(NewPhone() & "-pc", "sub"), 3)
        Dim f As New PhotoUpForm
        f.Show()
        ' The first Next leaves the opening step.
        Click(f, "btnNext")
        Answer(ChooseFile(Path.GetDirectoryName(pc)))
        Click(f, "btnBrowse")
        Ctl(f, "chkSubFolder").Checked = True
        Click(f, "btnNext")
        ' The second check box belongs to p2.png; unchecking it gives "2 of 3", and only p1 and p3
        ' are uploaded.
        Ctl(f, "FlowLayoutPanel1").Controls(1).Checked = False
        Assert.Equal("2 of 3 pictures checked", Ctl(f, "lblPictureStatus").Text)
        Click(f, "btnNext")
        Assert.Equal({"p1.png", "p3.png"}, MyPhone.GetFiles("DCIM"))
        Click(f, "btnFinish")
    End Sub

    <Fact>
    Public Sub NoFolderOrNothingCheckedIsRefused()
        NewPhone()
        Dim f As New PhotoUpForm
        f.Show()
        Click(f, "btnNext")
        Answer(Reply(DialogResult.OK))
        ' Next with no folder raises a message box, and the wizard stays on step two.
        Click(f, "btnNext")
        Assert.True(Ctl(f, "StepPanel2").Visible)
        Ctl(f, "txtPicReadPath").Text = Pictures(Path.Combine(MyPhone.Folder, "pc"), 1)
        Click(f, "btnNext")
        Click(f, "btnSelectNone")
        ' Two boxes open in turn and are answered OK, then Yes. The wizard stays on step three and
        ' nothing is copied.
        Answer(Reply(DialogResult.OK), Reply(DialogResult.Yes))
        Click(f, "btnNext")
        Assert.True(Ctl(f, "StepPanel3").Visible)
        Assert.Empty(MyPhone.GetFiles("DCIM"))
        f.Close()
    End Sub

    ''' <summary>The download wizard over a phone with two pictures; the names saved.</summary>
    Private Function Download(ByVal ownNames As Boolean, ByVal delete As Boolean) As String()
        ' The two pictures go straight into the phone's DCIM folder.
        Pictures(Path.Combine(NewPhone(), "DCIM"), 2)
        Dim pc As String = Directory.CreateDirectory(MyPhone.Folder & "-pc").FullName
        Dim f As New PhotoDownForm
        f.Show()
        Click(f, "btnNext")
        Click(f, "btnNext")
        Ctl(f, "txtPicSavePath").Text = pc
        ' The name "Trip" is used only when own names are off, giving Trip1.png and Trip2.png.
        Ctl(f, "txtPicName").Text = "Trip"
        Ctl(f, "chkUseOwnName").Checked = ownNames
        Ctl(f, "chkDelPic").Checked = delete
        Click(f, "btnNext")
        Click(f, "btnFinish")
        ' The names are sorted because Directory.GetFiles does not promise any order.
        Return Directory.GetFiles(pc).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n).ToArray()
    End Function

    <Fact>
    Public Sub DownloadKeepsThePhoneNames()
        Assert.Equal({"p1.png", "p2.png"}, Download(True, False))
        Assert.Equal(2, MyPhone.GetFiles("DCIM").Length)
    End Sub

    <Fact>
    Public Sub DownloadNumberedAndDeleted()
        Assert.Equal({"Trip1.png", "Trip2.png"}, Download(False, True))
        Assert.Empty(MyPhone.GetFiles("DCIM"))
    End Sub

    <Fact>
    Public Sub ChooseOpensTheUploadWizard()
        Dim f As New PhotoChooseForm
        f.Show()
        Dim opened As String = ""
        ' The chooser opens the wizard as a modal window; the answer records its type and closes
        ' it so the click can return.
        Answer(Sub(w)
                   opened = w.GetType().Name
                   w.Close()
               End Sub)
        Click(f, "btn_upload")
        Assert.Equal("PhotoUpForm", opened)
        f.Close()
    End Sub
End Class
