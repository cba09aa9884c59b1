Public Class sdPicture

    #Region "e2dConst"

    #End Region

    #Region "e2dEnums"

    #End Region

    #Region "e2dSructs"

    #End Region

    #Region "e2dModules"

    #End Region

    Protected imgBackImage As Image

    Private m_GuiPositionData As selmevio.ndWin32.ndGuiPositionStructure

    Public Event CheckedChanged(ByVal Checked As Boolean)

    ''' <summary>
    ''' Shadows the control's own BorderStyle: the value goes to the inner picture box, not to the
    ''' user control.
    ''' </summary>
    Public Shadows WriteOnly Property BorderStyle() As System.Windows.Forms.BorderStyle
        Set(ByVal value As System.Windows.Forms.BorderStyle)
            picImage.BorderStyle = value
        End Set
    End Property

    Public WriteOnly Property SizeMode() As System.Windows.Forms.PictureBoxSizeMode
        Set(ByVal value As System.Windows.Forms.PictureBoxSizeMode)
            picImage.SizeMode = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only. It sets the inner check box directly.
    ''' </summary>
    Public WriteOnly Property Checked() As Boolean
        Set(ByVal value As Boolean)
            chkImage.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only. The image is handed to the inner picture box.
    ''' </summary>
    Public WriteOnly Property Image() As System.Drawing.Image
        Set(ByVal value As System.Drawing.Image)
            picImage.Image = value
        End Set
    End Property

    ''' <summary>
    ''' Invalidates the whole control so it is repainted at its new size.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Invalidate()
    End Sub

    Shared Sub New()
        PriviZo.Startup()

    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub picImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picImage.Click
        chkImage.Checked = Not chkImage.Checked
    End Sub

    Private Sub chkImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImage.CheckedChanged
        RaiseEvent CheckedChanged(chkImage.Checked)
    End Sub

    ''' <summary>Shows a thumbnail of the picture file, its name under it.</summary>
    Friend Sub LoadFile(ByVal file As String)
        Using img As Image = LoadImage(file)
            Dim scale As Double = Math.Min(1, 96 / Math.Max(img.Width, img.Height))
            picImage.Image = img.GetThumbnailImage(Math.Max(1, CInt(img.Width * scale)), Math.Max(1, CInt(img.Height * scale)), Nothing, IntPtr.Zero)
        End Using
        chkImage.Text = IO.Path.GetFileName(file)
    End Sub

    ''' <summary>A picture file read through a copy in memory, so that the file is not kept locked.</summary>
    Friend Shared Function LoadImage(ByVal file As String) As Image
        Return Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(file)))
    End Function

    ''' <summary>Whether the file is one of the picture types the wizards take.</summary>
    Friend Shared Function IsPicture(ByVal file As String) As Boolean
        Return Array.IndexOf({".jpg", ".jpeg", ".png", ".bmp", ".gif"}, IO.Path.GetExtension(file).ToLower()) >= 0
    End Function
End Class
