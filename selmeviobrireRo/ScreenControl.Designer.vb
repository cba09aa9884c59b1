<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ScreenControl
    Inherits selmevio.ndWin32.GuiBaseForm

    Private WithEvents checkBoxControl As System.Windows.Forms.CheckBox
    Friend WithEvents pnl_bgr_left As selmevio.ndWin32.ndPanel
    Private WithEvents picScreen As PictureBox
    Private WithEvents btnExit As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnCopy As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnSave As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnRefresh As selmevio.ndWin32.ndPictureButton
    Friend WithEvents FlowLayoutPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Private WithEvents btnSave2Folder As selmevio.ndWin32.ndPictureButton
    Private Sub InitializeComponent()
        Me.checkBoxControl = New CheckBox With {.Text = "Control"}
        Me.btnRefresh = New ndWin32.ndPictureButton With {.Text = "Refresh"}
        Me.btnCopy = New ndWin32.ndPictureButton With {.Text = "Copy"}
        Me.btnSave = New ndWin32.ndPictureButton With {.Text = "Save..."}
        Me.btnSave2Folder = New ndWin32.ndPictureButton With {.Text = "Save to folder", .AutoSize = True}
        Me.btnExit = New ndWin32.ndPictureButton With {.Text = "Exit"}
        AddHandler Me.btnExit.Click, AddressOf Me.btnExit_Click
        Me.FlowLayoutPanel = New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
        Me.FlowLayoutPanel.Controls.AddRange(New Control() {Me.btnRefresh, Me.btnCopy, Me.btnSave, Me.btnSave2Folder, Me.checkBoxControl, Me.btnExit})
        Me.pnl_bgr_left = New ndWin32.ndPanel With {.Dock = DockStyle.Left, .Width = 110}
        Me.pnl_bgr_left.Controls.Add(Me.FlowLayoutPanel)
        Me.picScreen = New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Panel = New Panel With {.Dock = DockStyle.Fill}
        Me.Panel.Controls.Add(Me.picScreen)
        Me.Controls.AddRange(New Control() {Me.Panel, Me.pnl_bgr_left})
        Me.KeyPreview = True
        Me.Text = "Screen"
        Me.ClientSize = New Size(450, 520)
    End Sub
End Class
