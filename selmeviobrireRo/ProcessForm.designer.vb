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
    Private Sub InitializeComponent()
        Me.ImageList1 = New ImageList
        Me.ImageList2 = New ImageList
        Me.tvwTree = New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
        Me.tvwTree.Nodes.Add(New TreeNode("Windows") With {.Tag = cs_ViewWindow})
        Me.tvwTree.Nodes.Add(New TreeNode("Processes") With {.Tag = cs_ViewProcess})
        Me.btnExit = New ndWin32.ndPictureButton With {.Text = "Exit"}
        Me.btnKill = New ndWin32.ndPictureButton With {.Text = "End"}
        Me.btnShow = New ndWin32.ndPictureButton With {.Text = "To front"}
        Me.btnRefresh = New ndWin32.ndPictureButton With {.Text = "Refresh"}
        Me.PID = New ColumnHeader With {.Text = "PID"}
        Me.ColumnHeader1 = New ColumnHeader With {.Text = "Name", .Width = 150}
        Me.ColumnHeader2 = New ColumnHeader With {.Text = "Window title", .Width = 250}
        Me.lvwList = New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False}
        Me.lvwList.Columns.AddRange(New ColumnHeader() {Me.PID, Me.ColumnHeader1, Me.ColumnHeader2})
        Me.SplitContainer = New SplitContainer
        Me.SplitContainer.Panel1.Controls.Add(Me.tvwTree)
        Me.SplitContainer.Panel2.Controls.Add(Me.lvwList)
        Me.ndLine = New ndWin32.NDLine
        AddHandler Me.btnRefresh.Click, AddressOf Me.btnRefresh_Click
        AddHandler Me.btnKill.Click, AddressOf Me.btnKill_Click
        AddHandler Me.btnShow.Click, AddressOf Me.btnShow_Click
        AddHandler Me.btnExit.Click, AddressOf Me.btnExit_Click
        Me.Controls.AddRange(New Control() {Me.SplitContainer, Me.ndLine, Me.btnRefresh, Me.btnKill, Me.btnShow, Me.btnExit})
        Me.Text = "Processes"
        Me.ClientSize = New Size(600, 400)
    End Sub
End Class
