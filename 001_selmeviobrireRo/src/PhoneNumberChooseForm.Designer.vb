<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class PhoneNumberChooseForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Private WithEvents btn_add As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_remove As selmevio.ndWin32.ndPictureButton
    Friend WithEvents lvwSelect As System.Windows.Forms.ListView
    Friend WithEvents txt_Search As System.Windows.Forms.TextBox
    Private WithEvents btn_OK As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_Cancel As selmevio.ndWin32.ndPictureButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents NdPanel1 As selmevio.ndWin32.ndPanel
End Class
