Imports selmevio.ndWin32
Imports Microsoft.Win32
Imports selmevio.PhoneData
Imports selmevio.Conectivity
Imports selmevio.NDResourceDll.Resource
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports selmevio.NDResourceDll.ThirdParty
Public Class CalendarForm
    Inherits selmevio.ndWin32.GuiBaseForm
    ''' <summary>
    ''' Raised by SyncAppointments once per item and handled in the same form by SyncEvent. Each
    ''' raise runs synchronously inside the sync loop.
    ''' </summary>
    Public Event OnSync As EventHandler(Of CommonProgressEventArgs)

    Dim mblnHasChanged As Boolean = False
    Dim mblnHasAdd As Boolean = False
    Dim mintListViewIndex As Integer = -1
    Private mOutlookApp As Outlook.Application = Nothing
    Private mOutlookNamespace As Outlook.NameSpace = Nothing
    Private mOutlookFolders As Outlook.Folders = Nothing
    Private mOutlookCalendars As Outlook.Folders
    Dim mddlStartTime As DropDownButton

    ''' <summary>
    ''' Holds the phone's appointments. Every Add, Update or Delete made here is followed by
    ''' LoadList, which calls Load again.
    ''' </summary>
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
            ' SyncAppointments puts each appointment's subject in CurrentProgress.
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

    ''' <summary>cbo_Alert's choices in minutes.</summary>
    Private Shared ReadOnly mintAlertMinutes As Integer?() = {Nothing, 0, 5, 15, 30, 60, 120, 1440, 2880}

    Protected Overrides Sub InitControls()
        ' LoadList fills both the list and the calendar, so the form shows the phone's data once
        ' its controls are set up.
        LoadList()
    End Sub

    Private Sub LoadList(Optional ByVal blnSync As Boolean = False)
        ' The order matters: the phone is loaded first, then the optional sync runs, and only then
        ' are the bold dates and the list built.
        objCalendarManager.Load()
        If blnSync Then Sync()
        Calendar1.BoldedDates = objCalendarManager.Appointments.Select(Function(a) a.StartDate.Date).ToArray()
        ShowAppointments(objCalendarManager.Appointments)
        ' After every reload, the fields show a blank entry for today from 09:00 to 10:00.
        ' Rebuilding the list also clears the selection, so Save does nothing until a row is
        ' picked again.
        ShowFields(New WMAppointment With {.StartDate = Today.AddHours(9), .EndDate = Today.AddHours(10)})
    End Sub

    Private Sub ShowAppointments(ByVal appts As IEnumerable(Of WMAppointment))
        lvwList.Items.Clear()
        For Each appt As WMAppointment In appts.OrderBy(Function(a) a.StartDate)
            Dim fmt = If(appt.AllDay, "yyyy-MM-dd", "yyyy-MM-dd HH:mm")
            ' Times are hidden for all-day entries. Tag keeps the appointment object so that
            ' SelectedAppointment can return it.
            lvwList.Items.Add(New ListViewItem({appt.Subject, appt.StartDate.ToString(fmt), appt.EndDate.ToString(fmt), appt.Location}) With {.Tag = appt})
        Next
    End Sub

    Private Function SelectedAppointment() As WMAppointment
        ' Returns Nothing when no row is selected; with several selected, only the first counts.
        Return If(lvwList.SelectedItems.Count = 0, Nothing, lvwList.SelectedItems(0).Tag)
    End Function

    Private Sub ShowFields(ByVal appt As WMAppointment)
        txt_Title.Text = appt.Subject
        txt_Location.Text = appt.Location
        txt_Note.Text = appt.Body
        chk_AllDay.Checked = appt.AllDay
        dtStart.Value = appt.StartDate
        txtStartTime.Text = appt.StartDate.ToString("HH:mm")
        dtEnd.Value = appt.EndDate
        txtEndTime.Text = appt.EndDate.ToString("HH:mm")
        ' IndexOf gives -1 for a Repeat text that is not in the combo, and Math.Max turns that
        ' into index 0.
        cbo_Repeat.SelectedIndex = Math.Max(0, cbo_Repeat.Items.IndexOf(appt.Repeat))
        chk_NeverEndRepeat.Checked = Not appt.RepeatEnd.HasValue
        dtRecurrenceEndDate.Value = appt.RepeatEnd
        ' Minutes map to their place in mintAlertMinutes: 15 gives index 3, while Nothing or a
        ' value missing from the table, such as 45, gives index 0.
        cbo_Alert.SelectedIndex = Math.Max(0, Array.IndexOf(mintAlertMinutes, appt.Alert))
        cbo_Alert2.SelectedIndex = Math.Max(0, Array.IndexOf(mintAlertMinutes, appt.Alert2))
    End Sub

    ''' <summary>The fields as an appointment, or Nothing with the mistake shown.</summary>
    Private Function ReadFields() As WMAppointment
        Dim dStart = FieldDate(dtStart, txtStartTime)
        Dim dEnd = FieldDate(dtEnd, txtEndTime)
        ErrorProvider1.Clear()
        If txt_Title.Text.Trim() = "" Then ErrorProvider1.SetError(txt_Title, "Enter a title.") : Return Nothing
        ' Comparing with Nothing tests for DateTime.MinValue, which FieldDate returns for a
        ' missing date or time. A missing end also fails, because MinValue is below any start. A
        ' start of 10:00 with an end of 09:30 on the same day shows the error.
        If dStart = Nothing OrElse dEnd < dStart Then ErrorProvider1.SetError(chk_AllDay, "The end (hh:mm) is before the start.") : Return Nothing
        Return New WMAppointment With {.Subject = txt_Title.Text.Trim(), .Location = txt_Location.Text, .Body = txt_Note.Text,
            .AllDay = chk_AllDay.Checked, .StartDate = dStart, .EndDate = dEnd, .Repeat = cbo_Repeat.Text,
            .RepeatEnd = If(chk_NeverEndRepeat.Checked, Nothing, dtRecurrenceEndDate.Value?.Date),
            .Alert = mintAlertMinutes(cbo_Alert.SelectedIndex), .Alert2 = mintAlertMinutes(cbo_Alert2.SelectedIndex)}
    End Function

    ''' <summary>The date plus the h:mm time (none if all day); Nothing when missing.</summary>
    Private Function FieldDate(ByVal dt As VBNullDatePicker, ByVal txtTime As MaskedTextBox) As DateTime
        Dim time As DateTime
        ' OrElse short-circuits, so for all-day entries the time text is never parsed and time
        ' stays at midnight. "H:mm" with the current culture accepts one- or two-digit hours, so
        ' "9:05" and "09:05" both parse, while "9.05" returns MinValue.
        If dt.Value Is Nothing OrElse Not (chk_AllDay.Checked OrElse DateTime.TryParseExact(txtTime.Text.Trim(), "H:mm", Nothing, 0, time)) Then Return Nothing
        ' The picker's date at 00:00 plus the parsed time; a time of 14:30 gives that day at
        ' 14:30.
        Return CDate(dt.Value).Date + time.TimeOfDay
    End Function

    Private Sub btn_Month_Click() Handles btn_Month.Click, Calendar1.DateChanged
        Calendar1.Visible = True
        ' Both the month button and a date change in the calendar show only the appointments that
        ' start on the selected day.
        ShowAppointments(objCalendarManager.Appointments.Where(Function(a) a.StartDate.Date = Calendar1.SelectionStart.Date))
    End Sub

    Private Sub lvwList_SelectedIndexChanged() Handles lvwList.SelectedIndexChanged
        If SelectedAppointment() IsNot Nothing Then ShowFields(SelectedAppointment())
    End Sub

    Private Sub chk_AllDay_CheckedChanged() Handles chk_AllDay.CheckedChanged
        ' Hidden times are ignored by FieldDate whenever the box is checked.
        txtStartTime.Visible = Not chk_AllDay.Checked
        txtEndTime.Visible = Not chk_AllDay.Checked
    End Sub

    Private Sub chk_NeverEndRepeat_CheckedChanged() Handles chk_NeverEndRepeat.CheckedChanged
        dtRecurrenceEndDate.Enabled = Not chk_NeverEndRepeat.Checked
        ' The end-date picker is checked exactly when it is enabled, that is, only when the repeat
        ' has an end.
        dtRecurrenceEndDate.Checked = dtRecurrenceEndDate.Enabled
    End Sub

    Private Sub btn_add_savemodify_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_add.Click, btn_savemodify.Click
        ' Add always reads the fields, but Save needs a selected row. Without one, or when
        ' ReadFields reports a mistake, nothing is saved.
        Dim appt = If(sender Is btn_add OrElse SelectedAppointment() IsNot Nothing, ReadFields(), Nothing)
        If appt Is Nothing Then Return
        ' In a single-line If, both statements after Else belong to the Else. The selected
        ' appointment's ID is copied so that Update replaces that entry.
        If sender Is btn_add Then objCalendarManager.Add(appt) Else appt.ID = SelectedAppointment().ID : objCalendarManager.Update(appt)
        LoadList()
    End Sub

    Private Sub btn_delete_Click() Handles btn_delete.Click
        Dim appt = SelectedAppointment()
        ' OrElse skips the prompt when nothing is selected.
        If appt Is Nothing OrElse MsgBox("Delete """ & appt.Subject & """?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Return
        objCalendarManager.Delete(appt)
        LoadList()
    End Sub

    Private Sub Sync()
        Using frm As New SyncCalendarForm
            If frm.ShowDialog(Me) <> DialogResult.OK Then Return
            ' The direction is to the phone when either to-iPhone option is chosen. The Outlook
            ' options take the first branch, and any other choice uses a .vcs file.
            Dim toPhone = frm.rBtnOutlookToiPhone.Checked OrElse frm.rBtnvCalendarToiPhone.Checked
            If frm.rBtnOutlookToiPhone.Checked OrElse frm.rBtniPhoneToOutlook.Checked Then
                Using outlookItems As New OutlookAppointmentItem
                    SyncAppointments(toPhone, outlookItems.GetAppointments(), AddressOf outlookItems.Add)
                End Using
                Return
            End If
            ' Importing opens an existing file. Exporting uses a save dialog with no overwrite
            ' prompt, because the chosen file is read, merged and written back at the end.
            Using dlg As FileDialog = If(toPhone, New OpenFileDialog, CType(New SaveFileDialog With {.DefaultExt = "vcs", .OverwritePrompt = False}, FileDialog))
                dlg.Filter = "vCalendar (*.vcs)|*.vcs"
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                Dim file = WMCalendarManager.ReadVCalendar(dlg.FileName)
                ' For export, add is the file list's own Add, so the phone's new entries are
                ' appended to the list in memory before WriteVCalendar saves it.
                SyncAppointments(toPhone, file, AddressOf file.Add)
                If Not toPhone Then WMCalendarManager.WriteVCalendar(dlg.FileName, file)
            End Using
        End Using
    End Sub

    ''' <summary>Adds to the phone (toPhone) or to other what it lacks, with progress.</summary>
    Private Sub SyncAppointments(ByVal toPhone As Boolean, ByVal other As List(Of WMAppointment), ByVal add As Action(Of WMAppointment))
        ' The source is the other side when syncing to the phone, and the phone otherwise. Each
        ' source item is looked for on the opposite side.
        Dim phone = objCalendarManager.Appointments
        Dim source = If(toPhone, other, phone)
        ' When syncing to the phone, the add that was passed in is replaced, so new items always
        ' go to objCalendarManager.
        If toPhone Then add = AddressOf objCalendarManager.Add
        pnlProgress.Visible = True
        For i As Integer = 1 To source.Count
            Dim appt = source(i - 1)
            Dim same = Function(x As DateTime, y As DateTime) If(appt.AllDay, x.Date = y.Date, x = y)
            ' An item counts as already present when the subject, start and end match. For all-day
            ' items only the dates are compared, so "Holiday" at 00:00 matches "Holiday" at 08:00
            ' on the same days.
            If Not If(toPhone, phone, other).Exists(Function(a) a.Subject = appt.Subject AndAlso same(a.StartDate, appt.StartDate) AndAlso same(a.EndDate, appt.EndDate)) Then add(appt)
            ' Step runs from 1 to the count, and Progress is i * 100 \ count, so item 3 of 8 gives
            ' 37. An empty source never enters the loop, so there is no division by zero.
            RaiseEvent OnSync(Me, New CommonProgressEventArgs With {.Step = i, .Progress = i * 100 \ source.Count, .CurrentProgress = appt.Subject})
        Next
        pnlProgress.Visible = False
    End Sub
End Class
