''' <summary>
''' Drives the call history form over a fresh phone folder whose call file holds four tab-separated
''' records, one of each call kind, and a contact manager that knows only the first number. The
''' constructor runs before each test: it writes the file, shows the form and keeps its list view,
''' and each test closes the form itself. A dialog that a click opens is answered by an action
''' queued with Answer before that click, because PerformClick does not return until the dialog has
''' closed.
''' </summary>
Public Class CallHistoryTests
    ''' <summary>
    ''' Each record is id, number, kind, time and duration in seconds. The text ends with a line
    ''' feed, and the XML test compares the restored file with this exact text.
    ''' </summary>
    Private Const Calls As String = "1	555-0101	CallOut	2024-05-01 10:00:00	60" & vbLf & "2	555-0102	CallOutFail	2024-05-01 11:00:00	0" & vbLf &
        "3	555-0101	CallIn	2024-05-02 09:00:00	125" & vbLf & "4	555-0103	CallInFail	2024-05-02 12:00:00	0" & vbLf
    Private f As CallHistoryForm, List As ListView

    ''' <summary>Opens the form on a phone with a call of each kind; 555-0101 is Ann Lee.</summary>
    Public Sub New()
        ' NewPhone also empties the answer queue, so an answer left over from an earlier test
        ' cannot reach this test's dialogs.
        File.WriteAllText(Path.Combine(NewPhone(), "calls.txt"), Calls)
        Dim cm As New ContactManager
        cm.Load({New String() {"1", "Ann", "Lee", "MobileTelephoneNumber", "555-0101"}})
        f = New CallHistoryForm With {.cContactManager = cm}
        f.Show()
        List = Ctl(f, "lvwList")
    End Sub

    <Fact> Public Sub FilterListsOneKindAndTotalsInAndOut()
        Dim tree As TreeView = Ctl(f, "tvwFilter")
        Assert.Equal(5, tree.Nodes.Count)
        Assert.Equal(4, List.Items.Count)
        ' The node is picked by the CallType value, so each kind's node index must equal its enum
        ' value.
        tree.SelectedNode = tree.Nodes(solvaVel.PhoneData.CallType.CallIn)
        Assert.Equal("Ann Lee", List.Items.Cast(Of ListViewItem).Single().Text)
        ' The durations are formatted as hours:minutes:seconds: 125 s in gives 00:02:05 and 60 s
        ' out gives 00:01:00. The outgoing total is still shown while only incoming calls are
        ' listed, so the totals cover all calls, not just the filtered list.
        Assert.Equal("Incoming: 00:02:05    Outgoing: 00:01:00", Ctl(f, "lbl_Duration").Text)
        f.Close()
    End Sub

    <Fact> Public Sub DeleteRemovesSelectedCallsAfterConfirmation()
        Dim told As Boolean = False
        f.callbackfunction = Sub() told = True
        ' The second row is record 2, which is the only id missing from the file afterwards.
        List.Items(1).Selected = True
        Answer(Reply(DialogResult.Yes))
        Click(f, "btn_delete")
        Assert.Equal({"1", "3", "4"}, MyPhone.ReadRecords("calls.txt").Select(Function(r) r(0)))
        Assert.True(told)
        f.Close()
    End Sub

    <Fact> Public Sub XmlSaveThenRestoreOnEmptiedPhone()
        Dim xml As String = Path.Combine(MyPhone.Folder, "calls.xml")
        ' The same path answers the save dialog here and the open dialog on the restore; each
        ' Answer feeds only the next modal window.
        Answer(ChooseFile(xml))
        Click(f, "btnSaveToXML")
        MyPhone.DeleteFile("calls.txt")
        Answer(ChooseFile(xml))
        Click(f, "btnRestoreXMLFile")
        Assert.Equal(Calls, MyPhone.ReadFile("calls.txt"))
        Assert.Equal(4, List.Items.Count)
        f.Close()
    End Sub

    <Fact> Public Sub ExportsListedCallsToTextAndExcel()
        Dim txt As String = Path.Combine(MyPhone.Folder, "calls-out.txt"), xls As String = Path.Combine(MyPhone.Folder, "calls.xls")
        Answer(ChooseFile(txt))
        Click(f, "btn_export2txt")
        Answer(ChooseFile(xls))
        Click(f, "btn_export2excel")
        ' The export starts with a header row. Each call row holds the contact's name in front of
        ' the number, and the duration is written in raw seconds.
        Assert.Equal({"Name	Number	Type	Time	Duration", "Ann Lee	555-0101	CallOut	2024-05-01 10:00:00	60"}, File.ReadAllLines(txt).Take(2))
        ' The Excel file must hold exactly the same tab-separated lines as the text export.
        Assert.Equal(File.ReadAllLines(txt), File.ReadAllLines(xls))
        f.Close()
    End Sub

    <Fact> Public Sub DialRecordsAnOutgoingCall()
        ' The fourth row is the call whose number has no contact.
        List.Items(3).Selected = True
        Dim link As LinkLabel = Ctl(f, "llbTelTo")
        ' LinkLabel raises LinkClicked only from its protected OnLinkClicked, so the test invokes
        ' it through reflection with the label's first link.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
        ' Dialling appends a CallOut record with the next id, 5. Only the first three fields are
        ' compared, because the time depends on when the test runs.
        Assert.Equal({"5", "555-0103", "CallOut"}, MyPhone.ReadRecords("calls.txt").Last().Take(3))
        Assert.Equal(5, List.Items.Count)
        f.Close()
    End Sub
End Class
