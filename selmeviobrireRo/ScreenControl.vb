' Mirrors the phone's screen in picScreen and, while checkBoxControl is ticked, forwards mouse and
' keyboard input to the phone. SetPic fetches a screenshot into a temporary bitmap. That file is
' what both save buttons copy, while the copy button uses the displayed image. Mouse positions are
' scaled from the picture box to the image size. Keys are sent on release as press-and-release
' pairs, and Ctrl is tracked so it stays held on the phone. Disconnecting clears the image, and
' closing unhooks the phone events and deletes the temporary file.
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
    ''' Temporary screenshot written by SetPic, copied by both save buttons and deleted when the
    ''' form closes.
    ''' </summary>
    Dim stDeskImageFile As String = Path.GetTempPath() + "NDScreen.bmp"
    Dim stDeskImageFolder As String = Path.GetTempPath() + "NDScreen\"

    ''' <summary>
    ''' These flag values are the same as the Win32 mouse_event and keybd_event flags, and they are
    ''' passed to MyPhone.MouseEvent and MyPhone.KeyEvent.
    ''' </summary>
    Dim MOUSEEVENTF_LEFTDOWN As Integer = &H2
    Dim MOUSEEVENTF_LEFTUP As Integer = &H4
    Dim MOUSEEVENTF_MOVE As Integer = &H1
    Dim KEYEVENTF_EXTENDEDKEY As Integer = &H1
    Dim KEYEVENTF_KEYUP As Integer = &H2


    ''' <summary>
    ''' True only between a MouseDown made with control enabled and the next MouseUp, so moves
    ''' without a held button are not sent.
    ''' </summary>
    Dim bMouseDown As Boolean = False


    ''' <summary>
    ''' True while a Ctrl press has been sent to the phone and its release has not.
    ''' </summary>
    Dim ControlIsDown As Boolean = False


    Protected Overrides Sub InitControls()
        SetPic()
    End Sub

    ''' <summary>The phone's screen into stDeskImageFile and picScreen, read through memory so the file stays unlocked.</summary>
    Private Sub SetPic()
        ' Clears the old image first, so a failed fetch leaves picScreen empty and the save and
        ' copy buttons do nothing.
        myPhone_Disconnect(Nothing, Nothing)
        If MyPhone.GetScreenImage(stDeskImageFile) Then picScreen.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(stDeskImageFile)))
    End Sub

    Private Sub myPhone_Connect(ByVal sender As Object, ByVal e As EventArgs)
        SetPic()
    End Sub

    Private Sub myPhone_Disconnect(ByVal sender As Object, ByVal e As EventArgs)
        picScreen.Image = Nothing
    End Sub

    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopy.Click
        If picScreen.Image IsNot Nothing Then Clipboard.SetImage(picScreen.Image)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Dim dlg As New SaveFileDialog With {.Filter = "Bitmap|*.bmp"}
        ' Copies the temporary file instead of the displayed image, overwriting the target if it
        ' exists.
        If picScreen.Image IsNot Nothing AndAlso dlg.ShowDialog() = DialogResult.OK Then File.Copy(stDeskImageFile, dlg.FileName, True)
    End Sub

    ''' <summary>Saves the screen into stDeskImageFolder under a name not used there yet.</summary>
    Private Sub btnSave2Folder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave2Folder.Click
        If picScreen.Image Is Nothing Then Return
        Directory.CreateDirectory(stDeskImageFolder)
        Dim i As Integer = 1
        ' Takes the first free number: if Screen1.bmp and Screen2.bmp exist, the file becomes
        ' Screen3.bmp.
        While File.Exists(stDeskImageFolder & "Screen" & i & ".bmp")
            i += 1
        End While
        File.Copy(stDeskImageFile, stDeskImageFolder & "Screen" & i & ".bmp")
    End Sub

    ''' <summary>A mouse event to the phone, the point on picScreen scaled to the phone's screen.</summary>
    Private Sub SendMouse(ByVal flags As Integer, ByVal e As MouseEventArgs)
        ' Multiplies before the integer division to keep precision. A click at X=100 in a 320-wide
        ' box showing a 640-wide image sends 100*640\320 = 200.
        If picScreen.Image IsNot Nothing Then MyPhone.MouseEvent(flags, e.X * picScreen.Image.Width \ picScreen.ClientSize.Width, e.Y * picScreen.Image.Height \ picScreen.ClientSize.Height)
    End Sub

    Private Sub picScreen_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picScreen.MouseDown
        ' The checkbox is read once at press time, so a whole drag follows that choice even if the
        ' box is toggled mid-drag.
        bMouseDown = checkBoxControl.Checked
        If bMouseDown Then SendMouse(MOUSEEVENTF_LEFTDOWN, e)
    End Sub

    Private Sub picScreen_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picScreen.MouseMove
        If bMouseDown Then SendMouse(MOUSEEVENTF_MOVE, e)
    End Sub

    Private Sub picScreen_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picScreen.MouseUp
        If bMouseDown Then SendMouse(MOUSEEVENTF_LEFTUP, e)
        bMouseDown = False
    End Sub

    ''' <summary>A key released here is pressed and released on the phone; Ctrl held with it goes down there until released here.</summary>
    Private Sub ScreenControl_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If Not checkBoxControl.Checked Then Return
        If e.KeyCode = Keys.ControlKey Then
            ' Sends a Ctrl release only if a Ctrl press was sent earlier.
            If ControlIsDown Then MyPhone.KeyEvent(Keys.ControlKey, KEYEVENTF_KEYUP)
            ControlIsDown = False
            Return
        End If
        ' The first key pressed with Ctrl sends a single Ctrl press. Ctrl then stays down on the
        ' phone for the following keys until Ctrl is released here.
        If e.Control AndAlso Not ControlIsDown Then
            MyPhone.KeyEvent(Keys.ControlKey, 0)
            ControlIsDown = True
        End If
        ' The PageUp to Down range covers PageUp, PageDown, End, Home and the four arrows. These
        ' keys, plus Insert and Delete, get the extended flag. Keys.Left sends flags 1 and then 1
        ' Or 2 = 3 for its release.
        Dim flags As Integer = If(e.KeyCode >= Keys.PageUp AndAlso e.KeyCode <= Keys.Down OrElse e.KeyCode = Keys.Insert OrElse e.KeyCode = Keys.Delete, KEYEVENTF_EXTENDEDKEY, 0)
        MyPhone.KeyEvent(e.KeyCode, flags)
        MyPhone.KeyEvent(e.KeyCode, flags Or KEYEVENTF_KEYUP)
    End Sub

    Private Sub ScreenControl_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler MyPhone.Connect, AddressOf myPhone_Connect
        RemoveHandler MyPhone.Disconnect, AddressOf myPhone_Disconnect
        File.Delete(stDeskImageFile)
    End Sub

End Class
