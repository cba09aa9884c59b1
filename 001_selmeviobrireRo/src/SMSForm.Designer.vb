<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class SMSForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents tvwTree As System.Windows.Forms.TreeView
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents Contact As System.Windows.Forms.ColumnHeader
    Friend WithEvents SMSTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents Content As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents SMSPanel As System.Windows.Forms.Panel
    Friend WithEvents lbTimeTag As System.Windows.Forms.Label
    Friend WithEvents lbContent As System.Windows.Forms.TextBox
    Friend WithEvents lbTime As System.Windows.Forms.Label
    Friend WithEvents lbContact As System.Windows.Forms.Label
    Friend WithEvents lbContactTag As System.Windows.Forms.Label
    Friend WithEvents llbReply As System.Windows.Forms.LinkLabel
    Friend WithEvents llbSendTo As System.Windows.Forms.LinkLabel
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents ndPanelSearch As selmevio.ndWin32.ndPanel
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents btnExit As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnRefresh As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnDelete As selmevio.ndWin32.ndPictureButton
    Friend WithEvents TimerFlags As System.Windows.Forms.Timer
    Private WithEvents btnBackup As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnRestore As selmevio.ndWin32.ndPictureButton
    Private WithEvents plProgress As System.Windows.Forms.Panel
    Private WithEvents progressBar As System.Windows.Forms.ProgressBar
    Private WithEvents lblProgressPrompt As System.Windows.Forms.Label
    Private WithEvents ndLine As selmevio.ndWin32.NDLine

End Class
