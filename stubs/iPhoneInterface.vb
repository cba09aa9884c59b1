' Stand-in for the phone library selmevio.iPhone (a device, not rebuilt here).
' The phone is a folder on this machine, named by the environment variable PHONE_DIR
' (default: the folder "phone" in the user's home). One tab-separated UTF-8 text file per kind of
' record, plus folders for files; what the device does is logged to device.log in the folder.
Imports System.Text

Namespace selmevio.iPhone

    Public Enum DeviceType
        iPhone
        iPad
    End Enum

    Public Class CommonProgressEventArgs
        Inherits EventArgs
        Public Property [Step] As Integer
        Public Property Progress As Integer
        Public Property CurrentProgress As String
    End Class

    Public Delegate Sub PhoneListeningCaller()

    Public Module DeviceModule
        ''' <summary>iPad when the connected phone's device.txt holds a line "type&lt;TAB&gt;iPad".</summary>
        Public Function GetCurrentConnectDevice() As DeviceType
            If iPhoneInterface.Current IsNot Nothing Then
                For Each r As String() In iPhoneInterface.Current.ReadRecords("device.txt")
                    If r.Length > 1 AndAlso r(0) = "type" AndAlso r(1) = "iPad" Then Return DeviceType.iPad
                Next
            End If
            Return DeviceType.iPhone
        End Function
    End Module

    Partial Public Class iPhoneInterface
        Public Shared Current As iPhoneInterface
        Public Event Connect As EventHandler
        Public Event Disconnect As EventHandler
        Public ReadOnly Folder As String
        Private mblnConnected As Boolean

        Public Sub New(Optional ByVal phoneFolder As String = Nothing)
            If phoneFolder Is Nothing Then phoneFolder = Environment.GetEnvironmentVariable("PHONE_DIR")
            If String.IsNullOrEmpty(phoneFolder) Then phoneFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "phone")
            Folder = Path.GetFullPath(phoneFolder)
            Directory.CreateDirectory(Folder)
            mblnConnected = True
            Current = Me
        End Sub

        Public ReadOnly Property IsConnected() As Boolean
            Get
                Return mblnConnected
            End Get
        End Property

        Protected Sub SetConnected(ByVal connected As Boolean)
            mblnConnected = connected
            If connected Then RaiseEvent Connect(Me, EventArgs.Empty) Else RaiseEvent Disconnect(Me, EventArgs.Empty)
        End Sub

#Region "file access (paths relative to the phone folder)"
        Public Function PhonePath(ByVal name As String) As String
            Return Path.Combine(Folder, name.Replace("\"c, "/"c).TrimStart("/"c))
        End Function

        ''' <summary>The names of the files in a phone folder, sorted; none when it doesn't exist.</summary>
        Public Function GetFiles(ByVal dir As String) As String()
            If Not Directory.Exists(PhonePath(dir)) Then Return New String() {}
            Dim names As String() = Directory.GetFiles(PhonePath(dir)).Select(Function(f) Path.GetFileName(f)).ToArray()
            Array.Sort(names)
            Return names
        End Function

        Public Function FileExists(ByVal name As String) As Boolean
            Return File.Exists(PhonePath(name))
        End Function

        Public Function GetFileTime(ByVal name As String) As DateTime
            Return File.GetLastWriteTime(PhonePath(name))
        End Function

        Public Function ReadFile(ByVal name As String) As String
            If Not FileExists(name) Then Return ""
            Return File.ReadAllText(PhonePath(name), Encoding.UTF8)
        End Function

        Public Sub WriteFile(ByVal name As String, ByVal text As String)
            Directory.CreateDirectory(Path.GetDirectoryName(PhonePath(name)))
            File.WriteAllText(PhonePath(name), text, New UTF8Encoding(False))
        End Sub

        Public Sub CopyToPhone(ByVal pcFile As String, ByVal name As String)
            Directory.CreateDirectory(Path.GetDirectoryName(PhonePath(name)))
            File.Copy(pcFile, PhonePath(name), True)
        End Sub

        Public Sub CopyFromPhone(ByVal name As String, ByVal pcFile As String)
            File.Copy(PhonePath(name), pcFile, True)
        End Sub

        Public Sub DeleteFile(ByVal name As String)
            File.Delete(PhonePath(name))
        End Sub
#End Region

#Region "records: a line each, fields split by tabs; \\, \t and \n stand for a backslash, tab and line break"
        Public Function ReadRecords(ByVal name As String) As List(Of String())
            Dim records As New List(Of String())
            For Each line As String In ReadFile(name).Split(ControlChars.Lf)
                line = line.TrimEnd(ControlChars.Cr)
                If line <> "" Then records.Add(line.Split(ControlChars.Tab).Select(AddressOf Unescape).ToArray())
            Next
            Return records
        End Function

        Public Sub WriteRecords(ByVal name As String, ByVal records As IEnumerable(Of String()))
            Dim sb As New StringBuilder
            For Each r As String() In records
                sb.Append(String.Join(ControlChars.Tab, r.Select(AddressOf Escape))).Append(ControlChars.Lf)
            Next
            WriteFile(name, sb.ToString())
        End Sub

        Public Sub AppendRecord(ByVal name As String, ByVal ParamArray fields As String())
            Dim records As List(Of String()) = ReadRecords(name)
            records.Add(fields)
            WriteRecords(name, records)
        End Sub

        Private Shared Function Escape(ByVal s As String) As String
            Return If(s, "").Replace("\", "\\").Replace(ControlChars.Tab, "\t").Replace(vbCrLf, "\n").Replace(ControlChars.Lf, "\n")
        End Function

        Private Shared Function Unescape(ByVal s As String) As String
            Return Text.RegularExpressions.Regex.Replace(s, "\\(.)", Function(m) If(m.Groups(1).Value = "t", ControlChars.Tab, If(m.Groups(1).Value = "n", vbCrLf, m.Groups(1).Value)))
        End Function

        ''' <summary>Records what the device did in device.log: time, then the action.</summary>
        Public Sub Log(ByVal ParamArray action As String())
            AppendRecord("device.log", {DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")}.Concat(action).ToArray())
        End Sub
#End Region

    End Class

End Namespace
