''' <summary>
''' Drives a panel that lets the user choose automatic or manual connection to a reader over a
''' serial port or TCP. It opens and closes the shared connection and mirrors its state into the
''' panel, the status bar and broadcasts to other forms. A timer calls tick_checkConnection, which
''' picks serial or TCP checks from the saved connection type. Those checks auto-connect, reconnect
''' or drop serial ports as they appear and vanish, and a broadcast of MSG_CONNECTION_MADE or
''' MSG_CONNECTION_LOST goes out when the connected flag flips during a tick. After a successful
''' connect, get_reader_version queries the reader and fills the status displays, while received
''' bytes are marshalled to the UI thread and passed to a DLE machine or the RX machine. Every user
''' action ends in updateGUI, which recomputes control states; the remembered connected flag lets
''' update_connection_status redraw only on change.
''' </summary>
Public Class FormConnection
    ''' <summary>
    ''' Enabling or disabling the timer switches the periodic connection checks and auto-connect
    ''' attempts on or off; no tick runs while it is disabled.
    ''' </summary>
    Public Sub StartTimer()
        TimerCheckConnection.Enabled = True
    End Sub
    Public Sub StopTimer()
        TimerCheckConnection.Enabled = False
    End Sub
    ''' <summary>
    ''' Event sinks initialised from the shared connection and broadcaster when the form is created;
    ''' DataReceived and BroadcastReceived arrive through them.
    ''' </summary>
    Private WithEvents xConnection As Connection = myConnection
    Private WithEvents broadcaster As CBroadCaster = myBroadCaster
    ''' <summary>
    ''' Instance id: broadcasts whose parameter is this id or 0 are handled, and it is sent along
    ''' with MSG_FORM_ACTIVATED.
    ''' </summary>
    Private m_id As Integer
    ''' <summary>
    ''' Load sets this to the opposite of the current state, so the first update_connection_status
    ''' call always sees a change and redraws.
    ''' </summary>
    Private connectionState_connected As Boolean 'remember current connection state
    ''' <summary>
    ''' While True, tick_checkComport only waits for the saved port to reappear and then reconnects;
    ''' it is cleared only when that reconnect succeeds.
    ''' </summary>
    Private portSuspended As Boolean
    ''' <summary>
    ''' Snapshot of port names from the last hasPortListChanged call, replaced whenever the new list
    ''' differs.
    ''' </summary>
    Private portNames() As String = {""}
    ''' <summary>
    ''' Set by get_reader_version to the firmware version on success, or to the connection text when
    ''' the version request fails.
    ''' </summary>
    Private currentConnectionName As String

    Public Sub New(ByVal id As Integer)
        InitializeComponent()
        '---
        m_id = id
        ' Tags are set in the constructor, so Me.Tag already holds FormID.FID_CONNECTION before
        ' Load runs or registerCaptions passes it on.
        setMyTags()
        '---
    End Sub
    Private Function isMsgForMe(ByVal iParameter As Integer) As Boolean
        ' Parameter 0 addresses every instance. With m_id = 3, a parameter of 3 or 0 gives True
        ' and 5 gives False.
        Return iParameter = m_id Or iParameter = 0
    End Function
    Private Sub broadcaster_BroadcastReceived(ByVal messageId As CBroadCaster.BroadcastMessageId, ByVal iParameter As Integer) Handles broadcaster.BroadcastReceived
        Select Case messageId
            Case CBroadCaster.BroadcastMessageId.CMD_ACTIVATE
                ' Activation needs an exact id match, so a parameter of 0 does not activate every
                ' instance.
                If iParameter = m_id Then Me.Activate()
                Exit Select
            Case CBroadCaster.BroadcastMessageId.CMD_UPDATE_GUI
                If isMsgForMe(iParameter) Then updateGUI()
                Exit Select
            Case CBroadCaster.BroadcastMessageId.CMD_DISABLE_GUI
                If isMsgForMe(iParameter) Then Me.Panel1.Enabled = False
                Exit Select
            Case CBroadCaster.BroadcastMessageId.CMD_ENABLE_GUI
                If isMsgForMe(iParameter) Then Me.Panel1.Enabled = True
                Exit Select
        End Select
    End Sub

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Tells other listeners which instance came to the front.
        broadcaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_FORM_ACTIVATED, m_id)
    End Sub

    Public Sub updateGUI()
        '---
        GroupBoxConnectionMode.Enabled = Not (myConnection.Connected() And Not (RadioButtonConnectionModeAuto.Checked))
        GroupBoxManualConnect.Enabled = Not (RadioButtonConnectionModeAuto.Checked)
        '---
        ButtonConnect.Enabled = calcEnableState_buttonConnect()
        '---
        If RadioButtonConnectSerial.Checked Then
            ' Tab headers are hidden in Load, so this transport choice is the only thing that
            ' changes the visible settings page.
            CGuiHelper.selectTabPageInTabControl(TabPageSerialSettings)
        Else
            CGuiHelper.selectTabPageInTabControl(TabPageTcpSettings)
        End If
        '---
        TabControlConnectionSettings.Enabled = Not myConnection.Connected()
        RadioButtonConnectSerial.Enabled = Not myConnection.Connected()
        RadioButtonConnectTCP.Enabled = Not myConnection.Connected()

        '---
        ButtonDisconnect.Enabled = myConnection.Connected()
        ' Called last, so it sees the final control state; it redraws the status bar only if the
        ' connected flag changed since the previous call.
        update_connection_status()
    End Sub
    Private Sub LabelTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.Click
        CXMenu.ShowAtMousePos(m_id, Me)
    End Sub
    Private Sub LabelTitle_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.MouseEnter
        ' The cursor is set on the owning ToolStrip because a ToolStripItem has no cursor of its
        ' own.
        CType(sender, ToolStripLabel).Owner.Cursor = Cursors.Hand
    End Sub
    Private Sub LabelTitle_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.MouseLeave
        CType(sender, ToolStripLabel).Owner.Cursor = Cursors.Default
    End Sub

    Private Sub FormConnection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setCaptions()
        ToolStripConnection.ImageList = myImageList48
        CGuiHelper.initLayout_ToolStrip(ToolStripConnection)
        LabelConnectionStatusPicture.ImageList = myImageList48
        ButtonConnect.ImageList = myImageList48
        ButtonDisconnect.ImageList = myImageList48
        With LabelTitle
            .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            .TextImageRelation = TextImageRelation.TextBeforeImage
            .Image = image_connection_48
        End With
        ' With the headers hidden, updateGUI selects the settings page from the transport radio
        ' buttons.
        tabControl_hideTabs(TabControlConnectionSettings)
        For Each tabPage As TabPage In TabControlConnectionSettings.TabPages
            tabPage.BorderStyle = BorderStyle.FixedSingle
            ' Padding is a structure, so setting All to 0 and assigning it leaves each page with
            ' no inner padding.
            Dim p As Padding
            p.All = 0
            tabPage.Padding = p
        Next
        Dim s() As String = {"9600", "19200", "38400", "57600", "115200"}
        With ComboBoxBaudrate
            .DataSource = s
            ' Text is set after the list is bound, so the saved rate replaces the first entry that
            ' binding selects.
            .Text = mySettings.ConnectionBaudrate
        End With

        ' Setting Checked raises CheckedChanged when the value changes, which runs updateGUI
        ' before the host, port and port list are loaded.
        RadioButtonConnectTCP.Checked = myAppSettings.ConnectionType = CAppSettings.enumConnectionType.ctTcp
        TextBoxTcpHost.Text = mySettings.ConnectionHostIpAddress
        TextBoxTcpPort.Text = mySettings.ConnectionHostPort

        showConnectionStatus()
        ' Fills the port list and preselects the saved port name.
        fillComboBoxWithSerialPorts(Me.ComboBoxComports, mySettings.ConnectionComport)

        'only update when state changes
        connectionState_connected = Not (myConnection.Connected())
    End Sub
    Private Sub setMyTags()
        Me.Tag = FormID.FID_CONNECTION
        Me.LabelTitle.Tag = 1
        Me.GroupBoxConnectionStatus.Tag = 2
        Me.GroupBoxConnectionMode.Tag = 3
        Me.RadioButtonConnectionModeAuto.Tag = 4
        Me.RadioButtonConnectionModeManual.Tag = 5
        Me.GroupBoxManualConnect.Tag = 6
        Me.RadioButtonConnectSerial.Tag = 7
        Me.RadioButtonConnectTCP.Tag = 8
        Me.GroupBoxSerialPort.Tag = 9
        Me.ComboBoxComports.Tag = 10
        Me.GroupBoxBaudrate.Tag = 11
        Me.ComboBoxBaudrate.Tag = 12
        Me.ButtonConnect.Tag = 13
        Me.ButtonDisconnect.Tag = 14
    End Sub
    Public Sub updateComportsList()
        ' With no selection, the list is refilled only if ports exist. With a selection, it is
        ' kept while some available port's port name still equals the selected value, and
        ' refilled otherwise.
        If ComboBoxComports.SelectedValue Is Nothing Then
            ' With no selection and no ports, the empty list is left as it is rather than rebuilt
            ' on every tick.
            If availableComports.Count > 0 Then
                fillComboBoxWithSerialPorts(Me.ComboBoxComports, "")
            End If
        Else
            For Each port As Comport In availableComports
                ' The first match returns at once, leaving the list and the user's selection
                ' untouched.
                If port.Portname = ComboBoxComports.SelectedValue Then Exit Sub
            Next
            fillComboBoxWithSerialPorts(Me.ComboBoxComports, "")
        End If
    End Sub
    Private Function calcEnableState_buttonConnect() As Boolean
        ' Connect stays disabled while connected or in auto mode. Otherwise serial needs a
        ' selected port and TCP needs non-empty host and port texts; a host with an empty port
        ' text gives False.
        If myConnection.Connected() Then Return False
        If RadioButtonConnectionModeAuto.Checked Then Return False
        If RadioButtonConnectSerial.Checked Then
            Return ComboBoxComports.SelectedIndex > -1
        Else
            Return TextBoxTcpHost.Text.Length > 0 And TextBoxTcpPort.Text.Length > 0
        End If
    End Function
    Public Sub showConnectionStatus(Optional ByVal text As String = "")
        With LabelConnectionStatus
            .Text = text
            ' Refresh repaints at once, so the text shows while a blocking connect or version
            ' request is still running.
            .Refresh()
        End With
        '---
        With LabelConnectionStatusPicture
            If myConnection.Connected() Then
                ' A green check appears only once the reader version has been received; a
                ' connection without a version shows the help icon.
                If myReaderVersion.VersionReceived() Then
                    .ImageKey = "CheckMarkCircleGreen"
                Else
                    .ImageKey = "HelpBlue"
                End If
            Else
                .ImageKey = "unhappyface"
                ' When not connected, the caller's text is replaced by the not-connected string,
                ' so passed texts only show while connected.
                LabelConnectionStatus.Text = _SID(SID.STATUS_not_connected)
            End If
        End With
    End Sub
    Friend Sub showConnectionStatusString(Optional ByVal stringId As SID = SID.STATUS_not_connected)
        showConnectionStatus(_SID(stringId))
    End Sub

    Private Sub update_connection_status(Optional ByVal showAlways As Boolean = False)
        ' showAlways forces a redraw without a state change; tick_checkConnectionSerial passes
        ' True when the port list changed.
        Dim bDoUpdate As Boolean = showAlways
        If myConnection.Connected <> connectionState_connected Then
            connectionState_connected = myConnection.Connected
            bDoUpdate = True
        End If
        If bDoUpdate Then show_connection_status()
    End Sub

    Private Sub ComboBoxComports_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxComports.DropDown
        ' Rebuilds the list each time the drop-down opens, so newly attached ports appear.
        fillComboBoxWithSerialPorts(Me.ComboBoxComports, "")
    End Sub

    Private Sub ComboBoxComports_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxComports.SelectedIndexChanged
        '---disable connect button if no port is selected
        If RadioButtonConnectSerial.Checked Then
            ' Only in serial mode; in TCP mode the button depends on the text boxes and is
            ' recomputed by updateGUI.
            ButtonConnect.Enabled = ComboBoxComports.SelectedIndex > -1
        End If
    End Sub

    ''' <summary>
    ''' Both mode radio buttons call this, so it runs for the button that became checked and for the
    ''' one that became unchecked; it decides by the auto button alone.
    ''' </summary>
    Private Sub ConnectionModeChanged()
        '---
        If RadioButtonConnectionModeAuto.Checked Then
            myAppSettings.ConnectionMode = CAppSettings.enumConnectionMode.cmAuto
            ' Auto mode always uses the serial transport, so the timer dispatches to the serial
            ' checks.
            MyConnectionSettings.ConnectionType = Connection.enumCONNECTIONTYPES.conCOMPORT
        Else
            myAppSettings.ConnectionMode = CAppSettings.enumConnectionMode.cmManual
            ' Entering manual mode drops any open connection, so the user starts disconnected with
            ' the settings enabled.
            manually_disconnect()
            show_connection_status()
        End If
        '---
        updateGUI()
    End Sub
    Private Function get_tcp_connection_string() As String
        With myConnection.ConnectionSettings
            ' Host "reader" with port 4001 gives "reader:4001".
            Return String.Format("{0}:{1}", .RemoteHost, .RemotePort)
        End With
    End Function
    Private Function manually_connect_serial() As Boolean
        Dim connectionSettings As New CConnectionSettings
        connectionSettings.ConnectionType = Connection.enumCONNECTIONTYPES.conCOMPORT
        connectionSettings.Portname = ComboBoxComports.SelectedValue
        ' Val("115200") gives 115200; non-numeric text gives 0.
        connectionSettings.Baudrate = Val(ComboBoxBaudrate.Text)
        '---
        myConnection.ConnectionSettings = connectionSettings
        myConnection.Connect(True)
        If myConnection.Connected Then
            MyConnectionSettings = connectionSettings
            mySettings.ConnectionComport = MyConnectionSettings.Portname
            ' The combo text is the fallback name shown if the version request fails.
            get_reader_version(ComboBoxComports.Text)
        End If
        Return myConnection.Connected()
    End Function
    Private Function manually_connect_tcp() As Boolean
        Dim connectionSettings As New CConnectionSettings
        With connectionSettings
            .ConnectionType = Connection.enumCONNECTIONTYPES.conWINSOCKTCP
            .RemoteHost = TextBoxTcpHost.Text
            ' Val of an empty or non-numeric port text yields 0.
            .RemotePort = Val(TextBoxTcpPort.Text)
            myProgress.Text = .RemoteHost & ":" & .RemotePort
            ' DoEvents lets the progress text paint before Connect blocks the UI thread.
            Application.DoEvents()
        End With
        '---
        showConnectionStatusString(SID.STATUS_starting_connection)
        '---
        myConnection.ConnectionSettings = connectionSettings
        myConnection.Connect(True)
        If myConnection.Connected Then
            MyConnectionSettings = connectionSettings
            get_reader_version(Me.get_tcp_connection_string)
        End If
        Return myConnection.Connected()
    End Function

    Private Function manually_connect() As Boolean
        myStatusBar.setText_Status(SID.STATUS_starting_connection)
        If RadioButtonConnectSerial.Checked Then
            Return manually_connect_serial()
        Else
            Return manually_connect_tcp()
        End If
    End Function
    Private Function setup_manual_connection() As Boolean
        Dim res As Boolean
        Dim msg As String = String.Empty
        '---
        myProgress.Clear()
        ' TX_begin and TX_end bracket the attempt, and the exception is caught inside, so TX_end
        ' runs either way. res stays False when Connect throws, and msg is empty when the connect
        ' simply failed; both show the error box.
        myForm1.TX_begin(SID.STATUS_starting_connection, 0)
        Try
            res = manually_connect()
        Catch ex As Exception
            msg = ex.Message
        End Try
        myForm1.TX_end(False)
        '---
        If Not res Then
            CGuiHelper.MsgBoxError2(SID.ERROR_failed_to_open_comport, msg)
        End If
        Return res
    End Function
    Private Function manually_disconnect() As Boolean
        myConnection.Disconnect()
        ' True when the disconnect took effect.
        Return Not (myConnection.Connected())
    End Function
    Friend Sub show_connection_status()
        ' Port, version and status texts are all chosen from one Connected check; the group box
        ' then follows the current flag.
        If myConnection.Connected Then
            show_connection_status_port_connected()
            show_connection_status_version_connected()
            show_connection_status_status_connected()
        Else
            show_connection_status_port_not_connected()
            show_connection_status_version_not_connected()
            show_connection_status_status_not_connected()
        End If
        GroupBoxConnectionStatus.Enabled = myConnection.Connected()
    End Sub
    Private Sub show_connection_status_status_connected()
        myStatusBar.setText_Status(SID.STATUS_connected)
    End Sub
    Private Sub show_connection_status_status_not_connected()
        Dim statusId As SID
        ' In auto mode a disconnected state reads as waiting, since the timer keeps trying ports.
        If myAppSettings.ConnectionMode = CAppSettings.enumConnectionMode.cmAuto Then
            statusId = SID.STATUS_waitingForConnection
        Else
            statusId = SID.STATUS_not_connected
        End If
        myStatusBar.setText_Status(statusId)
    End Sub
    Private Sub show_connection_status_port_connected()
        ' Reads the live connection settings, not MyConnectionSettings. Bluetooth is shown like
        ' TCP, by host, and any other type clears the port field.
        With xConnection.ConnectionSettings
            Select Case .ConnectionType
                Case Connection.enumCONNECTIONTYPES.conCOMPORT
                    myStatusBar.setText_Port(.Portname)
                Case Connection.enumCONNECTIONTYPES.conWINSOCKTCP, Connection.enumCONNECTIONTYPES.conBLUETOOTH
                    myStatusBar.setText_Port(.RemoteHost)
                    myStatusBar.setToolTipText_Port(Me.get_tcp_connection_string)
                Case Else
                    myStatusBar.clr_Port()
            End Select
        End With
    End Sub
    Private Sub show_connection_status_port_not_connected()
        myStatusBar.clr_Port()
    End Sub
    Private Sub show_connection_status_version_connected()
        ' With no version object the field is cleared; otherwise it shows the short firmware
        ' version.
        If myReaderVersion Is Nothing Then
            myStatusBar.clr_Version()
        Else
            '---
            myStatusBar.setText_Version(myReaderVersion.FirmwareVersion(False))
        End If
    End Sub
    Private Sub show_connection_status_version_not_connected()
        myStatusBar.clr_Version()
    End Sub
#Region "GUI"
    Private Sub RadioButtonConnectionModeAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonConnectionModeAuto.CheckedChanged
        ConnectionModeChanged()
    End Sub
    Private Sub RadioButtonConnectionModeManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonConnectionModeManual.CheckedChanged
        ConnectionModeChanged()
    End Sub
    Private Sub ButtonConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConnect.Click
        If RadioButtonConnectTCP.Checked Then
            myAppSettings.ConnectionType = CAppSettings.enumConnectionType.ctTcp
        Else
            myAppSettings.ConnectionType = CAppSettings.enumConnectionType.ctSerial
            mySettings.ConnectionBaudrate = Val(ComboBoxBaudrate.Text)
        End If
        mySettings.ConnectionHostIpAddress = TextBoxTcpHost.Text
        mySettings.ConnectionHostPort = TextBoxTcpPort.Text
        setup_manual_connection()
        updateGUI()
    End Sub
    Private Sub ButtonDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDisconnect.Click
        manually_disconnect()
        updateGUI()
        showConnectionStatus()
    End Sub
    Private Sub RadioButtonConnectTCP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonConnectTCP.CheckedChanged
        updateGUI()
    End Sub
    Private Sub RadioButtonConnectSerial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonConnectSerial.CheckedChanged
        updateGUI()
    End Sub
#End Region

    Private Sub TimerCheckConnection_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheckConnection.Tick
        tick_checkConnection()
    End Sub
    Private Sub tick_checkConnection()
        ' Sampled before the per-type checks, so a change caused by this tick's reconnect or
        ' disconnect is broadcast once at the end. Types other than COM port and TCP run no
        ' checks.
        Dim bConnected As Boolean = myConnection.Connected()
        '---
        Select Case MyConnectionSettings.ConnectionType
            Case Connection.enumCONNECTIONTYPES.conCOMPORT
                '------------------------------
                tick_checkConnectionSerial()
                '------------------------------
            Case Connection.enumCONNECTIONTYPES.conWINSOCKTCP
                '------------------------------
                tick_checkConnectionTcp()
                '------------------------------
        End Select
        '---
        If (myConnection.Connected <> bConnected) Then
            Dim messageId As CBroadCaster.BroadcastMessageId
            If myConnection.Connected Then
                messageId = CBroadCaster.BroadcastMessageId.MSG_CONNECTION_MADE
            Else
                messageId = CBroadCaster.BroadcastMessageId.MSG_CONNECTION_LOST
            End If
            myBroadCaster.sendBroadCast(messageId)
        End If
        ' Runs on every tick, whatever the type or state.
        make_connection_request()
    End Sub

    Private Sub tick_checkConnectionSerial()
        Select Case myAppSettings.ConnectionMode
            Case CAppSettings.enumConnectionMode.cmAuto
                ' In auto mode the checked port list is also refreshed on each tick.
                tick_autoConnectUSB(True)
            Case Else 'CAppSettings.enumConnectionMode.cmManual
                tick_checkComport()
                ' In manual mode the combo list is refreshed only while disconnected and while the
                ' combo is enabled.
                If Not (myConnection.Connected) And ComboBoxComports.Enabled Then
                    updateComportsList()
                End If
        End Select
        ' Checked on every tick; a changed port list forces a status redraw even if the connected
        ' flag did not change.
        Dim portListChanged As Boolean = hasPortListChanged()
        update_connection_status(portListChanged)
    End Sub
    Private Sub tick_checkConnectionTcp()
        ' Runs on every tick while disconnected, so MSG_CONNECTION_LOST is sent on each such tick,
        ' besides the one tick_checkConnection sends when the flag flips.
        If Not (myConnection.Connected) Then
            manually_disconnect()
            update_connection_status()
            updateGUI()
            myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_CONNECTION_LOST)
        End If
    End Sub

    Private Sub tick_autoConnectUSB(ByVal updateList As Boolean)
        ' Connected: drop the link if its port has vanished. Disconnected: try the candidate
        ' ports.
        If myConnection.Connected Then
            check_serial_disconnect()
        Else
            auto_connect_serial()
        End If
        If updateList Then
            update_port_list()
        End If
    End Sub

    Private Sub tick_checkComport()
        If portSuspended Then
            If searchComPort(MyConnectionSettings.Portname) Then
                showConnectionStatusString(SID.STATUS_starting_connection)
                ' Reconnect reuses the settings already on the connection, so the saved port name
                ' is reopened.
                xConnection.Reconnect()
                portSuspended = Not (xConnection.Connected)
                update_connection_status()
                showConnectionStatus()
            End If
        Else
            If myConnection.Connected Then
                ' A connected port that is no longer listed is closed and the panel redrawn.
                If searchComPort(MyConnectionSettings.Portname) = False Then
                    manually_disconnect()
                    updateGUI()
                    showConnectionStatus()
                    update_connection_status()
                End If
            End If
        End If
    End Sub

    Private Function hasPortListChanged() As Boolean
        Dim portNamesUpdate() As String = getPortNamesFromPortList(availableComports)
        '---
        If Not portNameListsIdentical(portNames, portNamesUpdate) Then
            ' The cached array is resized and filled by copying, so it holds its own values rather
            ' than referencing the returned array.
            ReDim portNames(portNamesUpdate.Length - 1)
            Array.Copy(portNamesUpdate, portNames, portNamesUpdate.Length)
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub check_serial_disconnect()
        ' A False search result means the connected port is no longer among the system's ports.
        If Not CBool(searchComPort(xConnection.ConnectionSettings.Portname)) Then
            traceX("com port verschwunden->disconnect")
            xConnection.Disconnect()
            show_connection_status()
            myStatusBar.ResetLayout()
            showConnectionStatus()
        End If
    End Sub
    ''' <summary>
    ''' Tries ports whose friendly name matches the pattern in list order and stops at the first
    ''' that opens; unlike auto_connect_serial it does not move the current port to the front.
    ''' </summary>
    Private Sub auto_connect_serial_org()
        If bDisable_serialPort_auto Then Exit Sub
        If availableComports Is Nothing Then Exit Sub
        '---
        For Each comport As Comport In availableComports
            If comport.FriendlyName Like "*Priretra*" Then
                showConnectionStatusString(SID.STATUS_starting_connection)
                myStatusBar.setText_Status(SID.STATUS_starting_connection)
                myConnection.ConnectionSettings.Portname = comport.Portname
                traceX("com port gefunden->reconnect")
                myConnection.Reconnect()
                If Not (myConnection.Connected()) Then
                    Dim msg As String = _SID(SID.STATUS_could_not_open_P1).Replace("%1", comport.FriendlyName)
                    myStatusBar.setText_Status(msg)
                Else
                    get_reader_version(comport.FriendlyName)
                    myStatusBar.setToolTipText_Port(comport.FriendlyName)
                    Exit Sub
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' tries to connect com ports with "same portname as" or "Priretra" in device description
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub auto_connect_serial()
        ' Nothing happens while auto serial connecting is disabled or before the port list exists.
        If bDisable_serialPort_auto Then Exit Sub
        If availableComports Is Nothing Then Exit Sub
        '---
        Dim cpList As New List(Of Comport)
        Dim bEnqueue As Boolean
        For Each comport As Comport In availableComports
            bEnqueue = True
            ' bEnqueue is always True here, so each branch is taken exactly when its comparison
            ' holds. A port is a candidate if its name matches the current port name, ignoring
            ' case, or if its friendly name contains Priretra.
            If bEnqueue = (StrComp(comport.Portname, myConnection.ConnectionSettings.Portname, CompareMethod.Text) = 0) Then
                '---portname found -> make it the first entry
                cpList.Add(comport)
            ElseIf bEnqueue = (comport.FriendlyName Like "*Priretra*") Then
                '---add all connectors from same manufacturer
                cpList.Add(comport)
            End If
        Next
        ' With no candidates no attempt is made and the status stays as it was.
        If cpList.Count < 1 Then Exit Sub
        '---move current com port to first position (if exists)
        Dim i As Integer
        ' If COM4 matches the pattern, COM1 is the current port and COM7 matches neither, the
        ' candidates are [COM4, COM1]. This loop reorders them to [COM1, COM4], so the last used
        ' port is tried first.
        For i = 0 To cpList.Count - 1
            If StrComp(cpList(i).Portname, myConnection.ConnectionSettings.Portname, CompareMethod.Text) = 0 Then
                Dim cp As Comport = cpList(i)
                cpList.RemoveAt(i)
                cpList.Insert(0, cp)
                Exit For
            End If
        Next
        '---try to connect manufacturer ports
        For Each comport As Comport In cpList
            showConnectionStatusString(SID.STATUS_starting_connection)
            myStatusBar.setText_Status(SID.STATUS_starting_connection)
            ' Each attempt writes its port name into the live settings. If every attempt fails,
            ' the current name is the last candidate tried, and the next tick's ordering starts
            ' from it.
            myConnection.ConnectionSettings.Portname = comport.Portname
            traceX(String.Format("com port {0} gefunden->reconnect", comport.Portname))
            myConnection.Reconnect()
            If Not (myConnection.Connected()) Then
                Dim msg As String = _SID(SID.STATUS_could_not_open_P1).Replace("%1", comport.FriendlyName)
                myStatusBar.setText_Status(msg)
            Else
                get_reader_version(comport.FriendlyName)
                myStatusBar.setToolTipText_Port(comport.FriendlyName)
                ' Stops at the first port that opens, after the version query has filled the
                ' status displays.
                Exit Sub
            End If
        Next
    End Sub

    Private Sub update_port_list()
        ' Skips rebinding while the port list group is hidden.
        If Not (GroupBox2.Visible) Then Exit Sub
        If availableComports Is Nothing Then Exit Sub
        '---
        With CheckedListPorts
            If availableComports.Count = 0 Then
                ' DataSource is cleared first because Items cannot be changed while the list is
                ' data-bound.
                .DataSource = Nothing
                .Items.Clear()
            Else
                .DataSource = availableComports
                ' These strings must name properties of Comport for binding to show friendly names
                ' and return port names.
                .DisplayMember = "friendlyname"
                .ValueMember = "portname"
            End If
        End With
    End Sub
    ''' <summary>
    ''' Builds multi-line text: model, serial number, firmware, task mode, then the COM port name or
    ''' host:port. Other transport types add no final line.
    ''' </summary>
    Private Function make_connection_info() As String
        Dim builder As New System.Text.StringBuilder
        '---
        builder.AppendLine(myReaderVersion.ReaderModelName())
        builder.AppendLine(String.Format("{0} {1}", _SID(SID.LABEL_serial_no), myReaderVersion.SerialNumber(False)))
        builder.AppendLine(String.Format("{0} {1}", _SID(SID.LABEL_firmware), myReaderVersion.FirmwareVersion(True)))
        builder.AppendLine(String.Format("{0} {1}", _SID(SID.LABEL_taskmode), myReaderVersion.taskmodeVersion()))
        With xConnection.ConnectionSettings
            Select Case .ConnectionType
                Case Connection.enumCONNECTIONTYPES.conCOMPORT
                    builder.AppendLine(formatComPortName(.Portname))
                Case Connection.enumCONNECTIONTYPES.conWINSOCKTCP, Connection.enumCONNECTIONTYPES.conBLUETOOTH
                    builder.AppendLine(get_tcp_connection_string)
            End Select
        End With
        Return builder.ToString()
    End Function
    Private Sub get_reader_version(ByVal strConnection As String)
        If traceEnabled() Then
            traceX("get_reader_version:IN")
        End If
        ' Cleared first, so showConnectionStatus shows the help icon rather than the check mark
        ' until this request succeeds.
        myReaderVersion.Clear()
        '---
        showConnectionStatusString(SID.STATUS_requesting_reader_version)
        myStatusBar.setText_Status(SID.STATUS_requesting_reader_version)
        '---
        If myReaderVersion.GetVersion() = 0 Then
            currentConnectionName = myReaderVersion.FirmwareVersion(False)
            myStatusBar.setText_Version(myReaderVersion.FirmwareVersion(False))
            showConnectionStatus(make_connection_info)
            '---
            myStatusBar.setToolTipText_Version(myReaderVersion.VersionString())
            myStatusBar.setText_Info(myReaderVersion.VersionString())
            myStatusBar.hilite_Version(True)
            myStatusBar.show_Info()
            '---
            ' update other form elements
            '---
            get_reader_switch_off_time()
        Else
            currentConnectionName = strConnection
            myStatusBar.setText_Status(strConnection)
            showConnectionStatus(strConnection)
        End If
        ' Set in both outcomes. show_connection_status runs last and, for a live link, overwrites
        ' the port and status fields from the connection settings.
        myStatusBar.setText_Port(strConnection)
        '---
        show_connection_status()
        '---
        If traceEnabled() Then
            traceX("get_reader_version:OUT")
        End If
    End Sub

    Private Delegate Sub dataHandler(ByVal b() As Byte)
    Private Sub dataReceivedHandler(ByVal b() As Byte)
        ' bDleProt selects raw mode, where bytes are shown as hex and handed unchanged to the DLE
        ' machine. Otherwise they are converted to text, shown, and parsed by the RX machine,
        ' after which receiveCallBack gets the item count.
        If bDleProt Then
            mySerialMonitor.AppendHex(b, False)
            myDleMachine.dle_rxHandler(b)
        Else
            Dim s As String = rxBytesToString(b)
            mySerialMonitor.Append(s, False)
            '---
            myRxMachine.CharactersReceived_Handler(s)
            If receiveCallBack IsNot Nothing Then
                receiveCallBack(myRxMachine.Count())
            End If
        End If
    End Sub
    Private Sub xConnection_DataReceived(ByVal bytesReceived() As Byte) Handles xConnection.DataReceived
        ' DataReceived may be raised off the UI thread. BeginInvoke queues the handler on the UI
        ' thread without waiting, so the receiving thread is not blocked.
        If Me.InvokeRequired Then
            Dim d As New dataHandler(AddressOf dataReceivedHandler)
            Me.BeginInvoke(d, New Object() {bytesReceived})
        Else
            dataReceivedHandler(bytesReceived)
        End If
    End Sub
    Private WithEvents rxMachineEventSink As RxMachine = myRxMachine
    Private Sub rxMachineEventSink_itemReceived(ByVal rxItemsCounter As Integer) Handles rxMachineEventSink.itemReceived
        ' During an upload the status bar and the progress receive counter are left alone.
        If myProgress.UploadRunning Then Exit Sub
        ' %1 becomes the item count; with 12 items the status text carries "12".
        myStatusBar.setText_Status(_SID(SID.STATUSBAR_data_received_p1).Replace("%1", rxItemsCounter))
        myProgress.UpdateRx(rxItemsCounter)
    End Sub

    Public Sub registerCaptions()
        registerCaptions_form(Me, Me.ToolTip1, Me.Tag)
    End Sub
    Public Sub setCaptions()
        setCaptions_form(Me, Me.ToolTip1)
        ' Tooltips show even on inactive windows only while the translation tool is active.
        Me.ToolTip1.ShowAlways = translationToolActive
    End Sub

End Class
