<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SyncCalendarForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents btn_close As selmevio.ndWin32.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.ndWin32.ndPictureButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents NdPanel7 As selmevio.ndWin32.ndPanel
    Friend WithEvents rBtnvCalendarToiPhone As System.Windows.Forms.RadioButton
    Friend WithEvents rBtniPhoneTovCalendar As System.Windows.Forms.RadioButton
    Private WithEvents NdBtnSync As selmevio.ndWin32.ndPictureButton
End Class
