' Stand-in for the update server behind AppFormEx.postUrl: a small HTTP server on 127.0.0.1 that
' answers which of the posted applications have a newer version in its catalogue file.
' Start: mono stubs.exe [port (8765)] [catalogue file (catalogue.txt)] [minutes (60)];
' it stops on Enter or when the minutes are up.
Imports System.Net
Imports System.Text
Imports System.Threading

Namespace selmevio.SoftApi
    Public Class UpdateServer
        Private ReadOnly mListener As New HttpListener
        Private ReadOnly mThread As Thread
        Private ReadOnly mCatalogue As String

        ''' <summary>Answers on http://127.0.0.1:port/ from the catalogue (a line each: name TAB newest version).</summary>
        Public Sub New(ByVal port As Integer, ByVal catalogue As String)
            mCatalogue = Path.GetFullPath(catalogue)
            mListener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            mListener.Start()
            mThread = New Thread(AddressOf Serve) With {.IsBackground = True}
            mThread.Start()
        End Sub

        Private Sub Serve()
            While True
                Dim ctx As HttpListenerContext
                Try
                    ctx = mListener.GetContext()
                Catch ex As Exception
                    Exit While ' stopped
                End Try
                Dim posted As String
                Using reader As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                    posted = reader.ReadToEnd()
                End Using
                Dim answer As Byte() = Encoding.UTF8.GetBytes(Newer(posted))
                ctx.Response.ContentType = "text/plain; charset=utf-8"
                ctx.Response.OutputStream.Write(answer, 0, answer.Length)
                ctx.Response.Close()
            End While
        End Sub

        ''' <summary>The posted applications (a line each: name TAB version) with a newer version in the catalogue.</summary>
        Public Function Newer(ByVal posted As String) As String
            Dim newest As New Dictionary(Of String, String)
            For Each line As String In File.ReadAllLines(mCatalogue)
                Dim f As String() = line.Split(ControlChars.Tab)
                If f.Length > 1 Then newest(f(0)) = f(1)
            Next
            Dim sb As New StringBuilder
            For Each line As String In posted.Split(ControlChars.Lf)
                Dim f As String() = line.TrimEnd(ControlChars.Cr).Split(ControlChars.Tab)
                If f.Length > 1 AndAlso newest.ContainsKey(f(0)) AndAlso IsNewer(newest(f(0)), f(1)) Then
                    sb.AppendLine(f(0) & ": " & f(1) & " -> " & newest(f(0)))
                End If
            Next
            If sb.Length = 0 Then Return "All applications are up to date."
            Return "Newer versions:" & Environment.NewLine & sb.ToString()
        End Function

        Private Shared Function IsNewer(ByVal newest As String, ByVal installed As String) As Boolean
            Dim a, b As Version
            If Version.TryParse(newest, a) AndAlso Version.TryParse(installed, b) Then Return a > b
            Return String.CompareOrdinal(newest, installed) > 0
        End Function

        Public Sub [Stop]()
            mListener.Close()
            mThread.Join(5000)
        End Sub

        Public Shared Sub Main(ByVal args As String())
            Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8765)
            Dim catalogue As String = If(args.Length > 1, args(1), "catalogue.txt")
            Dim minutes As Integer = If(args.Length > 2, CInt(args(2)), 60)
            Dim server As New UpdateServer(port, catalogue)
            Console.WriteLine("Update server on http://127.0.0.1:" & port & "/ with " & server.mCatalogue & "; Enter stops it, or " & minutes & " minutes.")
            Dim done As New ManualResetEvent(False)
            Dim input As New Thread(Sub()
                                        If Console.ReadLine() IsNot Nothing Then done.Set()
                                    End Sub) With {.IsBackground = True}
            input.Start()
            done.WaitOne(TimeSpan.FromMinutes(minutes))
            server.Stop()
        End Sub
    End Class
End Namespace
