<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WhatIsNewForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents btn_exit As selmevio.ndWin32.ndPictureButton
    Friend WithEvents NdPanel1 As selmevio.ndWin32.ndPanel
    Friend WithEvents txt_Info As System.Windows.Forms.TextBox

    Private Sub InitializeComponent()
        Me.txt_Info = New System.Windows.Forms.TextBox
        Me.NdPanel1 = New selmevio.ndWin32.ndPanel
        Me.btn_exit = New selmevio.ndWin32.ndPictureButton
        '
        Me.txt_Info.Name = "txt_Info"
        Me.txt_Info.Multiline = True
        Me.txt_Info.ReadOnly = True
        Me.txt_Info.TabStop = False
        Me.txt_Info.ScrollBars = ScrollBars.Vertical
        Me.txt_Info.Dock = DockStyle.Fill
        '
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Text = "Close"
        Me.btn_exit.Dock = DockStyle.Right
        Me.NdPanel1.Name = "NdPanel1"
        Me.NdPanel1.Dock = DockStyle.Bottom
        Me.NdPanel1.Height = 30
        Me.NdPanel1.Controls.Add(Me.btn_exit)
        '
        Me.Controls.Add(Me.txt_Info)
        Me.Controls.Add(Me.NdPanel1)
        Me.Name = "WhatIsNewForm"
        Me.Text = "What's new"
        Me.ClientSize = New Size(420, 300)
    End Sub
End Class
