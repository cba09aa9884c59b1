Imports selmevio.ndWin32

Public Class AppFormEx
    Inherits selmevio.ndWin32.GuiBaseForm

#Region "界面事件"
    Public Sub New()

        InitializeComponent()

        AddToControl(btn_exit)
        AddToControl(btn_delete)
        AddToControl(btn_add)

        AddToControl(btn_Refresh)

        ' These handlers are attached here rather than with Handles, so they exist once per
        ' instance.
        AddHandler Me.FormClosing, AddressOf AppFormEx_FormClosing
        AddHandler Me.Resize, AddressOf AppFormEx_Resize
    End Sub

    Private Sub wbWebSite_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub lvwList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Posts the list as plain text, one row per line: the first column, a tab, the second column,
    ''' then a line feed. A row of "Maps" and "1.2" becomes "Maps" TAB "1.2" LF. Without repost it
    ''' posts at most once per form instance. Only the check-update button passes repost.
    ''' </summary>
    Private Sub PostInformation(Optional ByVal repost As Boolean = False)

        ' The flag is set before the request is sent, so a failed post also counts as done. Later
        ' LoadList calls then skip posting.
        If updated AndAlso Not repost Then Exit Sub
        updated = True
        Dim list As String = ""
        For Each item As ListViewItem In Me.lvwList.Items
            ' SubItems(1) needs every row to have at least two columns. A row built from fewer
            ' than two strings throws here.
            list &= item.Text & vbTab & item.SubItems(1).Text & vbLf
        Next
        ' the host is the setting UpdateServer (host:port)
        Dim url As String = postUrl.Replace(New Uri(postUrl).Host, If(Configuration.ConfigurationSettings.AppSettings("UpdateServer"), "127.0.0.1:8765"))
        Try
            Using wc As New Net.WebClient With {.Encoding = System.Text.Encoding.UTF8}
                ' postUrl already holds a "?method=..." query, so the suffix's "&" parameters
                ' extend it. The server's reply text is shown as-is in the label.
                Me.lblWebSite.Text = wc.UploadString(url & suffix, list)
            End Using
        Catch ex As Net.WebException
            ' Only WebException is caught; its message takes the place of the reply.
            Me.lblWebSite.Text = ex.Message
        End Try
    End Sub

    Private Sub btn_CheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The check-update button always posts with repost set.
        PostInformation(True)
    End Sub

    Private Sub btn_exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub

    Private Sub btn_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Refresh.Click
        LoadList()
    End Sub
#End Region
    Dim suffix As String = "&sign=YOUR_SIGN_KEY&return=fp"
    Dim postUrl As String = "http://softapi.example/iphone/soft/api/softupdate.php?method=post"
    Dim updated As Boolean = False
    ''' <summary>
    ''' Field initializers read gstrAppFolder when the form is built, so it must be set before.
    ''' </summary>
    Dim apppath As String = gstrAppFolder & "rar\"


    ''' <summary>
    ''' True only while InstallApplication is running. AppFormEx_FormClosing reads it to refuse
    ''' closing.
    ''' </summary>
    Private mblnInstalling As Boolean

    ''' <summary>The phone's applications: name, version, size; the first load posts them.</summary>
    Private Sub LoadList()
        ' The list is rebuilt from the phone on every call. PostInformation is called without
        ' repost, so only the first load posts.
        Me.lvwList.Items.Clear()
        For Each r As String() In MyPhone.GetApplications()
            Me.lvwList.Items.Add(New ListViewItem(r))
        Next
        PostInformation()
    End Sub

    Private Sub AppFormEx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadList()
    End Sub

    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        Dim dlg As New OpenFileDialog With {.Filter = "Application package (*.ipa)|*.ipa"}
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The package is copied into apppath under its own file name, replacing an earlier copy of
        ' the same name. CreateDirectory does nothing when the folder exists.
        Dim package As String = apppath & IO.Path.GetFileName(dlg.FileName)
        IO.Directory.CreateDirectory(apppath)
        IO.File.Copy(dlg.FileName, package, True)
        mblnInstalling = True
        Me.pgbSingle.Value = 0
        Me.lblSingleProgress.Text = "Installing " & IO.Path.GetFileName(package)
        Me.pnlProgress.Visible = True
        Try
            ' The callback pumps messages, so clicks and close attempts are processed during the
            ' install. This is why mblnInstalling guards FormClosing. p must stay within the
            ' progress bar's range, or the setter throws.
            MyPhone.InstallApplication(package, Sub(p As Integer)
                                                    Me.pgbSingle.Value = p
                                                    Application.DoEvents()
                                                End Sub)
        Finally
            ' Finally clears the flag and hides the panel even when the install throws. LoadList
            ' below then runs only after a successful install.
            mblnInstalling = False
            Me.pnlProgress.Visible = False
        End Try
        LoadList()
    End Sub

    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        If Me.lvwList.SelectedItems.Count = 0 Then Exit Sub
        ' Only the first selected row counts. Its first column is the name passed to
        ' UninstallApplication.
        Dim name As String = Me.lvwList.SelectedItems(0).Text
        If MsgBox("Uninstall " & name & "?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        MyPhone.UninstallApplication(name)
        LoadList()
    End Sub

    Private Sub AppFormEx_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        If mblnInstalling Then e.Cancel = True
    End Sub

    Private Sub AppFormEx_Resize(ByVal sender As Object, ByVal e As EventArgs)
        ' Integer division puts the splitter at half the height. A height of 401 gives 200. At
        ' heights of 100 or less, the splitter is left where it was.
        If Me.SplitContainer.Height > 100 Then Me.SplitContainer.SplitterDistance = Me.SplitContainer.Height \ 2
    End Sub

    Shared Sub New()
        ' The shared constructor runs once, before the first instance is built.
        Program.Startup()
    End Sub
End Class
