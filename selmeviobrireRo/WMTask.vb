Imports System

''' <summary>
''' 任务据
''' </summary>
Public Class WMTask

    Private taskFields As New Hashtable()

    Public Property Subject() As String

    Public Property Categories() As String


    Public Property Importance() As Integer

    ''' <summary>
    ''' Write-only: the id goes into a private field and cannot be read back through this type.
    ''' </summary>
    Public WriteOnly Property TaskID() As Integer
        Set(ByVal value As Integer)
            id = value
        End Set
    End Property


    ''' <summary>
    ''' Nullable, so a task may have no start date at all.
    ''' </summary>
    Public Property StartDate() As Nullable(Of DateTime)


    Public Property Body() As String

    Private id As Integer

    Shared Sub New()
        Program.Startup()

    End Sub

End Class
