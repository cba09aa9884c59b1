<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class NewSMS
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents txt_SMS As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Status As System.Windows.Forms.Label
    Friend WithEvents lblReply As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPre As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNext As System.Windows.Forms.LinkLabel
    Friend WithEvents Timer As System.Windows.Forms.Timer

End Class
