' Asks for confirmation and then sends a shutdown or reboot to the phone. Three panels share one
' location: pnl_Func1 offers the choice, and pnl_Shutdown and pnl_Reboot each confirm one action.
' The constructor argument can jump straight to a confirmation panel. The four action buttons are
' enabled only while MyPhone.IsConnected, rechecked on InitControls and on every connect or
' disconnect event. Closing unhooks those events.
Imports selmevio.ndWin32
Partial Public Class ShutdownForm
    Inherits GuiBaseForm

    Public Sub New(ByVal ShutDownOrReBoot As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        AddHandler MyPhone.Connect, AddressOf Me.myPhone_Connect
        AddHandler MyPhone.Disconnect, AddressOf Me.myPhone_Disconnect

        With Me.pnl_Func1
            .Visible = True
        End With

        With Me.pnl_Shutdown
            .Visible = False
            ' The confirmation panels take pnl_Func1's place, so switching visibility swaps the
            ' content in one spot.
            .Location = pnl_Func1.Location
        End With

        With Me.pnl_Reboot
            .Visible = False
            .Location = pnl_Func1.Location
        End With

        ' 0 opens the shutdown confirmation and 1 opens the reboot confirmation. Any other value
        ' leaves the choice panel showing.
        If ShutDownOrReBoot = 0 Then
            Me.pnl_Shutdown.Visible = True
            Me.pnl_Func1.Visible = False
        ElseIf (ShutDownOrReBoot = 1) Then
            Me.pnl_Reboot.Visible = True
            Me.pnl_Func1.Visible = False
        End If
    End Sub


    Protected Overrides Sub InitControls()
        ' No connection event has fired yet, so the buttons' starting state is set here.
        myPhone_Connect(Nothing, Nothing)

        MyBase.InitControls()
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
        Exit Sub
    End Sub

    Private Sub btn_reboot_Confirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyPhone.Reboot()
        Me.Close()
    End Sub

    ''' <summary>Shows the clicked button's confirmation panel.</summary>
    Private Sub btn_Choice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_shutdown.Click, btn_reboot.Click
        Me.pnl_Func1.Visible = False
        ' Exactly one confirmation panel becomes visible, matching the clicked button.
        Me.pnl_Shutdown.Visible = sender Is btn_shutdown
        Me.pnl_Reboot.Visible = sender Is btn_reboot
    End Sub

    Private Sub btn_shutdown_Confirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_shutdown_Confirm.Click
        MyPhone.Shutdown()
        Me.Close()
    End Sub

    Private Sub myPhone_Connect(ByVal sender As Object, ByVal e As EventArgs)
        ' Enabling follows IsConnected, so one routine serves both connect and disconnect.
        For Each b As Control In {btn_shutdown, btn_reboot, btn_shutdown_Confirm, btn_reboot_Confirm}
            b.Enabled = MyPhone.IsConnected
        Next
    End Sub

    Private Sub myPhone_Disconnect(ByVal sender As Object, ByVal e As EventArgs)
        myPhone_Connect(sender, e)
    End Sub

    Private Sub ShutdownForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Unhooks from the phone's events so they no longer reach the closed form.
        RemoveHandler MyPhone.Connect, AddressOf Me.myPhone_Connect
        RemoveHandler MyPhone.Disconnect, AddressOf Me.myPhone_Disconnect
    End Sub


End Class
