' Stand-in for the outside USB library USBClassLibrary (Windows device notifications), which no
' registry serves: once registered, it looks for serial devices (/dev/ttyUSB*, /dev/ttyACM*) every
' second and raises USBDeviceAttached or USBDeviceRemoved when one appears or goes.
Namespace USBClassLibrary
    Public Class USBClass
        Public Const WM_DEVICECHANGE As Integer = &H219

        Public Class USBDeviceEventArgs
            Inherits EventArgs
            Public DeviceName As String
        End Class

        Public Event USBDeviceAttached(sender As Object, e As USBDeviceEventArgs)
        Public Event USBDeviceRemoved(sender As Object, e As USBDeviceEventArgs)

        Private WithEvents m_timer As Timer
        Private m_devices As New List(Of String)

        Private Shared Function serialDevices() As List(Of String)
            Dim found As New List(Of String)
            If IO.Directory.Exists("/dev") Then
                For Each pattern In {"ttyUSB*", "ttyACM*"}
                    found.AddRange(IO.Directory.GetFiles("/dev", pattern))
                Next
            End If
            Return found
        End Function

        Public Function RegisterForDeviceChange(register As Boolean, windowHandle As IntPtr) As Boolean
            If register AndAlso m_timer Is Nothing Then
                m_devices = serialDevices()
                m_timer = New Timer With {.Interval = 1000, .Enabled = True}
            ElseIf Not register AndAlso m_timer IsNot Nothing Then
                m_timer.Dispose()
                m_timer = Nothing
            End If
            Return True
        End Function

        ' No WM_DEVICECHANGE messages arrive here; the timer does the work.
        Public Sub ProcessWindowsMessage(msg As Integer, wParam As IntPtr, lParam As IntPtr, ByRef handled As Boolean)
        End Sub

        Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
            Dim now = serialDevices()
            For Each dev In now.Except(m_devices).ToList()
                RaiseEvent USBDeviceAttached(Me, New USBDeviceEventArgs With {.DeviceName = dev})
            Next
            For Each dev In m_devices.Except(now).ToList()
                RaiseEvent USBDeviceRemoved(Me, New USBDeviceEventArgs With {.DeviceName = dev})
            Next
            m_devices = now
        End Sub
    End Class
End Namespace
