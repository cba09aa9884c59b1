'====================================================================
' File: ProcessForm.vb
'
' Purpose: Generates a Form Named ProcessForm, which is used to list
' all running processes.
'====================================================================

Partial Public Class ProcessForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Private cs_ViewWindow As Integer = 1   ' 查看窗口
    Private cs_ViewProcess As Integer = 2  ' 查看进程

    Private callbackfunction As PhoneListeningCaller = Nothing

#Region "Form events"
    '创建窗体时运行的sub
    Public Sub New()
        InitializeComponent()
        AddToControl(btnExit)
        AddToControl(btnKill)
        AddToControl(btnShow)
        AddToControl(btnRefresh)
    End Sub

    Private Sub lvwFiles_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)

    End Sub

    '重新加载所有要运行的程序
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefreshWindow()
    End Sub


    Private Sub btnKill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        KillWindow()
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowWindow()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
#End Region

    Shared Sub New()
        Program.Startup()
    End Sub

    Protected Overrides Sub InitControls()
        tvwTree.SelectedNode = tvwTree.Nodes(0)
    End Sub

    Private Sub tvwTree_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles tvwTree.AfterSelect
        RefreshWindow()
    End Sub

    ''' <summary>The buttons in a row at the top, a line under them, the views and the list below.</summary>
    Private Sub ProcessForm_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Dim x As Integer = 0
        For Each btn As Button In New Button() {btnRefresh, btnKill, btnShow, btnExit}
            btn.Location = New Point(x, 0)
            x += btn.Width
        Next
        ndLine.SetBounds(0, btnRefresh.Height, ClientSize.Width, 1)
        SplitContainer.SetBounds(0, btnRefresh.Height + 1, ClientSize.Width, Math.Max(1, ClientSize.Height - btnRefresh.Height - 1))
    End Sub

    ''' <summary>Lists the chosen view from the phone: PID, name, window title.</summary>
    Private Sub RefreshWindow()
        lvwList.Items.Clear()
        For Each r As String() In If(tvwTree.SelectedNode.Tag = cs_ViewProcess, MyPhone.GetProcesses(), MyPhone.GetWindows())
            lvwList.Items.Add(New ListViewItem(r))
        Next
    End Sub

    Private Sub KillWindow()
        If lvwList.SelectedItems.Count > 0 AndAlso MsgBox("End the process " & lvwList.SelectedItems(0).Text & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            MyPhone.KillProcess(lvwList.SelectedItems(0).Text)
            RefreshWindow()
        End If
    End Sub

    Private Sub ShowWindow()
        If lvwList.SelectedItems.Count > 0 Then MyPhone.ShowWindow(lvwList.SelectedItems(0).Text)
    End Sub

End Class
