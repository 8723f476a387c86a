Option Explicit On
Option Strict On


Imports System.Net.Sockets
Imports System.IO.Ports


''' <summary>
''' Takes care of the actual physical connection for communication for SelveRix protocol.
''' The type of connection is set and read by the property ConnectionSettings
''' </summary>
Public Class Connection
    ''' <summary>
    ''' Holds the data received from the gps receiver or the USB converter attached to it.
    ''' </summary>
    Public Event DataReceived(bytesReceived() As Byte)
    ''' <summary>
    ''' The disconnect event is raised when a previously established connection is interrupted.
    ''' </summary>
    Public Event Disconnected()
    ''' <summary>
    ''' The protocol handler is first informed by active errors in the comm port. 
    ''' The error is raised here.
    ''' </summary>
    Public Event ErrorReceived(errnum As Integer, errText As String)

#Region " Variables "
#Region " network "
    ''' <summary>
    ''' Set only while a TCP-type link is open; closeTCP checks it for Nothing to decide whether
    ''' there is anything to close.
    ''' </summary>
    Private myTcpClient As TcpClient
    Private myStream As NetworkStream
#End Region

    ''' <summary>
    ''' WithEvents, so assigning a new SerialPort in openSerialPort hooks DataReceived and
    ''' ErrorReceived to the new instance.
    ''' </summary>
    Private WithEvents mySerialPort As SerialPort
    ''' <summary>
    ''' One 10 ms timer serves both link types: it polls the TCP stream for data, or probes the
    ''' serial port for loss. It raises Tick, so its handler runs on the UI thread.
    ''' </summary>
    Private WithEvents myTimer As New Timer With {.Enabled = False, .Interval = 10}

    ''' <summary>
    ''' Set only from Reconnect's result. Cleared by Disconnect, by failed serial sends and by loss
    ''' detection.
    ''' </summary>
    Private m_bConnected As Boolean
    Private myConnectionSettings As New CConnectionSettings

#Region " exception handling variables"
    ''' <summary>
    ''' when set by Connect(), exceptions while opening the serial port are passed on to the caller.
    ''' </summary>
    Private bThrowPortOpenException As Boolean
#End Region
#End Region

#Region " Properties "
    ''' <summary>
    ''' All connection settings are inside this class. 
    ''' It holds port names and numbers, baud rates.
    ''' The connection type is an enumeration and can be read and set here too
    ''' </summary>
    Public Property ConnectionSettings() As CConnectionSettings
        Get
            Return myConnectionSettings
        End Get
        Set(ByVal value As CConnectionSettings)
            myConnectionSettings = value
        End Set
    End Property
#End Region

#Region " Function "
    ''' <summary>
    ''' For receiving status information only. NOT to be used to set the status information.
    ''' </summary>
    ''' <returns>true=connected ; false=not connected</returns>
    Public Function Connected() As Boolean
        Return m_bConnected
    End Function

    ''' <summary>
    ''' The throw flag lives only for this call, so Reconnect called on its own keeps swallowing
    ''' serial open errors and just returns False.
    ''' </summary>
    Public Overloads Function Connect(Optional throwPortOpenException As Boolean = False) As Boolean
        Me.bThrowPortOpenException = throwPortOpenException
        Try
            Return Me.Reconnect
        Finally
            bThrowPortOpenException = False
        End Try
    End Function
    ''' <summary>
    ''' establishes a new connection according to the selected properties.
    ''' </summary>
    Public Overloads Function Reconnect() As Boolean
        Dim success As Boolean = False
        ' Cleared on every (re)connect, before the old link is closed.
        bDleProt = False
        ' Closes both the serial port and the TCP client whatever the current type, so switching
        ' type never leaves the previous link open.
        Disconnect()

        Select Case Me.myConnectionSettings.ConnectionType
            Case enumCONNECTIONTYPES.conCOMPORT
                success = openSerialPort()

            ' Both socket types open a TcpClient; no UDP socket is created here.
            Case enumCONNECTIONTYPES.conWINSOCKTCP,
                 enumCONNECTIONTYPES.conWINSOCKUDP
                success = openTCP()
        End Select

        ' conNONE or any unmatched type leaves success False, so the object reports not connected.
        m_bConnected = success

        Return success
    End Function
    ''' <summary>
    ''' final closing of the active communication port - both winsock TCP and the USB/serial port can be active at a time, actually. 
    ''' If that happens, both will be closed by this routine.
    ''' </summary>
    Public Function Disconnect() As Boolean
        ' Cleared before closing, so SendData returns 1 from here on even if closing fails.
        m_bConnected = False
        closeSerialPort()
        closeTCP()
    End Function
    ''' <summary>
    ''' Sending properly asembled data (like SelveRix message) to the serial port.
    ''' If there is no active connection, SendData() returns directly with an error.
    ''' </summary>
    ''' <returns>0=OK / 1 = no active connection / -1=connection error</returns>
    Public Function SendData(ParamArray b() As Byte) As Integer
        ' Stays 0 (OK) unless a branch sets it.
        Dim myRetVal As Integer

        If m_bConnected = False Then
            myRetVal = 1
        Else
            Select Case myConnectionSettings.ConnectionType
                Case enumCONNECTIONTYPES.conCOMPORT
                    ' A connected flag without a port object is reported the same as not
                    ' connected.
                    If mySerialPort Is Nothing Then
                        Return 1
                    End If
                    Try
                        sendUsbSerial(b)
                    Catch ex As Exception
                        ' A serial write failure, including the 5 s write timeout, ends the
                        ' connection: port closed, flag cleared, message shown. The caller must
                        ' Reconnect.
                        closeSerialPort()
                        m_bConnected = False
                        MsgBox(ex.Message)
                        Return -1
                    End Try

                Case enumCONNECTIONTYPES.conWINSOCKTCP
                    Try
                        ' A TCP write failure only returns -1; the connection state is left as it
                        ' is, and loss is found by the timer.
                        myStream.Write(b, 0, b.Length)
                    Catch ex As Exception
                        Return -1
                    End Try
                Case Else
                    ' Reached for UDP and conNONE; nothing is sent.
                    myRetVal = -1
            End Select
        End If

        Return myRetVal
    End Function

    ''' <summary>
    ''' Writing data to USB serial port only is performed in this routine.
    ''' </summary>
    Private Sub sendUsbSerial(b() As Byte)
        ' An empty array sends nothing and is not an error.
        If ((Me.mySerialPort Is Nothing) OrElse (b.Length < 1)) Then Exit Sub

        ' No single write is an exact multiple of 64 bytes: 64 bytes go out as 1 + 63, and 128 as
        ' 1 + 127. Other lengths go in one write.
        If b.Length Mod 64 = 0 Then
            Me.mySerialPort.Write(b, 0, 1)
            Me.mySerialPort.Write(b, 1, b.Length - 1)
        Else
            Me.mySerialPort.Write(b, 0, b.Length)
        End If
    End Sub
    ''' <summary>
    ''' Converts the string into a byte array. 
    ''' Used mainly for communication with PC-mode (ASCII commands of the GPS receivers are of course sent as text messages)
    ''' </summary>
    Public Function stringToByteArray(ByVal s As String) As Byte()
        ' For "" the upper bound is -1, giving an empty array.
        Dim b(s.Length - 1) As Byte
        For i = 0 To s.Length - 1
            ' One byte per character from Asc, the system ANSI code page value, so "AB" gives 65,
            ' 66. A character whose Asc value lies outside 0–255 makes CByte throw
            ' OverflowException.
            b(i) = CByte(Asc(s.Substring(i, 1)))
        Next
        Return b
    End Function
    ''' <summary>
    ''' Text data can be sent to the receiver throughn the serial port or usbserial port. This however takes care of raw text to be transmitted such as ASCII commands and the like which is NOT in the SelveRixformat.
    ''' </summary>
    Public Function SendText(text As String) As Boolean
        Try
            ' Text of Nothing throws here and ends in the message box, returning False.
            If (text.Length > 0) Then
                Me.SendData(stringToByteArray(text))
            Else
                ' Only reached for "", so this sends an empty array: nothing goes out on serial,
                ' and zero bytes are written on TCP.
                Me.SendData(System.Text.Encoding.ASCII.GetBytes(text))
            End If

            ' True only means no exception; the SendData result (1 when not connected, -1 on
            ' failure) is discarded.
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return False
    End Function
#Region " serial port handling "
    ''' <summary>
    ''' opens the serial port with the port name and baud rate of the connection settings
    ''' </summary>
    Private Function openSerialPort() As Boolean
        modDebug.traceX("openSerialPort()")

        Dim success As Boolean = False
        Try
            ' A new port object on every open; Disconnect released the previous one only if it was
            ' open.
            mySerialPort = New SerialPort
        Catch ex As Exception
            If bThrowPortOpenException Then
                Throw
            End If
        End Try

        With mySerialPort
            Try
                ' A blocked write throws TimeoutException after 5000 ms, which SendData turns into
                ' a disconnect.
                .WriteTimeout = 5000
                .BaudRate = myConnectionSettings.Baudrate
                .PortName = myConnectionSettings.Portname
                If .IsOpen = False Then
                    .Open()
                End If
                success = True
                ' The loss check starts only after Open succeeded. On failure the timer stays off
                ' and False is returned, unless the caller asked for the exception.
                myTimer.Enabled = True
            Catch ex As Exception
                If bThrowPortOpenException Then
                    Throw
                End If
            End Try
        End With
        Return success
    End Function
    ''' <summary>
    ''' close the serial port and deactivate all the internal timers used for checking if everything is ok
    ''' </summary>
    Private Function closeSerialPort() As Boolean
        ' Stopped first so a tick cannot report a loss while the port is being closed.
        myTimer.Enabled = False

        If mySerialPort Is Nothing Then
            Return True
        End If

        With mySerialPort
            Try
                modDebug.traceX("closeSerialPort()")
                modDebug.traceX(.IsOpen.ToString)
                ' A port that is not open is neither disposed nor released and stays in
                ' mySerialPort.
                If .IsOpen Then
                    .Close()
                    .Dispose()
                    mySerialPort = Nothing
                End If
                Return True
            Catch ex As Exception
                ' On failure no Return runs, so the function yields False.
                modDebug.traceX(ex.Message)
            End Try
        End With
    End Function

#End Region

#End Region

#Region " event handling "
    Private Sub mySerialPort_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles mySerialPort.DataReceived
        ' SerialPort raises this on a secondary thread. DataReceived from a serial link therefore
        ' reaches subscribers off the UI thread, while TCP data arrives on the timer's thread.
        ' The port that raised the event is read, not the field, which Disconnect or Reconnect on
        ' the UI thread may set to Nothing meanwhile.
        Dim port As SerialPort = DirectCast(sender, SerialPort)
        Try
            Dim iBytesToRead As Integer = port.BytesToRead

            If iBytesToRead < 1 Then Exit Sub

            ' Sized to what was buffered when the event fired; bytes arriving later come with the next
            ' event.
            Dim bytesIn(iBytesToRead - 1) As Byte
            port.Read(bytesIn, 0, iBytesToRead)
            RaiseEvent DataReceived(bytesIn)
        Catch ex As InvalidOperationException When Not port.IsOpen
            ' The port was closed on the UI thread while this ran; its data goes with the link.
        End Try
    End Sub

#Region " network "
    Private Function openTCP() As Boolean
        Dim success As Boolean
        Try
            ' This constructor resolves and connects synchronously, so the caller blocks until it
            ' succeeds or fails.
            myTcpClient = New TcpClient(Me.myConnectionSettings.RemoteHost, Me.myConnectionSettings.RemotePort)
            myStream = myTcpClient.GetStream

            ' Polling starts only once the stream exists.
            myTimer.Enabled = True
            success = True
        Catch ex As Exception
            ' TCP open errors are always shown and swallowed, whatever was passed to Connect.
            MsgBox(ex.Message)
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Stopping the shared timer here also stops serial checking, since Disconnect calls both close
    ''' routines.
    ''' </summary>
    Private Function closeTCP() As Boolean
        myTimer.Enabled = False
        Try
            ' With no client there is nothing to close, but the timer is still left off.
            If Me.myTcpClient Is Nothing Then Exit Function
            myStream.Close()
            myTcpClient.Close()
            myStream = Nothing
            myTcpClient = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Checks for available bytes in the sockeet buffer and assembles them to an byte array.
    ''' The array is then raised by the DataReceived event.
    ''' </summary>
    Private Function TimerTCP_tick() As Integer
        Try
            ' Read data from the network stream
            If Me.myStream.DataAvailable Then
                ' At most 256 bytes per 10 ms tick; anything more stays buffered for the following
                ' ticks.
                Dim bytesIn(255) As Byte
                Dim iCount As Integer = Me.myStream.Read(bytesIn, 0, bytesIn.Length)
                ' Trimmed to the bytes actually read, so 40 bytes read give a 40-byte array.
                Dim destinationArray(iCount - 1) As Byte
                Array.Copy(bytesIn, 0, destinationArray, 0, iCount)
                RaiseEvent DataReceived(destinationArray)
            End If
        Catch ex As Exception
            ' Also reached when myStream is Nothing. The caller does not use the return value.
            Return -1
        End Try

        ' Check to see if this NetworkStream is still connected                                             
        Try
            ' The flag guard makes the graceful-close path raise Disconnected once; after that the
            ' check is skipped.
            If Me.m_bConnected Then
                ' A socket that polls readable but peeks zero bytes has been closed by the peer.
                ' Peek leaves any pending data for the next read.
                If Me.myTcpClient.Client.Poll(0, SelectMode.SelectRead) Then
                    Dim checkConn As Byte() = New [Byte](1) {}
                    If Me.myTcpClient.Client.Receive(checkConn, SocketFlags.Peek) = 0 Then
                        m_bConnected = False
                        RaiseEvent Disconnected()
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any socket error here counts as a lost link.
            m_bConnected = False
            RaiseEvent Disconnected()
        End Try
    End Function

#End Region

    Private Sub myTimer_Tick(sender As Object, e As System.EventArgs) Handles myTimer.Tick
        ' The type is read on every tick, so changing ConnectionSettings while connected changes
        ' which check runs.
        Select Case Me.myConnectionSettings.ConnectionType
            Case enumCONNECTIONTYPES.conCOMPORT
                checkSerialPort()

            Case enumCONNECTIONTYPES.conWINSOCKTCP,
                    enumCONNECTIONTYPES.conWINSOCKUDP
                TimerTCP_tick()
        End Select
    End Sub
#End Region

    Public Sub New()
    End Sub

    Private Sub mySerialPort_ErrorReceived(sender As Object, e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles mySerialPort.ErrorReceived
        ' errnum carries the SerialError value converted to Integer.
        Dim errType As System.IO.Ports.SerialError = e.EventType
        Dim errText As String = "serial port error"
        ' Only overruns get their own text; every other kind is reported as "serial port error".
        If (errType = System.IO.Ports.SerialError.Overrun) Then
            errText = e.EventType.ToString
        End If
        ' Raised on the SerialPort's secondary thread, not the UI thread.
        RaiseEvent ErrorReceived(errType, errText)
    End Sub
    ''' <summary>
    ''' checks if the serial port is still open
    ''' - Disconnected event:
    '''     an error occured and the serial port is no longer open and/or not available.
    ''' </summary>
    Private Sub checkSerialPort()
        Dim bError As Boolean = False
        Try
            ' Reading BreakState throws once the port is closed or its device is gone, and also
            ' when mySerialPort is Nothing. The value itself is unused.
            Dim breakState As Boolean = mySerialPort.BreakState
        Catch ex As Exception
            bError = True
        End Try

        If bError Then
            ' The timer is stopped so Disconnected is raised once; the port itself is not closed
            ' here.
            myTimer.Enabled = False
            m_bConnected = False
            RaiseEvent Disconnected()
            Exit Sub
        End If
    End Sub

    Public Enum enumCONNECTIONTYPES
        ''' <summary>
        ''' First member, value 0, so it is the default for an unset field.
        ''' </summary>
        conNONE                             'invalid setting e.g. when the connection has been stopped
        conCOMPORT                          'only one of the serial ports (or the usb one to be more precise)
        conWINSOCKTCP                       'better faster connection, possibility to connect to repeaters, relays... mobile gprs gateways)
        conWINSOCKUDP
        conBLUETOOTH
    End Enum
End Class
