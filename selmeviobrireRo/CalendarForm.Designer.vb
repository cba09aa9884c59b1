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

    Private Sub InitializeComponent()
        Me.Calendar1 = New MonthCalendar With {.Dock = DockStyle.Top, .Visible = False}
        Me.lvwList = New ListView With {.View = View.Details, .FullRowSelect = True, .HideSelection = False, .MultiSelect = False, .Dock = DockStyle.Fill}
        For Each c As String In {"Title", "Start", "End", "Location"}
            Me.lvwList.Columns.Add(c, 150)
        Next
        Me.Label1 = New Label With {.Text = "Title"}
        Me.Label2 = New Label With {.Text = "Location"}
        Me.Label3 = New Label With {.Text = "Start"}
        Me.Label4 = New Label With {.Text = "End"}
        Me.Label5 = New Label With {.Text = "Repeat"}
        Me.Label6 = New Label With {.Text = "until"}
        Me.Label7 = New Label With {.Text = "Appointments", .Dock = DockStyle.Top}
        Me.lbl_Alert = New Label With {.Text = "Alert"}
        Me.lbl_Alert2 = New Label With {.Text = "Second alert"}
        Me.lbl_Note = New Label With {.Text = "Note", .Dock = DockStyle.Bottom}
        Me.txt_Note = New TextBox With {.Multiline = True, .Height = 60, .Dock = DockStyle.Bottom}
        Me.txt_Title = New TextBox With {.Dock = DockStyle.Fill}
        Me.txt_Location = New TextBox With {.Dock = DockStyle.Fill}
        Me.pnl_bgr_lefttop = New ndPanel With {.Dock = DockStyle.Left, .Width = 200}
        Me.pnl_bgr_leftbottom = New ndPanel
        Me.pnl_bgr = New ndPanel With {.Dock = DockStyle.Fill}
        Me.NdPanel1 = New ndPanel
        Me.NdPanel2 = New ndPanel
        Me.NdPanel3 = New ndPanel
        Me.NdPanel4 = New ndPanel
        Me.NdPanel5 = New ndPanel
        Me.NdPanel6 = New ndPanel With {.Dock = DockStyle.Fill}
        Me.cbo_Repeat = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Me.cbo_Repeat.Items.AddRange({"None", "Daily", "Weekly", "Biweekly", "Monthly", "Yearly"})
        Me.cbo_Alert = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Me.cbo_Alert2 = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        For Each cbo As ComboBox In {cbo_Alert, cbo_Alert2}
            cbo.Items.AddRange({"None", "At the start", "5 minutes before", "15 minutes before", "30 minutes before", "1 hour before", "2 hours before", "1 day before", "2 days before"})
        Next
        Me.chk_NeverEndRepeat = New ndCheckBox With {.Text = "Never ends"}
        Me.chk_AllDay = New ndCheckBox With {.Text = "All day"}
        Me.pgbSingle = New ProgressBar With {.Dock = DockStyle.Fill}
        Me.lblSingleProgress = New Label With {.Dock = DockStyle.Left, .Width = 200}
        Me.pnlProgress = New Panel With {.Dock = DockStyle.Bottom, .Height = 24, .Visible = False}
        Me.btn_add = New ndPictureButton With {.Text = "Add"}
        Me.btn_delete = New ndPictureButton With {.Text = "Delete"}
        Me.btn_savemodify = New ndPictureButton With {.Text = "Save"}
        Me.btn_Month = New ndPictureButton With {.Text = "Month", .Dock = DockStyle.Top}
        Me.btn_List = New ndPictureButton With {.Text = "List", .Dock = DockStyle.Top}
        Me.btn_Exit = New ndPictureButton With {.Text = "Close"}
        Me.NdBtnSync = New ndPictureButton With {.Text = "Sync", .Dock = DockStyle.Top}
        Me.dtStart = New VBNullDatePicker With {.Format = DateTimePickerFormat.Short, .Width = 110}
        Me.dtEnd = New VBNullDatePicker With {.Format = DateTimePickerFormat.Short, .Width = 110}
        Me.dtRecurrenceEndDate = New VBNullDatePicker With {.Format = DateTimePickerFormat.Short, .Width = 110}
        Me.txtStartTime = New MaskedTextBox With {.Width = 50}
        Me.txtEndTime = New MaskedTextBox With {.Width = 50}
        Me.ErrorProvider1 = New ErrorProvider
        ' Rows from right to left: Dock places the last first
        Me.NdPanel1.Controls.AddRange(New Control() {txt_Title, Label1})
        Me.NdPanel1.Padding = New Padding(0, 0, 20, 0)
        Me.NdPanel2.Controls.AddRange(New Control() {txt_Location, Label2})
        Me.NdPanel3.Controls.AddRange(New Control() {chk_AllDay, txtEndTime, dtEnd, Label4, txtStartTime, dtStart, Label3})
        Me.NdPanel4.Controls.AddRange(New Control() {chk_NeverEndRepeat, dtRecurrenceEndDate, Label6, cbo_Repeat, Label5})
        Me.NdPanel5.Controls.AddRange(New Control() {cbo_Alert2, lbl_Alert2, cbo_Alert, lbl_Alert})
        Me.pnl_bgr_leftbottom.Controls.AddRange({btn_Exit, btn_delete, btn_savemodify, btn_add})
        For Each row As Control In {NdPanel1, NdPanel2, NdPanel3, NdPanel4, NdPanel5, pnl_bgr_leftbottom}
            row.Dock = DockStyle.Bottom
            row.Height = 26
            For Each ctl As Control In row.Controls
                If ctl.Dock = DockStyle.None Then ctl.Dock = DockStyle.Left
                If TypeOf ctl Is Label OrElse TypeOf ctl Is CheckBox Then ctl.AutoSize = True
            Next
        Next
        Me.pnl_bgr.Controls.AddRange(New Control() {lvwList, Label7, NdPanel1, NdPanel2, NdPanel3, NdPanel4, NdPanel5, lbl_Note, txt_Note})
        Me.NdPanel6.Controls.AddRange({NdBtnSync, btn_Month, btn_List})
        Me.pnl_bgr_lefttop.Controls.AddRange(New Control() {NdPanel6, Calendar1})
        Me.pnlProgress.Controls.AddRange(New Control() {pgbSingle, lblSingleProgress})
        Me.Controls.AddRange({pnl_bgr, pnl_bgr_lefttop, pnlProgress, pnl_bgr_leftbottom})
        AddHandler Me.btn_List.Click, AddressOf btn_List_Click
        AddHandler Me.txt_Title.TextChanged, AddressOf txt_Title_TextChanged
        AddHandler Me.txtStartTime.Leave, AddressOf txtStartTime_Leave
        Me.Text = "Calendar"
        Me.ClientSize = New Size(820, 560)
    End Sub
End Class
