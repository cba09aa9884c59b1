Imports selmevio.ndWin32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalendarForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents Calendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl_Alert2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Alert As System.Windows.Forms.Label
    Friend WithEvents txt_Note As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Note As System.Windows.Forms.Label
    Friend WithEvents pnl_bgr_lefttop As selmevio.ndWin32.ndPanel
    Friend WithEvents pnl_bgr_leftbottom As selmevio.ndWin32.ndPanel
    Friend WithEvents pnl_bgr As selmevio.ndWin32.ndPanel
    Private WithEvents btn_add As selmevio.ndWin32.ndPictureButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NdPanel1 As selmevio.ndWin32.ndPanel
    Friend WithEvents NdPanel4 As selmevio.ndWin32.ndPanel
    Friend WithEvents NdPanel3 As selmevio.ndWin32.ndPanel
    Friend WithEvents NdPanel2 As selmevio.ndWin32.ndPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Title As System.Windows.Forms.TextBox
    Friend WithEvents txt_Location As System.Windows.Forms.TextBox
    Friend WithEvents NdPanel5 As selmevio.ndWin32.ndPanel
    Friend WithEvents cbo_Repeat As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_Alert2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_Alert As System.Windows.Forms.ComboBox
    Friend WithEvents NdPanel6 As selmevio.ndWin32.ndPanel
    Friend WithEvents chk_NeverEndRepeat As selmevio.ndWin32.ndCheckBox
    Friend WithEvents chk_AllDay As selmevio.ndWin32.ndCheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents lblSingleProgress As System.Windows.Forms.Label
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar
    Private WithEvents btn_delete As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_savemodify As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_Month As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_List As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_Exit As selmevio.ndWin32.ndPictureButton
    Private WithEvents NdBtnSync As selmevio.ndWin32.ndPictureButton
    Friend WithEvents dtEnd As VBNullDatePicker
    Friend WithEvents dtStart As VBNullDatePicker
    Friend WithEvents txtStartTime As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtEndTime As System.Windows.Forms.MaskedTextBox
    Friend WithEvents dtRecurrenceEndDate As VBNullDatePicker
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
