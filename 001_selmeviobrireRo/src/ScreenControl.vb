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


End Class
