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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_Title = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_Memo = New System.Windows.Forms.TextBox
        Me.pnl_bgr_right = New selmevio.ndWin32.ndPanel
        Me.btnExit = New selmevio.ndWin32.ndPictureButton
        Me.btnOK = New selmevio.ndWin32.ndPictureButton
        Me.btn_Load = New selmevio.ndWin32.ndPictureButton
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Title:"
        Me.Label1.Dock = DockStyle.Top
        Me.txt_Title.Name = "txt_Title"
        Me.txt_Title.Dock = DockStyle.Top
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Text:"
        Me.Label2.Dock = DockStyle.Top
        Me.txt_Memo.Name = "txt_Memo"
        Me.txt_Memo.Multiline = True
        Me.txt_Memo.ScrollBars = ScrollBars.Vertical
        Me.txt_Memo.Dock = DockStyle.Fill
        Me.btn_Load.Name = "btn_Load"
        Me.btn_Load.Text = "Load..."
        Me.btn_Load.Dock = DockStyle.Left
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Text = "OK"
        Me.btnOK.Dock = DockStyle.Right
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Text = "Cancel"
        Me.btnExit.Dock = DockStyle.Right
        Me.pnl_bgr_right.Name = "pnl_bgr_right"
        Me.pnl_bgr_right.Dock = DockStyle.Bottom
        Me.pnl_bgr_right.Height = 30
        Me.pnl_bgr_right.Controls.Add(Me.btn_Load)
        Me.pnl_bgr_right.Controls.Add(Me.btnOK)
        Me.pnl_bgr_right.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.txt_Memo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_Title)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnl_bgr_right)
        Me.Name = "AddNoteForm"
        Me.Text = "Note"
        Me.ClientSize = New Size(400, 300)
    End Sub
End Class
