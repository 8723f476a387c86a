<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConnection
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormConnection))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label3DLine = New System.Windows.Forms.Label
        Me.GroupBoxConnectionStatus = New System.Windows.Forms.GroupBox
        Me.LabelConnectionStatusPicture = New System.Windows.Forms.Label
        Me.LabelConnectionStatus = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckedListPorts = New System.Windows.Forms.CheckedListBox
        Me.GroupBoxManualConnect = New System.Windows.Forms.GroupBox
        Me.ButtonDisconnect = New System.Windows.Forms.Button
        Me.ButtonConnect = New System.Windows.Forms.Button
        Me.TabControlConnectionSettings = New System.Windows.Forms.TabControl
        Me.TabPageSerialSettings = New System.Windows.Forms.TabPage
        Me.GroupBoxBaudrate = New System.Windows.Forms.GroupBox
        Me.ComboBoxBaudrate = New System.Windows.Forms.ComboBox
        Me.GroupBoxSerialPort = New System.Windows.Forms.GroupBox
        Me.ComboBoxComports = New System.Windows.Forms.ComboBox
        Me.TabPageTcpSettings = New System.Windows.Forms.TabPage
        Me.ComboBoxTcpHost = New System.Windows.Forms.ComboBox
        Me.GroupBoxTcpPort = New System.Windows.Forms.GroupBox
        Me.TextBoxTcpPort = New System.Windows.Forms.TextBox
        Me.GroupBoxTcpHost = New System.Windows.Forms.GroupBox
        Me.TextBoxTcpHost = New System.Windows.Forms.TextBox
        Me.RadioButtonConnectTCP = New System.Windows.Forms.RadioButton
        Me.RadioButtonConnectSerial = New System.Windows.Forms.RadioButton
        Me.GroupBoxConnectionMode = New System.Windows.Forms.GroupBox
        Me.RadioButtonConnectionModeManual = New System.Windows.Forms.RadioButton
        Me.RadioButtonConnectionModeAuto = New System.Windows.Forms.RadioButton
        Me.ToolStripConnection = New System.Windows.Forms.ToolStrip
        Me.LabelVSizerConnection = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.LabelTitle = New System.Windows.Forms.ToolStripLabel
        Me.TimerCheckConnection = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList48_senselink = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1.SuspendLayout()
        Me.GroupBoxConnectionStatus.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxManualConnect.SuspendLayout()
        Me.TabControlConnectionSettings.SuspendLayout()
        Me.TabPageSerialSettings.SuspendLayout()
        Me.GroupBoxBaudrate.SuspendLayout()
        Me.GroupBoxSerialPort.SuspendLayout()
        Me.TabPageTcpSettings.SuspendLayout()
        Me.GroupBoxTcpPort.SuspendLayout()
        Me.GroupBoxTcpHost.SuspendLayout()
        Me.GroupBoxConnectionMode.SuspendLayout()
        Me.ToolStripConnection.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label3DLine)
        Me.Panel1.Controls.Add(Me.GroupBoxConnectionStatus)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBoxManualConnect)
        Me.Panel1.Controls.Add(Me.GroupBoxConnectionMode)
        Me.Panel1.Controls.Add(Me.ToolStripConnection)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(775, 441)
        Me.Panel1.TabIndex = 0
        '
        'Label3DLine
        '
        Me.Label3DLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3DLine.Location = New System.Drawing.Point(0, 77)
        Me.Label3DLine.Name = "Label3DLine"
        Me.Label3DLine.Size = New System.Drawing.Size(773, 2)
        Me.Label3DLine.TabIndex = 27
        '
        'GroupBoxConnectionStatus
        '
        Me.GroupBoxConnectionStatus.Controls.Add(Me.LabelConnectionStatusPicture)
        Me.GroupBoxConnectionStatus.Controls.Add(Me.LabelConnectionStatus)
        Me.GroupBoxConnectionStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxConnectionStatus.Location = New System.Drawing.Point(10, 88)
        Me.GroupBoxConnectionStatus.Name = "GroupBoxConnectionStatus"
        Me.GroupBoxConnectionStatus.Size = New System.Drawing.Size(499, 96)
        Me.GroupBoxConnectionStatus.TabIndex = 26
        Me.GroupBoxConnectionStatus.TabStop = False
        Me.GroupBoxConnectionStatus.Text = "Connection"
        '
        'LabelConnectionStatusPicture
        '
        Me.LabelConnectionStatusPicture.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelConnectionStatusPicture.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelConnectionStatusPicture.ImageKey = "UnhappyFace"
        Me.LabelConnectionStatusPicture.Location = New System.Drawing.Point(3, 23)
        Me.LabelConnectionStatusPicture.Name = "LabelConnectionStatusPicture"
        Me.LabelConnectionStatusPicture.Size = New System.Drawing.Size(58, 49)
        Me.LabelConnectionStatusPicture.TabIndex = 13
        Me.LabelConnectionStatusPicture.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelConnectionStatus
        '
        Me.LabelConnectionStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelConnectionStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelConnectionStatus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelConnectionStatus.ImageKey = "UnhappyFace"
        Me.LabelConnectionStatus.Location = New System.Drawing.Point(63, 21)
        Me.LabelConnectionStatus.Name = "LabelConnectionStatus"
        Me.LabelConnectionStatus.Size = New System.Drawing.Size(363, 68)
        Me.LabelConnectionStatus.TabIndex = 12
        Me.LabelConnectionStatus.Text = "LabelConnectionStatus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft. _
            VisualBasic.ChrW(10) & "4"
        Me.LabelConnectionStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckedListPorts)
        Me.GroupBox2.ForeColor = System.Drawing.Color.DarkCyan
        Me.GroupBox2.Location = New System.Drawing.Point(582, 242)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(310, 186)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "nur test/debug"
        Me.GroupBox2.Visible = False
        '
        'CheckedListPorts
        '
        Me.CheckedListPorts.FormattingEnabled = True
        Me.CheckedListPorts.Location = New System.Drawing.Point(2, 23)
        Me.CheckedListPorts.Name = "CheckedListPorts"
        Me.CheckedListPorts.Size = New System.Drawing.Size(302, 94)
        Me.CheckedListPorts.TabIndex = 13
        '
        'GroupBoxManualConnect
        '
        Me.GroupBoxManualConnect.Controls.Add(Me.ButtonDisconnect)
        Me.GroupBoxManualConnect.Controls.Add(Me.ButtonConnect)
        Me.GroupBoxManualConnect.Controls.Add(Me.TabControlConnectionSettings)
        Me.GroupBoxManualConnect.Controls.Add(Me.RadioButtonConnectTCP)
        Me.GroupBoxManualConnect.Controls.Add(Me.RadioButtonConnectSerial)
        Me.GroupBoxManualConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxManualConnect.Location = New System.Drawing.Point(10, 270)
        Me.GroupBoxManualConnect.Name = "GroupBoxManualConnect"
        Me.GroupBoxManualConnect.Size = New System.Drawing.Size(499, 205)
        Me.GroupBoxManualConnect.TabIndex = 24
        Me.GroupBoxManualConnect.TabStop = False
        Me.GroupBoxManualConnect.Text = "Manual connection"
        '
        'ButtonDisconnect
        '
        Me.ButtonDisconnect.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonDisconnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDisconnect.ImageKey = "PluginDelete"
        Me.ButtonDisconnect.Location = New System.Drawing.Point(384, 127)
        Me.ButtonDisconnect.Name = "ButtonDisconnect"
        Me.ButtonDisconnect.Size = New System.Drawing.Size(109, 70)
        Me.ButtonDisconnect.TabIndex = 17
        Me.ButtonDisconnect.Text = "Disconnect"
        Me.ButtonDisconnect.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonDisconnect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonDisconnect.UseVisualStyleBackColor = False
        '
        'ButtonConnect
        '
        Me.ButtonConnect.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonConnect.ImageKey = "PluginAdd"
        Me.ButtonConnect.Location = New System.Drawing.Point(384, 51)
        Me.ButtonConnect.Name = "ButtonConnect"
        Me.ButtonConnect.Size = New System.Drawing.Size(109, 70)
        Me.ButtonConnect.TabIndex = 16
        Me.ButtonConnect.Text = "Connect"
        Me.ButtonConnect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonConnect.UseVisualStyleBackColor = False
        '
        'TabControlConnectionSettings
        '
        Me.TabControlConnectionSettings.Controls.Add(Me.TabPageSerialSettings)
        Me.TabControlConnectionSettings.Controls.Add(Me.TabPageTcpSettings)
        Me.TabControlConnectionSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlConnectionSettings.ItemSize = New System.Drawing.Size(92, 18)
        Me.TabControlConnectionSettings.Location = New System.Drawing.Point(3, 48)
        Me.TabControlConnectionSettings.Name = "TabControlConnectionSettings"
        Me.TabControlConnectionSettings.Padding = New System.Drawing.Point(0, 0)
        Me.TabControlConnectionSettings.SelectedIndex = 0
        Me.TabControlConnectionSettings.Size = New System.Drawing.Size(375, 152)
        Me.TabControlConnectionSettings.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControlConnectionSettings.TabIndex = 7
        '
        'TabPageSerialSettings
        '
        Me.TabPageSerialSettings.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageSerialSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPageSerialSettings.Controls.Add(Me.GroupBoxBaudrate)
        Me.TabPageSerialSettings.Controls.Add(Me.GroupBoxSerialPort)
        Me.TabPageSerialSettings.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSerialSettings.Name = "TabPageSerialSettings"
        Me.TabPageSerialSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSerialSettings.Size = New System.Drawing.Size(367, 126)
        Me.TabPageSerialSettings.TabIndex = 0
        Me.TabPageSerialSettings.Text = "Serial port settings"
        '
        'GroupBoxBaudrate
        '
        Me.GroupBoxBaudrate.Controls.Add(Me.ComboBoxBaudrate)
        Me.GroupBoxBaudrate.Location = New System.Drawing.Point(7, 61)
        Me.GroupBoxBaudrate.Name = "GroupBoxBaudrate"
        Me.GroupBoxBaudrate.Size = New System.Drawing.Size(352, 46)
        Me.GroupBoxBaudrate.TabIndex = 8
        Me.GroupBoxBaudrate.TabStop = False
        Me.GroupBoxBaudrate.Text = "Baudrate (RS232)"
        '
        'ComboBoxBaudrate
        '
        Me.ComboBoxBaudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBaudrate.FormattingEnabled = True
        Me.ComboBoxBaudrate.Items.AddRange(New Object() {"1121", "121213123", "fsdfsfsd", "sdfs"})
        Me.ComboBoxBaudrate.Location = New System.Drawing.Point(6, 17)
        Me.ComboBoxBaudrate.Name = "ComboBoxBaudrate"
        Me.ComboBoxBaudrate.Size = New System.Drawing.Size(106, 21)
        Me.ComboBoxBaudrate.TabIndex = 4
        '
        'GroupBoxSerialPort
        '
        Me.GroupBoxSerialPort.Controls.Add(Me.ComboBoxComports)
        Me.GroupBoxSerialPort.Location = New System.Drawing.Point(7, 9)
        Me.GroupBoxSerialPort.Name = "GroupBoxSerialPort"
        Me.GroupBoxSerialPort.Size = New System.Drawing.Size(352, 46)
        Me.GroupBoxSerialPort.TabIndex = 7
        Me.GroupBoxSerialPort.TabStop = False
        Me.GroupBoxSerialPort.Text = "Serial port"
        '
        'ComboBoxComports
        '
        Me.ComboBoxComports.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxComports.DropDownWidth = 300
        Me.ComboBoxComports.FormattingEnabled = True
        Me.ComboBoxComports.Items.AddRange(New Object() {"1121", "121213123", "fsdfsfsd", "sdfs"})
        Me.ComboBoxComports.Location = New System.Drawing.Point(6, 17)
        Me.ComboBoxComports.Name = "ComboBoxComports"
        Me.ComboBoxComports.Size = New System.Drawing.Size(340, 21)
        Me.ComboBoxComports.TabIndex = 3
        '
        'TabPageTcpSettings
        '
        Me.TabPageTcpSettings.BackColor = System.Drawing.Color.Transparent
        Me.TabPageTcpSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPageTcpSettings.Controls.Add(Me.ComboBoxTcpHost)
        Me.TabPageTcpSettings.Controls.Add(Me.GroupBoxTcpPort)
        Me.TabPageTcpSettings.Controls.Add(Me.GroupBoxTcpHost)
        Me.TabPageTcpSettings.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTcpSettings.Name = "TabPageTcpSettings"
        Me.TabPageTcpSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTcpSettings.Size = New System.Drawing.Size(367, 126)
        Me.TabPageTcpSettings.TabIndex = 1
        Me.TabPageTcpSettings.Text = "TCP/IP settings"
        '
        'ComboBoxTcpHost
        '
        Me.ComboBoxTcpHost.FormattingEnabled = True
        Me.ComboBoxTcpHost.Location = New System.Drawing.Point(12, 66)
        Me.ComboBoxTcpHost.Name = "ComboBoxTcpHost"
        Me.ComboBoxTcpHost.Size = New System.Drawing.Size(144, 21)
        Me.ComboBoxTcpHost.TabIndex = 6
        Me.ComboBoxTcpHost.Visible = False
        '
        'GroupBoxTcpPort
        '
        Me.GroupBoxTcpPort.Controls.Add(Me.TextBoxTcpPort)
        Me.GroupBoxTcpPort.Location = New System.Drawing.Point(176, 9)
        Me.GroupBoxTcpPort.Name = "GroupBoxTcpPort"
        Me.GroupBoxTcpPort.Size = New System.Drawing.Size(125, 46)
        Me.GroupBoxTcpPort.TabIndex = 5
        Me.GroupBoxTcpPort.TabStop = False
        Me.GroupBoxTcpPort.Text = "Port"
        '
        'TextBoxTcpPort
        '
        Me.TextBoxTcpPort.Location = New System.Drawing.Point(6, 17)
        Me.TextBoxTcpPort.Name = "TextBoxTcpPort"
        Me.TextBoxTcpPort.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxTcpPort.TabIndex = 2
        Me.TextBoxTcpPort.Text = "11111"
        '
        'GroupBoxTcpHost
        '
        Me.GroupBoxTcpHost.Controls.Add(Me.TextBoxTcpHost)
        Me.GroupBoxTcpHost.Location = New System.Drawing.Point(7, 9)
        Me.GroupBoxTcpHost.Name = "GroupBoxTcpHost"
        Me.GroupBoxTcpHost.Size = New System.Drawing.Size(150, 46)
        Me.GroupBoxTcpHost.TabIndex = 4
        Me.GroupBoxTcpHost.TabStop = False
        Me.GroupBoxTcpHost.Text = "Host"
        '
        'TextBoxTcpHost
        '
        Me.TextBoxTcpHost.Location = New System.Drawing.Point(6, 17)
        Me.TextBoxTcpHost.Name = "TextBoxTcpHost"
        Me.TextBoxTcpHost.Size = New System.Drawing.Size(133, 20)
        Me.TextBoxTcpHost.TabIndex = 0
        Me.TextBoxTcpHost.Text = "192.168.178.34"
        '
        'RadioButtonConnectTCP
        '
        Me.RadioButtonConnectTCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonConnectTCP.Location = New System.Drawing.Point(264, 19)
        Me.RadioButtonConnectTCP.Name = "RadioButtonConnectTCP"
        Me.RadioButtonConnectTCP.Size = New System.Drawing.Size(181, 18)
        Me.RadioButtonConnectTCP.TabIndex = 2
        Me.RadioButtonConnectTCP.Text = "TCP/IP (WLAN)"
        Me.RadioButtonConnectTCP.UseVisualStyleBackColor = True
        '
        'RadioButtonConnectSerial
        '
        Me.RadioButtonConnectSerial.Checked = True
        Me.RadioButtonConnectSerial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonConnectSerial.Location = New System.Drawing.Point(8, 19)
        Me.RadioButtonConnectSerial.Name = "RadioButtonConnectSerial"
        Me.RadioButtonConnectSerial.Size = New System.Drawing.Size(219, 18)
        Me.RadioButtonConnectSerial.TabIndex = 1
        Me.RadioButtonConnectSerial.TabStop = True
        Me.RadioButtonConnectSerial.Text = "Serial (USB, Bluetooth, RS232)"
        Me.RadioButtonConnectSerial.UseVisualStyleBackColor = True
        '
        'GroupBoxConnectionMode
        '
        Me.GroupBoxConnectionMode.Controls.Add(Me.RadioButtonConnectionModeManual)
        Me.GroupBoxConnectionMode.Controls.Add(Me.RadioButtonConnectionModeAuto)
        Me.GroupBoxConnectionMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxConnectionMode.Location = New System.Drawing.Point(10, 190)
        Me.GroupBoxConnectionMode.Name = "GroupBoxConnectionMode"
        Me.GroupBoxConnectionMode.Size = New System.Drawing.Size(499, 65)
        Me.GroupBoxConnectionMode.TabIndex = 23
        Me.GroupBoxConnectionMode.TabStop = False
        Me.GroupBoxConnectionMode.Text = "Connection mode"
        '
        'RadioButtonConnectionModeManual
        '
        Me.RadioButtonConnectionModeManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonConnectionModeManual.Location = New System.Drawing.Point(264, 25)
        Me.RadioButtonConnectionModeManual.Name = "RadioButtonConnectionModeManual"
        Me.RadioButtonConnectionModeManual.Size = New System.Drawing.Size(184, 19)
        Me.RadioButtonConnectionModeManual.TabIndex = 8
        Me.RadioButtonConnectionModeManual.Text = "Manual"
        Me.RadioButtonConnectionModeManual.UseVisualStyleBackColor = True
        '
        'RadioButtonConnectionModeAuto
        '
        Me.RadioButtonConnectionModeAuto.Checked = True
        Me.RadioButtonConnectionModeAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonConnectionModeAuto.Location = New System.Drawing.Point(8, 25)
        Me.RadioButtonConnectionModeAuto.Name = "RadioButtonConnectionModeAuto"
        Me.RadioButtonConnectionModeAuto.Size = New System.Drawing.Size(219, 19)
        Me.RadioButtonConnectionModeAuto.TabIndex = 7
        Me.RadioButtonConnectionModeAuto.TabStop = True
        Me.RadioButtonConnectionModeAuto.Text = "Automatic (USB)"
        Me.RadioButtonConnectionModeAuto.UseVisualStyleBackColor = True
        '
        'ToolStripConnection
        '
        Me.ToolStripConnection.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStripConnection.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LabelVSizerConnection, Me.ToolStripButton3, Me.ToolStripButton4, Me.LabelTitle})
        Me.ToolStripConnection.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripConnection.Name = "ToolStripConnection"
        Me.ToolStripConnection.Size = New System.Drawing.Size(773, 77)
        Me.ToolStripConnection.TabIndex = 22
        Me.ToolStripConnection.Text = "ToolStrip1"
        '
        'LabelVSizerConnection
        '
        Me.LabelVSizerConnection.AutoSize = False
        Me.LabelVSizerConnection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.LabelVSizerConnection.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelVSizerConnection.Name = "LabelVSizerConnection"
        Me.LabelVSizerConnection.Size = New System.Drawing.Size(10, 77)
        Me.LabelVSizerConnection.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.AutoToolTip = False
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton3.Text = "save"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton3.ToolTipText = "save downloaded data"
        Me.ToolStripButton3.Visible = False
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.AutoToolTip = False
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton4.Text = "download"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton4.ToolTipText = "download datasets from reader"
        Me.ToolStripButton4.Visible = False
        '
        'LabelTitle
        '
        Me.LabelTitle.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LabelTitle.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(206, 77)
        Me.LabelTitle.Text = "Connection"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelTitle.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'TimerCheckConnection
        '
        Me.TimerCheckConnection.Interval = 1000
        '
        'ImageList48_senselink
        '
        Me.ImageList48_senselink.ImageStream = CType(resources.GetObject("ImageList48_senselink.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList48_senselink.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList48_senselink.Images.SetKeyName(0, "CheckmarkCircleGreen")
        Me.ImageList48_senselink.Images.SetKeyName(1, "HelpBlue")
        Me.ImageList48_senselink.Images.SetKeyName(2, "PluginAdd")
        Me.ImageList48_senselink.Images.SetKeyName(3, "PluginDelete")
        Me.ImageList48_senselink.Images.SetKeyName(4, "UnhappyFace")
        '
        'FormConnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(775, 441)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FormConnection"
        Me.Text = "FormConnection"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBoxConnectionStatus.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBoxManualConnect.ResumeLayout(False)
        Me.TabControlConnectionSettings.ResumeLayout(False)
        Me.TabPageSerialSettings.ResumeLayout(False)
        Me.GroupBoxBaudrate.ResumeLayout(False)
        Me.GroupBoxSerialPort.ResumeLayout(False)
        Me.TabPageTcpSettings.ResumeLayout(False)
        Me.GroupBoxTcpPort.ResumeLayout(False)
        Me.GroupBoxTcpPort.PerformLayout()
        Me.GroupBoxTcpHost.ResumeLayout(False)
        Me.GroupBoxTcpHost.PerformLayout()
        Me.GroupBoxConnectionMode.ResumeLayout(False)
        Me.ToolStripConnection.ResumeLayout(False)
        Me.ToolStripConnection.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxConnectionStatus As System.Windows.Forms.GroupBox
    Friend WithEvents LabelConnectionStatusPicture As System.Windows.Forms.Label
    Friend WithEvents LabelConnectionStatus As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckedListPorts As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBoxManualConnect As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonDisconnect As System.Windows.Forms.Button
    Friend WithEvents ButtonConnect As System.Windows.Forms.Button
    Friend WithEvents TabControlConnectionSettings As System.Windows.Forms.TabControl
    Friend WithEvents TabPageSerialSettings As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxBaudrate As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxBaudrate As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxSerialPort As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxComports As System.Windows.Forms.ComboBox
    Friend WithEvents TabPageTcpSettings As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxTcpPort As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxTcpPort As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxTcpHost As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxTcpHost As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonConnectTCP As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonConnectSerial As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxConnectionMode As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonConnectionModeManual As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonConnectionModeAuto As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripConnection As System.Windows.Forms.ToolStrip
    Friend WithEvents LabelVSizerConnection As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelTitle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label3DLine As System.Windows.Forms.Label
    Friend WithEvents TimerCheckConnection As System.Windows.Forms.Timer
    Friend WithEvents ComboBoxTcpHost As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList48_senselink As System.Windows.Forms.ImageList
End Class
