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

    Private Sub PostInfomation(Optional ByVal repost As Boolean = False)

    End Sub

    Private Sub btn_CheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The check-update button always posts with repost set.
        PostInfomation(True)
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
    Dim updated As String = False
    ''' <summary>
    ''' Field initializers read gstrAppFolder when the form is built, so it must be set before.
    ''' </summary>
    Dim apppath As String = gstrAppFolder & "rar\"

End Class
