''' <summary>
''' Presses an action and then its confirm button on the power window, and reads the device log that
''' the phone writes. Confirm requires the window to have disposed itself after confirming.
''' </summary>
Public Class PowerTests
    ''' <summary>Chooses the action on the Power window and confirms it; the device log after.</summary>
    Private Function Confirm(ByVal action As String) As String
        Dim dir As String = NewPhone()
        Dim f As New ShutdownForm(2)
        f.Show()
        Click(f, "btn_" & action)
        Click(f, "btn_" & action & "_Confirm")
        Assert.True(f.IsDisposed)
        Return File.ReadAllText(Path.Combine(dir, "device.log"))
    End Function

    <Fact> Public Sub RebootIsRecordedAndThePhoneReconnects()
        Assert.Contains("reboot", Confirm("reboot"))
        ' After a reboot the phone must report itself connected again.
        Assert.True(MyPhone.IsConnected)
    End Sub

    <Fact> Public Sub ShutdownIsRecordedAndThePhoneIsDisconnected()
        Assert.Contains("shutdown", Confirm("shutdown"))
        Assert.False(MyPhone.IsConnected)
    End Sub

    <Fact> Public Sub OpenedOnAShutDownPhoneItsButtonsAreDisabled()
        NewPhone()
        ' The phone is already shut down when the window opens, so its action buttons start
        ' disabled.
        MyPhone.Shutdown()
        Dim f As New ShutdownForm(2)
        f.Show()
        Assert.False(Ctl(f, "btn_reboot").Enabled)
        f.Close()
    End Sub

    <Fact> Public Sub WhatIsNewShowsTheNotes()
        Dim f As New WhatIsNewForm
        f.Show()
        Assert.Contains("What's new", Ctl(f, "txt_Info").Text)
        f.Close()
    End Sub
End Class
