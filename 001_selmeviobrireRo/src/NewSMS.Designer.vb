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
        Dim pnlLinks As New FlowLayoutPanel
        Me.lbl_Title = New System.Windows.Forms.Label
        Me.txt_SMS = New System.Windows.Forms.TextBox
        Me.lbl_Status = New System.Windows.Forms.Label
        Me.lblReply = New System.Windows.Forms.LinkLabel
        Me.lblPre = New System.Windows.Forms.LinkLabel
        Me.lblNext = New System.Windows.Forms.LinkLabel
        Me.Timer = New System.Windows.Forms.Timer
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Dock = DockStyle.Top
        Me.txt_SMS.Name = "txt_SMS"
        Me.txt_SMS.Multiline = True
        Me.txt_SMS.ReadOnly = True
        Me.txt_SMS.Dock = DockStyle.Fill
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.AutoSize = True
        Me.lblPre.Name = "lblPre"
        Me.lblPre.Text = "<"
        Me.lblPre.AutoSize = True
        Me.lblNext.Name = "lblNext"
        Me.lblNext.Text = ">"
        Me.lblNext.AutoSize = True
        Me.lblReply.Name = "lblReply"
        Me.lblReply.Text = "Reply"
        Me.lblReply.AutoSize = True
        Me.Timer.Interval = 10000
        pnlLinks.Dock = DockStyle.Bottom
        pnlLinks.AutoSize = True
        pnlLinks.Controls.Add(Me.lblPre)
        pnlLinks.Controls.Add(Me.lbl_Status)
        pnlLinks.Controls.Add(Me.lblNext)
        pnlLinks.Controls.Add(Me.lblReply)
        Me.Controls.Add(Me.txt_SMS)
        Me.Controls.Add(Me.lbl_Title)
        Me.Controls.Add(pnlLinks)
        Me.Name = "NewSMS"
        Me.Text = "New message"
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.StartPosition = FormStartPosition.Manual
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.ClientSize = New Size(300, 160)
    End Sub

End Class
