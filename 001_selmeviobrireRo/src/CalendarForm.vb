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
End Class
