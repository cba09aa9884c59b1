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
        Dim pnlButtons As New FlowLayoutPanel
        Me.btn_Exit = New ndPictureButton
        Me.btn_send = New ndPictureButton
        Me.lbl_Info = New System.Windows.Forms.Label
        Me.btn_add = New ndPictureButton
        Me.txt_SMS = New System.Windows.Forms.TextBox
        Me.txt_To = New TextBox
        Me.txt_History = New System.Windows.Forms.RichTextBox
        Me.pnl_bgr_right = New selmevio.ndWin32.ndPanel
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Text = "Close"
        Me.btn_send.Name = "btn_send"
        Me.btn_send.Text = "Send"
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Dock = DockStyle.Top
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Text = "Add recipients..."
        Me.btn_add.AutoSize = True
        Me.btn_add.Dock = DockStyle.Top
        Me.txt_SMS.Name = "txt_SMS"
        Me.txt_SMS.Multiline = True
        Me.txt_SMS.Height = 80
        Me.txt_SMS.Dock = DockStyle.Top
        Me.txt_To.Name = "txt_To"
        Me.txt_To.Dock = DockStyle.Top
        Me.txt_History.Name = "txt_History"
        Me.txt_History.ReadOnly = True
        Me.txt_History.Dock = DockStyle.Fill
        Me.pnl_bgr_right.Name = "pnl_bgr_right"
        Me.pnl_bgr_right.Dock = DockStyle.Fill
        Me.pnl_bgr_right.Controls.Add(Me.txt_History)
        Me.pnl_bgr_right.Controls.Add(Me.lbl_Info)
        Me.pnl_bgr_right.Controls.Add(Me.txt_SMS)
        Me.pnl_bgr_right.Controls.Add(Me.btn_add)
        Me.pnl_bgr_right.Controls.Add(Me.txt_To)
        pnlButtons.Dock = DockStyle.Bottom
        pnlButtons.AutoSize = True
        pnlButtons.Controls.Add(Me.btn_send)
        pnlButtons.Controls.Add(Me.btn_Exit)
        Me.Controls.Add(Me.pnl_bgr_right)
        Me.Controls.Add(pnlButtons)
        AddHandler Me.txt_SMS.TextChanged, AddressOf Me.txt_SMS_TextChanged
        AddHandler Me.txt_SMS.KeyUp, AddressOf Me.txt_SMS_KeyUp
        AddHandler Me.txt_To.TextChanged, AddressOf Me.txt_To_TextChanged
        Me.Name = "SendSMSForm"
        Me.Text = "Send message"
        Me.ClientSize = New Size(600, 450)
    End Sub
End Class
