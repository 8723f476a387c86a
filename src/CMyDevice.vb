''' <summary>
''' What checkUsbConnected finds; DS_OK is 0, the value its callers test for.
''' </summary>
Public Enum DEVICE_STATUS
    DS_OK = 0
    DS_NOT_CONNECTED = 1
    DS_NOT_A_SERIAL_PORT = 2
End Enum

Public Class CMyDevice
    ''' <summary>
    ''' return DEVICE_STATUS
    ''' </summary>
    Public Shared Function checkUsbConnected(ByRef refPortName As String, ByRef refFriendlyName As String) As Integer
        Dim returnValue As Integer
        ' The checks run in order: an open connection, then the COM port type, then a matching
        ' port in the port list.
        If Not myConnection.Connected Then
            returnValue = DEVICE_STATUS.DS_NOT_CONNECTED
        ElseIf Not myConnection.ConnectionSettings.ConnectionType = Connection.enumCONNECTIONTYPES.conCOMPORT Then
            returnValue = DEVICE_STATUS.DS_NOT_A_SERIAL_PORT
        Else
            Dim bFoundOurDevice As Boolean = False
            Dim originalCol As ArrayList = modPortList.getSerialPortlist(True)
            For Each comp As Comport In originalCol

                ' The port name is compared case-insensitively, and the lowercased friendly name
                ' must contain "priretra". The first match fills the ByRef outputs, and when
                ' nothing matches they are left unchanged.
                If StrComp(comp.Portname, myConnection.ConnectionSettings.Portname, CompareMethod.Text) = 0 _
                    AndAlso LCase(comp.FriendlyName).Contains("priretra") Then
                    bFoundOurDevice = True
                    refPortName = comp.Portname
                    refFriendlyName = comp.FriendlyName
                    Exit For
                End If
            Next
            If Not bFoundOurDevice Then
                ' A COM connection whose port is not listed with that friendly name gets the same
                ' status as a connection that is not a COM port.
                returnValue = DEVICE_STATUS.DS_NOT_A_SERIAL_PORT
            Else
                returnValue = DEVICE_STATUS.DS_OK
            End If
        End If
        Return returnValue
    End Function

    Public Shared Function checkUsbConnected() As Integer
        Dim a As String = ""

        ' One throwaway variable is passed for both ByRef outputs because only the status is used.
        Return checkUsbConnected(a, a)
    End Function
End Class
