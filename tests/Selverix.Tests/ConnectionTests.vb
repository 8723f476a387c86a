' The connection page, the command layer, the serial monitor and the remote control against the
' reader stand-in (stubs/ReaderStandIn) on a free port of 127.0.0.1.
<Collection("reader")>
Public Class ConnectionTests
    Implements IDisposable

    Private ReadOnly reader As New ReaderStandIn.Reader("AWR300")
    Private ReadOnly port As Integer

    Public Sub New()
        ' The main window's connection page joins Connection.DataReceived to RxMachine; another class may have left it connected.
        OnUi(Sub()
            MainWindow()
            Disconnect()
            ' Manual mode, as the user picks it on the connection page; auto mode would take the port back.
            myAppSettings.ConnectionMode = CAppSettings.enumConnectionMode.cmManual
        End Sub)
        port = reader.Start(0)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub() myConnection.Disconnect())
        reader.Stop()
    End Sub

    ''' <summary>The connection layer alone, as the connection page's manual TCP connect uses it (its timer checks the link by MyConnectionSettings).</summary>
    Private Function connectTcp(p As Integer) As Boolean
        myConnection.ConnectionSettings = New CConnectionSettings With {
            .ConnectionType = Connection.enumCONNECTIONTYPES.conWINSOCKTCP, .RemoteHost = "127.0.0.1", .RemotePort = p}
        If myConnection.Connect(True) Then MyConnectionSettings = myConnection.ConnectionSettings
        Return myConnection.Connected
    End Function

    Private Function received(word As String) As Integer
        SyncLock reader.State
            Return reader.State.Received.FindAll(Function(l) l = word).Count
        End SyncLock
    End Function

    <Fact>
    Public Sub C1_TcpConnectIdentifiesTheReaderAndRepeatsTheKeepAlive()
        OnUi(Sub()
        reader.State.Params("7|5") = "6"
        Assert.True(connectTcp(port))
        Assert.Equal(0, myReaderVersion.GetVersion())
        Assert.Equal(ReaderVersion.ReaderModelConstants.AWR300, myReaderVersion.ReaderModel)
        Assert.Equal("12345678", myReaderVersion.SerialNumber(False))
        ' The connection page calls make_connection_request every second; here the test calls it, so its timer rests.
        myFormConnection.StopTimer()
        Try
            get_reader_switch_off_time()
            Assert.Equal(6, connectionRequestInterval)
            ' 6 s gives a request every 2 calls.
            For i = 1 To 2 : make_connection_request() : Next
            Assert.Equal(2, received("[XGPARV|7|5]"))
        Finally
            myFormConnection.StartTimer()
        End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub C1_NothingListeningGivesTheProgramsErrorAndNoHang()
        OnUi(Sub()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim free = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        ' openTCP shows the socket error in a message box; a timer closes it as the user would.
        Dim boxes As New List(Of String)
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Using t = CloseNextMessage(boxes)
            Assert.False(connectTcp(free))
        End Using
        Assert.Equal({"MessageBoxForm"}, boxes)
        Assert.False(myConnection.Connected)
        Assert.True(sw.ElapsedMilliseconds < 10000)
        End Sub)
    End Sub

    <Fact>
    Public Sub C4_DisconnectEndsCommands()
        OnUi(Sub()
        Connect(reader)
        Assert.Equal(3, CInt(sendCommand("CSV")))
        myConnection.Disconnect()
        Assert.False(myConnection.Connected)
        Assert.Equal(1, myConnection.SendData(1, 2))
        ' The version query fails with "not connected" and gives no version, not the last reply's.
        Dim shown As New List(Of String)
        Using t = CloseNextMessage(shown)
            Assert.Equal("", cmd_getVersion())
        End Using
        Assert.Single(shown)
        End Sub)
    End Sub

    <Fact>
    Public Sub C2_SerialOpenOnAPseudoTerminalFailsUnderMono()
        OnUi(Sub()
        myConnection.ConnectionSettings = New CConnectionSettings With {
            .ConnectionType = Connection.enumCONNECTIONTYPES.conCOMPORT, .Portname = "/dev/ptmx", .Baudrate = 115200}
        Dim ex = Record.Exception(Function() myConnection.Connect(True))
        Assert.False(myConnection.Connected)
        Assert.NotNull(ex)
        ' the throw lives only for that call: the auto-connect timer's Reconnect just fails
        Assert.False(myConnection.Reconnect())
        End Sub)
    End Sub

    <Fact>
    Public Sub M6_SerialMonitorShowsWhatGoesOutAndComesIn()
        OnUi(Sub()
        Connect(reader)
        mySerialMonitor.Open(myForm1) ' as Form1's menu opens it
        Try
            Assert.Equal(3, CInt(sendCommand("CSV")))
            Dim box = Application.OpenForms.OfType(Of FormSerialMonitor).Single().TextBoxMonitor
            Dim until = Environment.TickCount + 2000
            While Environment.TickCount < until : Windows.Forms.Application.DoEvents() : End While
            Assert.Contains("[CSV]", box.Text)
            Assert.Contains("[CSVOK]", box.Text)
        Finally
            mySerialMonitor.Close()
        End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub X1_RemoteControlMirrorsTheScreenAndKeysChangeIt()
        OnUi(Sub()
        Connect(reader)
        Assert.Equal(0, myReaderVersion.GetVersion())
        Dim before As Bitmap = Nothing, after As Bitmap = Nothing, readerWindow As FormReader_base = Nothing
        Dim ticks = 0
        ' remote_control_open shows the reader's window modally (F11); this timer plays the user.
        Dim t As New Windows.Forms.Timer With {.Interval = 250, .Enabled = True}
        AddHandler t.Tick, Sub()
                               ticks += 1
                               Dim img = myFormRemoteControl.getPictureBox_display.Image
                               If ticks = 8 Then before = CType(img.Clone, Bitmap) : sendKey(keyCodes.VK_DOWN)
                               If ticks = 16 Then
                                   after = CType(img.Clone, Bitmap)
                                   readerWindow = Application.OpenForms.OfType(Of FormReader_base).Single()
                                   t.Enabled = False
                                   close_all_readerForms()
                               End If
                           End Sub
        Dim failure As Exception = Nothing
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e)
                                                                   failure = e.Exception : t.Enabled = False : close_all_readerForms()
                                                               End Sub
        AddHandler Application.ThreadException, onError
        Try
            remote_control_open(myReaderVersion.ReaderModel)
        Finally
            RemoveHandler Application.ThreadException, onError
            t.Dispose()
            remote_control_close()
        End Try
        Assert.Null(failure)
        Assert.IsType(Of FormAwr300)(readerWindow)
        ' The title bar is the reader's blue (RGB565 001F), and the key moved the menu cursor.
        Assert.Equal(Color.FromArgb(0, 0, 248).ToArgb, before.GetPixel(5, 2).ToArgb)
        Assert.Equal(CInt(keyCodes.VK_DOWN), reader.State.LastKey)
        Dim changed = 0
        For y = 0 To 239 : For x = 0 To 319 Step 4
                If before.GetPixel(x, y) <> after.GetPixel(x, y) Then changed += 1
            Next : Next
        Assert.True(changed > 100)
        End Sub)
    End Sub

    <Fact>
    Public Sub C5_PortListShowsACComLinkInTheWorkingFolder()
        OnUi(Sub()
        Dim link = IO.Path.Combine(IO.Directory.GetCurrentDirectory(), "COM97")
        Dim before = getPortNamesFromPortList(getSerialPortlist())
        Assert.DoesNotContain("COM97", before)
        Diagnostics.Process.Start("ln", "-s /dev/null " & link).WaitForExit()
        Try
            Assert.Contains("COM97", getPortNamesFromPortList(getSerialPortlist()))
        Finally
            IO.File.Delete(link)
        End Try
        Assert.DoesNotContain("COM97", getPortNamesFromPortList(getSerialPortlist()))
        End Sub)
    End Sub

    <Fact>
    Public Sub Rule_ErrorReplyAndEchoMismatch()
        OnUi(Sub()
        Connect(reader)
        ' The stand-in answers an unknown word with its echo and [WORDERROR].
        Assert.Equal(modCommands.enumCommandResult.result_ErrorReceived, sendCommand("XNOSUCH"))
        ' The tokenizer drops the CR of the echo, so it no longer matches the line sent.
        Assert.Equal(modCommands.enumCommandResult.result_ErrorTransmit, sendCommand("XSNCFG", "0", "", "a" & vbCr & "b"))
        End Sub)
    End Sub

    <Fact>
    Public Sub Rule_DleFrameChecksumAndAnswer()
        OnUi(Sub()
        ' A frame read back through the program's own parser has checksum 0 and the payload intact,
        ' escapes included (STX 2, ETX 3, DLE 16 inside the payload).
        Dim frame = myDleMachine.dle_buildFrame(9, 2, 3, 16)
        Assert.Equal(CByte(2), frame(0))
        Assert.Equal(CByte(3), frame(frame.Length - 1))
        ' The checksum folded over every byte before ETX (escapes included) gives 0.
        Dim crc As Byte = 0
        For i = 0 To frame.Length - 2 : crc = ReaderStandIn.Reader.Crc8(crc, frame(i)) : Next
        Assert.Equal(CByte(0), crc)
        Connect(reader)
        Dim version As String = ""
        Assert.Equal(14, myDleMachine.send_getFwVersion(version))
        Assert.False(String.IsNullOrEmpty(version))
        End Sub)
    End Sub
End Class
