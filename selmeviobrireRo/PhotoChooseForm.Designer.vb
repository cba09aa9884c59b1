<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhotoChooseForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents btn_upload As selmevio.ndWin32.ndPictureButton
    Friend WithEvents btn_down As selmevio.ndWin32.ndPictureButton

    Private Sub InitializeComponent()
        Me.btn_upload = New ndWin32.ndPictureButton With {.Text = "Upload photos from the PC to the phone", .Dock = DockStyle.Top, .Height = 40}
        Me.btn_down = New ndWin32.ndPictureButton With {.Text = "Download photos from the phone to the PC", .Dock = DockStyle.Top, .Height = 40}
        Me.Controls.AddRange({Me.btn_down, Me.btn_upload})
        Me.Text = "Photos"
        Me.ClientSize = New Size(320, 80)
    End Sub
End Class
