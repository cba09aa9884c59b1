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
    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ClearTempFolder()
    End Sub

#End Region

    Shared Sub New()
        PriviZo.Startup()
    End Sub

#Region " Wizard Section "

    ''' <summary>
    ''' Moves i steps (-1 back, 1 on, 0 stays) and shows that step's panel. Going on is refused with a
    ''' message from step 2 while the folder doesn't exist, and from step 3 while no picture is checked.
    ''' Step 3 loads the folder's pictures; step 4 copies the checked ones and goes on to the result.
    ''' </summary>
    Private Sub ShowStep(ByVal i As Integer)
        If i > 0 AndAlso mintStepIndex = 2 AndAlso Not IO.Directory.Exists(txtPicReadPath.Text) Then
            MsgBox("The folder """ & txtPicReadPath.Text & """ does not exist.", MsgBoxStyle.Exclamation)
            Return
        End If
        If i > 0 AndAlso mintStepIndex = 3 AndAlso CheckedPictures().Count = 0 Then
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
        If i > 0 AndAlso mintStepIndex = 3 Then LoadPictures()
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

    ''' <summary>The folder's pictures (with its subfolders' when chosen) as checked thumbnails.</summary>
    Private Sub LoadPictures()
        While FlowLayoutPanel1.Controls.Count > 0
            FlowLayoutPanel1.Controls(0).Dispose()
        End While
        Dim opt As IO.SearchOption = If(chkSubFolder.Checked, IO.SearchOption.AllDirectories, IO.SearchOption.TopDirectoryOnly)
        For Each file As String In IO.Directory.GetFiles(txtPicReadPath.Text, "*", opt).Where(AddressOf sdPicture.IsPicture).OrderBy(Function(f) f)
            Dim pic As New sdPicture With {.Tag = file, .Checked = True}
            pic.LoadFile(file)
            AddHandler pic.CheckedChanged, AddressOf Picture_CheckedChanged
            FlowLayoutPanel1.Controls.Add(pic)
        Next
        Picture_CheckedChanged(True)
    End Sub

    Private Function CheckedPictures() As List(Of sdPicture)
        Return FlowLayoutPanel1.Controls.OfType(Of sdPicture)().Where(Function(p) p.chkImage.Checked).ToList()
    End Function

    Private Sub Picture_CheckedChanged(ByVal Checked As Boolean)
        lblPictureStatus.Text = CheckedPictures().Count & " of " & FlowLayoutPanel1.Controls.Count & " pictures checked"
    End Sub

    ''' <summary>Copies the checked pictures into the phone's DCIM folder, showing each.</summary>
    Private Sub UploadPictures()
        Dim pics As List(Of sdPicture) = CheckedPictures()
        pgbTotal.Maximum = pics.Count
        pgbTotal.Value = 0
        For Each pic As sdPicture In pics
            Dim file As String = pic.Tag
            txtPicName2.Text = IO.Path.GetFileName(file)
            txtPicReadPath2.Text = IO.Path.GetDirectoryName(file)
            If picView.Image IsNot Nothing Then picView.Image.Dispose()
            picView.Image = sdPicture.LoadImage(file)
            pgbSingle.Value = 0
            StepPanel4.Refresh()
            MyPhone.CopyToPhone(file, "DCIM/" & IO.Path.GetFileName(file))
            pgbSingle.Value = 100
            pgbTotal.Value += 1
        Next
        lblResult.Text = pics.Count & " picture(s) copied to the phone."
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Using dlg As New FolderBrowserDialog With {.SelectedPath = txtPicReadPath.Text}
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtPicReadPath.Text = dlg.SelectedPath
        End Using
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        For Each pic As sdPicture In FlowLayoutPanel1.Controls
            pic.Checked = True
        Next
    End Sub

    Private Sub btnSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectNone.Click
        For Each pic As sdPicture In FlowLayoutPanel1.Controls
            pic.Checked = False
        Next
    End Sub

    Private Sub btnReSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReSelect.Click
        For Each pic As sdPicture In FlowLayoutPanel1.Controls
            pic.Checked = Not pic.chkImage.Checked
        Next
    End Sub

    ''' <summary>Asks before the wizard is left mid-way.</summary>
    Private Sub PhotoUpForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not mblnAllowClose AndAlso mintStepIndex > 1 AndAlso mintStepIndex < mintStepCount Then
            e.Cancel = (MsgBox("Leave the upload wizard?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No)
        End If
    End Sub

    ''' <summary>Gives every step panel the room between the title and the buttons.</summary>
    Private Sub PhotoUpForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        For Each pnl As Panel In mcolStepFrames
            pnl.SetBounds(0, lblTitle.Bottom, Me.ClientSize.Width, btnNext.Parent.Top - lblTitle.Bottom)
        Next
    End Sub

#End Region

End Class
