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
    Private Sub sdPicture_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Invalidate()
    End Sub

    Shared Sub New()
        Program.Startup()

    End Sub

    Private Sub picImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picImage.Click
        chkImage.Checked = Not chkImage.Checked
    End Sub

    Private Sub chkImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImage.CheckedChanged
        RaiseEvent CheckedChanged(chkImage.Checked)
    End Sub

    ''' <summary>Read through memory, so the file is not kept locked.</summary>
    Friend Shared Function LoadImage(ByVal file As String) As Image
        Return Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(file)))
    End Function

    Friend Shared Function IsPicture(ByVal file As String) As Boolean
        Return Array.IndexOf({".jpg", ".jpeg", ".png", ".bmp", ".gif"}, IO.Path.GetExtension(file).ToLower()) >= 0
    End Function

    ''' <summary>Both photo wizards: the panel shows the picture files as checked thumbnails, each tagged with its file.</summary>
    Friend Shared Sub Fill(ByVal pnl As Control, ByVal status As Label, ByVal files As IEnumerable(Of String))
        While pnl.Controls.Count > 0
            pnl.Controls(0).Dispose()
        End While
        Dim count As CheckedChangedEventHandler = Sub() status.Text = CheckedIn(pnl).Count & " of " & pnl.Controls.Count & " pictures checked"
        For Each file As String In files.Where(AddressOf IsPicture).OrderBy(Function(f) f)
            Dim pic As New sdPicture With {.Tag = file, .Checked = True}
            Using img As Image = LoadImage(file)
                pic.Image = img.GetThumbnailImage(96, Math.Max(1, 96 * img.Height \ img.Width), Nothing, IntPtr.Zero)
            End Using
            pic.chkImage.Text = IO.Path.GetFileName(file)
            AddHandler pic.CheckedChanged, count
            pnl.Controls.Add(pic)
        Next
        count(True)
    End Sub

    Friend Shared Function CheckedIn(ByVal pnl As Control) As List(Of sdPicture)
        Return pnl.Controls.OfType(Of sdPicture)().Where(Function(p) p.chkImage.Checked).ToList()
    End Function

    ''' <summary>Both photo wizards: browse puts a chosen folder in path; all, none and invert check the thumbnails.</summary>
    Friend Shared Sub JoinButtons(ByVal pnl As Control, ByVal browse As Button, ByVal path As TextBox, ByVal all As Button, ByVal none As Button, ByVal invert As Button)
        AddHandler browse.Click, Sub()
            Using dlg As New FolderBrowserDialog With {.SelectedPath = path.Text}
                If dlg.ShowDialog(browse.FindForm()) = DialogResult.OK Then path.Text = dlg.SelectedPath
            End Using
        End Sub
        For Each b As Button In {all, none, invert}
            AddHandler b.Click, Sub()
                For Each pic As sdPicture In pnl.Controls
                    pic.Checked = b Is all OrElse b Is invert AndAlso Not pic.chkImage.Checked
                Next
            End Sub
        Next
    End Sub
End Class
