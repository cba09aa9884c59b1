Imports solvaVel.PhoneData

''' <summary>
''' The main window: one button per feature above the TabPanel that holds each feature's window as a
''' page; the small dialogs open on their own.
''' </summary>
Public Class MainForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents pnlButtons As FlowLayoutPanel
    Friend WithEvents TabPanel1 As TabPanel
    ''' <summary>
    ''' The single instance handed to the Messages, Send message and Call history pages and to the
    ''' SMS popup; LoadContacts loads into this same object rather than replacing it.
    ''' </summary>
    Private mContactManager As New ContactManager

    Public Sub New()
        InitializeComponent()
        ' Reads through MyPhone, so Program.Main must set MyPhone before it builds this form, as
        ' it does.
        LoadContacts()
        AddHandler MyPhone.Connect, AddressOf myPhone_Connect
    End Sub

    Private Sub InitializeComponent()
        Me.TabPanel1 = New TabPanel
        Me.pnlButtons = New FlowLayoutPanel
        Me.TabPanel1.Dock = DockStyle.Fill
        Me.TabPanel1.Name = "TabPanel1"
        Me.pnlButtons.Dock = DockStyle.Top
        Me.pnlButtons.AutoSize = True
        Me.pnlButtons.Name = "pnlButtons"
        Me.Controls.Add(Me.TabPanel1)
        Me.Controls.Add(Me.pnlButtons)
        AddButton("btnApps", "Applications", Sub() OpenPage(New AppFormEx, "Applications"))
        AddButton("btnNotes", "Notes", Sub() OpenPage(New NotesForm, "Notes"))
        AddButton("btnSMS", "Messages", Sub() OpenPage(New SMSForm(mContactManager), "Messages"))
        AddButton("btnSendSMS", "Send message", Sub() OpenPage(New SendSMSForm(mContactManager), "Send message"))
        AddButton("btnCallHistory", "Call history", Sub() OpenPage(New CallHistoryForm With {.cContactManager = mContactManager}, "Call history"))
        AddButton("btnCalendar", "Calendar", Sub() OpenPage(New CalendarForm, "Calendar"))
        AddButton("btnPhotos", "Photos", Sub() ShowDialogOf(New PhotoChooseForm))
        AddButton("btnProcess", "Processes", Sub() OpenPage(New ProcessForm, "Processes"))
        AddButton("btnScreen", "Screen", Sub() OpenPage(New ScreenControl, "Screen"))
        AddButton("btnPower", "Power", Sub() ShowDialogOf(New ShutdownForm(2)))
        AddButton("btnWhatIsNew", "What's new", Sub() ShowDialogOf(New WhatIsNewForm))
        Me.Name = "MainForm"
        Me.Text = "brireRo"
        Me.ClientSize = New Size(1000, 700)
    End Sub

    Private Sub AddButton(ByVal name As String, ByVal text As String, ByVal action As Action)
        Dim btn As New selmevio.ndWin32.ndPictureButton With {.Name = name, .Text = text, .AutoSize = True}
        ' Each lambda keeps its own action, and every click builds a new form, so pressing a
        ' button twice opens a second page or dialog.
        AddHandler btn.Click, Sub(sender As Object, e As EventArgs) action()
        Me.pnlButtons.Controls.Add(btn)
    End Sub

    ''' <summary>Opens a feature window as a page of the TabPanel.</summary>
    Private Sub OpenPage(ByVal frm As Form, ByVal title As String)
        Me.TabPanel1.Pages.Add(New TabPanelPage(frm, title))
    End Sub

    Private Sub ShowDialogOf(ByVal frm As Form)
        ' Using disposes the dialog as soon as ShowDialog returns.
        Using frm
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>The phone's contacts, read again whenever the phone connects.</summary>
    Private Sub LoadContacts()
        mContactManager.Load(MyPhone.ReadRecords("contacts.txt"))
    End Sub

    Private Sub myPhone_Connect(ByVal sender As Object, ByVal e As EventArgs)
        LoadContacts()
    End Sub

    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' MyPhone lives in a module and outlives this form, so the handlers are taken off here;
        ' otherwise the phone would keep calling into the closed form.
        RemoveHandler MyPhone.Connect, AddressOf myPhone_Connect
        RemoveHandler MyPhone.SMSReceived, AddressOf myPhone_SMSReceived
        Me.TabPanel1.Pages.Clear()
    End Sub

    Shared Sub New()
        ' Startup does its work only on its first call, so this just makes sure the shared folders
        ' are set before MainForm is first used.
        Program.Startup()
    End Sub
End Class
