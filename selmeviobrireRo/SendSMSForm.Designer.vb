Imports selmevio.ndWin32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SendSMSForm
    Inherits GuiBaseForm

    Private WithEvents btn_Exit As ndPictureButton
    Private WithEvents btn_send As ndPictureButton
    Friend WithEvents lbl_Info As System.Windows.Forms.Label

    Friend WithEvents btn_add As ndPictureButton
    Public WithEvents txt_SMS As System.Windows.Forms.TextBox
    Public WithEvents txt_To As TextBox
    Public WithEvents txt_History As System.Windows.Forms.RichTextBox
    Friend WithEvents pnl_bgr_right As selmevio.ndWin32.ndPanel

    Private Sub InitializeComponent()
        Me.btn_Exit = New ndPictureButton With {.Text = "Close", .Dock = DockStyle.Bottom}
        Me.btn_send = New ndPictureButton With {.Text = "Send", .Dock = DockStyle.Bottom}
        Me.lbl_Info = New Label With {.Dock = DockStyle.Top}
        Me.btn_add = New ndPictureButton With {.Text = "Add recipients...", .Dock = DockStyle.Top}
        Me.txt_SMS = New TextBox With {.Multiline = True, .Height = 80, .Dock = DockStyle.Top}
        Me.txt_To = New TextBox With {.Dock = DockStyle.Top}
        Me.txt_History = New RichTextBox With {.ReadOnly = True, .Dock = DockStyle.Fill}
        Me.pnl_bgr_right = New ndPanel With {.Dock = DockStyle.Fill}
        Me.pnl_bgr_right.Controls.AddRange(New Control() {txt_History, lbl_Info, txt_SMS, btn_add, txt_To})
        Me.Controls.AddRange(New Control() {pnl_bgr_right, btn_send, btn_Exit})
        AddHandler Me.txt_SMS.TextChanged, AddressOf Me.txt_SMS_TextChanged
        AddHandler Me.txt_SMS.KeyUp, AddressOf Me.txt_SMS_KeyUp
        AddHandler Me.txt_To.TextChanged, AddressOf Me.txt_To_TextChanged
        Me.Text = "Send message"
        Me.ClientSize = New Size(600, 450)
    End Sub
End Class
