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

End Class
