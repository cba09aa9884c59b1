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
        Me.Calendar1 = New System.Windows.Forms.MonthCalendar
        Me.lvwList = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbl_Alert = New System.Windows.Forms.Label
        Me.lbl_Alert2 = New System.Windows.Forms.Label
        Me.lbl_Note = New System.Windows.Forms.Label
        Me.txt_Note = New System.Windows.Forms.TextBox
        Me.txt_Title = New System.Windows.Forms.TextBox
        Me.txt_Location = New System.Windows.Forms.TextBox
        Me.pnl_bgr_lefttop = New selmevio.ndWin32.ndPanel
        Me.pnl_bgr_leftbottom = New selmevio.ndWin32.ndPanel
        Me.pnl_bgr = New selmevio.ndWin32.ndPanel
        Me.NdPanel1 = New selmevio.ndWin32.ndPanel
        Me.NdPanel2 = New selmevio.ndWin32.ndPanel
        Me.NdPanel3 = New selmevio.ndWin32.ndPanel
        Me.NdPanel4 = New selmevio.ndWin32.ndPanel
        Me.NdPanel5 = New selmevio.ndWin32.ndPanel
        Me.NdPanel6 = New selmevio.ndWin32.ndPanel
        Me.cbo_Repeat = New System.Windows.Forms.ComboBox
        Me.cbo_Alert = New System.Windows.Forms.ComboBox
        Me.cbo_Alert2 = New System.Windows.Forms.ComboBox
        Me.chk_NeverEndRepeat = New selmevio.ndWin32.ndCheckBox
        Me.chk_AllDay = New selmevio.ndWin32.ndCheckBox
        Me.pnlProgress = New System.Windows.Forms.Panel
        Me.lblSingleProgress = New System.Windows.Forms.Label
        Me.pgbSingle = New System.Windows.Forms.ProgressBar
        Me.btn_add = New selmevio.ndWin32.ndPictureButton
        Me.btn_delete = New selmevio.ndWin32.ndPictureButton
        Me.btn_savemodify = New selmevio.ndWin32.ndPictureButton
        Me.btn_Month = New selmevio.ndWin32.ndPictureButton
        Me.btn_List = New selmevio.ndWin32.ndPictureButton
        Me.btn_Exit = New selmevio.ndWin32.ndPictureButton
        Me.NdBtnSync = New selmevio.ndWin32.ndPictureButton
        Me.dtStart = New VBNullDatePicker
        Me.dtEnd = New VBNullDatePicker
        Me.dtRecurrenceEndDate = New VBNullDatePicker
        Me.txtStartTime = New System.Windows.Forms.MaskedTextBox
        Me.txtEndTime = New System.Windows.Forms.MaskedTextBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.Calendar1.Name = "Calendar1"
        Me.lvwList.Name = "lvwList"
        Me.Label1.Name = "Label1"
        Me.Label2.Name = "Label2"
        Me.Label3.Name = "Label3"
        Me.Label4.Name = "Label4"
        Me.Label5.Name = "Label5"
        Me.Label6.Name = "Label6"
        Me.Label7.Name = "Label7"
        Me.lbl_Alert.Name = "lbl_Alert"
        Me.lbl_Alert2.Name = "lbl_Alert2"
        Me.lbl_Note.Name = "lbl_Note"
        Me.txt_Note.Name = "txt_Note"
        Me.txt_Title.Name = "txt_Title"
        Me.txt_Location.Name = "txt_Location"
        Me.pnl_bgr_lefttop.Name = "pnl_bgr_lefttop"
        Me.pnl_bgr_leftbottom.Name = "pnl_bgr_leftbottom"
        Me.pnl_bgr.Name = "pnl_bgr"
        Me.NdPanel1.Name = "NdPanel1"
        Me.NdPanel2.Name = "NdPanel2"
        Me.NdPanel3.Name = "NdPanel3"
        Me.NdPanel4.Name = "NdPanel4"
        Me.NdPanel5.Name = "NdPanel5"
        Me.NdPanel6.Name = "NdPanel6"
        Me.cbo_Repeat.Name = "cbo_Repeat"
        Me.cbo_Alert.Name = "cbo_Alert"
        Me.cbo_Alert2.Name = "cbo_Alert2"
        Me.chk_NeverEndRepeat.Name = "chk_NeverEndRepeat"
        Me.chk_AllDay.Name = "chk_AllDay"
        Me.pnlProgress.Name = "pnlProgress"
        Me.lblSingleProgress.Name = "lblSingleProgress"
        Me.pgbSingle.Name = "pgbSingle"
        Me.btn_add.Name = "btn_add"
        Me.btn_delete.Name = "btn_delete"
        Me.btn_savemodify.Name = "btn_savemodify"
        Me.btn_Month.Name = "btn_Month"
        Me.btn_List.Name = "btn_List"
        Me.btn_Exit.Name = "btn_Exit"
        Me.NdBtnSync.Name = "NdBtnSync"
        Me.dtStart.Name = "dtStart"
        Me.dtEnd.Name = "dtEnd"
        Me.dtRecurrenceEndDate.Name = "dtRecurrenceEndDate"
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtEndTime.Name = "txtEndTime"
        '
        ' Texts
        '
        Me.Label1.Text = "Title"
        Me.Label2.Text = "Location"
        Me.Label3.Text = "Start"
        Me.Label4.Text = "End"
        Me.Label5.Text = "Repeat"
        Me.Label6.Text = "until"
        Me.Label7.Text = "Appointments"
        Me.lbl_Alert.Text = "Alert"
        Me.lbl_Alert2.Text = "Second alert"
        Me.lbl_Note.Text = "Note"
        Me.chk_AllDay.Text = "All day"
        Me.chk_NeverEndRepeat.Text = "Never ends"
        Me.btn_List.Text = "List"
        Me.btn_Month.Text = "Month"
        Me.NdBtnSync.Text = "Sync"
        Me.btn_add.Text = "Add"
        Me.btn_savemodify.Text = "Save"
        Me.btn_delete.Text = "Delete"
        Me.btn_Exit.Text = "Close"
        Me.lvwList.View = View.Details
        Me.lvwList.FullRowSelect = True
        Me.lvwList.HideSelection = False
        Me.lvwList.MultiSelect = False
        Me.lvwList.Columns.Add("Title", 200)
        Me.lvwList.Columns.Add("Start", 130)
        Me.lvwList.Columns.Add("End", 130)
        Me.lvwList.Columns.Add("Location", 150)
        Me.cbo_Repeat.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cbo_Repeat.Items.AddRange(New Object() {"None", "Daily", "Weekly", "Biweekly", "Monthly", "Yearly"})
        For Each cbo As ComboBox In New ComboBox() {Me.cbo_Alert, Me.cbo_Alert2}
            cbo.DropDownStyle = ComboBoxStyle.DropDownList
            cbo.Items.AddRange(New Object() {"None", "At the start", "5 minutes before", "15 minutes before", "30 minutes before", "1 hour before", "2 hours before", "1 day before", "2 days before"})
        Next
        Me.txt_Note.Multiline = True
        Me.txt_Note.Height = 60
        For Each dt As VBNullDatePicker In New VBNullDatePicker() {Me.dtStart, Me.dtEnd, Me.dtRecurrenceEndDate}
            dt.Format = DateTimePickerFormat.Short
            dt.Width = 110
        Next
        Me.txtStartTime.Width = 50
        Me.txtEndTime.Width = 50
        Me.pgbSingle.Maximum = 100
        '
        ' Placement: each row's controls from right to left, as Dock places the last one first
        '
        Me.txt_Title.Dock = DockStyle.Fill
        Me.txt_Location.Dock = DockStyle.Fill
        Me.NdPanel1.Controls.AddRange(New Control() {Me.txt_Title, Me.Label1})
        Me.NdPanel2.Controls.AddRange(New Control() {Me.txt_Location, Me.Label2})
        Me.NdPanel3.Controls.AddRange(New Control() {Me.chk_AllDay, Me.txtEndTime, Me.dtEnd, Me.Label4, Me.txtStartTime, Me.dtStart, Me.Label3})
        Me.NdPanel4.Controls.AddRange(New Control() {Me.chk_NeverEndRepeat, Me.dtRecurrenceEndDate, Me.Label6, Me.cbo_Repeat, Me.Label5})
        Me.NdPanel5.Controls.AddRange(New Control() {Me.cbo_Alert2, Me.lbl_Alert2, Me.cbo_Alert, Me.lbl_Alert})
        Me.pnl_bgr_leftbottom.Controls.AddRange(New Control() {Me.btn_Exit, Me.btn_delete, Me.btn_savemodify, Me.btn_add})
        For Each row As Control In New Control() {Me.NdPanel1, Me.NdPanel2, Me.NdPanel3, Me.NdPanel4, Me.NdPanel5, Me.pnl_bgr_leftbottom}
            row.Dock = DockStyle.Bottom
            row.Height = 26
            For Each ctl As Control In row.Controls
                If ctl.Dock = DockStyle.None Then ctl.Dock = DockStyle.Left
                If TypeOf ctl Is Label OrElse TypeOf ctl Is CheckBox Then ctl.AutoSize = True
            Next
        Next
        Me.lvwList.Dock = DockStyle.Fill
        Me.Label7.Dock = DockStyle.Top
        Me.lbl_Note.Dock = DockStyle.Bottom
        Me.txt_Note.Dock = DockStyle.Bottom
        Me.pnl_bgr.Dock = DockStyle.Fill
        Me.pnl_bgr.Controls.AddRange(New Control() {Me.lvwList, Me.Label7, Me.NdPanel1, Me.NdPanel2, Me.NdPanel3, Me.NdPanel4, Me.NdPanel5, Me.lbl_Note, Me.txt_Note})
        Me.Calendar1.Dock = DockStyle.Top
        Me.Calendar1.Visible = False
        Me.NdPanel6.Dock = DockStyle.Fill
        For Each btn As Button In New Button() {Me.NdBtnSync, Me.btn_Month, Me.btn_List}
            btn.Dock = DockStyle.Top
            Me.NdPanel6.Controls.Add(btn)
        Next
        Me.pnl_bgr_lefttop.Dock = DockStyle.Left
        Me.pnl_bgr_lefttop.Width = 200
        Me.pnl_bgr_lefttop.Controls.AddRange(New Control() {Me.NdPanel6, Me.Calendar1})
        Me.pgbSingle.Dock = DockStyle.Fill
        Me.lblSingleProgress.Dock = DockStyle.Left
        Me.lblSingleProgress.Width = 200
        Me.pnlProgress.Controls.AddRange(New Control() {Me.pgbSingle, Me.lblSingleProgress})
        Me.pnlProgress.Dock = DockStyle.Bottom
        Me.pnlProgress.Height = 24
        Me.pnlProgress.Visible = False
        Me.Controls.AddRange(New Control() {Me.pnl_bgr, Me.pnl_bgr_lefttop, Me.pnlProgress, Me.pnl_bgr_leftbottom})
        AddHandler Me.btn_List.Click, AddressOf btn_List_Click
        AddHandler Me.txt_Title.TextChanged, AddressOf txt_Title_TextChanged
        AddHandler Me.txtStartTime.Leave, AddressOf txtStartTime_Leave
        Me.Name = "CalendarForm"
        Me.Text = "Calendar"
        Me.ClientSize = New Size(820, 560)
    End Sub
End Class
