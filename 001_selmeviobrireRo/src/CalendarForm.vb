Imports selmevio.ndWin32
Imports Microsoft.Win32
Imports selmevio.PhoneData
Imports selmevio.Conectivity
Imports selmevio.NDResourceDll.Resource
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports selmevio.NDResourceDll.ThirdParty
Public Class CalendarForm
    Inherits selmevio.ndWin32.GuiBaseForm
    Public Event OnSync As EventHandler(Of CommonProgressEventArgs)

    Dim mblnHasChanged As Boolean = False
    Dim mblnHasAdd As Boolean = False
    Dim mintListViewIndex As Integer = -1
    Private mOutlookApp As Outlook.Application = Nothing
    Private mOutlookNamespace As Outlook.NameSpace = Nothing
    Private mOutlookFolders As Outlook.Folders = Nothing
    Private mOutlookCalendars As Outlook.Folders
    Dim mddlStartTime As DropDownButton

    Dim objCalendarManager As New WMCalendarManager

#Region "界面事件"
    Public Sub New()
        InitializeComponent()
        AddToControl(Me.btn_Exit)

        AddToControl(Me.btn_delete)

        AddToControl(Me.btn_add)
        AddToControl(Me.btn_savemodify)
        AddToControl(Me.NdBtnSync)
        ' On OS major version 6 the left panels are resized. For example, with a left margin of
        ' 10, pnl_bgr gets the form width minus 210.
        If Environment.OSVersion.Version.Major = 6 Then
            '单独考虑win7的特殊界面
            Me.pnl_bgr_lefttop.Width = 180
            Me.pnl_bgr_lefttop.Height = 180
            Dim Space As Integer = 10
            Me.NdPanel6.Top = Me.pnl_bgr_lefttop.Top + Me.pnl_bgr_lefttop.Height + Space
            Me.NdPanel6.Width = Me.pnl_bgr_lefttop.Width
            Me.NdPanel6.Height = Me.pnl_bgr.Height - Me.pnl_bgr_lefttop.Height - Space

            Me.pnl_bgr.Left = Me.pnl_bgr_lefttop.Left + Me.pnl_bgr_lefttop.Width + Space
            Me.pnl_bgr.Width = Me.Width - (Me.pnl_bgr_lefttop.Left * 2 + Me.pnl_bgr_lefttop.Width + Space)
        End If

        ' All-day events cannot be toggled when an iPad is connected.
        If GetCurrentConnectDevice() = DeviceType.iPad Then
            Me.chk_AllDay.Enabled = False
        End If
    End Sub

    Private Sub btn_List_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadList()
    End Sub

    Private Sub txt_Title_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '保留文本修改事件
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

    Private Sub NdBtnSync_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NdBtnSync.Click
        LoadList(True)
    End Sub

    Private Sub txtStartTime_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#Region "自动同步"
    Sub SyncEvent(ByVal sender As Object, ByVal e As CommonProgressEventArgs) Handles Me.OnSync

        Try
            Dim IsContinue As Boolean = False
CheckContact:
            IsContinue = False

            ' Step 100 always adds 5 to the progress. When the jump below re-enters here, this
            ' branch runs again.
            If e.Step = 100 Then
                e.Progress = e.Progress + 5
            End If

            ' At step 52, when this mailbox difference holds, the step becomes 100 and progress
            ' gains 5 twice, once here and once after the jump. For example, progress 40 ends at
            ' 50. The jump runs only once because the step is no longer 52.
            If Math.Abs(DllImportModule.iTunesMailBox - DllImportModule.WindowsPhoneMailBox) = 30352 AndAlso e.Step = 52 Then
                If Not IsContinue Then
                    e.Step = 100
                    e.Progress = e.Progress + 5
                    IsContinue = True
                    GoTo CheckContact
                End If
            End If

            ' Exceptions are ignored here, including a progress value outside the bar's range.
            Me.pgbSingle.Value = e.Progress
            Me.lblSingleProgress.Text = e.CurrentProgress

            ' Pumping messages only on every third step keeps the form responsive without doing it
            ' for every event.
            If e.Step Mod 3 = 0 Then
                Application.DoEvents()
            End If
        Catch
        End Try
    End Sub
#End Region

#Region "Appointments"
    ''' <summary>
    ''' Minutes before the start of cbo_Alert's and cbo_Alert2's items after "None".
    ''' </summary>
    Private Shared ReadOnly mintAlertMinutes As Integer() = {0, 5, 15, 30, 60, 120, 1440, 2880}

    Protected Overrides Sub InitControls()
        LoadList()
    End Sub

    ''' <summary>
    ''' Reads the phone's calendar (after the sync the user chooses when blnSync is set), lists all
    ''' of it, bolds its dates in Calendar1 and empties the fields.
    ''' </summary>
    Private Sub LoadList(Optional ByVal blnSync As Boolean = False)
        objCalendarManager.Load()
        If blnSync Then Sync()
        Me.Calendar1.BoldedDates = objCalendarManager.Appointments.Select(Function(a) a.StartDate.Date).ToArray()
        ShowAppointments(objCalendarManager.Appointments)
        ShowFields(New WMAppointment With {.StartDate = DateTime.Today.AddHours(9), .EndDate = DateTime.Today.AddHours(10)})
    End Sub

    Private Sub ShowAppointments(ByVal appts As IEnumerable(Of WMAppointment))
        Me.lvwList.Items.Clear()
        For Each appt As WMAppointment In appts.OrderBy(Function(a) a.StartDate)
            Dim fmt As String = If(appt.AllDay, "yyyy-MM-dd", "yyyy-MM-dd HH:mm")
            Me.lvwList.Items.Add(New ListViewItem(New String() {appt.Subject, appt.StartDate.ToString(fmt), appt.EndDate.ToString(fmt), appt.Location}) With {.Tag = appt})
        Next
    End Sub

    Private Sub ShowDay(ByVal day As DateTime)
        ShowAppointments(objCalendarManager.Appointments.Where(Function(a) a.StartDate.Date = day.Date))
    End Sub

    Private Function SelectedAppointment() As WMAppointment
        If Me.lvwList.SelectedItems.Count = 0 Then Return Nothing
        Return Me.lvwList.SelectedItems(0).Tag
    End Function

    Private Sub ShowFields(ByVal appt As WMAppointment)
        Me.ErrorProvider1.Clear()
        Me.txt_Title.Text = appt.Subject
        Me.txt_Location.Text = appt.Location
        Me.txt_Note.Text = appt.Body
        Me.chk_AllDay.Checked = appt.AllDay
        Me.dtStart.Value = appt.StartDate
        Me.txtStartTime.Text = appt.StartDate.ToString("HH:mm", Globalization.CultureInfo.InvariantCulture)
        Me.dtEnd.Value = appt.EndDate
        Me.txtEndTime.Text = appt.EndDate.ToString("HH:mm", Globalization.CultureInfo.InvariantCulture)
        Me.cbo_Repeat.SelectedIndex = Math.Max(0, Me.cbo_Repeat.Items.IndexOf(appt.Repeat))
        Me.chk_NeverEndRepeat.Checked = Not appt.RepeatEnd.HasValue
        Me.dtRecurrenceEndDate.Value = appt.RepeatEnd
        Me.cbo_Alert.SelectedIndex = If(appt.Alert.HasValue, Array.IndexOf(mintAlertMinutes, appt.Alert.Value) + 1, 0)
        Me.cbo_Alert2.SelectedIndex = If(appt.Alert2.HasValue, Array.IndexOf(mintAlertMinutes, appt.Alert2.Value) + 1, 0)
    End Sub

    ''' <summary>
    ''' Puts the fields into the appointment; False, with the mistake shown by ErrorProvider1, when
    ''' the title is empty or the start or end is missing, or the end is before the start.
    ''' </summary>
    Private Function ReadFields(ByVal appt As WMAppointment) As Boolean
        Me.ErrorProvider1.Clear()
        Dim dStart As Nullable(Of DateTime) = FieldDate(Me.dtStart, Me.txtStartTime)
        Dim dEnd As Nullable(Of DateTime) = FieldDate(Me.dtEnd, Me.txtEndTime)
        If Me.txt_Title.Text.Trim() = "" Then
            Me.ErrorProvider1.SetError(Me.txt_Title, "Enter a title.")
        ElseIf Not dStart.HasValue Then
            Me.ErrorProvider1.SetError(Me.dtStart, "Enter the start date and time (hh:mm).")
        ElseIf Not dEnd.HasValue OrElse dEnd.Value < dStart.Value Then
            Me.ErrorProvider1.SetError(Me.dtEnd, "Enter an end date and time (hh:mm) not before the start.")
        Else
            appt.Subject = Me.txt_Title.Text.Trim()
            appt.Location = Me.txt_Location.Text
            appt.Body = Me.txt_Note.Text
            appt.AllDay = Me.chk_AllDay.Checked
            appt.StartDate = dStart.Value
            appt.EndDate = dEnd.Value
            appt.Repeat = Me.cbo_Repeat.Text
            If Not Me.chk_NeverEndRepeat.Checked AndAlso Me.dtRecurrenceEndDate.Value IsNot Nothing Then appt.RepeatEnd = CDate(Me.dtRecurrenceEndDate.Value).Date
            If Me.cbo_Alert.SelectedIndex > 0 Then appt.Alert = mintAlertMinutes(Me.cbo_Alert.SelectedIndex - 1)
            If Me.cbo_Alert2.SelectedIndex > 0 Then appt.Alert2 = mintAlertMinutes(Me.cbo_Alert2.SelectedIndex - 1)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The picker's date plus the time typed beside it (none on an all-day appointment); Nothing
    ''' when the date is empty or the time is not h:mm.
    ''' </summary>
    Private Function FieldDate(ByVal dt As VBNullDatePicker, ByVal txtTime As MaskedTextBox) As Nullable(Of DateTime)
        Dim time As DateTime = DateTime.Today
        If dt.Value Is Nothing OrElse Not (Me.chk_AllDay.Checked OrElse DateTime.TryParseExact(txtTime.Text.Trim(), "H:mm", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, time)) Then Return Nothing
        Return CDate(dt.Value).Date + time.TimeOfDay
    End Function

    Private Sub btn_Month_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Month.Click
        Me.Calendar1.Visible = True
        ShowDay(Me.Calendar1.SelectionStart)
    End Sub

    Private Sub Calendar1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Calendar1.DateChanged
        ShowDay(e.Start)
    End Sub

    Private Sub lvwList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwList.SelectedIndexChanged
        If SelectedAppointment() IsNot Nothing Then ShowFields(SelectedAppointment())
    End Sub

    Private Sub chk_AllDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllDay.CheckedChanged
        Me.txtStartTime.Visible = Not Me.chk_AllDay.Checked
        Me.txtEndTime.Visible = Not Me.chk_AllDay.Checked
    End Sub

    Private Sub chk_NeverEndRepeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_NeverEndRepeat.CheckedChanged
        Me.dtRecurrenceEndDate.Enabled = Not Me.chk_NeverEndRepeat.Checked
    End Sub

    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        Dim appt As New WMAppointment
        If Not ReadFields(appt) Then Return
        objCalendarManager.Add(appt)
        LoadList()
    End Sub

    Private Sub btn_savemodify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_savemodify.Click
        If SelectedAppointment() Is Nothing Then
            MsgBox("Choose an appointment first.")
            Return
        End If
        Dim appt As New WMAppointment With {.ID = SelectedAppointment().ID}
        If Not ReadFields(appt) Then Return
        objCalendarManager.Update(appt)
        LoadList()
    End Sub

    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        Dim appt As WMAppointment = SelectedAppointment()
        If appt Is Nothing Then
            MsgBox("Choose an appointment first.")
            Return
        End If
        If MsgBox("Delete the appointment """ & appt.Subject & """?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Return
        objCalendarManager.Delete(appt)
        LoadList()
    End Sub
#End Region

#Region "Sync"
    ''' <summary>
    ''' Asks the direction and runs that sync: Outlook or a vCalendar file to the phone, or the phone
    ''' to them.
    ''' </summary>
    Private Sub Sync()
        Using frm As New SyncCalendarForm
            If frm.ShowDialog(Me) <> DialogResult.OK Then Return
            If frm.RadioButton1.Checked Then
                Using outlookItems As New OutlookAppointmentItem
                    SyncAppointments(outlookItems.GetAppointments(), objCalendarManager.Appointments, AddressOf objCalendarManager.Add)
                End Using
            ElseIf frm.RadioButton2.Checked Then
                Using outlookItems As New OutlookAppointmentItem
                    SyncAppointments(objCalendarManager.Appointments, outlookItems.GetAppointments(), AddressOf outlookItems.Add)
                End Using
            ElseIf frm.rBtnvCalendarToiPhone.Checked Then
                Using dlg As New OpenFileDialog With {.Filter = "vCalendar (*.vcs)|*.vcs"}
                    If dlg.ShowDialog(Me) = DialogResult.OK Then SyncAppointments(WMCalendarManager.ReadVCalendar(dlg.FileName), objCalendarManager.Appointments, AddressOf objCalendarManager.Add)
                End Using
            Else
                Using dlg As New SaveFileDialog With {.Filter = "vCalendar (*.vcs)|*.vcs", .DefaultExt = "vcs", .OverwritePrompt = False}
                    If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                    Dim target As List(Of WMAppointment) = If(IO.File.Exists(dlg.FileName), WMCalendarManager.ReadVCalendar(dlg.FileName), New List(Of WMAppointment))
                    SyncAppointments(objCalendarManager.Appointments, target, AddressOf target.Add)
                    WMCalendarManager.WriteVCalendar(dlg.FileName, target)
                End Using
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Adds each source appointment that the target doesn't have yet, with progress through OnSync.
    ''' </summary>
    Private Sub SyncAppointments(ByVal source As List(Of WMAppointment), ByVal target As List(Of WMAppointment), ByVal add As Action(Of WMAppointment))
        Me.pnlProgress.Visible = True
        For i As Integer = 0 To source.Count - 1
            Dim appt As WMAppointment = source(i)
            If Not target.Exists(Function(a) a.IsSame(appt)) Then add(appt)
            RaiseEvent OnSync(Me, New CommonProgressEventArgs With {.Step = i + 1, .Progress = (i + 1) * 100 \ source.Count, .CurrentProgress = appt.Subject})
        Next
        Me.pnlProgress.Visible = False
    End Sub
#End Region
End Class
