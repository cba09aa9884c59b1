Public Class PowerTests
    <Fact>
    Public Sub RebootIsRecordedAndThePhoneReconnects()
        Dim dir As String = NewPhone()
        Dim f As New ShutdownForm(2)
        f.Show()
        Click(f, "btn_reboot")
        Click(f, "btn_reboot_Confirm")
        Assert.Contains("reboot", File.ReadAllText(Path.Combine(dir, "device.log")))
        Assert.True(MyPhone.IsConnected)
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub ShutdownIsRecordedAndThePhoneIsDisconnected()
        Dim dir As String = NewPhone()
        Dim f As New ShutdownForm(2)
        f.Show()
        Click(f, "btn_shutdown")
        Click(f, "btn_shutdown_Confirm")
        Assert.Contains("shutdown", File.ReadAllText(Path.Combine(dir, "device.log")))
        Assert.False(MyPhone.IsConnected)
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub WhatIsNewShowsTheNotes()
        Dim f As New WhatIsNewForm
        f.Show()
        Assert.Contains("What's new", Ctl(f, "txt_Info").Text)
        f.Close()
    End Sub
End Class
