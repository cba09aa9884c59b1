' Lets the user choose between uploading and downloading photos, and opens the matching dialog
' modally over this form. On construction it makes sure a Camera subfolder exists in the temp
' folder.
Partial Public Class PhotoChooseForm : Inherits ndWin32.GuiBaseForm
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        CheckFolder()
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub CheckFolder()
        ' CreateDirectory does nothing when the folder already exists, so building the form again
        ' is harmless.
        IO.Directory.CreateDirectory(gstrTempFolder & "Camera\")
    End Sub

    Private Sub btn_upload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_upload.Click
        ' Using disposes the dialog once ShowDialog returns.
        Using frm As New PhotoUpForm
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btn_down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_down.Click
        Using frm As New PhotoDownForm
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Runs Program.Startup once, before this type is first used.
    ''' </summary>
    Shared Sub New()
        Program.Startup()
    End Sub
End Class
