' Browses, edits and backs up the phone's messages by box. Tree node names are box keys, the list
' shows the selected box's messages filtered by txtSearch, and the lower labels show the selected
' message. Each reload reads "sms.txt" from the phone into smsDataManager. Delete, restore and
' mark-read change that manager and write it back as records. LoadList always runs before
' LoadLabel, because the label reads the list's current selection. The phone's connect and
' disconnect events refresh or blank the view, and closing unhooks them.
Imports selmevio.ndWin32
Imports selmevio.iPhone
Imports solvaVel.PhoneData.SMS
Imports solvaVel.PhoneData.Data
Imports solvaVel.PhoneData
Imports solvaVel.PhoneData.Msgbp

Partial Public Class SMSForm
    Inherits GuiBaseForm
    ''' <summary>
    ''' Values compared with SMSData.Flags: 0 means read, 1 means unread.
    ''' </summary>
    Dim FLAG_READ As Integer = 0
    Dim FLAG_UNREAD As Integer = 1
    Dim GetSMSbyIDcallbackfunction As GetSMSbyIDCallBack = Nothing
    Dim frmWait As New WaitForm
    ''' <summary>
    ''' Cache of the phone's messages, reloaded by every LoadSMS call and read by the list, the
    ''' history and the write-back code.
    ''' </summary>
    Dim smsDataManager As New SMSDataManager

    Dim bCallBackIsFinish As Boolean = True

    Private htSMSID As New Hashtable
    Private htContact As New Hashtable
    Private htContent As New Hashtable
    Private htSendTime As New Hashtable
    Private tmpList As New ListView
    Private cContactManager As ContactManager

    Public Sub New(ByRef pContactManager As ContactManager)


        cContactManager = pContactManager
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler MyPhone.Connect, AddressOf Me.myPhone_Connect
        AddHandler MyPhone.Disconnect, AddressOf Me.myPhone_Disconnect
        AddHandler Me.FormClosed, Sub(sender As Object, e As System.EventArgs)
                                      Me.Close()
                                      Exit Sub
                                  End Sub


        Me.AddToControl(Me.btnExit)
        Me.AddToControl(Me.btnDelete)
        Me.AddToControl(Me.btnRefresh)
        Me.AddToControl(Me.btnBackup)
        Me.AddToControl(Me.btnRestore)

    End Sub


    Protected Overrides Sub SetInterface()

        MyBase.SetInterface()
    End Sub

    Private Function Comparison() As Boolean
        Return True
    End Function


    Private Sub llbReply_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbReply.LinkClicked
        AddSms2SendSMSForm()
    End Sub

    Private Sub llbSendTo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbSendTo.LinkClicked
        SendToSMS()
    End Sub


    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshSMS()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DelSMS()
        SetCountLabel()
    End Sub

    Private Sub tvwTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

        ' Rebuilding the list clears its selection, so the label is refreshed afterwards.
        LoadList()
        LoadLabel()
    End Sub

    Private Sub lvwList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadLabel()
    End Sub

    Private Sub RefreshSMS()
        LoadList()
        LoadLabel()
    End Sub

    ''' <summary>Shows each box with its count and lists the selected box, filtered by txtSearch.</summary>
    Private Sub LoadList()
        LoadSMS()
        For Each node As TreeNode In Me.tvwTree.Nodes
            ' Node.Name stays the box key and only Text gets the count, for example "Inbox (12)".
            ' The count covers the whole box, not the search result.
            node.Text = node.Name & " (" & Me.smsDataManager.GetBox(node.Name).Count & ")"
        Next
        Me.lvwList.Items.Clear()
        If Me.tvwTree.SelectedNode IsNot Nothing Then
            For Each sms As SMSData In Me.smsDataManager.Search(Me.tvwTree.SelectedNode.Name, Me.txtSearch.Text, Me.cContactManager)
                ' Newlines become spaces so each message fits in one row. Tag keeps the SMSData
                ' for Selected, DelSMS and the timer.
                Me.lvwList.Items.Add(New ListViewItem({ContactName(sms), sms.Time.ToString("yyyy-MM-dd HH:mm"), sms.Content.Replace(vbCrLf, " ")}) With {.Tag = sms})
            Next
        End If
        SetCountLabel()
    End Sub

    Private Function ContactName(ByVal sms As SMSData) As String
        Return If(Me.cContactManager.GetNameByNumber(sms.Contact), sms.Contact)
    End Function

    ''' <summary>The first selected message, or Nothing.</summary>
    Private Function Selected() As SMSData
        ' Tag is an Object. FirstOrDefault gives Nothing for an empty selection, and that is
        ' converted to SMSData on return.
        Return Me.lvwList.SelectedItems.Cast(Of ListViewItem).Select(Function(i) i.Tag).FirstOrDefault()
    End Function

    Private Function LoadSMS() As SMSDataManager
        Me.smsDataManager.Load(MyPhone.ReadRecords("sms.txt"))
        Return Me.smsDataManager
    End Function

    Private Sub SaveSMS()
        MyPhone.WriteRecords("sms.txt", Me.smsDataManager.ToRecords())
        ' Writes the manager back and then reloads, so the view reflects what the phone now holds.
        RefreshSMS()
    End Sub

    ''' <summary>Shows the selected message; an unread one is marked read when TimerFlags ticks.</summary>
    Private Sub LoadLabel()
        ' Stopping first means a read mark pending for the previous selection cannot fire. The
        ' timer is restarted only for an unread selection.
        Me.TimerFlags.Stop()
        Dim sms As SMSData = Selected()
        Me.lbContact.Text = If(sms Is Nothing, "", ContactName(sms))
        Me.lbTime.Text = If(sms Is Nothing, "", sms.Time.ToString("yyyy-MM-dd HH:mm:ss"))
        Me.lbContent.Text = If(sms Is Nothing, "", sms.Content)
        If sms IsNot Nothing AndAlso sms.Flags = FLAG_UNREAD Then Me.TimerFlags.Start()
    End Sub

    Private Sub TimerFlags_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerFlags.Tick
        Me.TimerFlags.Stop()
        Dim sms As SMSData = Selected()
        If sms Is Nothing Then Return
        ' Reloads before flagging so the write-back starts from the phone's current file. It
        ' writes directly instead of calling SaveSMS, so the list and its selection are kept.
        ' Updating sms.Flags on the row's object stops a later reselect from restarting the timer.
        LoadSMS().SetFlags(sms.SMSID, FLAG_READ)
        MyPhone.WriteRecords("sms.txt", Me.smsDataManager.ToRecords())
        sms.Flags = FLAG_READ
    End Sub

    Private Sub SetCountLabel()
        Me.Label.Text = Me.lvwList.Items.Count & " messages"
    End Sub

    Private Sub DelSMS()
        ' No prompt appears when nothing is selected, because OrElse short-circuits.
        If Selected() Is Nothing OrElse MsgBox("Delete the selected messages from the phone?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Return
        ' Deletes the IDs of every selected row, not only the first.
        LoadSMS().Delete(Me.lvwList.SelectedItems.Cast(Of ListViewItem).Select(Function(i) CType(i.Tag, SMSData).SMSID).ToList())
        SaveSMS()
    End Sub

    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        Dim dlg As New SaveFileDialog
        If dlg.ShowDialog() <> DialogResult.OK Then Return
        Me.lblProgressPrompt.Text = "Saving messages..."
        Me.plProgress.Visible = True
        ' Refresh paints the progress panel before Backup runs on the UI thread, since no repaint
        ' happens until Backup returns.
        Me.plProgress.Refresh()
        LoadSMS().Backup(dlg.FileName)
        Me.plProgress.Visible = False
    End Sub

    ''' <summary>Puts the backup's messages that the phone lacks back on it.</summary>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Dim dlg As New OpenFileDialog
        If dlg.ShowDialog() <> DialogResult.OK Then Return
        ' Restores into a freshly loaded manager, and SaveSMS then writes it to the phone and
        ' reloads.
        LoadSMS().Restore(dlg.FileName)
        SaveSMS()
    End Sub

    ''' <summary>Opens SendSMSForm to the message's number, with the conversation with that number in its history.</summary>
    Private Sub AddSms2SendSMSForm()
        Dim sms As SMSData = Selected()
        If sms Is Nothing Then Return
        Dim frm As New SendSMSForm(Me.cContactManager)
        frm.Show()
        frm.txt_To.Text = sms.Contact
        ' Passes every message with the same number, oldest first. The last argument is True for
        ' messages in the sent box.
        For Each m As SMSData In Me.smsDataManager.Messages.Where(Function(x) x.Contact = sms.Contact).OrderBy(Function(x) x.Time)
            frm.AddSMSContent(m.Contact, m.Time, m.Content, m.Box = SMSData.SentBox)
        Next
    End Sub

    ''' <summary>Opens SendSMSForm with the message's text to forward and no recipient.</summary>
    Private Sub SendToSMS()
        Dim sms As SMSData = Selected()
        If sms Is Nothing Then Return
        Dim frm As New SendSMSForm(Me.cContactManager)
        frm.Show()
        frm.txt_SMS.Text = sms.Content
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        RefreshSMS()
    End Sub

    Private Sub SMSForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Needs at least one tree node; Nodes(0) throws on an empty tree.
        Me.tvwTree.SelectedNode = Me.tvwTree.Nodes(0)
    End Sub

    Private Sub SMSForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Integer division keeps the message panel at a third of the client height.
        Me.SMSPanel.Height = Me.ClientSize.Height \ 3
    End Sub

    Private Sub myPhone_Connect(ByVal sender As Object, ByVal e As EventArgs)
        RefreshSMS()
    End Sub

    Private Sub myPhone_Disconnect(ByVal sender As Object, ByVal e As EventArgs)
        ' Drops the counts, since nothing can be read while disconnected.
        For Each node As TreeNode In Me.tvwTree.Nodes
            node.Text = node.Name
        Next
        Me.lvwList.Items.Clear()
        ' With the list empty, LoadLabel blanks the labels and leaves the read timer stopped.
        LoadLabel()
        SetCountLabel()
    End Sub

    Private Sub SMSForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.TimerFlags.Stop()
        RemoveHandler MyPhone.Connect, AddressOf Me.myPhone_Connect
        RemoveHandler MyPhone.Disconnect, AddressOf Me.myPhone_Disconnect
    End Sub

End Class
