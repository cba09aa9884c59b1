' Stand-in for Microsoft.Office.Interop.Outlook (Outlook, a host program).
' CreateObject("Outlook.Application") finds Application by its ProgId. The calendar items are kept
' in the XML file named by the environment variable OUTLOOK_CALENDAR (default: outlook-calendar.xml
' in the user's home).
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization

Namespace Microsoft.Office.Interop.Outlook
    <ProgId("Outlook.Application")>
    Public Class Application
        Public Function GetNamespace(ByVal type As String) As [NameSpace]
            Return New [NameSpace]
        End Function

        ''' <summary>A new item (1 = olAppointmentItem, the only kind here), kept once saved.</summary>
        Public Function CreateItem(ByVal itemType As Integer) As AppointmentItem
            Return New AppointmentItem
        End Function
    End Class

    Public Class [NameSpace]
        ''' <summary>The default folder of that kind (9 = olFolderCalendar, the only one here).</summary>
        Public Function GetDefaultFolder(ByVal folderType As Integer) As MAPIFolder
            Return New MAPIFolder
        End Function
    End Class

    Public Class Folders
    End Class

    Public Class MAPIFolder
        Public ReadOnly Property Items() As List(Of AppointmentItem)
            Get
                Return AppointmentItem.ReadAll()
            End Get
        End Property
    End Class

    Public Class AppointmentItem
        Public Property Subject As String
        Public Property Location As String
        Public Property Start As DateTime
        Public Property [End] As DateTime
        Public Property AllDayEvent As Boolean
        Public Property ReminderSet As Boolean
        Public Property ReminderMinutesBeforeStart As Integer
        Public Property Body As String

        Private Shared ReadOnly Serializer As New XmlSerializer(GetType(List(Of AppointmentItem)))

        Private Shared Function FileName() As String
            Dim name As String = Environment.GetEnvironmentVariable("OUTLOOK_CALENDAR")
            If String.IsNullOrEmpty(name) Then name = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "outlook-calendar.xml")
            Return name
        End Function

        Friend Shared Function ReadAll() As List(Of AppointmentItem)
            If Not File.Exists(FileName()) Then Return New List(Of AppointmentItem)
            Using s As Stream = File.OpenRead(FileName())
                Return CType(Serializer.Deserialize(s), List(Of AppointmentItem))
            End Using
        End Function

        ''' <summary>Adds this new item to the calendar file.</summary>
        Public Sub Save()
            Dim items As List(Of AppointmentItem) = ReadAll()
            items.Add(Me)
            Using s As Stream = File.Create(FileName())
                Serializer.Serialize(s, items)
            End Using
        End Sub
    End Class
End Namespace
