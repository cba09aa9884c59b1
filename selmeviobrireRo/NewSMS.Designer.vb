<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class NewSMS
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents txt_SMS As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Status As System.Windows.Forms.Label
    Friend WithEvents lblReply As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPre As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNext As System.Windows.Forms.LinkLabel
    Friend WithEvents Timer As System.Windows.Forms.Timer

    Private Sub InitializeComponent()
        Dim pnlLinks As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True}
        Me.lbl_Title = New Label With {.Dock = DockStyle.Top}
        Me.txt_SMS = New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill}
        Me.lbl_Status = New Label With {.AutoSize = True}
        Me.lblReply = New LinkLabel With {.Text = "Reply", .AutoSize = True}
        Me.lblPre = New LinkLabel With {.Text = "<", .AutoSize = True}
        Me.lblNext = New LinkLabel With {.Text = ">", .AutoSize = True}
        Me.Timer = New System.Windows.Forms.Timer With {.Interval = 10000}
        pnlLinks.Controls.AddRange({lblPre, lbl_Status, lblNext, lblReply})
        Me.Controls.AddRange(New Control() {txt_SMS, lbl_Title, pnlLinks})
        Me.Text = "New message"
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.StartPosition = FormStartPosition.Manual
        Me.TopMost = True
        Me.ClientSize = New Size(300, 160)
    End Sub
End Class
