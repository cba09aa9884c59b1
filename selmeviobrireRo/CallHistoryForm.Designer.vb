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
    Private Sub InitializeComponent()
        Me.ImageList1 = New ImageList
        Me.ImageList2 = New ImageList
        Me.contextMenu = New ContextMenuStrip
        Me.pnl_bgr = New ndWin32.ndPanel With {.Dock = DockStyle.Top, .Height = 32}
        Me.btnExit = New ndWin32.ndPictureButton With {.Text = "Close", .Dock = DockStyle.Right}
        Me.btn_delete = New ndWin32.ndPictureButton With {.Text = "Delete", .Dock = DockStyle.Left}
        Me.btn_export2excel = New ndWin32.ndPictureButton With {.Text = "To Excel", .Dock = DockStyle.Left}
        Me.btn_export2txt = New ndWin32.ndPictureButton With {.Text = "To text", .Dock = DockStyle.Left}
        Me.btnSaveToXML = New ndWin32.ndPictureButton With {.Text = "Save XML", .Dock = DockStyle.Left}
        Me.btnRestoreXMLFile = New ndWin32.ndPictureButton With {.Text = "Restore XML", .Dock = DockStyle.Left}
        Me.pnl_bgr.Controls.AddRange({Me.btnExit, Me.btnRestoreXMLFile, Me.btnSaveToXML, Me.btn_export2txt, Me.btn_export2excel, Me.btn_delete})
        Me.ndLine = New ndWin32.NDLine With {.Dock = DockStyle.Top}
        Me.lbl_Duration = New Label With {.Dock = DockStyle.Bottom}
        Me.plProgress = New Panel With {.Dock = DockStyle.Bottom, .Height = 24, .Visible = False}
        Me.progressBar = New ProgressBar With {.Dock = DockStyle.Fill, .Style = ProgressBarStyle.Marquee}
        Me.lblProgressPrompt = New Label With {.Text = "Restoring calls...", .Dock = DockStyle.Left, .AutoSize = True}
        Me.plProgress.Controls.AddRange(New Control() {Me.progressBar, Me.lblProgressPrompt})
        Me.SplitContainer1 = New SplitContainer With {.Dock = DockStyle.Fill}
        Me.tvwFilter = New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
        Me.lvwList = New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .HideSelection = False}
        For Each c As String In {"Name", "Time", "Duration"}
            Me.lvwList.Columns.Add(c)
        Next
        Me.SMSPanel = New Panel With {.Dock = DockStyle.Bottom, .Height = 230}
        Me.lbContactTag = New Label With {.Text = "Contact:", .Dock = DockStyle.Top}
        Me.lbContact = New Label With {.Dock = DockStyle.Top}
        Me.lbTimeTag = New Label With {.Text = "Time:", .Dock = DockStyle.Top}
        Me.lbTime = New Label With {.Dock = DockStyle.Top}
        Me.lvwListLabel = New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .HeaderStyle = ColumnHeaderStyle.None}
        Me.ColumnTitle = New ColumnHeader With {.Width = 100}
        Me.ColumnValue = New ColumnHeader With {.Width = 200}
        Me.lvwListLabel.Columns.AddRange({Me.ColumnTitle, Me.ColumnValue})
        Me.flowLayoutPanel = New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 24}
        Me.llbSMSTo = New LinkLabel With {.Text = "Send message", .AutoSize = True}
        Me.llbTelTo = New LinkLabel With {.Text = "Call", .AutoSize = True}
        Me.llbSave = New LinkLabel With {.Text = "Save as contact", .AutoSize = True}
        Me.flowLayoutPanel.Controls.AddRange({Me.llbSMSTo, Me.llbTelTo, Me.llbSave})
        Me.SMSPanel.Controls.AddRange(New Control() {Me.lvwListLabel, Me.flowLayoutPanel, Me.lbTime, Me.lbTimeTag, Me.lbContact, Me.lbContactTag})
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvwFilter)
        Me.SplitContainer1.Panel2.Controls.AddRange(New Control() {Me.lvwList, Me.SMSPanel})
        Me.Controls.AddRange(New Control() {Me.SplitContainer1, Me.ndLine, Me.pnl_bgr, Me.plProgress, Me.lbl_Duration})
        AddHandler Me.lvwList.SelectedIndexChanged, AddressOf Me.lvwList_SelectedIndexChanged
        AddHandler Me.lvwList.ClientSizeChanged, AddressOf Me.lvwList_ClientSizeChanged
        AddHandler Me.lvwListLabel.Click, AddressOf Me.lvwListLabel_Click
        AddHandler Me.lvwListLabel.MouseDown, AddressOf Me.lvwListLabel_MouseDown
        Me.Text = "Call history"
        Me.Size = New Size(760, 520)
    End Sub
End Class
