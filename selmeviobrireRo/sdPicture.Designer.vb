<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sdPicture
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    Friend WithEvents picImage As System.Windows.Forms.PictureBox
    Friend WithEvents chkImage As System.Windows.Forms.CheckBox

    Private Sub InitializeComponent()
        Me.picImage = New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}
        Me.chkImage = New CheckBox With {.Dock = DockStyle.Bottom}
        Me.Controls.AddRange({Me.picImage, Me.chkImage})
        Me.Size = New Size(110, 120)
        AddHandler Me.Resize, AddressOf Me.sdPicture_Resize
    End Sub

End Class
