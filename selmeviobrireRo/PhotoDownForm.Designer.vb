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
        Me.lblTitle = New Label With {.Text = "Download photos from the phone to the PC", .Dock = DockStyle.Top}
        Me.PictureBox1 = New PictureBox With {.Visible = False}
        Me.NdPictureBox1 = New ndWin32.ndPictureBox With {.Visible = False}
        Me.btnExit = New ndWin32.ndPictureButton With {.Text = "Cancel"}
        Me.btnFinish = New ndWin32.ndPictureButton With {.Text = "Finish"}
        Me.btnNext = New ndWin32.ndPictureButton With {.Text = "Next >"}
        Me.btnBefore = New ndWin32.ndPictureButton With {.Text = "< Back"}
        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
        pnlButtons.Controls.AddRange({Me.btnExit, Me.btnFinish, Me.btnNext, Me.btnBefore})
        ' step panels dock their controls at the top (loop below): listed bottom first
        Me.StepPanel1 = New Panel
        Me.Label2 = New Label With {.Text = "Welcome to the photo download wizard."}
        Me.Label3 = New Label With {.Text = "It copies pictures from the phone to a folder of the PC. Click Next to go on.", .Height = 40}
        Me.StepPanel1.Controls.AddRange({Me.Label3, Me.Label2})
        Me.StepPanel2 = New Panel
        Me.FlowLayoutPanel1 = New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        Me.PanelPictureStatus = New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        Me.lblPictureStatus = New Label With {.Dock = DockStyle.Fill}
        Me.btnSelectAll = New Button With {.Text = "All", .Dock = DockStyle.Right}
        Me.btnSelectNone = New Button With {.Text = "None", .Dock = DockStyle.Right}
        Me.btnReSelect = New Button With {.Text = "Invert", .Dock = DockStyle.Right}
        Me.PanelPictureStatus.Controls.AddRange({Me.lblPictureStatus, Me.btnSelectAll, Me.btnSelectNone, Me.btnReSelect})
        Me.StepPanel2.Controls.AddRange({Me.FlowLayoutPanel1, Me.PanelPictureStatus})
        Me.StepPanel3 = New Panel
        Me.Label1 = New Label With {.Text = "Save the pictures in the folder:"}
        Me.txtPicSavePath = New TextBox
        Me.btnBrowse = New Button With {.Text = "Browse..."}
        Me.chkUseOwnName = New CheckBox With {.Text = "Keep the phone's names", .Checked = True}
        Me.Label4 = New Label With {.Text = "Else the name, followed by a number:"}
        Me.txtPicName = New TextBox With {.Text = "Photo"}
        Me.chkDelPic = New CheckBox With {.Text = "Delete them on the phone after copying", .AutoSize = True}
        Me.chkOnlyDelete = New CheckBox With {.Text = "Only delete them on the phone", .AutoSize = True}
        Me.StepPanel3.Controls.AddRange({Me.chkOnlyDelete, Me.chkDelPic, Me.txtPicName, Me.Label4, Me.chkUseOwnName, Me.btnBrowse, Me.txtPicSavePath, Me.Label1})
        Me.StepPanel4 = New Panel
        Me.lblTotalProgress = New Label With {.Text = "All pictures:"}
        Me.pgbTotal = New ProgressBar
        Me.lblSingleProgress = New Label With {.Text = "This picture:"}
        Me.pgbSingle = New ProgressBar
        Me.Label5 = New Label With {.Text = "Name on the phone:"}
        Me.txtPicName2 = New TextBox With {.ReadOnly = True}
        Me.Label6 = New Label With {.Text = "Saved as:"}
        Me.txtPicSavePath2 = New TextBox With {.ReadOnly = True}
        Me.picView = New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}
        Me.StepPanel4.Controls.AddRange({Me.picView, Me.txtPicSavePath2, Me.Label6, Me.txtPicName2, Me.Label5, Me.pgbSingle, Me.lblSingleProgress, Me.pgbTotal, Me.lblTotalProgress})
        Me.StepPanel5 = New Panel
        Me.Label9 = New Label With {.Text = "The download is done."}
        Me.lblResult = New Label With {.Height = 40}
        Me.Label11 = New Label With {.Text = "Click Finish to close the wizard."}
        Me.StepPanel5.Controls.AddRange({Me.Label11, Me.lblResult, Me.Label9})
        Me.Controls.AddRange({Me.StepPanel1, Me.StepPanel2, Me.StepPanel3, Me.StepPanel4, Me.StepPanel5, Me.lblTitle, pnlButtons, Me.PictureBox1, Me.NdPictureBox1})
        AddHandler Me.btnBefore.Click, AddressOf Me.btnBefore_Click
        AddHandler Me.btnNext.Click, AddressOf Me.btnNext_Click
        AddHandler Me.btnExit.Click, AddressOf Me.btnExit_Click
        sdPicture.JoinButtons(Me.FlowLayoutPanel1, Me.btnBrowse, Me.txtPicSavePath, Me.btnSelectAll, Me.btnSelectNone, Me.btnReSelect)
        For Each pnl As Panel In {Me.StepPanel1, Me.StepPanel2, Me.StepPanel3, Me.StepPanel4, Me.StepPanel5}
            mcolStepFrames.Add(pnl)
            For Each c As Control In pnl.Controls
                If c.Dock = DockStyle.None Then c.Dock = DockStyle.Top
            Next
        Next
        Me.Text = "Download photos"
        Me.ClientSize = New Size(600, 450)
        ShowStep(0)
    End Sub

End Class
