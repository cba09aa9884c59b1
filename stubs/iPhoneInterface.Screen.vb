' Stand-in for the phone library selmevio.iPhone: the phone's screen (the image screen.bmp in the
' phone folder) and the mouse and key input it takes, recorded in device.log with its flags.
Namespace selmevio.iPhone
    Partial Public Class iPhoneInterface
        ''' <summary>Copies the screen image to a PC file; False when the phone gives none.</summary>
        Public Function GetScreenImage(ByVal pcFile As String) As Boolean
            If Not IsConnected OrElse Not FileExists("screen.bmp") Then Return False
            CopyFromPhone("screen.bmp", pcFile)
            Return True
        End Function

        ''' <summary>A mouse_event: its MOUSEEVENTF_ flags and the point on the phone's screen.</summary>
        Public Sub MouseEvent(ByVal flags As Integer, ByVal x As Integer, ByVal y As Integer)
            Log("mouse", flags.ToString(), x.ToString(), y.ToString())
        End Sub

        ''' <summary>A keybd_event: the virtual-key code and its KEYEVENTF_ flags.</summary>
        Public Sub KeyEvent(ByVal key As Integer, ByVal flags As Integer)
            Log("key", key.ToString(), flags.ToString())
        End Sub
    End Class
End Namespace
