<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NotesForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lbl_NoteTime As System.Windows.Forms.Label
    Friend WithEvents pnl_bgr_left As selmevio.ndWin32.ndPanel
    Friend WithEvents pnl_bgr_right As selmevio.ndWin32.ndPanel
    Friend WithEvents txt_Title As System.Windows.Forms.TextBox
    Private WithEvents btnExit As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_export As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_delete As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_ren As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_savemodify As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_add As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_Refresh As selmevio.ndWin32.ndPictureButton
    Private Sub InitializeComponent()
        Me.lvwList = New System.Windows.Forms.ListView
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.lbl_NoteTime = New System.Windows.Forms.Label
        Me.pnl_bgr_left = New selmevio.ndWin32.ndPanel
        Me.pnl_bgr_right = New selmevio.ndWin32.ndPanel
        Me.txt_Title = New System.Windows.Forms.TextBox
        Me.btnExit = New selmevio.ndWin32.ndPictureButton
        Me.btn_export = New selmevio.ndWin32.ndPictureButton
        Me.btn_delete = New selmevio.ndWin32.ndPictureButton
        Me.btn_ren = New selmevio.ndWin32.ndPictureButton
        Me.btn_savemodify = New selmevio.ndWin32.ndPictureButton
        Me.btn_add = New selmevio.ndWin32.ndPictureButton
        Me.btn_Refresh = New selmevio.ndWin32.ndPictureButton
        Dim pnlButtons As New System.Windows.Forms.FlowLayoutPanel
        pnlButtons.Dock = DockStyle.Top
        pnlButtons.AutoSize = True
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Text = "Add"
        Me.btn_ren.Name = "btn_ren"
        Me.btn_ren.Text = "Rename"
        Me.btn_savemodify.Name = "btn_savemodify"
        Me.btn_savemodify.Text = "Save"
        Me.btn_delete.Name = "btn_delete"
        Me.btn_delete.Text = "Delete"
        Me.btn_export.Name = "btn_export"
        Me.btn_export.Text = "Export"
        Me.btn_Refresh.Name = "btn_Refresh"
        Me.btn_Refresh.Text = "Refresh"
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Text = "Exit"
        pnlButtons.Controls.AddRange(New Control() {Me.btn_add, Me.btn_ren, Me.btn_savemodify, Me.btn_delete, Me.btn_export, Me.btn_Refresh, Me.btnExit})
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Dock = DockStyle.Fill
        Me.lvwList.View = View.Details
        Me.lvwList.FullRowSelect = True
        Me.lvwList.HideSelection = False
        Me.lvwList.Columns.Add("Title", 150)
        Me.lvwList.Columns.Add("Time", 130)
        Me.pnl_bgr_left.Name = "pnl_bgr_left"
        Me.pnl_bgr_left.Dock = DockStyle.Left
        Me.pnl_bgr_left.Width = 300
        Me.pnl_bgr_left.Controls.Add(Me.lvwList)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Multiline = True
        Me.txtNotes.ScrollBars = ScrollBars.Vertical
        Me.txtNotes.Dock = DockStyle.Fill
        Me.lbl_NoteTime.Name = "lbl_NoteTime"
        Me.lbl_NoteTime.Dock = DockStyle.Top
        Me.txt_Title.Name = "txt_Title"
        Me.txt_Title.Dock = DockStyle.Top
        Me.pnl_bgr_right.Name = "pnl_bgr_right"
        Me.pnl_bgr_right.Dock = DockStyle.Fill
        Me.pnl_bgr_right.Controls.Add(Me.txtNotes)
        Me.pnl_bgr_right.Controls.Add(Me.lbl_NoteTime)
        Me.pnl_bgr_right.Controls.Add(Me.txt_Title)
        Me.Controls.Add(Me.pnl_bgr_right)
        Me.Controls.Add(Me.pnl_bgr_left)
        Me.Controls.Add(pnlButtons)
        Me.Name = "NotesForm"
        Me.Text = "Notes"
        Me.ClientSize = New Size(700, 450)
    End Sub
End Class
