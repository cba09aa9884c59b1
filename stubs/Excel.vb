' Stand-in for Excel (a host program): CreateObject("Excel.Application") finds the class by its ProgId.
' It keeps the cells it is given; SaveAs writes them to the file as plain text, a row a line, the cells
' of a row split by tabs.
Imports System.Runtime.InteropServices

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly mSheet As New Worksheet

        ''' <summary>The workbook's one sheet.</summary>
        Public Function Worksheets(ByVal index As Integer) As Worksheet
            Return mSheet
        End Function

        Public Sub SaveAs(ByVal fileName As String)
            Dim cells As Dictionary(Of Point, Range) = mSheet.Given
            Dim rows As Integer = cells.Keys.Select(Function(p) p.Y).DefaultIfEmpty(0).Max()
            Dim columns As Integer = cells.Keys.Select(Function(p) p.X).DefaultIfEmpty(0).Max()
            File.WriteAllLines(fileName, Enumerable.Range(1, rows).Select(Function(r) String.Join(ControlChars.Tab,
                Enumerable.Range(1, columns).Select(Function(c) If(cells.ContainsKey(New Point(c, r)), CStr(cells(New Point(c, r)).Value), "")))))
        End Sub
    End Class

    Public Class Worksheet
        ''' <summary>The cells given a value, by (column, row).</summary>
        Friend ReadOnly Given As New Dictionary(Of Point, Range)

        Public Function Cells(ByVal row As Integer, ByVal column As Integer) As Range
            Dim key As New Point(column, row)
            If Not Given.ContainsKey(key) Then Given(key) = New Range
            Return Given(key)
        End Function
    End Class

    Public Class Range
        Public Property Value As Object
    End Class

End Namespace
