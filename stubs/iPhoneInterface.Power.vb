' Stand-in for the phone library selmevio.iPhone: the device's power actions, recorded in device.log.
Namespace selmevio.iPhone
    Partial Public Class iPhoneInterface
        ''' <summary>The phone goes away and comes back.</summary>
        Public Sub Reboot()
            Log("reboot")
            SetConnected(False)
            SetConnected(True)
        End Sub

        Public Sub Shutdown()
            Log("shutdown")
            SetConnected(False)
        End Sub
    End Class
End Namespace
