<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ScreenControl
    Inherits selmevio.ndWin32.GuiBaseForm

    Private WithEvents checkBoxControl As System.Windows.Forms.CheckBox
    Friend WithEvents pnl_bgr_left As selmevio.ndWin32.ndPanel
    Private WithEvents picScreen As PictureBox
    Private WithEvents btnExit As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnCopy As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnSave As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnRefresh As selmevio.ndWin32.ndPictureButton
    Friend WithEvents FlowLayoutPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Private WithEvents btnSave2Folder As selmevio.ndWin32.ndPictureButton
End Class
