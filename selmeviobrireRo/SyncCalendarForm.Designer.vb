<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SyncCalendarForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents btn_close As selmevio.ndWin32.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.ndWin32.ndPictureButton
    Friend WithEvents rBtnOutlookToiPhone As System.Windows.Forms.RadioButton
    Friend WithEvents rBtniPhoneToOutlook As System.Windows.Forms.RadioButton
    Friend WithEvents NdPanel7 As selmevio.ndWin32.ndPanel
    Friend WithEvents rBtnvCalendarToiPhone As System.Windows.Forms.RadioButton
    Friend WithEvents rBtniPhoneTovCalendar As System.Windows.Forms.RadioButton
    Private WithEvents NdBtnSync As selmevio.ndWin32.ndPictureButton

    Private Sub InitializeComponent()
        Me.NdPanel7 = New ndWin32.ndPanel With {.Dock = DockStyle.Fill}
        Me.rBtnOutlookToiPhone = New RadioButton With {.Text = "Outlook to phone", .Checked = True, .Dock = DockStyle.Top}
        Me.rBtniPhoneToOutlook = New RadioButton With {.Text = "Phone to Outlook", .Dock = DockStyle.Top}
        Me.rBtnvCalendarToiPhone = New RadioButton With {.Text = "vCalendar file to phone", .Dock = DockStyle.Top}
        Me.rBtniPhoneTovCalendar = New RadioButton With {.Text = "Phone to vCalendar file", .Dock = DockStyle.Top}
        Me.NdPanel7.Controls.AddRange({rBtniPhoneTovCalendar, rBtnvCalendarToiPhone, rBtniPhoneToOutlook, rBtnOutlookToiPhone})
        Me.NdBtnSync = New ndWin32.ndPictureButton With {.Text = "Sync", .Dock = DockStyle.Bottom}
        Me.btn_close = New ndWin32.ndPictureButton With {.Text = "Close", .Dock = DockStyle.Bottom}
        Me.btn_minimize = New ndWin32.ndPictureButton With {.Text = "Minimize", .Dock = DockStyle.Bottom}
        Me.Controls.AddRange(New Control() {NdPanel7, btn_minimize, btn_close, NdBtnSync})
        Me.Text = "Sync calendar"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(260, 200)
    End Sub
End Class
