' Stand-in for the phone library selmevio.iPhone: the phone's applications, listed in apps.txt
' (a line each: name, version, size in bytes); an installed package is kept in Applications/.
Namespace selmevio.iPhone
    Partial Public Class iPhoneInterface
        ''' <summary>The installed applications: name, version, size.</summary>
        Public Function GetApplications() As List(Of String())
            Return ReadRecords("apps.txt")
        End Function

        ''' <summary>
        ''' Installs a package from the PC, named name_version.ipa: it is copied to Applications/name.ipa
        ''' (progress 0-100 told as it goes) and listed in apps.txt in place of an older one.
        ''' </summary>
        Public Sub InstallApplication(ByVal pcFile As String, ByVal progress As Action(Of Integer))
            Dim name As String = Path.GetFileNameWithoutExtension(pcFile)
            Dim version As String = ""
            If name.Contains("_") Then
                version = name.Substring(name.LastIndexOf("_"c) + 1)
                name = name.Substring(0, name.LastIndexOf("_"c))
            End If
            Dim target As String = PhonePath("Applications/" & name & ".ipa")
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            Using src As FileStream = File.OpenRead(pcFile), dst As FileStream = File.Create(target)
                Dim buffer(65535) As Byte
                Dim count As Integer = src.Read(buffer, 0, buffer.Length)
                While count > 0
                    dst.Write(buffer, 0, count)
                    progress(CInt(dst.Length * 100 \ src.Length))
                    count = src.Read(buffer, 0, buffer.Length)
                End While
            End Using
            Dim apps As List(Of String()) = GetApplications().Where(Function(r) r(0) <> name).ToList()
            apps.Add({name, version, New FileInfo(pcFile).Length.ToString()})
            WriteRecords("apps.txt", apps)
            Log("install", name, version)
        End Sub

        Public Sub UninstallApplication(ByVal name As String)
            WriteRecords("apps.txt", GetApplications().Where(Function(r) r(0) <> name))
            If FileExists("Applications/" & name & ".ipa") Then DeleteFile("Applications/" & name & ".ipa")
            Log("uninstall", name)
        End Sub
    End Class
End Namespace
