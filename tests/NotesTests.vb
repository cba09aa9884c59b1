''' <summary>
''' Runs the notes form on a phone where each note is a text file under Notes, named by its title.
''' Open builds a phone with one note and selects it, so the edit buttons have a target. Fill
''' returns an answer that types a title into the add or rename dialog and presses OK.
''' </summary>
Public Class NotesTests
    ''' <summary>A phone with the note "a" (text "hello"), and NotesForm shown on it with that note selected.</summary>
    Private Function Open() As NotesForm
        NewPhone()
        MyPhone.WriteFile("Notes/a.txt", "hello")
        Dim f As New NotesForm
        f.Show()
        f.lvwList.Items(0).Selected = True
        ' Pumping messages lets the selection handler load the note's text before the test reads
        ' it.
        Application.DoEvents()
        Return f
    End Function

    Private Function Fill(ByVal title As String) As Action(Of Form)
        Return Sub(d)
                   ' Ctl looks for a property, then a field, then a child control with this name.
                   Ctl(d, "txt_Title").Text = title
                   Click(d, "btnOK")
               End Sub
    End Function

    <Fact> Public Sub AddThenListed()
        Dim f = Open()
        Answer(Sub(d)
                   Ctl(d, "txt_Memo").Text = "milk"
                   Fill("shop")(d)
               End Sub)
        Click(f, "btn_add")
        Assert.Equal("milk", MyPhone.ReadFile("Notes/shop.txt"))
        ' The list shows titles without the .txt extension, and the old note comes before the new
        ' one.
        Assert.Equal({"a", "shop"}, f.lvwList.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        f.Close()
    End Sub

    <Fact> Public Sub EmptyTitleRefused()
        ' The dialog is shown modeless so the click does not block. The empty title is refused
        ' with a message box (answered OK), and the dialog stays open.
        Dim d As New AddNoteForm
        d.Show()
        Answer(Reply(DialogResult.OK))
        Click(d, "btnOK")
        Assert.True(d.Visible)
        d.Close()
    End Sub

    <Fact> Public Sub Rename()
        Dim f = Open()
        Answer(Fill("b"))
        Click(f, "btn_ren")
        ' The rename moves the file rather than copying it, so only the new name remains.
        Assert.Equal({"b.txt"}, MyPhone.GetFiles("Notes"))
        Assert.Equal("hello", MyPhone.ReadFile("Notes/b.txt"))
        f.Close()
    End Sub

    <Fact> Public Sub SaveEdit()
        Dim f = Open()
        Assert.Equal("hello", f.txtNotes.Text)
        f.txtNotes.Text = "bye"
        Click(f, "btn_savemodify")
        Assert.Equal("bye", MyPhone.ReadFile("Notes/a.txt"))
        f.txtNotes.Text = "hi"
        ' Closing with an unsaved edit asks for confirmation, and Yes writes the edit before the
        ' form goes away.
        Answer(Reply(DialogResult.Yes))
        f.Close()
        Assert.Equal("hi", MyPhone.ReadFile("Notes/a.txt"))
    End Sub

    <Fact> Public Sub Delete()
        Dim f = Open()
        Answer(Reply(DialogResult.Yes))
        Click(f, "btn_delete")
        Assert.Empty(MyPhone.GetFiles("Notes"))
        Assert.Empty(f.lvwList.Items)
        f.Close()
    End Sub

    <Fact> Public Sub ExportWritesFile()
        Dim f = Open()
        Dim dir As String = Path.Combine(MyPhone.Folder, "out")
        Directory.CreateDirectory(dir)
        ' Export asks for a folder; ChooseFile sets the folder browser's path, and the note is
        ' written there under its title.
        Answer(ChooseFile(dir))
        Click(f, "btn_export")
        Assert.Equal("hello", File.ReadAllText(Path.Combine(dir, "a.txt")))
        f.Close()
    End Sub
End Class
