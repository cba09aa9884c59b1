Public Class WMCalendarManager

    Shared Sub New()
        PriviZo.Startup()

    End Sub

End Class
