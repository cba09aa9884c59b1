<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddNoteForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_Title As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Memo As System.Windows.Forms.TextBox
    Friend WithEvents pnl_bgr_right As selmevio.ndWin32.ndPanel
    Private WithEvents btnExit As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnOK As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_Load As selmevio.ndWin32.ndPictureButton
    Private Sub InitializeComponent()
        Me.Label1 = New Label With {.Text = "Title:", .Dock = DockStyle.Top}
        Me.txt_Title = New TextBox With {.Dock = DockStyle.Top}
        Me.Label2 = New Label With {.Text = "Text:", .Dock = DockStyle.Top}
        Me.txt_Memo = New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}
        Me.pnl_bgr_right = New ndWin32.ndPanel With {.Dock = DockStyle.Bottom, .Height = 30}
        Me.btnExit = New ndWin32.ndPictureButton With {.Text = "Cancel", .Dock = DockStyle.Right}
        Me.btnOK = New ndWin32.ndPictureButton With {.Text = "OK", .Dock = DockStyle.Right}
        Me.btn_Load = New ndWin32.ndPictureButton With {.Text = "Load...", .Dock = DockStyle.Left}
        Me.pnl_bgr_right.Controls.AddRange(New Control() {Me.btn_Load, Me.btnOK, Me.btnExit})
        Me.Controls.AddRange(New Control() {Me.txt_Memo, Me.Label2, Me.txt_Title, Me.Label1, Me.pnl_bgr_right})
        Me.Text = "Note"
        Me.ClientSize = New Size(400, 300)
    End Sub
End Class
