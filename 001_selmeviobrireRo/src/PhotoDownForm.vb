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
    ''' message from step 2 while no picture is checked, and from step 3 while the save folder doesn't
    ''' exist (unless the pictures are only deleted). Step 2 loads the phone's pictures; step 4 copies
    ''' (and deletes) the checked ones and goes on to the result.
    ''' </summary>
    Private Sub ShowStep(ByVal i As Integer)
        If i > 0 AndAlso mintStepIndex = 2 AndAlso CheckedPictures().Count = 0 Then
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

    ''' <summary>
    ''' The phone's pictures, copied to the temp folder (hashImageFiles: phone name to temp file) and
    ''' shown as checked thumbnails (hashImaThumFiles: phone name to sdPicture).
    ''' </summary>
    Private Sub LoadPictures()
        While FlowLayoutPanel1.Controls.Count > 0
            FlowLayoutPanel1.Controls(0).Dispose()
        End While
        hashImageFiles.Clear()
        hashImaThumFiles.Clear()
        ClearTempFolder()
        For Each name As String In MyPhone.GetFiles("DCIM").Where(AddressOf sdPicture.IsPicture)
            Dim temp As String = IO.Path.Combine(mstrTempPath, name)
            MyPhone.CopyFromPhone("DCIM/" & name, temp)
            Dim pic As New sdPicture With {.Checked = True}
            pic.LoadFile(temp)
            AddHandler pic.CheckedChanged, AddressOf Picture_CheckedChanged
            FlowLayoutPanel1.Controls.Add(pic)
            hashImageFiles(name) = temp
            hashImaThumFiles(name) = pic
        Next
        Picture_CheckedChanged(True)
    End Sub

    ''' <summary>The phone names of the checked pictures, sorted.</summary>
    Private Function CheckedPictures() As List(Of String)
        Return hashImaThumFiles.Keys.Cast(Of String)().Where(Function(n) DirectCast(hashImaThumFiles(n), sdPicture).chkImage.Checked).OrderBy(Function(n) n).ToList()
    End Function

    Private Sub Picture_CheckedChanged(ByVal Checked As Boolean)
        lblPictureStatus.Text = CheckedPictures().Count & " of " & hashImaThumFiles.Count & " pictures checked"
    End Sub

    ''' <summary>
    ''' Copies the checked pictures to the save folder, under the phone's names or the name followed
    ''' by 1, 2, ...; deletes them on the phone afterwards when asked, or only deletes them.
    ''' </summary>
    Private Sub DownloadPictures()
        Dim names As List(Of String) = CheckedPictures()
        pgbTotal.Maximum = names.Count
        pgbTotal.Value = 0
        For n As Integer = 1 To names.Count
            Dim name As String = names(n - 1)
            Dim target As String = IO.Path.Combine(txtPicSavePath.Text, If(chkUseOwnName.Checked, name, txtPicName.Text & n & IO.Path.GetExtension(name)))
            txtPicName2.Text = name
            txtPicSavePath2.Text = If(chkOnlyDelete.Checked, "", target)
            If picView.Image IsNot Nothing Then picView.Image.Dispose()
            picView.Image = sdPicture.LoadImage(hashImageFiles(name))
            pgbSingle.Value = 0
            StepPanel4.Refresh()
            If Not chkOnlyDelete.Checked Then MyPhone.CopyFromPhone("DCIM/" & name, target)
            If chkDelPic.Checked OrElse chkOnlyDelete.Checked Then MyPhone.DeleteFile("DCIM/" & name)
            pgbSingle.Value = 100
            pgbTotal.Value = n
        Next
        If chkOnlyDelete.Checked Then
            lblResult.Text = names.Count & " picture(s) deleted on the phone."
        Else
            lblResult.Text = names.Count & " picture(s) saved in " & txtPicSavePath.Text & If(chkDelPic.Checked, " and deleted on the phone.", ".")
        End If
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        mblnAllowClose = True
        Me.Close()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Using dlg As New FolderBrowserDialog With {.SelectedPath = txtPicSavePath.Text}
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtPicSavePath.Text = dlg.SelectedPath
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
    Private Sub PhotoDownForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not mblnAllowClose AndAlso mintStepIndex > 1 AndAlso mintStepIndex < mintStepCount Then
            e.Cancel = (MsgBox("Leave the download wizard?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No)
        End If
    End Sub

    ''' <summary>Gives every step panel the room between the title and the buttons.</summary>
    Private Sub PhotoDownForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        For Each pnl As Panel In mcolStepFrames
            pnl.SetBounds(0, lblTitle.Bottom, Me.ClientSize.Width, btnNext.Parent.Top - lblTitle.Bottom)
        Next
    End Sub

#End Region

End Class
