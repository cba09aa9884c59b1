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

    Private Sub InitializeComponent()
        Me.NdPanel7 = New selmevio.ndWin32.ndPanel
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.rBtnvCalendarToiPhone = New System.Windows.Forms.RadioButton
        Me.rBtniPhoneTovCalendar = New System.Windows.Forms.RadioButton
        Me.NdBtnSync = New selmevio.ndWin32.ndPictureButton
        Me.btn_close = New selmevio.ndWin32.ndPictureButton
        Me.btn_minimize = New selmevio.ndWin32.ndPictureButton
        Me.NdPanel7.Name = "NdPanel7"
        Me.NdPanel7.Dock = DockStyle.Fill
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "Outlook to phone"
        Me.RadioButton1.Checked = True
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Text = "Phone to Outlook"
        Me.rBtnvCalendarToiPhone.Name = "rBtnvCalendarToiPhone"
        Me.rBtnvCalendarToiPhone.Text = "vCalendar file to phone"
        Me.rBtniPhoneTovCalendar.Name = "rBtniPhoneTovCalendar"
        Me.rBtniPhoneTovCalendar.Text = "Phone to vCalendar file"
        For Each rbt As RadioButton In New RadioButton() {Me.rBtniPhoneTovCalendar, Me.rBtnvCalendarToiPhone, Me.RadioButton2, Me.RadioButton1}
            rbt.Dock = DockStyle.Top
            Me.NdPanel7.Controls.Add(rbt)
        Next
        Me.NdBtnSync.Name = "NdBtnSync"
        Me.NdBtnSync.Text = "Sync"
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Text = "Close"
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.Text = "Minimize"
        Me.Controls.Add(Me.NdPanel7)
        For Each btn As Button In New Button() {Me.btn_minimize, Me.btn_close, Me.NdBtnSync}
            btn.Dock = DockStyle.Bottom
            Me.Controls.Add(btn)
        Next
        Me.Name = "SyncCalendarForm"
        Me.Text = "Sync calendar"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(260, 200)
    End Sub
End Class
