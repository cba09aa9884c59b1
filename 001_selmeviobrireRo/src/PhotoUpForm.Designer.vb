<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhotoUpForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents StepPanel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StepPanel2 As System.Windows.Forms.Panel
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtPicReadPath As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StepPanel3 As System.Windows.Forms.Panel
    Friend WithEvents btnReSelect As System.Windows.Forms.Button
    Friend WithEvents btnSelectNone As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents PanelPictureStatus As System.Windows.Forms.Panel
    Friend WithEvents lblPictureStatus As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkSubFolder As System.Windows.Forms.CheckBox
    Friend WithEvents StepPanel4 As System.Windows.Forms.Panel
    Friend WithEvents lblTotalProgress As System.Windows.Forms.Label
    Friend WithEvents lblSingleProgress As System.Windows.Forms.Label
    Friend WithEvents pgbTotal As System.Windows.Forms.ProgressBar
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar
    Friend WithEvents txtPicName2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPicReadPath2 As System.Windows.Forms.TextBox
    Friend WithEvents picView As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents StepPanel5 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents NdPictureBox1 As selmevio.ndWin32.ndPictureBox
    Private WithEvents btnExit As selmevio.ndWin32.ndPictureButton
    Friend WithEvents btnNext As selmevio.ndWin32.ndPictureButton
    Friend WithEvents btnBefore As selmevio.ndWin32.ndPictureButton
    Friend WithEvents btnFinish As selmevio.ndWin32.ndPictureButton

    Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label With {.Name = "lblTitle", .Text = "Upload photos from the PC to the phone", .Dock = DockStyle.Top}
        Me.PictureBox1 = New System.Windows.Forms.PictureBox With {.Name = "PictureBox1", .Visible = False}
        Me.NdPictureBox1 = New selmevio.ndWin32.ndPictureBox With {.Name = "NdPictureBox1", .Visible = False}
        Me.btnExit = New selmevio.ndWin32.ndPictureButton With {.Name = "btnExit", .Text = "Cancel"}
        Me.btnFinish = New selmevio.ndWin32.ndPictureButton With {.Name = "btnFinish", .Text = "Finish"}
        Me.btnNext = New selmevio.ndWin32.ndPictureButton With {.Name = "btnNext", .Text = "Next >"}
        Me.btnBefore = New selmevio.ndWin32.ndPictureButton With {.Name = "btnBefore", .Text = "< Back"}
        Dim pnlButtons As New FlowLayoutPanel With {.Name = "pnlButtons", .Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
        pnlButtons.Controls.AddRange({Me.btnExit, Me.btnFinish, Me.btnNext, Me.btnBefore})
        ' step 1: welcome (top-docked controls are listed bottom first)
        Me.StepPanel1 = New System.Windows.Forms.Panel With {.Name = "StepPanel1"}
        Me.Label2 = New System.Windows.Forms.Label With {.Name = "Label2", .Text = "Welcome to the photo upload wizard.", .Dock = DockStyle.Top}
        Me.Label3 = New System.Windows.Forms.Label With {.Name = "Label3", .Text = "It copies pictures from a folder of the PC to the phone. Click Next to go on.", .Dock = DockStyle.Top, .Height = 40}
        Me.StepPanel1.Controls.AddRange({Me.Label3, Me.Label2})
        ' step 2: the PC folder
        Me.StepPanel2 = New System.Windows.Forms.Panel With {.Name = "StepPanel2"}
        Me.Label4 = New System.Windows.Forms.Label With {.Name = "Label4", .Text = "The folder that holds the pictures:", .Dock = DockStyle.Top}
        Me.txtPicReadPath = New System.Windows.Forms.TextBox With {.Name = "txtPicReadPath", .Dock = DockStyle.Top}
        Me.btnBrowse = New System.Windows.Forms.Button With {.Name = "btnBrowse", .Text = "Browse...", .Dock = DockStyle.Top}
        Me.chkSubFolder = New System.Windows.Forms.CheckBox With {.Name = "chkSubFolder", .Text = "With its subfolders", .Dock = DockStyle.Top}
        Me.StepPanel2.Controls.AddRange({Me.chkSubFolder, Me.btnBrowse, Me.txtPicReadPath, Me.Label4})
        ' step 3: the pictures to upload
        Me.StepPanel3 = New System.Windows.Forms.Panel With {.Name = "StepPanel3"}
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel With {.Name = "FlowLayoutPanel1", .Dock = DockStyle.Fill, .AutoScroll = True}
        Me.PanelPictureStatus = New System.Windows.Forms.Panel With {.Name = "PanelPictureStatus", .Dock = DockStyle.Bottom, .Height = 30}
        Me.lblPictureStatus = New System.Windows.Forms.Label With {.Name = "lblPictureStatus", .Dock = DockStyle.Fill}
        Me.btnSelectAll = New System.Windows.Forms.Button With {.Name = "btnSelectAll", .Text = "All", .Dock = DockStyle.Right}
        Me.btnSelectNone = New System.Windows.Forms.Button With {.Name = "btnSelectNone", .Text = "None", .Dock = DockStyle.Right}
        Me.btnReSelect = New System.Windows.Forms.Button With {.Name = "btnReSelect", .Text = "Invert", .Dock = DockStyle.Right}
        Me.PanelPictureStatus.Controls.AddRange({Me.lblPictureStatus, Me.btnSelectAll, Me.btnSelectNone, Me.btnReSelect})
        Me.StepPanel3.Controls.AddRange({Me.FlowLayoutPanel1, Me.PanelPictureStatus})
        ' step 4: the copy
        Me.StepPanel4 = New System.Windows.Forms.Panel With {.Name = "StepPanel4"}
        Me.lblTotalProgress = New System.Windows.Forms.Label With {.Name = "lblTotalProgress", .Text = "All pictures:", .Dock = DockStyle.Top}
        Me.pgbTotal = New System.Windows.Forms.ProgressBar With {.Name = "pgbTotal", .Dock = DockStyle.Top}
        Me.lblSingleProgress = New System.Windows.Forms.Label With {.Name = "lblSingleProgress", .Text = "This picture:", .Dock = DockStyle.Top}
        Me.pgbSingle = New System.Windows.Forms.ProgressBar With {.Name = "pgbSingle", .Dock = DockStyle.Top}
        Me.Label5 = New System.Windows.Forms.Label With {.Name = "Label5", .Text = "Name:", .Dock = DockStyle.Top}
        Me.txtPicName2 = New System.Windows.Forms.TextBox With {.Name = "txtPicName2", .ReadOnly = True, .Dock = DockStyle.Top}
        Me.Label6 = New System.Windows.Forms.Label With {.Name = "Label6", .Text = "Folder:", .Dock = DockStyle.Top}
        Me.txtPicReadPath2 = New System.Windows.Forms.TextBox With {.Name = "txtPicReadPath2", .ReadOnly = True, .Dock = DockStyle.Top}
        Me.picView = New System.Windows.Forms.PictureBox With {.Name = "picView", .Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}
        Me.StepPanel4.Controls.AddRange({Me.picView, Me.txtPicReadPath2, Me.Label6, Me.txtPicName2, Me.Label5, Me.pgbSingle, Me.lblSingleProgress, Me.pgbTotal, Me.lblTotalProgress})
        ' step 5: the result
        Me.StepPanel5 = New System.Windows.Forms.Panel With {.Name = "StepPanel5"}
        Me.Label9 = New System.Windows.Forms.Label With {.Name = "Label9", .Text = "The upload is done.", .Dock = DockStyle.Top}
        Me.lblResult = New System.Windows.Forms.Label With {.Name = "lblResult", .Dock = DockStyle.Top, .Height = 40}
        Me.Label11 = New System.Windows.Forms.Label With {.Name = "Label11", .Text = "Click Finish to close the wizard.", .Dock = DockStyle.Top}
        Me.StepPanel5.Controls.AddRange({Me.Label11, Me.lblResult, Me.Label9})
        Me.Controls.AddRange({Me.StepPanel1, Me.StepPanel2, Me.StepPanel3, Me.StepPanel4, Me.StepPanel5, Me.lblTitle, pnlButtons, Me.PictureBox1, Me.NdPictureBox1})
        AddHandler Me.btnBefore.Click, AddressOf Me.btnBefore_Click
        AddHandler Me.btnNext.Click, AddressOf Me.btnNext_Click
        AddHandler Me.btnFinish.Click, AddressOf Me.btnFinish_Click
        AddHandler Me.btnExit.Click, AddressOf Me.btnExit_Click
        For Each pnl As Panel In {Me.StepPanel1, Me.StepPanel2, Me.StepPanel3, Me.StepPanel4, Me.StepPanel5}
            mcolStepFrames.Add(pnl)
        Next
        Me.Name = "PhotoUpForm"
        Me.Text = "Upload photos"
        Me.ClientSize = New Size(600, 450)
        ShowStep(0)
    End Sub

End Class
