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
        Me.lblTitle = New Label With {.Text = "Upload photos from the PC to the phone", .Dock = DockStyle.Top}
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
        Me.Label2 = New Label With {.Text = "Welcome to the photo upload wizard."}
        Me.Label3 = New Label With {.Text = "It copies pictures from a folder of the PC to the phone. Click Next to go on.", .Height = 40}
        Me.StepPanel1.Controls.AddRange({Me.Label3, Me.Label2})
        Me.StepPanel2 = New Panel
        Me.Label4 = New Label With {.Text = "The folder that holds the pictures:"}
        Me.txtPicReadPath = New TextBox
        Me.btnBrowse = New Button With {.Text = "Browse..."}
        Me.chkSubFolder = New CheckBox With {.Text = "With its subfolders"}
        Me.StepPanel2.Controls.AddRange({Me.chkSubFolder, Me.btnBrowse, Me.txtPicReadPath, Me.Label4})
        Me.StepPanel3 = New Panel
        Me.FlowLayoutPanel1 = New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        Me.PanelPictureStatus = New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        Me.lblPictureStatus = New Label With {.Dock = DockStyle.Fill}
        Me.btnSelectAll = New Button With {.Text = "All", .Dock = DockStyle.Right}
        Me.btnSelectNone = New Button With {.Text = "None", .Dock = DockStyle.Right}
        Me.btnReSelect = New Button With {.Text = "Invert", .Dock = DockStyle.Right}
        Me.PanelPictureStatus.Controls.AddRange({Me.lblPictureStatus, Me.btnSelectAll, Me.btnSelectNone, Me.btnReSelect})
        Me.StepPanel3.Controls.AddRange({Me.FlowLayoutPanel1, Me.PanelPictureStatus})
        Me.StepPanel4 = New Panel
        Me.lblTotalProgress = New Label With {.Text = "All pictures:"}
        Me.pgbTotal = New ProgressBar
        Me.lblSingleProgress = New Label With {.Text = "This picture:"}
        Me.pgbSingle = New ProgressBar
        Me.Label5 = New Label With {.Text = "Name:"}
        Me.txtPicName2 = New TextBox With {.ReadOnly = True}
        Me.Label6 = New Label With {.Text = "Folder:"}
        Me.txtPicReadPath2 = New TextBox With {.ReadOnly = True}
        Me.picView = New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}
        Me.StepPanel4.Controls.AddRange({Me.picView, Me.txtPicReadPath2, Me.Label6, Me.txtPicName2, Me.Label5, Me.pgbSingle, Me.lblSingleProgress, Me.pgbTotal, Me.lblTotalProgress})
        Me.StepPanel5 = New Panel
        Me.Label9 = New Label With {.Text = "The upload is done."}
        Me.lblResult = New Label With {.Height = 40}
        Me.Label11 = New Label With {.Text = "Click Finish to close the wizard."}
        Me.StepPanel5.Controls.AddRange({Me.Label11, Me.lblResult, Me.Label9})
        Me.Controls.AddRange({Me.StepPanel1, Me.StepPanel2, Me.StepPanel3, Me.StepPanel4, Me.StepPanel5, Me.lblTitle, pnlButtons, Me.PictureBox1, Me.NdPictureBox1})
        AddHandler Me.btnBefore.Click, AddressOf Me.btnBefore_Click
        AddHandler Me.btnNext.Click, AddressOf Me.btnNext_Click
        AddHandler Me.btnFinish.Click, AddressOf Me.btnFinish_Click
        AddHandler Me.btnExit.Click, AddressOf Me.btnExit_Click
        sdPicture.JoinButtons(Me.FlowLayoutPanel1, Me.btnBrowse, Me.txtPicReadPath, Me.btnSelectAll, Me.btnSelectNone, Me.btnReSelect)
        For Each pnl As Panel In {Me.StepPanel1, Me.StepPanel2, Me.StepPanel3, Me.StepPanel4, Me.StepPanel5}
            mcolStepFrames.Add(pnl)
            For Each c As Control In pnl.Controls
                If c.Dock = DockStyle.None Then c.Dock = DockStyle.Top
            Next
        Next
        Me.Text = "Upload photos"
        Me.ClientSize = New Size(600, 450)
        ShowStep(0)
    End Sub

End Class
