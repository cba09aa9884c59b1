'====================================================================
'
'
'  Filename: PhotoUp.vb
'
'
'  Classes: PhotoUpForm    Generates a wizard form that upload photo
'           to a df.
'
'  Purpose: Generates a wizard form with 5 steps that help the user to
'           upload the photo(s) from his PC to df. 
'
'====================================================================
Partial Public Class PhotoUpForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Private mblnAllowClose As Boolean = False

    ' The Collection that stores all the GUIs in each step
    Private mintStepIndex As Integer = 1
    Private mintStepCount As Integer = 5
    Private mcolStepFrames As New Collection	' As panels	

    ' Temporal storage (relative path) for pictures to be previewed/ downloaded after the wizard is completed
    ' Every time a new download process is called, the temp folder will be cleared
    ' After the download process is completed,this folder will be cleared.
    Private mstrTempPath As String = gstrTempFolder & "Camera\"
#Region " Form Events Section "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        CheckFolder()
        ' Add any initialization after the InitializeComponent() call

    End Sub
    'three button are used for switching among wizard GUIs
    Private Sub btnBefore_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowStep(-1)
    End Sub
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowStep(1)
    End Sub

    Private Sub btnFinish_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        mblnAllowClose = True

        Me.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub PhotoUpForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ClearTempFolder()
    End Sub

#End Region

    Shared Sub New()
        Program.Startup()
    End Sub

    ''' <summary>Moves i steps; Next is refused at step 2 without the folder, at 3 with nothing checked.</summary>
    Private Sub ShowStep(ByVal i As Integer)
        If i > 0 AndAlso mintStepIndex = 2 AndAlso Not IO.Directory.Exists(txtPicReadPath.Text) Then
            MsgBox("The folder """ & txtPicReadPath.Text & """ does not exist.", MsgBoxStyle.Exclamation)
            Return
        End If
        If i > 0 AndAlso mintStepIndex = 3 AndAlso sdPicture.CheckedIn(FlowLayoutPanel1).Count = 0 Then
            MsgBox("Check the pictures to upload.", MsgBoxStyle.Exclamation)
            Return
        End If
        mintStepIndex += i
        For n As Integer = 1 To mintStepCount
            mcolStepFrames(n).Visible = (n = mintStepIndex)
        Next
        btnBefore.Enabled = mintStepIndex > 1 AndAlso mintStepIndex < 4
        btnNext.Enabled = mintStepIndex < 4
        btnFinish.Enabled = (mintStepIndex = mintStepCount)
        If i > 0 AndAlso mintStepIndex = 3 Then
            sdPicture.Fill(FlowLayoutPanel1, lblPictureStatus, IO.Directory.GetFiles(txtPicReadPath.Text, "*", If(chkSubFolder.Checked, IO.SearchOption.AllDirectories, IO.SearchOption.TopDirectoryOnly)))
        End If
        If mintStepIndex = 4 Then
            UploadPictures()
            ShowStep(1)
        End If
    End Sub

    Private Sub CheckFolder()
        IO.Directory.CreateDirectory(mstrTempPath)
    End Sub

    Private Sub ClearTempFolder()
        For Each file As String In IO.Directory.GetFiles(mstrTempPath)
            IO.File.Delete(file)
        Next
    End Sub

    Private Sub UploadPictures()
        Dim pics As List(Of sdPicture) = sdPicture.CheckedIn(FlowLayoutPanel1)
        pgbTotal.Maximum = pics.Count
        For Each pic As sdPicture In pics
            txtPicName2.Text = IO.Path.GetFileName(pic.Tag)
            txtPicReadPath2.Text = IO.Path.GetDirectoryName(pic.Tag)
            picView.Image = sdPicture.LoadImage(pic.Tag)
            pgbSingle.Value = 0
            StepPanel4.Refresh()
            MyPhone.CopyToPhone(pic.Tag, "DCIM/" & txtPicName2.Text)
            pgbSingle.Value = 100
            pgbTotal.Value += 1
        Next
        lblResult.Text = pics.Count & " picture(s) copied to the phone."
    End Sub

    Private Sub PhotoUpForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not mblnAllowClose AndAlso mintStepIndex > 1 AndAlso mintStepIndex < mintStepCount Then
            e.Cancel = (MsgBox("Leave the upload wizard?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No)
        End If
    End Sub

    Private Sub PhotoUpForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        For Each pnl As Panel In mcolStepFrames
            pnl.SetBounds(0, lblTitle.Bottom, Me.ClientSize.Width, btnNext.Parent.Top - lblTitle.Bottom)
        Next
    End Sub

End Class
