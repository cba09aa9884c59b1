<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ShutdownForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents btn_reboot As selmevio.ndWin32.ndPictureButton
    Friend WithEvents btn_shutdown As selmevio.ndWin32.ndPictureButton
    Friend WithEvents pnl_Func1 As selmevio.ndWin32.ndPanel
    Friend WithEvents pnl_Shutdown As selmevio.ndWin32.ndPanel
    Friend WithEvents btn_shutdown_Confirm As selmevio.ndWin32.ndPictureButton
    Friend WithEvents pnl_Reboot As selmevio.ndWin32.ndPanel
    Friend WithEvents btn_reboot_Confirm As selmevio.ndWin32.ndPictureButton
End Class
