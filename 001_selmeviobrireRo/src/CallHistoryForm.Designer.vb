<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CallHistoryForm
    Inherits selmevio.ndWin32.GuiBaseForm


    Friend WithEvents lbl_Duration As System.Windows.Forms.Label
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pnl_bgr As ndWin32.ndPanel
    Friend WithEvents tvwFilter As System.Windows.Forms.TreeView
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Private WithEvents btnExit As ndWin32.ndPictureButton
    Private WithEvents btn_delete As ndWin32.ndPictureButton
    Private WithEvents btn_export2excel As ndWin32.ndPictureButton
    Private WithEvents btn_export2txt As ndWin32.ndPictureButton
    Friend WithEvents contextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SMSPanel As System.Windows.Forms.Panel
    Friend WithEvents lbContactTag As System.Windows.Forms.Label
    Friend WithEvents lbTimeTag As System.Windows.Forms.Label
    Friend WithEvents lbContact As System.Windows.Forms.Label
    Friend WithEvents lbTime As System.Windows.Forms.Label
    Private WithEvents lvwListLabel As System.Windows.Forms.ListView
    Private WithEvents ColumnTitle As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnValue As System.Windows.Forms.ColumnHeader
    Private WithEvents flowLayoutPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents llbSMSTo As System.Windows.Forms.LinkLabel
    Friend WithEvents llbTelTo As System.Windows.Forms.LinkLabel
    Friend WithEvents llbSave As System.Windows.Forms.LinkLabel

    Private WithEvents btnSaveToXML As ndWin32.ndPictureButton
    Private WithEvents btnRestoreXMLFile As ndWin32.ndPictureButton
    Private WithEvents plProgress As System.Windows.Forms.Panel
    Private WithEvents progressBar As System.Windows.Forms.ProgressBar
    Private WithEvents lblProgressPrompt As System.Windows.Forms.Label
    Private WithEvents ndLine As ndWin32.NDLine
End Class
