' placeholder until its issue fills it
Partial Class OutlookAppointmentItem
    Private Sub FreeComObject()
    End Sub
End Class
