<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WhatIsNewForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents btn_exit As selmevio.ndWin32.ndPictureButton
    Friend WithEvents NdPanel1 As selmevio.ndWin32.ndPanel
    Friend WithEvents txt_Info As System.Windows.Forms.TextBox

    Private Sub InitializeComponent()
        Me.txt_Info = New TextBox With {.Multiline = True, .ReadOnly = True, .TabStop = False, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}
        Me.btn_exit = New ndWin32.ndPictureButton With {.Text = "Close", .Dock = DockStyle.Right}
        Me.NdPanel1 = New ndWin32.ndPanel With {.Dock = DockStyle.Bottom, .Height = 30}
        Me.NdPanel1.Controls.Add(Me.btn_exit)
        Me.Controls.AddRange(New Control() {Me.txt_Info, Me.NdPanel1})
        Me.Text = "What's new"
        Me.ClientSize = New Size(420, 300)
    End Sub
End Class
