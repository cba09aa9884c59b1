' Shows incoming messages in a small popup that pages through them one at a time and closes itself
' when a timer tick finds the cursor outside the form. AddSMS appends a message, redraws the
' current one and restarts the timer. The Load handler docks the form at the bottom-right of the
' primary working area. Hovering stops the timer and leaving starts it again. On close the form
' removes its FormKey entry from the shared MessageformHashtable and empties its collection.
Imports selmevio.ndWin32
Imports selmevio.iPhone
Partial Public Class NewSMS
    Inherits GuiBaseForm
    Private mcolSMS As New Collection
    ''' <summary>
    ''' The position is 1-based to match VB Collection indexing, and the previous and next links
    ''' keep it between 1 and Count. ShowSMS needs at least one message in mcolSMS.
    ''' </summary>
    Private mintIndex As Integer = 1
    Private scrollIndex As Integer = 0
    ''' <summary>
    ''' Shared table of open message forms, which FormClosed updates by removing FormKey.
    ''' </summary>
    Private messageForm As Hashtable = MyResource.MessageformHashtable
    Private cContactManager As solvaVel.PhoneData.ContactManager

    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByRef pContactManager As solvaVel.PhoneData.ContactManager)


        cContactManager = pContactManager
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
        Exit Sub
    End Sub


    Public Sub ClearSMSCollection()
        mcolSMS.Clear()
    End Sub

    Private Sub NewSMS_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseHover
        Timer.Enabled = False
    End Sub

    Private Sub NewSMS_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Timer.Enabled = True
    End Sub

    ''' <summary>The popup's key in MessageformHashtable.</summary>
    Public Const FormKey As String = "NewSMS"

    Public Sub AddSMS(ByVal objSMS As solvaVel.PhoneData.SMSData)
        mcolSMS.Add(objSMS)
        ShowSMS()
        ' Stopping and then starting resets the interval, so each new message gets a full period
        ' before the tick checks the cursor.
        Timer.Stop() : Timer.Start()
    End Sub

    ''' <summary>Shows message mintIndex: sender's name (else number), text and i/n.</summary>
    Private Sub ShowSMS()
        Dim objSMS = mcolSMS(mintIndex)
        ' When GetNameByNumber returns Nothing, the If coalesce falls back to the raw number.
        Me.lbl_Title.Text = If(cContactManager.GetNameByNumber(objSMS.Contact), objSMS.Contact)
        Me.txt_SMS.Text = objSMS.Content
        Me.lbl_Status.Text = mintIndex & "/" & mcolSMS.Count
    End Sub

    Private Sub NewSMS_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Working-area origin plus its size minus the form size gives the bottom-right corner. For
        ' a 0,0 1920x1040 area and a 300x200 form, the location is 1620,840.
        Me.Location = Screen.PrimaryScreen.WorkingArea.Location + Screen.PrimaryScreen.WorkingArea.Size - Me.Size
        ShowSMS()
        Timer.Start()
    End Sub

    Private Sub lblPre_lblNext_LinkClicked(ByVal sender As Object, ByVal e As EventArgs) Handles lblPre.LinkClicked, lblNext.LinkClicked
        ' Clamps the step to the range 1 to Count. With 3 messages at index 3, Next gives Min(3,
        ' 4) = 3, and Pre at index 1 gives Max(1, 0) = 1.
        mintIndex = Math.Max(1, Math.Min(mcolSMS.Count, mintIndex + If(sender Is lblNext, 1, -1)))
        ShowSMS()
    End Sub

    Private Sub lblReply_LinkClicked(ByVal sender As Object, ByVal e As EventArgs) Handles lblReply.LinkClicked
        Dim frm As New SendSMSForm(cContactManager)
        frm.txt_To.Text = mcolSMS(mintIndex).Contact
        frm.Show()
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer.Tick
        If Not Me.Bounds.Contains(Cursor.Position) Then Me.Close()
    End Sub

    Private Sub NewSMS_FormClosed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.FormClosed
        Timer.Stop()
        messageForm.Remove(FormKey)
        ClearSMSCollection()
    End Sub
End Class
