' *****************************************************************************************************************************
' Connection Timeout handling
' ---------------------------
' ********************************************************************************
' make_connection_request
' ********************************************************************************
Imports Selverix.util

Module modConnectionRequest
    Private Const CONNECTION_REQUEST_DEFAULT_INTERVAL = 60 ' init value for outputlr timeout
    Public connectionRequestInterval As Integer = CONNECTION_REQUEST_DEFAULT_INTERVAL
    Public connectionRequestTime As Integer = CONNECTION_REQUEST_DEFAULT_INTERVAL
    ' there is often an undesired mouse click to click retrigger 
    ' delay when switch 0ff time is short: 40 sec -> 4 to 6 pings lost no problem with 60sec
    '
    ' ********************************************************************************
    ' make_connection_request
    ' decrements the connection_request_time every second between connection requests
    ' ********************************************************************************
    Public Sub make_connection_request()
        ' Each call moves the countdown one step. While the link is down or DLE processing is
        ' active, the countdown pauses.
        If myConnection.Connected = False Then Exit Sub ' do nothing if not connected
        If bDLEprot = True Then Exit Sub
        If connectionRequestTime > 0 Then connectionRequestTime = connectionRequestTime - 1
        ' Reaching zero asks the reader for its switch-off time, and that request also restarts
        ' the countdown.
        If connectionRequestTime = 0 Then
            get_reader_switch_off_time()
        End If
    End Sub
    ' *****************************************************************************************************************************
    ' get_reader_switch_off_time
    ' Request the time in seconds from the reader until the reader automatically switches off to save battery power.
    ' The reader returns this time when requested with the XGPARV command
    ' *****************************************************************************************************************************
    Public Sub get_reader_switch_off_time()
        If myConnection.Connected Then
            _request_reader_switch_off_time()
            ' using time values from APR
            retrigger_connection_request_timeout()
        End If ' connected
    End Sub
    ' *****************************************************************************************************************************
    ' uses sendCommand
    ' *****************************************************************************************************************************
    Private Sub _request_reader_switch_off_time()
        Dim timeoutstring As String
        Try
            If sendCommand(CMD_GET_PARAMETER_VALUE, _
                           CStr(7), _
                           CStr(5)) = 3 Then
                timeoutstring = myRxMachine.Item(1) ' sec 192..1440 default 720
                If timeoutstring IsNot Nothing AndAlso timeoutstring <> "" AndAlso IsNumeric(timeoutstring) Then
                    ' A value read from the reader is taken as is and skips the 5-second floor
                    ' below.
                    connectionRequestInterval = Val(timeoutstring)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' fall through and do nothing if it fails
        End Try
        ' otherwise, we set default
        If connectionRequestInterval < 5 Then
            connectionRequestInterval = 5
        End If
    End Sub
    Public Sub retrigger_connection_request_timeout()
        If connectionRequestInterval > 0 Then
            ' Two is subtracted here and again below, so 720 becomes 716 and an interval of 0
            ' gives 58. The countdown always restarts at 1 or more.
            connectionRequestTime = connectionRequestInterval
            If connectionRequestTime > 2 Then connectionRequestTime = connectionRequestTime - 2 ' for latency
        Else ' connectionRequestInterval = 0
            connectionRequestTime = CONNECTION_REQUEST_DEFAULT_INTERVAL
        End If
        If connectionRequestTime > 2 Then connectionRequestTime = connectionRequestTime - 2 ' for latency
    End Sub

End Module
