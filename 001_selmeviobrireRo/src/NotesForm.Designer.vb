<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NotesForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lbl_NoteTime As System.Windows.Forms.Label
    Friend WithEvents pnl_bgr_left As selmevio.ndWin32.ndPanel
    Friend WithEvents pnl_bgr_right As selmevio.ndWin32.ndPanel
    Friend WithEvents txt_Title As System.Windows.Forms.TextBox
    Private WithEvents btnExit As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_export As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_delete As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_ren As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_savemodify As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_add As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_Refresh As selmevio.ndWin32.ndPictureButton
End Class
