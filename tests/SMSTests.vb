''' <summary>
''' Shows the message form over three records, each holding id, unread flag, number, text, time and
''' box. The contacts are read from the phone's contact file into the manager that the form
''' receives. SelectByText picks the row whose third column holds the message text and pumps
''' messages so the selection handlers have run before the test checks anything.
''' </summary>
Public Class SMSTests
    Private Function Open() As SMSForm
        NewPhone()
        MyPhone.WriteRecords("contacts.txt", {New String() {"1", "Ann", "", "MobileTelephoneNumber", "555-0101"}})
        ' Record 1 is unread and comes from the known contact, record 2 comes from an unknown
        ' number, and record 3 was sent to the contact.
        MyPhone.WriteRecords("sms.txt", {New String() {"1", "1", "555-0101", "Hello", "2026-01-01 10:00:00", "Inbox"},
            New String() {"2", "0", "555-0202", "Lunch at noon", "2026-01-02 10:00:00", "Inbox"},
            New String() {"3", "0", "555-0101", "Hi Ann", "2026-01-03 10:00:00", "Sent"}})
        Dim contacts As New ContactManager
        contacts.Load(MyPhone.ReadRecords("contacts.txt"))
        Dim f As New SMSForm(contacts)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Function SelectByText(ByVal f As SMSForm, ByVal text As String) As ListViewItem
        Dim item As ListViewItem = f.lvwList.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text = text)
        item.Selected = True
        Application.DoEvents()
        Return item
    End Function

    <Fact> Sub BoxesCountsAndSearch()
        Dim f = Open()
        ' Each box node shows its record count: two in Inbox, one in Sent.
        Assert.Equal({"Inbox (2)", "Sent (1)"}, f.tvwTree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
        ' A known number is shown as the contact's first name.
        Assert.Equal("Ann", f.lvwList.Items(1).Text)
        ' The lower-case search still matches. The sent message also contains the word but is not
        ' listed, so the search covers only the shown box.
        f.txtSearch.Text = "ann"
        Assert.Equal("Hello", f.lvwList.Items.Cast(Of ListViewItem).Single().SubItems(2).Text)
        Assert.Equal("1 messages", f.Label.Text)
        f.Close()
    End Sub

    <Fact> Sub ReadingMarksRead()
        Dim f = Open()
        SelectByText(f, "Hello")
        Assert.Equal("Hello", f.lbContent.Text)
        ' The read flag is written some time after selection, so the test polls for up to five
        ' seconds while pumping messages.
        Dim stopAt = DateTime.Now.AddSeconds(5)
        While MyPhone.ReadRecords("sms.txt")(0)(1) <> "0" AndAlso DateTime.Now < stopAt
            Application.DoEvents()
        End While
        Assert.Equal("0", MyPhone.ReadRecords("sms.txt")(0)(1))
        f.Close()
    End Sub

    <Fact> Sub DeleteAndNoSelection()
        Dim f = Open()
        ' With nothing selected, Delete asks nothing and removes nothing.
        Click(f, "btnDelete")
        Assert.Equal(3, MyPhone.ReadRecords("sms.txt").Count)
        SelectByText(f, "Hello")
        Answer(Reply(DialogResult.Yes))
        Click(f, "btnDelete")
        Assert.Equal({"2", "3"}, MyPhone.ReadRecords("sms.txt").Select(Function(r) r(0)).ToArray())
        ' The Inbox count drops to one after the delete.
        Assert.Equal("Inbox (1)", f.tvwTree.Nodes(0).Text)
        f.Close()
    End Sub

    <Fact> Sub BackupThenRestoreOnEmptiedPhone()
        Dim f = Open()
        ' A GUID file name keeps each run's backup from clashing with older files.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        Answer(ChooseFile(file))
        Click(f, "btnBackup")
        MyPhone.WriteRecords("sms.txt", New List(Of String()))
        Answer(ChooseFile(file))
        Click(f, "btnRestore")
        ' The restore brings all three records back in order, and the box counts are rebuilt from
        ' them.
        Assert.Equal({"Hello", "Lunch at noon", "Hi Ann"}, MyPhone.ReadRecords("sms.txt").Select(Function(r) r(3)).ToArray())
        Assert.Equal("Inbox (2)", f.tvwTree.Nodes(0).Text)
        f.Close()
    End Sub

    <Fact> Sub ReplyAndSendTo()
        Dim f = Open()
        SelectByText(f, "Hello")
        Dim linkClicked = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        linkClicked.Invoke(f.llbReply, {New LinkLabelLinkClickedEventArgs(f.llbReply.Links(0))})
        ' Reply opens a modeless send form, and the newest open one is taken.
        Dim reply = Application.OpenForms.OfType(Of SendSMSForm).Last()
        Assert.Equal("555-0101", reply.txt_To.Text)
        ' The reply's history starts with the received message and also holds the sent one.
        Assert.StartsWith("From Ann (555-0101)", reply.txt_History.Text)
        Assert.Contains("To Ann (555-0101)", reply.txt_History.Text)
        linkClicked.Invoke(f.llbSendTo, {New LinkLabelLinkClickedEventArgs(f.llbSendTo.Links(0))})
        Dim forward = Application.OpenForms.OfType(Of SendSMSForm).Last()
        ' Forwarding copies the text but leaves the recipient empty.
        Assert.Equal("Hello", forward.txt_SMS.Text)
        Assert.Equal("", forward.txt_To.Text)
        reply.Close()
        forward.Close()
        f.Close()
    End Sub
End Class
