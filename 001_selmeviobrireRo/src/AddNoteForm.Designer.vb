<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddNoteForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_Title As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Memo As System.Windows.Forms.TextBox
    Friend WithEvents pnl_bgr_right As selmevio.ndWin32.ndPanel
    Private WithEvents btnExit As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnOK As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_Load As selmevio.ndWin32.ndPictureButton
End Class
