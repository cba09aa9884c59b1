' Dialog for choosing a calendar sync direction. It starts out as Cancel, disables the Outlook
' choices when no Outlook app path is registered, and reports OK only when the sync button closes
' it.
Imports Microsoft.Win32

Public Class SyncCalendarForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Public Sub New()
        InitializeComponent()
        ' With Cancel as the default, closing through the close button or the window frame reports
        ' Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Dim outlookKey As RegistryKey = Nothing
        Try
            outlookKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\OUTLOOK.EXE")
            If outlookKey Is Nothing Then
                rBtnOutlookToiPhone.Enabled = False
                rBtniPhoneToOutlook.Enabled = False
                ' Checks the option that does not need Outlook so the dialog still has a usable
                ' selection.
                rBtniPhoneTovCalendar.Checked = True
            End If
        Finally
            ' Runs in Finally so the registry handle is released even if the lookup throws.
            If outlookKey IsNot Nothing Then
                outlookKey.Close()
            End If
        End Try
    End Sub

    Private Sub btn_close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub NdBtnSync_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NdBtnSync.Click
        ' Set before Close so ShowDialog returns OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
