<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ShutdownForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents btn_reboot As selmevio.ndWin32.ndPictureButton
    Friend WithEvents btn_shutdown As selmevio.ndWin32.ndPictureButton
    Friend WithEvents pnl_Func1 As selmevio.ndWin32.ndPanel
    Friend WithEvents pnl_Shutdown As selmevio.ndWin32.ndPanel
    Friend WithEvents btn_shutdown_Confirm As selmevio.ndWin32.ndPictureButton
    Friend WithEvents pnl_Reboot As selmevio.ndWin32.ndPanel
    Friend WithEvents btn_reboot_Confirm As selmevio.ndWin32.ndPictureButton

    Private Sub InitializeComponent()
        Me.pnl_Func1 = New selmevio.ndWin32.ndPanel
        Me.btn_shutdown = New selmevio.ndWin32.ndPictureButton
        Me.btn_reboot = New selmevio.ndWin32.ndPictureButton
        Me.pnl_Shutdown = New selmevio.ndWin32.ndPanel
        Me.btn_shutdown_Confirm = New selmevio.ndWin32.ndPictureButton
        Me.pnl_Reboot = New selmevio.ndWin32.ndPanel
        Me.btn_reboot_Confirm = New selmevio.ndWin32.ndPictureButton
        '
        Me.btn_shutdown.Name = "btn_shutdown"
        Me.btn_shutdown.Text = "Shut down"
        Me.btn_shutdown.Dock = DockStyle.Top
        Me.btn_reboot.Name = "btn_reboot"
        Me.btn_reboot.Text = "Reboot"
        Me.btn_reboot.Dock = DockStyle.Top
        Me.pnl_Func1.Name = "pnl_Func1"
        Me.pnl_Func1.Dock = DockStyle.Fill
        Me.pnl_Func1.Controls.Add(Me.btn_reboot)
        Me.pnl_Func1.Controls.Add(Me.btn_shutdown)
        '
        Me.btn_shutdown_Confirm.Name = "btn_shutdown_Confirm"
        Me.btn_shutdown_Confirm.Text = "Shut the phone down now"
        Me.btn_shutdown_Confirm.Dock = DockStyle.Top
        Me.pnl_Shutdown.Name = "pnl_Shutdown"
        Me.pnl_Shutdown.Dock = DockStyle.Fill
        Me.pnl_Shutdown.Controls.Add(Me.btn_shutdown_Confirm)
        '
        Me.btn_reboot_Confirm.Name = "btn_reboot_Confirm"
        Me.btn_reboot_Confirm.Text = "Reboot the phone now"
        Me.btn_reboot_Confirm.Dock = DockStyle.Top
        AddHandler Me.btn_reboot_Confirm.Click, AddressOf Me.btn_reboot_Confirm_Click
        Me.pnl_Reboot.Name = "pnl_Reboot"
        Me.pnl_Reboot.Dock = DockStyle.Fill
        Me.pnl_Reboot.Controls.Add(Me.btn_reboot_Confirm)
        '
        Me.Controls.Add(Me.pnl_Func1)
        Me.Controls.Add(Me.pnl_Shutdown)
        Me.Controls.Add(Me.pnl_Reboot)
        Me.Name = "ShutdownForm"
        Me.Text = "Power"
        Me.ClientSize = New Size(300, 100)
    End Sub
End Class
