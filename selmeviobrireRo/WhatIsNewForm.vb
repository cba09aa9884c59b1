' Shows the contents of WhatIsNew.txt from the application folder, with a close button.
Partial Public Class WhatIsNewForm : Inherits ndWin32.GuiBaseForm
    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub

    Private Sub WhatIsNewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Clears any selection so the text does not appear highlighted when the form opens.
        txt_Info.SelectionLength = 0
    End Sub

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        AddToControl(btn_exit)
    End Sub

    Protected Overrides Sub SetInterface()
        ' ReadAllText throws if the file is missing.
        Me.txt_Info.Text = IO.File.ReadAllText(gstrAppFolder & "WhatIsNew.txt")
    End Sub

    Shared Sub New()
        Program.Startup()
    End Sub
End Class
