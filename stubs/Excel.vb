' Stand-in for Excel (a host program), found by its ProgId: SaveAs writes the cells given, a row a line, split by tabs.
Namespace Excel
    <Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbook

        Public Sub Quit()
        End Sub
    End Class

    ''' <summary>Workbooks, workbook and sheet in one.</summary>
    Public Class Workbook
        Private ReadOnly Given As New List(Of Range)

        Public Function Add() As Workbook
            Return Me
        End Function

        Public Function Worksheets(ByVal index As Integer) As Workbook
            Return Me
        End Function

        Public Function Cells(ByVal row As Integer, ByVal column As Integer) As Range
            Given.Add(New Range With {.Row = row, .Column = column})
            Return Given.Last()
        End Function

        Public Sub SaveAs(ByVal fileName As String)
            File.WriteAllLines(fileName, Given.GroupBy(Function(c) c.Row).OrderBy(Function(g) g.Key).Select(Function(g) String.Join(vbTab, g.OrderBy(Function(c) c.Column).Select(Function(c) c.Value))))
        End Sub
    End Class

    Public Class Range
        Public Row, Column As Integer, Value As Object
    End Class
End Namespace
