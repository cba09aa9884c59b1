Partial Public Class ExcelTool
    Implements IDisposable

    ''' <summary>
    ''' Late-bound Excel objects: the constructor creates all three, and Dispose quits Excel and
    ''' releases them.
    ''' </summary>
    Private xlApp, xlBooks, xlSheet As Object

    Protected disposed As Boolean = False
    Shared Sub New()
        Program.Startup()

    End Sub
    ''' <summary>
    ''' Finalization is suppressed only after the explicit cleanup call has returned.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Public Sub New()
        ' Starts Excel, adds one workbook and keeps its first worksheet, which SetCell writes to
        ' and SaveAs saves.
        xlApp = CreateObject("Excel.Application")
        xlBooks = xlApp.Workbooks.Add()
        xlSheet = xlBooks.Worksheets(1)
    End Sub

    Public Sub SetCell(ByVal row As Integer, ByVal column As Integer, ByVal value As String)
        ' Excel cell indexes are 1-based, so row 1, column 1 is cell A1.
        xlSheet.Cells(row, column).Value = value
    End Sub

    Public Sub SaveAs(ByVal fileName As String)
        xlBooks.SaveAs(fileName)
    End Sub

    ''' <summary>Closes Excel and lets go of its objects.</summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' A second Dispose call returns here, because xlApp is already Nothing after the first.
        If disposed Then Return
        xlApp.Quit()
        ' Released sheet first, then workbook, then application, so each child goes before the
        ' object that owns it.
        For Each o As Object In {xlSheet, xlBooks, xlApp}
            If Runtime.InteropServices.Marshal.IsComObject(o) Then Runtime.InteropServices.Marshal.ReleaseComObject(o)
        Next
        xlSheet = Nothing
        xlBooks = Nothing
        xlApp = Nothing
        disposed = True
    End Sub

End Class
