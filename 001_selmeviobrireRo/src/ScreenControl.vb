Imports selmevio.ndWin32
Imports selmevio.iPhone
Imports System.IO

Partial Public Class ScreenControl
    Inherits GuiBaseForm

    '//Keyboard Memeber
    Dim bControl As Boolean = False

    Dim bLoad As Boolean = False
    Dim bCut As Boolean = False
    Dim down As selmevio.ndWin32.ndPicture = Nothing

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        AddHandler MyPhone.Connect, AddressOf Me.myPhone_Connect
        AddHandler MyPhone.Disconnect, AddressOf Me.myPhone_Disconnect

        Me.AddToControl(Me.btnExit)
        Me.AddToControl(Me.btnSave2Folder)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        SetPic()
    End Sub

    ''' <summary>
    ''' Path.GetTempPath ends with a backslash, so the bitmap name can be appended directly.
    ''' </summary>
    Dim stDeskImageFile As String = Path.GetTempPath() + "NDScreen.bmp"
    ''' <summary>
    ''' The trailing backslash lets file names be appended to this folder path directly.
    ''' </summary>
    Dim stDeskImageFolder As String = Path.GetTempPath() + "NDScreen\"

    ''' <summary>
    ''' Values of the Win32 mouse_event and keybd_event flags. They are bit flags, so LEFTDOWN
    ''' Or LEFTUP gives &amp;H6, a full click.
    ''' </summary>
    Dim MOUSEEVENTF_LEFTDOWN As Integer = &H2
    Dim MOUSEEVENTF_LEFTUP As Integer = &H4
    Dim MOUSEEVENTF_MOVE As Integer = &H1
    Dim KEYEVENTF_EXTENDEDKEY As Integer = &H1
    Dim KEYEVENTF_KEYUP As Integer = &H2


    Dim bMouseDown As Boolean = False


    Dim ControlIsDown As Boolean = False


    ''' <summary>The phone's screen shows when the form opens.</summary>
    Protected Overrides Sub InitControls()
        SetPic()
    End Sub

    ''' <summary>
    ''' Gets the phone's screen into stDeskImageFile and shows it; the image is read through memory,
    ''' so the file stays free to be written again.
    ''' </summary>
    Private Sub SetPic()
        If Me.picScreen.Image IsNot Nothing Then Me.picScreen.Image.Dispose()
        Me.picScreen.Image = Nothing
        If MyPhone.GetScreenImage(stDeskImageFile) Then Me.picScreen.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(stDeskImageFile)))
    End Sub

    Private Sub myPhone_Connect(ByVal sender As Object, ByVal e As EventArgs)
        SetPic()
    End Sub

    Private Sub myPhone_Disconnect(ByVal sender As Object, ByVal e As EventArgs)
        If Me.picScreen.Image IsNot Nothing Then Me.picScreen.Image.Dispose()
        Me.picScreen.Image = Nothing
    End Sub

    ''' <summary>True when a screen image is shown; otherwise says so.</summary>
    Private Function HasPic() As Boolean
        If Me.picScreen.Image Is Nothing Then MsgBox("There is no screen image.")
        Return Me.picScreen.Image IsNot Nothing
    End Function

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        If HasPic() Then Clipboard.SetImage(Me.picScreen.Image)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not HasPic() Then Return
        Using dlg As New SaveFileDialog With {.Filter = "Bitmap (*.bmp)|*.bmp", .FileName = "Screen.bmp"}
            If dlg.ShowDialog() = DialogResult.OK Then File.Copy(stDeskImageFile, dlg.FileName, True)
        End Using
    End Sub

    ''' <summary>Saves the screen into stDeskImageFolder under a name not used there yet.</summary>
    Private Sub btnSave2Folder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave2Folder.Click
        If Not HasPic() Then Return
        Directory.CreateDirectory(stDeskImageFolder)
        Dim i As Integer = 1
        While File.Exists(stDeskImageFolder & "Screen" & i & ".bmp")
            i += 1
        End While
        File.Copy(stDeskImageFile, stDeskImageFolder & "Screen" & i & ".bmp")
        MsgBox("Saved as " & stDeskImageFolder & "Screen" & i & ".bmp")
    End Sub

    ''' <summary>A mouse event to the phone: the point on picScreen scaled to the phone's screen.</summary>
    Private Sub SendMouse(ByVal flags As Integer, ByVal e As MouseEventArgs)
        MyPhone.MouseEvent(flags, e.X * Me.picScreen.Image.Width \ Me.picScreen.ClientSize.Width, e.Y * Me.picScreen.Image.Height \ Me.picScreen.ClientSize.Height)
    End Sub

    Private Sub picScreen_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picScreen.MouseDown
        If Not Me.checkBoxControl.Checked OrElse Me.picScreen.Image Is Nothing Then Return
        bMouseDown = True
        SendMouse(MOUSEEVENTF_LEFTDOWN, e)
    End Sub

    ''' <summary>Moves go to the phone while the button is down (a drag on its screen).</summary>
    Private Sub picScreen_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picScreen.MouseMove
        If bMouseDown AndAlso Me.picScreen.Image IsNot Nothing Then SendMouse(MOUSEEVENTF_MOVE, e)
    End Sub

    Private Sub picScreen_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picScreen.MouseUp
        If Not bMouseDown Then Return
        bMouseDown = False
        If Me.picScreen.Image IsNot Nothing Then SendMouse(MOUSEEVENTF_LEFTUP, e)
    End Sub

    ''' <summary>
    ''' A key released on the PC is pressed and released on the phone. Ctrl held with it goes down on
    ''' the phone first and stays down there until Ctrl is released here.
    ''' </summary>
    Private Sub ScreenControl_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If Not Me.checkBoxControl.Checked Then Return
        If e.KeyCode = Keys.ControlKey Then
            If ControlIsDown Then MyPhone.KeyEvent(Keys.ControlKey, KEYEVENTF_KEYUP)
            ControlIsDown = False
            Return
        End If
        If e.Control AndAlso Not ControlIsDown Then
            MyPhone.KeyEvent(Keys.ControlKey, 0)
            ControlIsDown = True
        End If
        Dim flags As Integer = If((e.KeyCode >= Keys.PageUp AndAlso e.KeyCode <= Keys.Down) OrElse e.KeyCode = Keys.Insert OrElse e.KeyCode = Keys.Delete, KEYEVENTF_EXTENDEDKEY, 0)
        MyPhone.KeyEvent(e.KeyCode, flags)
        MyPhone.KeyEvent(e.KeyCode, flags Or KEYEVENTF_KEYUP)
    End Sub

    Private Sub ScreenControl_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler MyPhone.Connect, AddressOf Me.myPhone_Connect
        RemoveHandler MyPhone.Disconnect, AddressOf Me.myPhone_Disconnect
        File.Delete(stDeskImageFile)
    End Sub

End Class
