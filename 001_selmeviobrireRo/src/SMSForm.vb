Imports selmevio.ndWin32
Imports selmevio.iPhone
Imports solvaVel.PhoneData.SMS
Imports solvaVel.PhoneData.Data
Imports solvaVel.PhoneData
Imports solvaVel.PhoneData.Msgbp

Partial Public Class SMSForm
    Inherits GuiBaseForm
    Dim FLAG_READ As Integer = 0
    Dim FLAG_UNREAD As Integer = 1
    Dim GetSMSbyIDcallbackfunction As GetSMSbyIDCallBack = Nothing
    Dim frmWait As New WaitForm
    Dim smsDataManager As New SMSDataManager

    Dim bCallBackIsFinish As Boolean = True

    Private htSMSID As New Hashtable
    Private htContact As New Hashtable
    Private htContent As New Hashtable
    Private htSendTime As New Hashtable
    Private tmpList As New ListView

    Public Sub New(ByRef pContactManager As ContactManager)


        ' The manager is stored before InitializeComponent, so it is already assigned if
        ' designer-raised events reach code that uses it.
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


        ' The toolbar buttons are passed to AddToControl only after InitializeComponent has
        ' created them.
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
        ' SetCountLabel runs after DelSMS, so the count is taken once the deletion is done.
        DelSMS()
        SetCountLabel()
    End Sub

    Private Sub tvwTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

        ' LoadList runs before LoadLabel, so the label is built after the list has been
        ' reloaded for the selected node.
        LoadList()
        LoadLabel()
    End Sub

    ''' <summary>
    ''' A selection change only updates the label and does not reload the list.
    ''' </summary>
    Private Sub lvwList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadLabel()
    End Sub

    ''' <summary>
    ''' These are the same two steps as a tree selection, so a refresh and a folder change leave
    ''' the form in the same state.
    ''' </summary>
    Private Sub RefreshSMS()
        LoadList()
        LoadLabel()
    End Sub

End Class
