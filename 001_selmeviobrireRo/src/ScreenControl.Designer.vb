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
        Me.checkBoxControl = New System.Windows.Forms.CheckBox
        Me.pnl_bgr_left = New selmevio.ndWin32.ndPanel
        Me.picScreen = New PictureBox
        Me.btnExit = New selmevio.ndWin32.ndPictureButton
        Me.btnCopy = New selmevio.ndWin32.ndPictureButton
        Me.btnSave = New selmevio.ndWin32.ndPictureButton
        Me.btnRefresh = New selmevio.ndWin32.ndPictureButton
        Me.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.Panel = New System.Windows.Forms.Panel
        Me.btnSave2Folder = New selmevio.ndWin32.ndPictureButton
        '
        'the buttons and the control switch, top down on the left
        '
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Text = "Refresh"
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Text = "Copy"
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Text = "Save..."
        Me.btnSave2Folder.Name = "btnSave2Folder"
        Me.btnSave2Folder.Text = "Save to folder"
        Me.btnSave2Folder.AutoSize = True
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Text = "Exit"
        Me.checkBoxControl.Name = "checkBoxControl"
        Me.checkBoxControl.Text = "Control"
        AddHandler Me.btnExit.Click, AddressOf Me.btnExit_Click
        Me.FlowLayoutPanel.Name = "FlowLayoutPanel"
        Me.FlowLayoutPanel.Dock = DockStyle.Fill
        Me.FlowLayoutPanel.FlowDirection = FlowDirection.TopDown
        Me.FlowLayoutPanel.Controls.AddRange(New Control() {Me.btnRefresh, Me.btnCopy, Me.btnSave, Me.btnSave2Folder, Me.checkBoxControl, Me.btnExit})
        Me.pnl_bgr_left.Name = "pnl_bgr_left"
        Me.pnl_bgr_left.Dock = DockStyle.Left
        Me.pnl_bgr_left.Width = 110
        Me.pnl_bgr_left.Controls.Add(Me.FlowLayoutPanel)
        '
        'the phone's screen, stretched over the rest
        '
        Me.picScreen.Name = "picScreen"
        Me.picScreen.Dock = DockStyle.Fill
        Me.picScreen.SizeMode = PictureBoxSizeMode.StretchImage
        Me.Panel.Name = "Panel"
        Me.Panel.Dock = DockStyle.Fill
        Me.Panel.Controls.Add(Me.picScreen)
        '
        'ScreenControl
        '
        Me.Controls.Add(Me.Panel)
        Me.Controls.Add(Me.pnl_bgr_left)
        Me.KeyPreview = True
        Me.Name = "ScreenControl"
        Me.Text = "Screen"
        Me.ClientSize = New Size(450, 520)
    End Sub
End Class
