<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProcessForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tvwTree As System.Windows.Forms.TreeView
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
#Region " Windows Form 设计器生成的代码 "

    Private WithEvents btnExit As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnKill As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnShow As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnRefresh As selmevio.ndWin32.ndPictureButton
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents PID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Private WithEvents ndLine As selmevio.ndWin32.NDLine

#End Region
End Class
