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

End Class
