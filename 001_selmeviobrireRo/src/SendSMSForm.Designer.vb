Imports selmevio.ndWin32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SendSMSForm
    Inherits GuiBaseForm

    Private WithEvents btn_Exit As ndPictureButton
    Private WithEvents btn_send As ndPictureButton
    Friend WithEvents lbl_Info As System.Windows.Forms.Label

    Friend WithEvents btn_add As ndPictureButton
    Public WithEvents txt_SMS As System.Windows.Forms.TextBox
    Public WithEvents txt_To As TextBox
    Public WithEvents txt_History As System.Windows.Forms.RichTextBox
    Friend WithEvents pnl_bgr_right As selmevio.ndWin32.ndPanel
End Class
