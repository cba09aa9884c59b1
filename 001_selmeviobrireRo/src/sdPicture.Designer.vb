<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sdPicture
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    Friend WithEvents picImage As System.Windows.Forms.PictureBox
    Friend WithEvents chkImage As System.Windows.Forms.CheckBox

End Class
