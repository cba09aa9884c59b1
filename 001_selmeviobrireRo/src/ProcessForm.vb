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
    Private Sub btnRefresh_Chick(ByVal sender As System.Object, ByVal e As System.EventArgs)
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
        PriviZo.Startup()
    End Sub

    ''' <summary>The first view, windows, shows when the form opens.</summary>
    Protected Overrides Sub InitControls()
        Me.tvwTree.SelectedNode = Me.tvwTree.Nodes(0)
    End Sub

    Private Sub tvwTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwTree.AfterSelect
        RefreshWindow()
    End Sub

    ''' <summary>The buttons in a row at the top, a line under them, the views and the list below.</summary>
    Private Sub ProcessForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim x As Integer = 0
        For Each btn As Button In New Button() {Me.btnRefresh, Me.btnKill, Me.btnShow, Me.btnExit}
            btn.Location = New Point(x, 0)
            x += btn.Width
        Next
        Me.ndLine.SetBounds(0, Me.btnRefresh.Height, Me.ClientSize.Width, 1)
        Me.SplitContainer.SetBounds(0, Me.btnRefresh.Height + 1, Me.ClientSize.Width, Math.Max(1, Me.ClientSize.Height - Me.btnRefresh.Height - 1))
    End Sub

    ''' <summary>Lists the chosen view from the phone: PID, name, window title.</summary>
    Private Sub RefreshWindow()
        Dim records As List(Of String()) = MyPhone.GetWindows()
        If Me.tvwTree.SelectedNode IsNot Nothing AndAlso Me.tvwTree.SelectedNode.Tag = cs_ViewProcess Then records = MyPhone.GetProcesses()
        Me.lvwList.Items.Clear()
        For Each r As String() In records
            Me.lvwList.Items.Add(New ListViewItem(r))
        Next
    End Sub

    ''' <summary>Ends the selected process on the phone, once the user confirms.</summary>
    Private Sub KillWindow()
        If Me.lvwList.SelectedItems.Count = 0 Then
            MsgBox("Please select a process first.")
            Return
        End If
        Dim strPID As String = Me.lvwList.SelectedItems(0).Text
        If MsgBox("End the process " & strPID & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Return
        MyPhone.KillProcess(strPID)
        RefreshWindow()
    End Sub

    ''' <summary>Brings the selected window to the front on the phone.</summary>
    Private Sub ShowWindow()
        If Me.lvwList.SelectedItems.Count = 0 Then
            MsgBox("Please select a window first.")
            Return
        End If
        MyPhone.ShowWindow(Me.lvwList.SelectedItems(0).Text)
    End Sub

End Class
