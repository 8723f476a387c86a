' The reader stand-in's TCP side: listens on 127.0.0.1, frames the program's bytes and answers them; a plain stand-in, not the firmware.

''' <summary>
''' A stand-in for a handheld reader on 127.0.0.1: one client at a time, accepted again after a
''' disconnect. Text commands are framed by brackets, binary commands by DLE frames (STX..ETX with
''' CRC-8). It never sends a byte that was not asked for.
''' </summary>
Public Class Reader
    Private Shared ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)
    Private Const STX As Byte = 2, ETX As Byte = 3, DLE As Byte = &H10, ACK As Byte = 6, NAK As Byte = &H15
    ''' <summary>Header of the stand-in's DLE frames (the program does not check it).</summary>
    Private Shared ReadOnly Header As Byte() = {1, 1 Xor &HF}

    Private listener As TcpListener
    Private worker As Thread
    Private client As TcpClient
    Private running As Boolean

    ''' <summary>Everything the stand-in keeps; lock it (SyncLock reader.State) to read it while a program is talking.</summary>
    Public ReadOnly Property State As ReaderState
    Public ReadOnly Property Port As Integer

    ''' <summary>model e.g. "AWR300", "APR500", "APR600"; featureMask is parameter 0|1 (bit 2 XGTASK, 1024 join data, ...).</summary>
    Public Sub New(model As String, Optional featureMask As Integer = 1027)
        State = New ReaderState(model, featureMask)
    End Sub

    Public ReadOnly Property FirstLine As String
        Get
            Return String.Format("Reader stand-in (not a real reader): listening on 127.0.0.1:{0}, model {1}", Port, State.Model)
        End Get
    End Property

    ''' <summary>Starts listening on 127.0.0.1:port (0 = any free port) and returns the port.</summary>
    Public Function Start(port As Integer) As Integer
        listener = New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        _Port = CType(listener.LocalEndpoint, IPEndPoint).Port
        running = True
        worker = New Thread(AddressOf Serve) With {.IsBackground = True, .Name = "ReaderStandIn"}
        worker.Start()
        Return _Port
    End Function

    Public Sub [Stop]()
        running = False
        Try
            listener?.Stop()
            client?.Close()
        Catch ex As Exception
        End Try
        worker?.Join(2000)
    End Sub

    Private Sub Serve()
        While running
            Try
                client = listener.AcceptTcpClient()
            Catch ex As Exception
                Exit While
            End Try
            Try
                client.NoDelay = True
                State.ResetScreenSession()
                Talk(client.GetStream())
            Catch ex As Exception
                ' The program went away; wait for the next one.
            Finally
                client.Close()
            End Try
        End While
    End Sub

    ''' <summary>Reads bytes and dispatches each complete "[...]" or DLE frame in arrival order.</summary>
    Private Sub Talk(stream As NetworkStream)
        Dim buf(4095) As Byte
        Dim text As List(Of Byte) = Nothing
        Dim frame As List(Of Byte) = Nothing
        Dim escaped As Boolean
        While running
            Dim n = stream.Read(buf, 0, buf.Length)
            If n <= 0 Then Exit While
            For i = 0 To n - 1
                Dim b = buf(i)
                If frame IsNot Nothing Then
                    If escaped Then
                        escaped = False
                    ElseIf b = DLE Then
                        escaped = True
                    ElseIf b = STX Then
                        frame.Clear()
                    ElseIf b = ETX Then
                        Dim reply = AnswerFrame(frame)
                        If reply IsNot Nothing Then stream.Write(reply, 0, reply.Length)
                        frame = Nothing
                        Continue For
                    End If
                    frame.Add(b)
                ElseIf text IsNot Nothing Then
                    If b = Asc("[") Then text.Clear()
                    text.Add(b)
                    If b = Asc("]") Then
                        Dim reply = Latin1.GetBytes(State.Answer(Latin1.GetString(text.ToArray())))
                        stream.Write(reply, 0, reply.Length)
                        text = Nothing
                    End If
                ElseIf b = Asc("[") Then
                    text = New List(Of Byte) From {b}
                ElseIf b = STX Then
                    frame = New List(Of Byte) From {b}
                    escaped = False
                End If
            Next
        End While
    End Sub

    ''' <summary>CRC-8 of the program's DLE frames: LSB first, reflected polynomial &amp;HB8, start 0.</summary>
    Public Shared Function Crc8(crc As Byte, b As Byte) As Byte
        For i = 0 To 7
            If ((crc Xor b) And 1) <> 0 Then
                crc = CByte(((crc Xor &H70) >> 1) Or &H80)
            Else
                crc = CByte(crc >> 1)
            End If
            b = CByte(b >> 1)
        Next
        Return crc
    End Function

    ''' <summary>
    ''' One received frame (STX, header, escaped payload, checksum; ETX not included): checks the
    ''' CRC over every byte, removes the escapes and answers the payload. A bad frame gets no answer.
    ''' </summary>
    Private Function AnswerFrame(raw As List(Of Byte)) As Byte()
        Dim crc As Byte = 0, plain As New List(Of Byte), esc As Boolean
        For i = 0 To raw.Count - 1
            crc = Crc8(crc, raw(i))
            If i = 0 Then Continue For
            If Not esc AndAlso raw(i) = DLE Then
                esc = True
            Else
                plain.Add(raw(i))
                esc = False
            End If
        Next
        ' plain = header (2 bytes), payload, checksum
        If crc <> 0 OrElse plain.Count < 4 Then Return Nothing
        Return BuildFrame(State.AnswerDle(plain.GetRange(2, plain.Count - 3).ToArray()))
    End Function

    ''' <summary>STX, header, payload with DLE before STX/ETX/DLE, CRC-8 (escaped the same way, the DLE folded in), ETX.</summary>
    Public Shared Function BuildFrame(payload As Byte()) As Byte()
        Dim f As New List(Of Byte) From {STX}
        f.AddRange(Header)
        For Each b In payload
            If b = STX OrElse b = ETX OrElse b = DLE Then f.Add(DLE)
            f.Add(b)
        Next
        Dim crc As Byte = 0
        For Each b In f
            crc = Crc8(crc, b)
        Next
        If crc = STX OrElse crc = ETX OrElse crc = DLE Then
            f.Add(DLE)
            crc = Crc8(crc, DLE)
        End If
        f.Add(crc)
        f.Add(ETX)
        Return f.ToArray()
    End Function
End Class

Partial Public Class ReaderState
    ''' <summary>
    ''' Answers a DLE payload: ACK, the command byte, then data whose first byte repeats the
    ''' sub-command (the program skips it). NAK for anything unknown.
    ''' </summary>
    Public Function AnswerDle(p As Byte()) As Byte()
        SyncLock Me
            Received.Add("DLE " & BitConverter.ToString(p))
            Const ACK As Byte = 6, NAK As Byte = &H15
            If p.Length >= 3 AndAlso p(0) = &HE1 AndAlso p(1) = 3 AndAlso p(2) = &HE8 Then
                MassStorageRequested = True
                Return {ACK, &HE1, 3}
            End If
            If p.Length >= 1 AndAlso p(0) = &HE0 Then Return StartUpdate(0, p, 1)
            If p.Length < 2 OrElse Not (p(0) = 0 OrElse p(0) = &H9F OrElse p(0) = &H9E) Then Return {NAK}
            Dim target = p(0)
            Select Case p(1)
                Case 7 ' module model (Bluetooth 9F / WLAN 9E)
                    If target = 0 Then Return {NAK}
                    Return {ACK, target, 7, If(target = &H9F, BtModel, WlanModel)}
                Case 9 ' firmware version of the target
                    Dim v = If(target = &H9F, BtVersion, If(target = &H9E, WlanVersion, VersionString.Substring(VersionString.IndexOf("/"c) + 1)))
                    Return New Byte() {ACK, target, 9}.Concat(Encoding.GetEncoding(28591).GetBytes(v)).ToArray()
                Case &HE1 ' update progress: +10 per question while an update runs, else 100
                    Dim pct = 100
                    If UpdateProgress.ContainsKey(target) Then
                        pct = Math.Min(100, UpdateProgress(target) + 10)
                        UpdateProgress(target) = pct
                        If pct = 100 Then UpdateProgress.Remove(target)
                    End If
                    Return {ACK, target, &HE1, CByte(pct)}
                Case &HE0
                    If target = 0 Then Return {NAK}
                    Return StartUpdate(target, p, 2)
            End Select
            Return {NAK}
        End SyncLock
    End Function

    Private Function StartUpdate(target As Byte, p As Byte(), pathStart As Integer) As Byte()
        UpdateFile = Encoding.GetEncoding(28591).GetString(p, pathStart, p.Length - pathStart)
        If UpdateFile = "" Then Return {&H15}
        UpdateProgress(target) = 0
        Return {6, &HE0, 0}
    End Function
End Class
