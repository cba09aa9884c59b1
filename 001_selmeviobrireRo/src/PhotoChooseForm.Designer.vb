<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhotoChooseForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents btn_upload As selmevio.ndWin32.ndPictureButton
    Friend WithEvents btn_down As selmevio.ndWin32.ndPictureButton
End Class
