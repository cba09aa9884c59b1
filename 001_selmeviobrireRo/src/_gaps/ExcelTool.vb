' placeholder until its issue fills it
Partial Class ExcelTool
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    End Sub
End Class
