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
        Me.lvwList = New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .HideSelection = False}
        Me.lvwList.Columns.Add("Title", 150)
        Me.lvwList.Columns.Add("Time", 130)
        Me.txtNotes = New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}
        Me.ImageList1 = New ImageList
        Me.lbl_NoteTime = New Label With {.Dock = DockStyle.Top}
        Me.pnl_bgr_left = New ndWin32.ndPanel With {.Dock = DockStyle.Left, .Width = 300}
        Me.pnl_bgr_right = New ndWin32.ndPanel With {.Dock = DockStyle.Fill}
        Me.txt_Title = New TextBox With {.Dock = DockStyle.Top}
        Me.btnExit = New ndWin32.ndPictureButton With {.Text = "Exit"}
        Me.btn_export = New ndWin32.ndPictureButton With {.Text = "Export"}
        Me.btn_delete = New ndWin32.ndPictureButton With {.Text = "Delete"}
        Me.btn_ren = New ndWin32.ndPictureButton With {.Text = "Rename"}
        Me.btn_savemodify = New ndWin32.ndPictureButton With {.Text = "Save"}
        Me.btn_add = New ndWin32.ndPictureButton With {.Text = "Add"}
        Me.btn_Refresh = New ndWin32.ndPictureButton With {.Text = "Refresh"}
        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        pnlButtons.Controls.AddRange(New Control() {Me.btn_add, Me.btn_ren, Me.btn_savemodify, Me.btn_delete, Me.btn_export, Me.btn_Refresh, Me.btnExit})
        Me.pnl_bgr_left.Controls.Add(Me.lvwList)
        Me.pnl_bgr_right.Controls.AddRange(New Control() {Me.txtNotes, Me.lbl_NoteTime, Me.txt_Title})
        Me.Controls.AddRange(New Control() {Me.pnl_bgr_right, Me.pnl_bgr_left, pnlButtons})
        Me.Text = "Notes"
        Me.ClientSize = New Size(700, 450)
    End Sub
End Class
