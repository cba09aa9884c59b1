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
        Me.btn_shutdown = New ndWin32.ndPictureButton With {.Text = "Shut down", .Dock = DockStyle.Top}
        Me.btn_reboot = New ndWin32.ndPictureButton With {.Text = "Reboot", .Dock = DockStyle.Top}
        Me.pnl_Func1 = New ndWin32.ndPanel With {.Dock = DockStyle.Fill}
        Me.pnl_Func1.Controls.AddRange({Me.btn_reboot, Me.btn_shutdown})
        Me.btn_shutdown_Confirm = New ndWin32.ndPictureButton With {.Text = "Shut the phone down now", .Dock = DockStyle.Top}
        Me.pnl_Shutdown = New ndWin32.ndPanel With {.Dock = DockStyle.Fill}
        Me.pnl_Shutdown.Controls.Add(Me.btn_shutdown_Confirm)
        Me.btn_reboot_Confirm = New ndWin32.ndPictureButton With {.Text = "Reboot the phone now", .Dock = DockStyle.Top}
        AddHandler Me.btn_reboot_Confirm.Click, AddressOf Me.btn_reboot_Confirm_Click
        Me.pnl_Reboot = New ndWin32.ndPanel With {.Dock = DockStyle.Fill}
        Me.pnl_Reboot.Controls.Add(Me.btn_reboot_Confirm)
        Me.Controls.AddRange({Me.pnl_Func1, Me.pnl_Shutdown, Me.pnl_Reboot})
        Me.Text = "Power"
        Me.ClientSize = New Size(300, 100)
    End Sub
End Class
