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

    Private Sub InitializeComponent()
        Me.ImageList1 = New ImageList
        Me.ImageList2 = New ImageList
        Me.TimerFlags = New Timer With {.Interval = 1000}
        Me.btnRefresh = New ndWin32.ndPictureButton With {.Text = "Refresh", .AutoSize = True}
        Me.btnDelete = New ndWin32.ndPictureButton With {.Text = "Delete", .AutoSize = True}
        Me.btnBackup = New ndWin32.ndPictureButton With {.Text = "Backup", .AutoSize = True}
        Me.btnRestore = New ndWin32.ndPictureButton With {.Text = "Restore", .AutoSize = True}
        Me.btnExit = New ndWin32.ndPictureButton With {.Text = "Exit", .AutoSize = True}
        Me.FlowLayoutPanel1 = New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        Me.FlowLayoutPanel1.Controls.AddRange(New Control() {Me.btnRefresh, Me.btnDelete, Me.btnBackup, Me.btnRestore, Me.btnExit})
        Me.ndLine = New ndWin32.NDLine With {.Dock = DockStyle.Top}
        Me.txtSearch = New TextBox With {.Dock = DockStyle.Fill}
        Me.ndPanelSearch = New ndWin32.ndPanel With {.Dock = DockStyle.Top, .Height = 24}
        Me.ndPanelSearch.Controls.Add(Me.txtSearch)
        Me.tvwTree = New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
        Me.tvwTree.Nodes.Add(solvaVel.PhoneData.SMSData.Inbox, solvaVel.PhoneData.SMSData.Inbox)
        Me.tvwTree.Nodes.Add(solvaVel.PhoneData.SMSData.SentBox, solvaVel.PhoneData.SMSData.SentBox)
        Me.Contact = New ColumnHeader With {.Text = "Contact", .Width = 150}
        Me.SMSTime = New ColumnHeader With {.Text = "Time", .Width = 130}
        Me.Content = New ColumnHeader With {.Text = "Content", .Width = 400}
        Me.lvwList = New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .HideSelection = False}
        Me.lvwList.Columns.AddRange(New ColumnHeader() {Me.Contact, Me.SMSTime, Me.Content})
        Me.Label = New Label With {.Dock = DockStyle.Bottom, .Height = 20}
        Me.Panel1 = New Panel With {.Dock = DockStyle.Fill}
        Me.Panel1.Controls.AddRange(New Control() {Me.lvwList, Me.Label})
        Me.lbContactTag = New Label With {.Text = "Contact:"}
        Me.lbContact = New Label
        Me.lbTimeTag = New Label With {.Text = "Time:"}
        Me.lbTime = New Label
        Me.llbReply = New LinkLabel With {.Text = "Reply"}
        Me.llbSendTo = New LinkLabel With {.Text = "Send to"}
        Me.Panel2 = New Panel With {.Dock = DockStyle.Top, .Height = 24}
        For Each c As Control In New Control() {Me.llbSendTo, Me.llbReply, Me.lbTime, Me.lbTimeTag, Me.lbContact, Me.lbContactTag}
            c.Dock = DockStyle.Left
            c.AutoSize = True
            Me.Panel2.Controls.Add(c)
        Next
        Me.lbContent = New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}
        Me.SMSPanel = New Panel With {.Dock = DockStyle.Bottom, .Height = 150}
        Me.SMSPanel.Controls.AddRange(New Control() {Me.lbContent, Me.Panel2})
        Me.SplitContainer = New SplitContainer With {.Size = New Size(800, 450), .SplitterDistance = 180, .FixedPanel = FixedPanel.Panel1, .Dock = DockStyle.Fill}
        Me.SplitContainer.Panel1.Controls.AddRange(New Control() {Me.tvwTree, Me.ndPanelSearch})
        Me.SplitContainer.Panel2.Controls.AddRange(New Control() {Me.Panel1, Me.SMSPanel})
        Me.lblProgressPrompt = New Label With {.Dock = DockStyle.Top}
        Me.progressBar = New ProgressBar With {.Dock = DockStyle.Top}
        Me.plProgress = New Panel With {.Dock = DockStyle.Bottom, .Height = 50, .Visible = False}
        Me.plProgress.Controls.AddRange(New Control() {Me.progressBar, Me.lblProgressPrompt})
        Me.Controls.AddRange(New Control() {Me.SplitContainer, Me.plProgress, Me.ndLine, Me.FlowLayoutPanel1})
        AddHandler Me.tvwTree.AfterSelect, AddressOf Me.tvwTree_AfterSelect
        AddHandler Me.lvwList.SelectedIndexChanged, AddressOf Me.lvwList_SelectedIndexChanged
        Me.Text = "Messages"
        Me.ClientSize = New Size(800, 500)
    End Sub
End Class
