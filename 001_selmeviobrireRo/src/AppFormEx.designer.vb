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

    ''' <summary>Shows the update server's answer inside wbWebSite: Mono's WebBrowser has no engine here and drops DocumentText.</summary>
    Friend lblWebSite As System.Windows.Forms.Label

    Private Sub InitializeComponent()
        Me.lvwList = New System.Windows.Forms.ListView
        Me.wbWebSite = New System.Windows.Forms.WebBrowser
        Me.lblWebSite = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.btn_add = New selmevio.ndWin32.ndPictureButton
        Me.btn_exit = New selmevio.ndWin32.ndPictureButton
        Me.btn_Refresh = New selmevio.ndWin32.ndPictureButton
        Me.btn_delete = New selmevio.ndWin32.ndPictureButton
        Me.pnlProgress = New System.Windows.Forms.Panel
        Me.lblSingleProgress = New System.Windows.Forms.Label
        Me.pgbSingle = New System.Windows.Forms.ProgressBar
        Me.SplitContainer = New System.Windows.Forms.SplitContainer
        Me.ndLine = New selmevio.ndWin32.NDLine
        Dim pnlButtons As New FlowLayoutPanel With {.Name = "pnlButtons", .Dock = DockStyle.Top, .AutoSize = True}
        '
        Me.btn_Refresh.Name = "btn_Refresh"
        Me.btn_Refresh.Text = "Refresh"
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Text = "Install..."
        Me.btn_delete.Name = "btn_delete"
        Me.btn_delete.Text = "Uninstall"
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Text = "Close"
        pnlButtons.Controls.AddRange(New Control() {Me.btn_Refresh, Me.btn_add, Me.btn_delete, Me.btn_exit})
        Me.ndLine.Name = "ndLine"
        Me.ndLine.Dock = DockStyle.Top
        '
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Dock = DockStyle.Fill
        Me.lvwList.View = View.Details
        Me.lvwList.FullRowSelect = True
        Me.lvwList.MultiSelect = False
        Me.lvwList.HideSelection = False
        Me.lvwList.Columns.Add("Name", 250)
        Me.lvwList.Columns.Add("Version", 100)
        Me.lvwList.Columns.Add("Size", 100)
        AddHandler Me.lvwList.SelectedIndexChanged, AddressOf Me.lvwList_SelectedIndexChanged
        Me.lblWebSite.Name = "lblWebSite"
        Me.lblWebSite.Dock = DockStyle.Fill
        Me.wbWebSite.Name = "wbWebSite"
        Me.wbWebSite.Dock = DockStyle.Fill
        Me.wbWebSite.Controls.Add(Me.lblWebSite)
        AddHandler Me.wbWebSite.NewWindow, AddressOf Me.wbWebSite_NewWindow
        Me.SplitContainer.Name = "SplitContainer"
        Me.SplitContainer.Dock = DockStyle.Fill
        Me.SplitContainer.Orientation = Orientation.Horizontal
        Me.SplitContainer.Panel1.Controls.Add(Me.lvwList)
        Me.SplitContainer.Panel2.Controls.Add(Me.wbWebSite)
        '
        Me.pgbSingle.Name = "pgbSingle"
        Me.pgbSingle.Dock = DockStyle.Fill
        Me.lblSingleProgress.Name = "lblSingleProgress"
        Me.lblSingleProgress.Dock = DockStyle.Left
        Me.lblSingleProgress.Width = 250
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Dock = DockStyle.Bottom
        Me.pnlProgress.Height = 24
        Me.pnlProgress.Visible = False
        Me.pnlProgress.Controls.Add(Me.pgbSingle)
        Me.pnlProgress.Controls.Add(Me.lblSingleProgress)
        '
        Me.Controls.Add(Me.SplitContainer)
        Me.Controls.Add(Me.pnlProgress)
        Me.Controls.Add(Me.ndLine)
        Me.Controls.Add(pnlButtons)
        Me.Name = "AppFormEx"
        Me.Text = "Applications"
        Me.ClientSize = New Size(600, 450)
    End Sub
End Class
