' Stand-in for Outlook (a host program), found by its ProgId; its calendar items are kept in the XML
' file named by OUTLOOK_CALENDAR (else in the temp folder).
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization

Namespace Microsoft.Office.Interop.Outlook
    <ProgId("Outlook.Application")>
    Public Class Application
        ''' <summary>
        ''' The type argument is ignored here, whereas Outlook accepts only "MAPI".
        ''' </summary>
        Public Function GetNamespace(ByVal type As String) As [NameSpace]
            Return New [NameSpace]
        End Function

        Public Function CreateItem(ByVal itemType As Integer) As AppointmentItem
            Return New AppointmentItem
        End Function
    End Class

    Public Class [NameSpace]
        ''' <summary>
        ''' folderType is ignored, and every folder is the one XML file; Outlook returns the default
        ''' folder of the kind asked for.
        ''' </summary>
        Public Function GetDefaultFolder(ByVal folderType As Integer) As MAPIFolder
            Return New MAPIFolder
        End Function
    End Class

    Public Class Folders
    End Class

    Public Class MAPIFolder
        Private Shared ReadOnly Serializer As New XmlSerializer(GetType(List(Of AppointmentItem)))
        Private Shared ReadOnly FileName As String = If(Environment.GetEnvironmentVariable("OUTLOOK_CALENDAR"), Path.GetTempPath() & "outlook-calendar.xml")

        Public Function Items() As List(Of AppointmentItem)
            Return If(File.Exists(FileName), Serializer.Deserialize(New StringReader(File.ReadAllText(FileName))), New List(Of AppointmentItem))
        End Function

        Friend Sub Add(ByVal item As AppointmentItem)
            Dim all As List(Of AppointmentItem) = Items()
            all.Add(item)
            Dim w As New StringWriter
            Serializer.Serialize(w, all)
            File.WriteAllText(FileName, w.ToString())
        End Sub
    End Class

    Public Class AppointmentItem
        Public Subject, Location, Body As String
        Public Start, [End] As DateTime
        Public AllDayEvent, ReminderSet As Boolean
        Public ReminderMinutesBeforeStart As Integer

        Public Sub Save()
            Call New MAPIFolder().Add(Me)
        End Sub
    End Class
End Namespace
