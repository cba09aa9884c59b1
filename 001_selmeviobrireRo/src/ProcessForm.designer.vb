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
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.tvwTree = New System.Windows.Forms.TreeView
        Me.ImageList2 = New System.Windows.Forms.ImageList
        Me.btnExit = New selmevio.ndWin32.ndPictureButton
        Me.btnKill = New selmevio.ndWin32.ndPictureButton
        Me.btnShow = New selmevio.ndWin32.ndPictureButton
        Me.btnRefresh = New selmevio.ndWin32.ndPictureButton
        Me.lvwList = New System.Windows.Forms.ListView
        Me.PID = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.SplitContainer = New System.Windows.Forms.SplitContainer
        Me.ndLine = New selmevio.ndWin32.NDLine
        '
        'tvwTree: the two views
        '
        Me.tvwTree.Name = "tvwTree"
        Me.tvwTree.Dock = DockStyle.Fill
        Me.tvwTree.HideSelection = False
        Me.tvwTree.Nodes.Add(New TreeNode("Windows") With {.Tag = cs_ViewWindow})
        Me.tvwTree.Nodes.Add(New TreeNode("Processes") With {.Tag = cs_ViewProcess})
        '
        'lvwList
        '
        Me.PID.Text = "PID"
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 150
        Me.ColumnHeader2.Text = "Window title"
        Me.ColumnHeader2.Width = 250
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Dock = DockStyle.Fill
        Me.lvwList.View = View.Details
        Me.lvwList.FullRowSelect = True
        Me.lvwList.MultiSelect = False
        Me.lvwList.HideSelection = False
        Me.lvwList.Columns.AddRange(New ColumnHeader() {Me.PID, Me.ColumnHeader1, Me.ColumnHeader2})
        '
        'SplitContainer: the views on the left, the list on the right
        '
        Me.SplitContainer.Name = "SplitContainer"
        Me.SplitContainer.Panel1.Controls.Add(Me.tvwTree)
        Me.SplitContainer.Panel2.Controls.Add(Me.lvwList)
        '
        'buttons
        '
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Text = "Refresh"
        Me.btnKill.Name = "btnKill"
        Me.btnKill.Text = "End"
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Text = "To front"
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Text = "Exit"
        Me.ndLine.Name = "ndLine"
        AddHandler Me.btnRefresh.Click, AddressOf Me.btnRefresh_Chick
        AddHandler Me.btnKill.Click, AddressOf Me.btnKill_Click
        AddHandler Me.btnShow.Click, AddressOf Me.btnShow_Click
        AddHandler Me.btnExit.Click, AddressOf Me.btnExit_Click
        '
        'ProcessForm
        '
        Me.Controls.Add(Me.SplitContainer)
        Me.Controls.Add(Me.ndLine)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnKill)
        Me.Controls.Add(Me.btnShow)
        Me.Controls.Add(Me.btnExit)
        Me.Name = "ProcessForm"
        Me.Text = "Processes"
        Me.ClientSize = New Size(600, 400)
    End Sub
End Class
