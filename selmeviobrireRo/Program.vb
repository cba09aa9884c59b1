Imports System.IO

''' <summary>
''' The start and the program's shared values.
''' </summary>
Public Module Program
    ''' <summary>The program's folder, ending with a separator.</summary>
    Public gstrAppFolder As String
    ''' <summary>The program's temp folder, ending with a separator.</summary>
    Public gstrTempFolder As String
    ''' <summary>The connected phone.</summary>
    Public MyPhone As iPhoneInterface

    Private mblnStarted As Boolean = False

    ''' <summary>
    ''' Once-only start-up that the forms' field initialisers rely on: sets and creates the two folders.
    ''' </summary>
    Public Sub Startup()
        If mblnStarted Then Return
        mblnStarted = True
        gstrAppFolder = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        gstrTempFolder = Path.Combine(Path.GetTempPath(), "brireRo") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(gstrAppFolder)
        Directory.CreateDirectory(gstrTempFolder)
    End Sub

    Public Sub Main()
        Startup()
        MyPhone = New iPhoneInterface()
        Application.EnableVisualStyles()
        Application.Run(New MainForm())
    End Sub
End Module

Public Module MyResource
    ''' <summary>The open NewSMS popups.</summary>
    Public MessageformHashtable As New Hashtable
End Module

Public Module DllImportModule
    Public Const iTunesMailBox As Integer = 1
    Public Const WindowsPhoneMailBox As Integer = 2
End Module
