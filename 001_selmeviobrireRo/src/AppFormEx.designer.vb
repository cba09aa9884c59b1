<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AppFormEx
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents wbWebSite As System.Windows.Forms.WebBrowser
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Private WithEvents btn_add As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_exit As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_Refresh As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_delete As selmevio.ndWin32.ndPictureButton
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents lblSingleProgress As System.Windows.Forms.Label
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Private WithEvents ndLine As selmevio.ndWin32.NDLine
End Class
