Imports selmevio.ndWin32
Imports selmevio.iPhone
Partial Public Class NewSMS
    Inherits GuiBaseForm
    Private mcolSMS As New Collection
    ''' <summary>
    ''' Microsoft.VisualBasic.Collection is 1-based, so the first message is at index 1.
    ''' </summary>
    Private mintIndex As Integer = 1
    Private scrollIndex As Integer = 0
    Private messageForm As Hashtable = MyResource.MessageformHashtable
    Private cContactManager As solvaVel.PhoneData.ContactManager

    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByRef pContactManager As solvaVel.PhoneData.ContactManager)


        ' This is set before InitializeComponent, so it is already assigned if designer code
        ' raises events.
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

    ''' <summary>
    ''' Timer is paused while the pointer is over the form and is enabled again when it leaves.
    ''' </summary>
    Private Sub NewSMS_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseHover
        Timer.Enabled = False
    End Sub

    Private Sub NewSMS_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Timer.Enabled = True
    End Sub
End Class
