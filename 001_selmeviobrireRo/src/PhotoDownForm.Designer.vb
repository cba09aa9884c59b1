<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhotoDownForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents StepPanel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StepPanel2 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PanelPictureStatus As System.Windows.Forms.Panel
    Friend WithEvents lblPictureStatus As System.Windows.Forms.Label
    Friend WithEvents btnReSelect As System.Windows.Forms.Button
    Friend WithEvents btnSelectNone As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents StepPanel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkDelPic As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtPicSavePath As System.Windows.Forms.TextBox
    Friend WithEvents txtPicName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StepPanel4 As System.Windows.Forms.Panel
    Friend WithEvents txtPicName2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPicSavePath2 As System.Windows.Forms.TextBox
    Friend WithEvents picView As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblTotalProgress As System.Windows.Forms.Label
    Friend WithEvents lblSingleProgress As System.Windows.Forms.Label
    Friend WithEvents pgbTotal As System.Windows.Forms.ProgressBar
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar
    Friend WithEvents StepPanel5 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkUseOwnName As System.Windows.Forms.CheckBox
    Friend WithEvents chkOnlyDelete As System.Windows.Forms.CheckBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents NdPictureBox1 As selmevio.ndWin32.ndPictureBox
    Friend WithEvents btnNext As selmevio.ndWin32.ndPictureButton
    Friend WithEvents btnBefore As selmevio.ndWin32.ndPictureButton
    Friend WithEvents btnFinish As selmevio.ndWin32.ndPictureButton
    Private WithEvents btnExit As selmevio.ndWin32.ndPictureButton

    Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label With {.Name = "lblTitle", .Text = "Download photos from the phone to the PC", .Dock = DockStyle.Top}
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
        Me.Label2 = New System.Windows.Forms.Label With {.Name = "Label2", .Text = "Welcome to the photo download wizard.", .Dock = DockStyle.Top}
        Me.Label3 = New System.Windows.Forms.Label With {.Name = "Label3", .Text = "It copies pictures from the phone to a folder of the PC. Click Next to go on.", .Dock = DockStyle.Top, .Height = 40}
        Me.StepPanel1.Controls.AddRange({Me.Label3, Me.Label2})
        ' step 2: the phone's pictures
        Me.StepPanel2 = New System.Windows.Forms.Panel With {.Name = "StepPanel2"}
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel With {.Name = "FlowLayoutPanel1", .Dock = DockStyle.Fill, .AutoScroll = True}
        Me.PanelPictureStatus = New System.Windows.Forms.Panel With {.Name = "PanelPictureStatus", .Dock = DockStyle.Bottom, .Height = 30}
        Me.lblPictureStatus = New System.Windows.Forms.Label With {.Name = "lblPictureStatus", .Dock = DockStyle.Fill}
        Me.btnSelectAll = New System.Windows.Forms.Button With {.Name = "btnSelectAll", .Text = "All", .Dock = DockStyle.Right}
        Me.btnSelectNone = New System.Windows.Forms.Button With {.Name = "btnSelectNone", .Text = "None", .Dock = DockStyle.Right}
        Me.btnReSelect = New System.Windows.Forms.Button With {.Name = "btnReSelect", .Text = "Invert", .Dock = DockStyle.Right}
        Me.PanelPictureStatus.Controls.AddRange({Me.lblPictureStatus, Me.btnSelectAll, Me.btnSelectNone, Me.btnReSelect})
        Me.StepPanel2.Controls.AddRange({Me.FlowLayoutPanel1, Me.PanelPictureStatus})
        ' step 3: where and how to save
        Me.StepPanel3 = New System.Windows.Forms.Panel With {.Name = "StepPanel3"}
        Me.Label1 = New System.Windows.Forms.Label With {.Name = "Label1", .Text = "Save the pictures in the folder:", .Dock = DockStyle.Top}
        Me.txtPicSavePath = New System.Windows.Forms.TextBox With {.Name = "txtPicSavePath", .Dock = DockStyle.Top}
        Me.btnBrowse = New System.Windows.Forms.Button With {.Name = "btnBrowse", .Text = "Browse...", .Dock = DockStyle.Top}
        Me.chkUseOwnName = New System.Windows.Forms.CheckBox With {.Name = "chkUseOwnName", .Text = "Keep the phone's names", .Checked = True, .Dock = DockStyle.Top}
        Me.Label4 = New System.Windows.Forms.Label With {.Name = "Label4", .Text = "Else the name, followed by a number:", .Dock = DockStyle.Top}
        Me.txtPicName = New System.Windows.Forms.TextBox With {.Name = "txtPicName", .Text = "Photo", .Dock = DockStyle.Top}
        Me.chkDelPic = New System.Windows.Forms.CheckBox With {.Name = "chkDelPic", .Text = "Delete them on the phone after copying", .Dock = DockStyle.Top, .AutoSize = True}
        Me.chkOnlyDelete = New System.Windows.Forms.CheckBox With {.Name = "chkOnlyDelete", .Text = "Only delete them on the phone", .Dock = DockStyle.Top, .AutoSize = True}
        Me.StepPanel3.Controls.AddRange({Me.chkOnlyDelete, Me.chkDelPic, Me.txtPicName, Me.Label4, Me.chkUseOwnName, Me.btnBrowse, Me.txtPicSavePath, Me.Label1})
        ' step 4: the copy
        Me.StepPanel4 = New System.Windows.Forms.Panel With {.Name = "StepPanel4"}
        Me.lblTotalProgress = New System.Windows.Forms.Label With {.Name = "lblTotalProgress", .Text = "All pictures:", .Dock = DockStyle.Top}
        Me.pgbTotal = New System.Windows.Forms.ProgressBar With {.Name = "pgbTotal", .Dock = DockStyle.Top}
        Me.lblSingleProgress = New System.Windows.Forms.Label With {.Name = "lblSingleProgress", .Text = "This picture:", .Dock = DockStyle.Top}
        Me.pgbSingle = New System.Windows.Forms.ProgressBar With {.Name = "pgbSingle", .Dock = DockStyle.Top}
        Me.Label5 = New System.Windows.Forms.Label With {.Name = "Label5", .Text = "Name on the phone:", .Dock = DockStyle.Top}
        Me.txtPicName2 = New System.Windows.Forms.TextBox With {.Name = "txtPicName2", .ReadOnly = True, .Dock = DockStyle.Top}
        Me.Label6 = New System.Windows.Forms.Label With {.Name = "Label6", .Text = "Saved as:", .Dock = DockStyle.Top}
        Me.txtPicSavePath2 = New System.Windows.Forms.TextBox With {.Name = "txtPicSavePath2", .ReadOnly = True, .Dock = DockStyle.Top}
        Me.picView = New System.Windows.Forms.PictureBox With {.Name = "picView", .Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}
        Me.StepPanel4.Controls.AddRange({Me.picView, Me.txtPicSavePath2, Me.Label6, Me.txtPicName2, Me.Label5, Me.pgbSingle, Me.lblSingleProgress, Me.pgbTotal, Me.lblTotalProgress})
        ' step 5: the result
        Me.StepPanel5 = New System.Windows.Forms.Panel With {.Name = "StepPanel5"}
        Me.Label9 = New System.Windows.Forms.Label With {.Name = "Label9", .Text = "The download is done.", .Dock = DockStyle.Top}
        Me.lblResult = New System.Windows.Forms.Label With {.Name = "lblResult", .Dock = DockStyle.Top, .Height = 40}
        Me.Label11 = New System.Windows.Forms.Label With {.Name = "Label11", .Text = "Click Finish to close the wizard.", .Dock = DockStyle.Top}
        Me.StepPanel5.Controls.AddRange({Me.Label11, Me.lblResult, Me.Label9})
        Me.Controls.AddRange({Me.StepPanel1, Me.StepPanel2, Me.StepPanel3, Me.StepPanel4, Me.StepPanel5, Me.lblTitle, pnlButtons, Me.PictureBox1, Me.NdPictureBox1})
        AddHandler Me.btnBefore.Click, AddressOf Me.btnBefore_Click
        AddHandler Me.btnNext.Click, AddressOf Me.btnNext_Click
        AddHandler Me.btnExit.Click, AddressOf Me.btnExit_Click
        For Each pnl As Panel In {Me.StepPanel1, Me.StepPanel2, Me.StepPanel3, Me.StepPanel4, Me.StepPanel5}
            mcolStepFrames.Add(pnl)
        Next
        Me.Name = "PhotoDownForm"
        Me.Text = "Download photos"
        Me.ClientSize = New Size(600, 450)
        ShowStep(0)
    End Sub

End Class
