''' <summary>
''' Shows the main window on a fresh phone and checks three things: each button opens its feature as
''' a tab page or a modal dialog, the tab panel selects, scrolls and closes pages, and the contact
''' lookup matches numbers by their digits. The tab bar's private handlers are reached through
''' CallPrivate, which also pumps messages so the bar has reacted before the asserts run.
''' </summary>
Public Class MainFormTests
    <Fact>
    Public Sub EachFeatureOpens()
        NewPhone()
        Dim main As New MainForm
        main.Show()
        Dim titles As String() = {"Applications", "Notes", "Messages", "Send message", "Call history", "Calendar", "Processes", "Screen"}
        ' Each click adds one page, so the pages must come out in the same order as the titles.
        For Each name As String In {"btnApps", "btnNotes", "btnSMS", "btnSendSMS", "btnCallHistory", "btnCalendar", "btnProcess", "btnScreen"}
            Click(main, name)
        Next
        Assert.Equal(titles, main.TabPanel1.Pages.Cast(Of TabPanelPage).Select(Function(p) p.Text).ToArray())
        ' The page opened last stays selected: with 8 titles that is index 7.
        Assert.Equal(titles.Length - 1, main.TabPanel1.SelectedIndex)
        Dim dialogs As New List(Of String)
        ' Each dialog's type name is recorded, and then the dialog is cancelled so ShowDialog
        ' returns and the next button can be clicked.
        Dim record As Action(Of Form) = Sub(f)
                                            dialogs.Add(f.GetType().Name)
                                            f.DialogResult = DialogResult.Cancel
                                        End Sub
        ' Three answers are queued at once. The timer hands each newly shown modal window the next
        ' one, in the order the dialogs open.
        Answer(record, record, record)
        For Each name As String In {"btnPhotos", "btnPower", "btnWhatIsNew"}
            Click(main, name)
        Next
        Assert.Equal({"PhotoChooseForm", "ShutdownForm", "WhatIsNewForm"}, dialogs.ToArray())
        main.Close()
    End Sub

    <Fact>
    Public Sub TabsSelectCloseAndScroll()
        NewPhone()
        Dim main As New MainForm
        main.Show()
        Dim tabs As TabPanel = main.TabPanel1
        ' Twelve pages with a 100-pixel cap are too wide for the bar, which makes the scroll
        ' buttons active.
        tabs.MaxPageWidth = 100
        Dim forms As New List(Of Form)
        For i As Integer = 1 To 12
            forms.Add(New Form)
            tabs.Pages.Add(New TabPanelPage(forms.Last(), "A long page title " & i))
        Next
        ' The tab bar is taken to be the panel's first child control.
        Dim bar As Control = tabs.Controls(0)
        ' a click on the first tab selects it and shows its form only
        Dim changed As Integer = 0
        AddHandler tabs.SelectedPageChanged, Sub(s, e) changed += 1
        ' The point (10, 10) falls on whichever tab is shown first in the bar.
        CallPrivate(bar, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Assert.Equal(0, tabs.SelectedIndex)
        Assert.Equal(1, changed)
        Assert.True(forms(0).Visible)
        Assert.False(forms(11).Visible)
        ' the tabs overflow: right scrolls, so the first tab's place holds the second
        CallPrivate(bar, "m_pbRight_Click", Nothing, EventArgs.Empty)
        CallPrivate(bar, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Assert.Equal(1, tabs.SelectedIndex)
        CallPrivate(bar, "m_pbLeft_Click", Nothing, EventArgs.Empty)
        CallPrivate(bar, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Assert.Equal(0, tabs.SelectedIndex)
        ' closing the selected page closes its form; a form that closes itself takes its page
        tabs.SelectedIndex = 5
        ' Removing the selected page disposes its form and leaves the selection on the page that
        ' moves into index 5, "A long page title 7".
        tabs.Pages.RemoveAt(5)
        Assert.True(forms(5).IsDisposed)
        Assert.Equal(11, tabs.Pages.Count)
        Assert.Equal("A long page title 7", tabs.SelectedPage.Text)
        ' When the form closes, its page is removed from the panel too, so the former second page
        ' becomes page 0.
        forms(0).Close()
        Assert.Equal(10, tabs.Pages.Count)
        Assert.Equal("A long page title 2", tabs.Pages(0).Text)
        tabs.Pages.Clear()
        Assert.Equal(0, tabs.Pages.Count)
        main.Close()
    End Sub

    <Fact>
    Public Sub ContactNameByNumber()
        Dim contacts As New ContactManager
        contacts.Load({New String() {"1", "Ann", "Lee", "MobileTelephoneNumber", "+1 555-0101"}})
        ' The stored "+1 555-0101" is found from "15550101", so the lookup compares digits only
        ' and ignores the plus sign, spaces and dashes. An unknown number gives Nothing rather
        ' than an empty string.
        Assert.Equal("Ann Lee", contacts.GetNameByNumber("15550101"))
        Assert.Null(contacts.GetNameByNumber("5550199"))
    End Sub

    Private Shared Sub CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args As Object())
        ' Only non-public instance methods are searched. A public name would return Nothing, and
        ' the Invoke would then fail.
        target.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, args)
        Application.DoEvents()
    End Sub
End Class
