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

    ''' <summary>Shows the update answer in wbWebSite: Mono's WebBrowser shows no DocumentText.</summary>
    Friend lblWebSite As New Label With {.Dock = DockStyle.Fill}

    Private Sub InitializeComponent()
        Me.lvwList = New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False}
        Me.lvwList.Columns.Add("Name", 250)
        Me.lvwList.Columns.Add("Version", 100)
        Me.lvwList.Columns.Add("Size", 100)
        AddHandler Me.lvwList.SelectedIndexChanged, AddressOf Me.lvwList_SelectedIndexChanged
        Me.wbWebSite = New WebBrowser With {.Dock = DockStyle.Fill}
        Me.wbWebSite.Controls.Add(Me.lblWebSite)
        AddHandler Me.wbWebSite.NewWindow, AddressOf Me.wbWebSite_NewWindow
        Me.ImageList1 = New ImageList
        Me.btn_Refresh = New ndWin32.ndPictureButton With {.Text = "Refresh"}
        Me.btn_add = New ndWin32.ndPictureButton With {.Text = "Install..."}
        Me.btn_delete = New ndWin32.ndPictureButton With {.Text = "Uninstall"}
        Me.btn_exit = New ndWin32.ndPictureButton With {.Text = "Close"}
        Me.pgbSingle = New ProgressBar With {.Dock = DockStyle.Fill}
        Me.lblSingleProgress = New Label With {.Dock = DockStyle.Left, .Width = 250}
        Me.pnlProgress = New Panel With {.Dock = DockStyle.Bottom, .Height = 24, .Visible = False}
        Me.pnlProgress.Controls.AddRange(New Control() {Me.pgbSingle, Me.lblSingleProgress})
        Me.SplitContainer = New SplitContainer With {.Dock = DockStyle.Fill, .Orientation = Orientation.Horizontal}
        Me.SplitContainer.Panel1.Controls.Add(Me.lvwList)
        Me.SplitContainer.Panel2.Controls.Add(Me.wbWebSite)
        Me.ndLine = New ndWin32.NDLine With {.Dock = DockStyle.Top}
        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        pnlButtons.Controls.AddRange({Me.btn_Refresh, Me.btn_add, Me.btn_delete, Me.btn_exit})
        Me.Controls.AddRange(New Control() {Me.SplitContainer, Me.pnlProgress, Me.ndLine, pnlButtons})
        Me.Text = "Applications"
        Me.ClientSize = New Size(600, 450)
    End Sub
End Class
