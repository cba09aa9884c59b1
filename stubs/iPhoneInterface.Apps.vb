' Stand-in for the phone library selmevio.iPhone: the phone's applications, listed in apps.txt
' (name, version, size in bytes); an installed package is kept in Applications/.
Namespace selmevio.iPhone
    Partial Public Class iPhoneInterface
        Public Function GetApplications() As List(Of String())
            Return ReadRecords("apps.txt")
        End Function

        ''' <summary>Installs a package named name_version.ipa as Applications/name.ipa, in place of an older one.</summary>
        Public Sub InstallApplication(ByVal pcFile As String, ByVal progress As Action(Of Integer))
            Dim name As String = Path.GetFileNameWithoutExtension(pcFile)
            Dim version As String = ""
            Dim i As Integer = name.LastIndexOf("_"c)
            If i >= 0 Then version = name.Substring(i + 1) : name = name.Remove(i)
            CopyToPhone(pcFile, "Applications/" & name & ".ipa")
            progress(100)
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
