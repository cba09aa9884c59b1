' placeholder until its issue fills it
Partial Class WhatIsNewForm
    Private Sub InitializeComponent()
    End Sub
End Class
