''' <summary>
''' Builds and parses DLE-framed messages for a connected device and runs a blocking request/reply
''' cycle over them. A send method picks the command bytes and calls sendCommand. That calls
''' dle_send_command, which frames them with dle_buildFrame, sends them through myConnection and
''' polls until the receive side reports a frame or the timeout passes. Received bytes arrive
''' through dle_rxHandler, which unescapes them into rxBuffer and keeps a running checksum. Frames
''' that pass the checks go to evalRxFrame, which stores the ACK/NAK flags, message id and payload
''' that the send methods read.
''' </summary>
Public Class CDleMachine

#Region "Declarations"
    Enum UpdateTargetConstants
        BLUETOOTH = 1
        WLAN = 2
        READER = 3
    End Enum
    Public Const DLE_CMD_GET_VERSION As Integer = 9
    Public Const DLE_CMD_BLUETOOTH As Integer = &H9F
    Public Const DLE_CMD_WLAN As Integer = &H9E
    Public Const DLE_SCMD_WLAN_GET_MODEL As Integer = &H7
    Public Const DLE_SCMD_BLUETOOTH_GET_MODEL As Integer = &H7
    Public Const DLE_CMD_START_UPDATE As Integer = &HE0
    Public Const DLE_SCMD_START_UPDATE As Integer = DLE_CMD_START_UPDATE
    Public Const DLE_SCMD_GET_UPDATE_STATUS As Integer = &HE1
    Public Const DLE_CMD_START_USB_MSD_MODE As Integer = &HE1

    Public Const MODULE_WLAN_NONE As Integer = 0
    Public Const MODULE_WLAN_WF43 As Integer = 1
    Public Const MODULE_WLAN_WF63 As Integer = 2

    Private m_updateTarget As UpdateTargetConstants
    Private m_answerTimeout_ms As Integer = 1000
#End Region

#Region "DLE communication over rs232"
    Private Const STX As Byte = 2
    Private Const ETX As Byte = 3
    Private Const DLE As Byte = &H10
    Private Const DST As Byte = 255
    Private Const ACK As Byte = 6
    Private Const NAK As Byte = 21

    Public Property UpdateTarget() As UpdateTargetConstants
        Get
            Return m_updateTarget
        End Get
        Set(ByVal value As UpdateTargetConstants)
            m_updateTarget = value
        End Set
    End Property

    ''' <summary>
    ''' READER and any unset target fall to Case Else and give 0 as the leading command byte.
    ''' </summary>
    Public Function UpdateTargetCmd() As Byte
        Select Case UpdateTarget
            Case UpdateTargetConstants.BLUETOOTH
                Return DLE_CMD_BLUETOOTH
            Case UpdateTargetConstants.WLAN
                Return DLE_CMD_WLAN
            Case Else
                Return 0
        End Select
    End Function

    Public Property Timeout() As Integer
        Get
            Return m_answerTimeout_ms
        End Get
        Set(ByVal value As Integer)
            m_answerTimeout_ms = value
        End Set
    End Property
#End Region

#Region "Frame generation: build outgoing DLE Frame"
    ''' <summary>
    ''' Build Frame with given Commands/Data. All special characters (DLE, STX, ETX) found in commands/data will be preceded by a DLE. 
    ''' </summary>
    ''' <param name="bytesToSend">Commands and data. DLE characters, STX, and ETX in bytesToSend will be preceded by a DLE when building the frame.</param>
    ''' <returns>Bytes of Frame to be sent to the hand held terminal</returns>
    ''' <remarks>A DLE Frame has the structure STX + Frame + Checksum + ETX. Within the frame a checksum is calculated and added. Within the frame DLE and ETX and STX will be preceded by a DLE.</remarks>
    Public Function dle_buildFrame(ByVal ParamArray bytesToSend() As Byte) As Byte()
        ' The layout is STX, address bytes &HFF and &HF0, the escaped payload, the checksum and
        ' ETX; payload {&H9F, &H10} gives STX, &HFF, &HF0, &H9F, DLE, &H10, checksum, ETX.
        Dim lstDleFrame As New List(Of Byte)
        lstDleFrame.Add(STX)

        lstDleFrame.Add(DST)
        lstDleFrame.Add(DST Xor &HF)

        For Each b As Byte In bytesToSend
            If (b = DLE) OrElse (b = STX) OrElse (b = ETX) Then
                lstDleFrame.Add(DLE)
            End If
            lstDleFrame.Add(b)
        Next

        ' Prüfsumme
        Dim sum As Byte = 0
        ' The checksum covers STX, the address bytes and every escape DLE, the same bytes the
        ' receiver feeds into rxCRC.
        For Each b As Byte In lstDleFrame.ToArray
            CalcCRC8(sum, b)
        Next

        ' A checksum equal to a control byte is escaped as well, and the escape DLE is folded into
        ' the checksum before the checksum byte is appended.
        If (sum = DLE) OrElse (sum = STX) OrElse (sum = ETX) Then
            lstDleFrame.Add(DLE)
            CalcCRC8(sum, DLE)
        End If

        lstDleFrame.Add(sum)
        lstDleFrame.Add(ETX)

        Return lstDleFrame.ToArray
    End Function

    ''' <summary>
    ''' Processes the bits of b least significant first: when the low bits of CRC and b differ, CRC
    ''' is XORed with &amp;H70, shifted right and bit 7 set; otherwise it is shifted right with bit
    ''' 7 cleared. Each step depends only on CRC XOR b, so feeding a byte equal to the current CRC
    ''' leaves 0, which is how a received frame is accepted.
    ''' </summary>
    Private Sub CalcCRC8(ByRef CRC As Byte, ByVal b As Byte)
        Dim count As Byte = 0
        Do
            If (CRC And 1) Xor (b And 1) Then
                CRC = CRC Xor &H70
                CRC = CRC \ 2
                CRC = CRC Or &H80
            Else
                CRC = CRC \ 2
                CRC = CRC And &H7F
            End If
            b = b \ 2
            count += 1
        Loop Until count > 7
    End Sub
#End Region

#Region "Frame evaluation: parse incoming data from network and interpret DLE frames"
    ''' <summary>
    ''' These fields hold the receive state: inside a frame, a pending DLE escape, a finished frame,
    ''' the running checksum and the unescaped bytes of the frame.
    ''' </summary>
    Private bSTXreceived As Boolean = False
    Private bDLEreceived As Boolean = False
    Private bFrameReceived As Boolean = False
    Private rxCRC As Byte
    Private rxBuffer As New List(Of Byte)

    Private m_rxFrame As Byte()
    Private m_rxData() As Byte = {}
    Private m_ackReceived As Boolean
    Private m_nakReceived As Boolean
    Private m_msgId As Byte

    Public Function RxFrame() As Byte()
        Return m_rxFrame
    End Function

    Public Function dle_rxData() As Byte()
        Return m_rxData
    End Function

    ''' <summary>
    ''' Resets only the receive state; the ACK/NAK flags, message id and payload keep the values of
    ''' the last evaluated frame.
    ''' </summary>
    Private Sub Clear()
        bSTXreceived = False
        bDLEreceived = False
        bFrameReceived = False
        rxCRC = 0
        rxBuffer.Clear()
    End Sub

    ''' <summary>
    ''' Runs only for frames that passed the checksum and have at least 6 bytes, so index 3, the
    ''' message id, exists. After an ACK, byte 4 becomes the id and the payload lies between index 5
    ''' and the checksum and ETX. A 10-byte frame gives 3 data bytes from index 5 to 7; a 7-byte
    ''' frame gives none.
    ''' </summary>
    Private Sub evalRxFrame()
        m_rxFrame = rxBuffer.ToArray
        bFrameReceived = True

        m_msgId = m_rxFrame(3)
        m_ackReceived = (m_msgId = ACK)
        m_nakReceived = (m_msgId = NAK)

        ' Emptying the payload first means a NAK or other reply never exposes the data of an
        ' earlier frame.
        ReDim m_rxData(-1)
        If m_ackReceived Then
            m_msgId = m_rxFrame(4)
            If m_rxFrame.Length > 7 Then
                ReDim m_rxData(m_rxFrame.Length - 7 - 1)
                Array.Copy(m_rxFrame, 5, m_rxData, 0, m_rxData.Length)
            End If
        End If
    End Sub

    Public Function ackReceived() As Boolean
        Return m_ackReceived
    End Function

    Public Function nakReceived() As Boolean
        Return m_nakReceived
    End Function

    Public Function msgId() As Boolean
        Return (m_msgId <> 0)
    End Function

#End Region

#Region "send commands"
    Public Function send_getFwVersion(ByRef strVersion As String) As Integer
        ' The version text is taken from payload index 1 only when the reply is an ACK (result
        ' 14).
        Return getString(New Byte() {UpdateTargetCmd, DLE_CMD_GET_VERSION}, strVersion, 1)
    End Function

    Public Function send_startUsbMsdMode() As Integer
        Return sendCommand(New Byte() {DLE_CMD_START_USB_MSD_MODE, modUtl.hiByte(1000), modUtl.loByte(1000)})
    End Function

    Public Function send_startFwUpdate(ByVal path As String) As Integer
        Dim lstCommand As New List(Of Byte)
        Select Case UpdateTarget
            Case UpdateTargetConstants.BLUETOOTH
                lstCommand.Add(CDleMachine.DLE_CMD_BLUETOOTH)
                lstCommand.Add(CDleMachine.DLE_SCMD_START_UPDATE)
            Case UpdateTargetConstants.WLAN
                lstCommand.Add(DLE_CMD_WLAN)
                lstCommand.Add(DLE_SCMD_START_UPDATE)
            Case Else
                ' For READER or an unset target, &HE0 is sent with no target prefix, followed by
                ' the path bytes.
                lstCommand.Add(DLE_SCMD_START_UPDATE)
        End Select
        lstCommand.AddRange(modUtl.stringToByteArray(path))

        Return sendCommand(lstCommand.ToArray)
    End Function

    Public Function send_getFwUpdateStatus(ByRef statusProzent As Integer) As Integer
        Dim ires As Integer = sendCommand(New Byte() {UpdateTargetCmd, DLE_SCMD_GET_UPDATE_STATUS})
        ' The percentage is payload byte 1, so the ACK reply must carry at least two data bytes.
        If ires = 14 Then statusProzent = m_rxData(1)
        Return ires
    End Function

    Public Function send_getWlanModel(ByRef model As Integer) As Integer
        Dim ires As Integer = sendCommand(New Byte() {DLE_CMD_WLAN, DLE_SCMD_WLAN_GET_MODEL})
        If ires = 14 Then model = m_rxData(1)
        Return ires
    End Function

    Public Function send_getBtModel(ByRef model As Integer) As Integer
        Dim ires As Integer = sendCommand(New Byte() {DLE_CMD_BLUETOOTH, DLE_SCMD_BLUETOOTH_GET_MODEL})
        If ires = 14 Then model = m_rxData(1)
        Return ires
    End Function

    Public Function getString(ByVal commandBytes() As Byte, ByRef str As String, ByVal startIndex As Integer) As Integer
        Dim i As Integer = sendCommand(commandBytes)
        If i = 14 Then str = byteArrayToString(m_rxData, startIndex)
        Return i
    End Function

    ''' <summary>
    ''' The results are 14 for ACK, 15 for NAK and 8 for a frame with neither; 13, 6 or 10 pass
    ''' through from dle_send_command. bDleProt is True only while the exchange runs.
    ''' </summary>
    Public Function sendCommand(ByVal ParamArray b() As Byte) As Integer
        bDleProt = True
        Dim i As Integer = dle_send_command(b)
        bDleProt = False
        If i = 0 Then
            Select Case True
                Case ackReceived()
                    i = 14
                Case nakReceived()
                    i = 15
                Case Else
                    i = 8
            End Select
        End If

        Return i
    End Function
#End Region

#Region "dle_send_command(): Funtion to call via bluetooth module"
    Private Function dle_send_command(ByVal b() As Byte) As Integer
        Dim bFrame As Byte() = dle_buildFrame(b)

        ' Clearing before sending drops partial input and resets bFrameReceived, so only a frame
        ' that arrives after this send ends the wait.
        Clear()

        If myConnection.SendData(bFrame) <> 0 Then
            Return 13
        Else

            mySerialMonitor.AppendHex(bFrame, True)
            mySerialMonitor.Append(vbLf, False)

            Dim waitTimer As System.Diagnostics.Stopwatch = System.Diagnostics.Stopwatch.StartNew()
            ' Polls with DoEvents so queued events, including calls to dle_rxHandler, can run. It
            ' returns 0 on a frame, 6 on disconnect and 10 after Timeout ms, blocking the caller
            ' meanwhile.
            While waitTimer.ElapsedMilliseconds < Me.m_answerTimeout_ms
                My.Application.DoEvents()
                If bFrameReceived Then
                    retrigger_connection_request_timeout()
                    Return 0
                ElseIf Not myConnection.Connected Then
                    Return 6
                End If
            End While
            Return 10
        End If

    End Function
#End Region

#Region "Callback function to be called by conenction class when new data received."
    Public Sub dle_rxHandler(ByVal ba() As Byte)
        For Each b As Byte In ba
            rxHandlerB(b)
        Next
    End Sub

    ''' <summary>
    ''' Bytes before an STX are ignored. An unescaped STX inside a frame restarts it, and Clear also
    ''' zeroes rxCRC. DLE followed by DLE, STX or ETX stands for that literal byte.
    ''' </summary>
    Private Sub rxHandlerB(ByVal b As Byte)
        If bSTXreceived = False Then
            If b = STX Then
                Clear()
                rxBuffer.Add(b)
                CalcCRC8(rxCRC, b)
                bSTXreceived = True
            End If
        Else
            Select Case b
                Case STX
                    If Not bDLEreceived Then
                        Clear()
                        bSTXreceived = True
                        rxBuffer.Add(b)
                    Else
                        rxBuffer.Add(b)
                        bDLEreceived = False
                    End If
                    CalcCRC8(rxCRC, b)
                Case DLE
                    If bDLEreceived Then
                        rxBuffer.Add(b)
                        bDLEreceived = False
                    Else
                        ' A lone DLE is not stored but is still fed to the checksum, matching
                        ' dle_buildFrame's handling of escape bytes.
                        bDLEreceived = True
                    End If
                    CalcCRC8(rxCRC, b)
                Case ETX
                    ' ETX is stored in both cases; when unescaped it ends the frame and is the
                    ' only byte left out of the checksum.
                    rxBuffer.Add(b)
                    If bDLEreceived Then
                        bDLEreceived = False
                        CalcCRC8(rxCRC, b)
                    Else
                        Select Case True
                            Case rxCRC <> 0
                                Clear()
                            ' Six bytes is the minimum: STX, two address bytes, message id,
                            ' checksum and ETX. A frame failing either check is dropped silently,
                            ' and the sender times out.
                            Case rxBuffer.Count < 6
                                Clear()
                            Case Else
                                evalRxFrame()
                        End Select

                        mySerialMonitor.Append(vbLf, False)
                    End If
                Case Else
                    rxBuffer.Add(b)
                    ' A DLE before an ordinary byte is discarded, and the byte itself is kept.
                    bDLEreceived = False
                    CalcCRC8(rxCRC, b)
            End Select
        End If
    End Sub
#End Region

End Class
