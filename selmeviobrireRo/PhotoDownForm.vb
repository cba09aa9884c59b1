'====================================================================
'
'
'  Filename: PhotoDown.vb
'
'
'  Classes: PhotoDownForm    Generates a wizard form that download photo
'           from a df.
'
'  Purpose: Generates a wizard form with 5 steps that help the user to
'           download the photo(s) from df to his PC. 
'
'====================================================================
Partial Public Class PhotoDownForm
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

    Private hashImageFiles As New Hashtable
    Private hashImaThumFiles As New Hashtable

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

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Public Function ThumbnailCallback() As Boolean
        Return False
    End Function

    Private Sub DeletePosterImage()
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub PhotoDownForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ClearTempFolder()
    End Sub
#End Region

    Shared Sub New()
        Program.Startup()
    End Sub

    ''' <summary>Moves i steps; Next is refused at step 2 with nothing checked, at 3 without the folder.</summary>
    Private Sub ShowStep(ByVal i As Integer)
        If i > 0 AndAlso mintStepIndex = 2 AndAlso sdPicture.CheckedIn(FlowLayoutPanel1).Count = 0 Then
            MsgBox("Check the pictures to download.", MsgBoxStyle.Exclamation)
            Return
        End If
        If i > 0 AndAlso mintStepIndex = 3 AndAlso Not chkOnlyDelete.Checked AndAlso Not IO.Directory.Exists(txtPicSavePath.Text) Then
            MsgBox("The folder """ & txtPicSavePath.Text & """ does not exist.", MsgBoxStyle.Exclamation)
            Return
        End If
        mintStepIndex += i
        For n As Integer = 1 To mintStepCount
            mcolStepFrames(n).Visible = (n = mintStepIndex)
        Next
        btnBefore.Enabled = mintStepIndex > 1 AndAlso mintStepIndex < 4
        btnNext.Enabled = mintStepIndex < 4
        btnFinish.Enabled = (mintStepIndex = mintStepCount)
        If i > 0 AndAlso mintStepIndex = 2 Then LoadPictures()
        If mintStepIndex = 4 Then
            DownloadPictures()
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

    ''' <summary>The phone's pictures, copied to the temp folder (hashImageFiles: name to copy).</summary>
    Private Sub LoadPictures()
        ClearTempFolder()
        hashImageFiles.Clear()
        For Each name As String In MyPhone.GetFiles("DCIM").Where(AddressOf sdPicture.IsPicture)
            hashImageFiles(name) = IO.Path.Combine(mstrTempPath, name)
            MyPhone.CopyFromPhone("DCIM/" & name, hashImageFiles(name))
        Next
        sdPicture.Fill(FlowLayoutPanel1, lblPictureStatus, hashImageFiles.Values.Cast(Of String)())
    End Sub

    Private Sub DownloadPictures()
        Dim pics As List(Of sdPicture) = sdPicture.CheckedIn(FlowLayoutPanel1)
        pgbTotal.Maximum = pics.Count
        For Each pic As sdPicture In pics
            Dim name As String = IO.Path.GetFileName(pic.Tag)
            Dim target As String = IO.Path.Combine(txtPicSavePath.Text, If(chkUseOwnName.Checked, name, txtPicName.Text & (pgbTotal.Value + 1) & IO.Path.GetExtension(name)))
            txtPicName2.Text = name
            txtPicSavePath2.Text = If(chkOnlyDelete.Checked, "", target)
            picView.Image = sdPicture.LoadImage(pic.Tag)
            pgbSingle.Value = 0
            StepPanel4.Refresh()
            If Not chkOnlyDelete.Checked Then MyPhone.CopyFromPhone("DCIM/" & name, target)
            If chkDelPic.Checked OrElse chkOnlyDelete.Checked Then MyPhone.DeleteFile("DCIM/" & name)
            pgbSingle.Value = 100
            pgbTotal.Value += 1
        Next
        lblResult.Text = pics.Count & If(chkOnlyDelete.Checked, " picture(s) deleted on the phone.", " picture(s) saved in " & txtPicSavePath.Text & If(chkDelPic.Checked, " and deleted on the phone.", "."))
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        mblnAllowClose = True
        Me.Close()
    End Sub

    Private Sub PhotoDownForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not mblnAllowClose AndAlso mintStepIndex > 1 AndAlso mintStepIndex < mintStepCount Then
            e.Cancel = (MsgBox("Leave the download wizard?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No)
        End If
    End Sub

    Private Sub PhotoDownForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        For Each pnl As Panel In mcolStepFrames
            pnl.SetBounds(0, lblTitle.Bottom, Me.ClientSize.Width, btnNext.Parent.Top - lblTitle.Bottom)
        Next
    End Sub

End Class
