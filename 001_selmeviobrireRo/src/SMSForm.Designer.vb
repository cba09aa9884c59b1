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
        Me.tvwTree = New System.Windows.Forms.TreeView
        Me.lvwList = New System.Windows.Forms.ListView
        Me.Contact = New System.Windows.Forms.ColumnHeader
        Me.SMSTime = New System.Windows.Forms.ColumnHeader
        Me.Content = New System.Windows.Forms.ColumnHeader
        Me.ImageList2 = New System.Windows.Forms.ImageList
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.SMSPanel = New System.Windows.Forms.Panel
        Me.lbTimeTag = New System.Windows.Forms.Label
        Me.lbContent = New System.Windows.Forms.TextBox
        Me.lbTime = New System.Windows.Forms.Label
        Me.lbContact = New System.Windows.Forms.Label
        Me.lbContactTag = New System.Windows.Forms.Label
        Me.llbReply = New System.Windows.Forms.LinkLabel
        Me.llbSendTo = New System.Windows.Forms.LinkLabel
        Me.Label = New System.Windows.Forms.Label
        Me.ndPanelSearch = New selmevio.ndWin32.ndPanel
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SplitContainer = New System.Windows.Forms.SplitContainer
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnExit = New selmevio.ndWin32.ndPictureButton
        Me.btnRefresh = New selmevio.ndWin32.ndPictureButton
        Me.btnDelete = New selmevio.ndWin32.ndPictureButton
        Me.TimerFlags = New System.Windows.Forms.Timer
        Me.btnBackup = New selmevio.ndWin32.ndPictureButton
        Me.btnRestore = New selmevio.ndWin32.ndPictureButton
        Me.plProgress = New System.Windows.Forms.Panel
        Me.progressBar = New System.Windows.Forms.ProgressBar
        Me.lblProgressPrompt = New System.Windows.Forms.Label
        Me.ndLine = New selmevio.ndWin32.NDLine
        '
        ' toolbar
        '
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.AutoSize = True
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.AutoSize = True
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Text = "Backup"
        Me.btnBackup.AutoSize = True
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Text = "Restore"
        Me.btnRestore.AutoSize = True
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Text = "Exit"
        Me.btnExit.AutoSize = True
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnRefresh, Me.btnDelete, Me.btnBackup, Me.btnRestore, Me.btnExit})
        Me.ndLine.Name = "ndLine"
        Me.ndLine.Dock = System.Windows.Forms.DockStyle.Top
        '
        ' boxes and search
        '
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ndPanelSearch.Name = "ndPanelSearch"
        Me.ndPanelSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.ndPanelSearch.Height = 24
        Me.ndPanelSearch.Controls.Add(Me.txtSearch)
        Me.tvwTree.Name = "tvwTree"
        Me.tvwTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwTree.HideSelection = False
        Me.tvwTree.Nodes.Add(solvaVel.PhoneData.SMSData.Inbox, solvaVel.PhoneData.SMSData.Inbox)
        Me.tvwTree.Nodes.Add(solvaVel.PhoneData.SMSData.SentBox, solvaVel.PhoneData.SMSData.SentBox)
        '
        ' list
        '
        Me.Contact.Text = "Contact"
        Me.Contact.Width = 150
        Me.SMSTime.Text = "Time"
        Me.SMSTime.Width = 130
        Me.Content.Text = "Content"
        Me.Content.Width = 400
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwList.View = System.Windows.Forms.View.Details
        Me.lvwList.FullRowSelect = True
        Me.lvwList.HideSelection = False
        Me.lvwList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Contact, Me.SMSTime, Me.Content})
        Me.Label.Name = "Label"
        Me.Label.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label.Height = 20
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Controls.Add(Me.lvwList)
        Me.Panel1.Controls.Add(Me.Label)
        '
        ' the message shown
        '
        Me.lbContactTag.Name = "lbContactTag"
        Me.lbContactTag.Text = "Contact:"
        Me.lbContact.Name = "lbContact"
        Me.lbTimeTag.Name = "lbTimeTag"
        Me.lbTimeTag.Text = "Time:"
        Me.lbTime.Name = "lbTime"
        Me.llbReply.Name = "llbReply"
        Me.llbReply.Text = "Reply"
        Me.llbSendTo.Name = "llbSendTo"
        Me.llbSendTo.Text = "Send to"
        For Each c As System.Windows.Forms.Control In New System.Windows.Forms.Control() {Me.lbContactTag, Me.lbContact, Me.lbTimeTag, Me.lbTime, Me.llbReply, Me.llbSendTo}
            c.Dock = System.Windows.Forms.DockStyle.Left
            c.AutoSize = True
            Me.Panel2.Controls.Add(c)
            c.BringToFront()
        Next
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Height = 24
        Me.lbContent.Name = "lbContent"
        Me.lbContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbContent.Multiline = True
        Me.lbContent.ReadOnly = True
        Me.lbContent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SMSPanel.Name = "SMSPanel"
        Me.SMSPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SMSPanel.Height = 150
        Me.SMSPanel.Controls.Add(Me.lbContent)
        Me.SMSPanel.Controls.Add(Me.Panel2)
        '
        ' SplitContainer: boxes left, list and message right
        '
        Me.SplitContainer.Name = "SplitContainer"
        Me.SplitContainer.Size = New System.Drawing.Size(800, 450)
        Me.SplitContainer.SplitterDistance = 180
        Me.SplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer.Panel1.Controls.Add(Me.tvwTree)
        Me.SplitContainer.Panel1.Controls.Add(Me.ndPanelSearch)
        Me.SplitContainer.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer.Panel2.Controls.Add(Me.SMSPanel)
        '
        ' progress
        '
        Me.lblProgressPrompt.Name = "lblProgressPrompt"
        Me.lblProgressPrompt.Dock = System.Windows.Forms.DockStyle.Top
        Me.progressBar.Name = "progressBar"
        Me.progressBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.plProgress.Name = "plProgress"
        Me.plProgress.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.plProgress.Height = 50
        Me.plProgress.Visible = False
        Me.plProgress.Controls.Add(Me.progressBar)
        Me.plProgress.Controls.Add(Me.lblProgressPrompt)
        '
        ' SMSForm
        '
        Me.TimerFlags.Interval = 1000
        Me.Controls.Add(Me.SplitContainer)
        Me.Controls.Add(Me.plProgress)
        Me.Controls.Add(Me.ndLine)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        AddHandler Me.tvwTree.AfterSelect, AddressOf Me.tvwTree_AfterSelect
        AddHandler Me.lvwList.SelectedIndexChanged, AddressOf Me.lvwList_SelectedIndexChanged
        Me.Name = "SMSForm"
        Me.Text = "Messages"
        Me.ClientSize = New System.Drawing.Size(800, 500)
    End Sub

End Class
