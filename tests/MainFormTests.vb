Public Class MainFormTests
End Class
