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

End Class
