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
End Class
