' Stand-in for the update server behind AppFormEx.postUrl: a small HTTP server on 127.0.0.1 that
' answers which posted applications (lines: name TAB version) have a newer version in its catalogue
' (lines: name TAB newest version). Start: mono stubs.exe port catalogue-file
Imports System.Net
Imports System.Threading

Namespace selmevio.SoftApi
    Public Class UpdateServer
        Private ReadOnly mListener As New HttpListener
        Private ReadOnly mCatalogue As String

        Public Sub New(ByVal port As Integer, ByVal catalogue As String)
            mCatalogue = Path.GetFullPath(catalogue)
            mListener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            mListener.Start()
            Call New Thread(AddressOf Serve) With {.IsBackground = True}.Start()
        End Sub

        Private Sub Serve()
            Do
                Dim ctx As HttpListenerContext
                Try
                    ctx = mListener.GetContext()
                Catch ex As Exception
                    Return ' stopped
                End Try
                Dim answer As Byte() = Text.Encoding.UTF8.GetBytes(Newer(New StreamReader(ctx.Request.InputStream).ReadToEnd()))
                ctx.Response.OutputStream.Write(answer, 0, answer.Length)
                ctx.Response.Close()
            Loop
        End Sub

        Public Function Newer(ByVal posted As String) As String
            Dim newest As New Dictionary(Of String, String)
            For Each line As String In File.ReadAllLines(mCatalogue)
                Dim f As String() = line.Split(ControlChars.Tab)
                If f.Length > 1 Then newest(f(0)) = f(1)
            Next
            Dim answer As String = ""
            For Each line As String In posted.Split(ControlChars.Lf)
                Dim f As String() = line.Split(ControlChars.Tab)
                Dim a, b As New Version
                If f.Length < 2 OrElse Not newest.ContainsKey(f(0)) Then Continue For
                If If(Version.TryParse(newest(f(0)), a) AndAlso Version.TryParse(f(1), b), a > b, String.CompareOrdinal(newest(f(0)), f(1)) > 0) Then
                    answer &= f(0) & ": " & f(1) & " -> " & newest(f(0)) & vbCrLf
                End If
            Next
            Return If(answer = "", "All applications are up to date.", "Newer versions:" & vbCrLf & answer)
        End Function

        Public Sub [Stop]()
            mListener.Close()
        End Sub

        Public Shared Sub Main(ByVal args As String())
            Dim server As New UpdateServer(CInt(args(0)), args(1))
            Console.WriteLine("Update server on port " & args(0))
            Thread.Sleep(Timeout.Infinite)
        End Sub
    End Class
End Namespace
