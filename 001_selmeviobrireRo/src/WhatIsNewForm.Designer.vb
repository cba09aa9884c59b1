<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WhatIsNewForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents btn_exit As selmevio.ndWin32.ndPictureButton
    Friend WithEvents NdPanel1 As selmevio.ndWin32.ndPanel
    Friend WithEvents txt_Info As System.Windows.Forms.TextBox
End Class
