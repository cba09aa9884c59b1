''' <summary>
''' Tests the send form, the number chooser and the incoming message popup. NewForm starts a phone
''' and a contact manager with two contacts. Sent messages are stored in the message file with ids
''' that continue after the highest existing one. CheckIncomingSMS reads the incoming file, stores
''' each message as unread in Inbox, and fills a single popup kept in
''' MyResource.MessageformHashtable under NewSMS.FormKey, which pages through the messages.
''' </summary>
Public Class SendSMSTests
    Private Function NewForm() As SendSMSForm
        NewPhone()
        Dim cm As New ContactManager
        cm.AddContact("Ann", "555-0101")
        cm.AddContact("Bob", "555-0102")
        ' Assigning to the function name sets its return value, which is then shown.
        NewForm = New SendSMSForm(cm)
        NewForm.Show()
    End Function

    <Fact> Public Sub SendsToTwoNumbers()
        Dim f = NewForm()
        ' The existing id 7 makes the two new messages ids 8 and 9.
        MyPhone.AppendRecord("sms.txt", "7", "0", "555-0101", "old", "2024-01-01 10:00:00", "Inbox")
        ' Recipients are split at semicolons and trimmed. The unknown number is sent to as well.
        f.txt_To.Text = "555-0101; 555-0199"
        f.txt_SMS.Text = "hi"
        Click(f, "btn_send")
        Dim sent = MyPhone.ReadRecords("sms.txt").Where(Function(r) r(5) = "Sent")
        Assert.Equal({"8 555-0101 hi", "9 555-0199 hi"}, sent.Select(Function(r) r(0) & " " & r(2) & " " & r(3)))
        Assert.True(f.IsSendSMS)
        ' After sending, the text box is cleared and the history names the known contact.
        Assert.Equal("", f.txt_SMS.Text)
        Assert.Contains("To Ann (555-0101)", f.txt_History.Text)
        f.Close()
    End Sub

    <Fact> Public Sub EmptyTextOrRecipientRefused()
        Dim f = NewForm()
        f.txt_To.Text = "555-0101"
        ' Two OK answers are queued for the two refusals: empty text, then a recipient list with
        ' only blanks.
        Answer(Reply(DialogResult.OK), Reply(DialogResult.OK))
        Click(f, "btn_send")
        f.txt_To.Text = " ; "
        f.txt_SMS.Text = "hi"
        Click(f, "btn_send")
        Assert.Empty(MyPhone.ReadRecords("sms.txt"))
        ' A refused send keeps the typed text.
        Assert.Equal("hi", f.txt_SMS.Text)
        f.Close()
    End Sub

    <Fact> Public Sub ChooserSearchAddRemovePreset()
        Dim f = NewForm()
        f.txt_To.Text = "555-0199"
        Dim preset As String = "", found As Integer
        ' The chooser opens preset with the number already typed. The search narrows the list to
        ' one contact, which is added, and then the preset entry is removed.
        Answer(Sub(d)
                   Dim c As PhoneNumberChooseForm = d
                   preset = c.lvwSelect.Items(0).SubItems(1).Text
                   c.txt_Search.Text = "bob"
                   found = c.lvwList.Items.Count
                   c.lvwList.Items(0).Selected = True
                   Click(d, "btn_add")
                   ' Clearing the selection first means only the preset entry is removed.
                   c.lvwSelect.SelectedItems.Clear()
                   c.lvwSelect.Items(0).Selected = True
                   Click(d, "btn_remove")
                   Click(d, "btn_OK")
               End Sub)
        Click(f, "btn_add")
        Assert.Equal("555-0199", preset)
        Assert.Equal(1, found)
        Assert.Equal("555-0102", f.txt_To.Text)
        f.Close()
    End Sub

    <Fact> Public Sub IncomingMessagesShareOnePopup()
        NewPhone()
        MyPhone.AppendRecord("contacts.txt", "1", "Ann", "Lee", "MobileTelephoneNumber", "555-0101")
        Dim main As New MainForm
        main.Show()
        ' Each incoming line is a number and a text separated by a tab.
        MyPhone.WriteFile("incoming.txt", "555-0101" & vbTab & "one" & vbLf & "555-0199" & vbTab & "two")
        MyPhone.CheckIncomingSMS()
        Assert.Equal(2, MyPhone.ReadRecords("sms.txt").Where(Function(r) r(1) = "1" AndAlso r(5) = "Inbox").Count())
        Dim pop As NewSMS = MyResource.MessageformHashtable(NewSMS.FormKey)
        ' A known number is titled with the contact's full name, and the status shows position and
        ' count.
        Assert.Equal("Ann Lee 1/2", pop.lbl_Title.Text & " " & pop.lbl_Status.Text)
        Link(pop.lblNext)
        Assert.Equal("555-0199 two 2/2", pop.lbl_Title.Text & " " & pop.txt_SMS.Text & " " & pop.lbl_Status.Text)
        Link(pop.lblPre)
        Assert.Equal("1/2", pop.lbl_Status.Text)
        pop.Close()
        ' Closing the popup removes it from the table, so the next message builds a new popup
        ' whose count starts again at 1/1.
        Assert.False(MyResource.MessageformHashtable.ContainsKey(NewSMS.FormKey))
        MyPhone.AppendRecord("incoming.txt", "555-0101", "three")
        MyPhone.CheckIncomingSMS()
        Dim pop2 As NewSMS = MyResource.MessageformHashtable(NewSMS.FormKey)
        Assert.NotSame(pop, pop2)
        Assert.Equal("1/1", pop2.lbl_Status.Text)
        pop2.Close()
        main.Close()
    End Sub

    <Fact> Public Sub PopupStaysUnderThePointerAndAJoiningMessageGetsTheFullTime()
        NewPhone()
        Dim pop As New NewSMS(MyPhone, New ContactManager)
        pop.AddSMS(New SMSData With {.Contact = "555-0101", .Content = "one"})
        pop.Show()
        ' With the pointer over the popup, a tick must leave it open.
        Cursor.Position = pop.Bounds.Location + New Size(5, 5)
        ' Timer.OnTick is protected, so it is invoked through reflection to simulate one tick.
        GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pop.Timer, {EventArgs.Empty})
        Assert.False(pop.IsDisposed)
        ' The pointer is moved away so that only the timer decides when the popup closes.
        Cursor.Position = Point.Empty
        pop.Timer.Interval = 1000
        pop.Timer.Stop() : pop.Timer.Start()
        Threading.Thread.Sleep(600)
        ' The second message arrives 600 ms into a 1000 ms interval. After another 600 ms the
        ' popup is still open, so adding a message must restart the full interval.
        pop.AddSMS(New SMSData With {.Contact = "555-0101", .Content = "two"})
        Threading.Thread.Sleep(600)
        Application.DoEvents()
        Assert.False(pop.IsDisposed)
        pop.Close()
    End Sub

    Private Sub Link(ByVal lnk As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lnk, {New LinkLabelLinkClickedEventArgs(lnk.Links(0))})
    End Sub
End Class
