' Stand-in for Microsoft.Office.Interop.Outlook (Outlook, a host program).
Namespace Microsoft.Office.Interop.Outlook
    Public Class Application
    End Class
    Public Class [NameSpace]
    End Class
    Public Class Folders
    End Class
End Namespace
