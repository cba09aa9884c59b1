' Stand-in: the phone's screen is screen.bmp in its folder; the input it takes goes to device.log.
Namespace selmevio.iPhone
    Partial Public Class iPhoneInterface
        ''' <summary>Copies the screen image to a PC file; False when the phone gives none.</summary>
        Public Function GetScreenImage(ByVal pcFile As String) As Boolean
            If Not IsConnected OrElse Not FileExists("screen.bmp") Then Return False
            CopyFromPhone("screen.bmp", pcFile)
            Return True
        End Function

        Public Sub MouseEvent(ByVal flags As Integer, ByVal x As Integer, ByVal y As Integer)
            Log("mouse", flags, x, y)
        End Sub

        Public Sub KeyEvent(ByVal key As Integer, ByVal flags As Integer)
            Log("key", key, flags)
        End Sub
    End Class
End Namespace
