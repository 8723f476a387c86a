<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList48 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBoxLinklist = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMemory = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAlertList = New System.Windows.Forms.CheckBox()
        Me.CheckBoxConnection = New System.Windows.Forms.CheckBox()
        Me.CheckBoxReaderSettings = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAppSettings = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTaskData = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTasks = New System.Windows.Forms.CheckBox()
        Me.Label_iconHome = New System.Windows.Forms.Label()
        Me.ImageList128 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList16 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabelPort = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabelVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabelStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusButtonExportFile = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MenuItemExportFileOpenInExplorer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemExportFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusButtonExportSeparator = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusButtonUpdateAvailable = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MenuItemDownloadUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusLabelPlaceHolderProgressBar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.LabelVersionToolTip = New System.Windows.Forms.Label()
        Me.GroupBoxSideMenu = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanelSideMenu = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanelData = New System.Windows.Forms.FlowLayoutPanel()
        Me.ButtonMenuHeaderData = New System.Windows.Forms.Button()
        Me.FlowLayoutPanelSettings = New System.Windows.Forms.FlowLayoutPanel()
        Me.ButtonMenuHeaderSettings = New System.Windows.Forms.Button()
        Me.MenuStripDummy = New System.Windows.Forms.MenuStrip()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuItemSerialMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItemSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemShowAllReaderSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTipBalloon = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBoxSideMenu.SuspendLayout()
        Me.FlowLayoutPanelSideMenu.SuspendLayout()
        Me.FlowLayoutPanelData.SuspendLayout()
        Me.FlowLayoutPanelSettings.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerGUI
        '
        Me.TimerGUI.Interval = 1000
        '
        'ImageList48
        '
        Me.ImageList48.ImageStream = CType(resources.GetObject("ImageList48.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList48.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList48.Images.SetKeyName(0, "Plugin")
        Me.ImageList48.Images.SetKeyName(1, "PluginAdd")
        Me.ImageList48.Images.SetKeyName(2, "PluginDelete")
        Me.ImageList48.Images.SetKeyName(3, "TextDocumentDown")
        Me.ImageList48.Images.SetKeyName(4, "TextDocumentEdit")
        Me.ImageList48.Images.SetKeyName(5, "TextDocumentSave")
        Me.ImageList48.Images.SetKeyName(6, "TextDocumentUp")
        Me.ImageList48.Images.SetKeyName(7, "TextDocumentUser3")
        Me.ImageList48.Images.SetKeyName(8, "TextDocumentWarning")
        Me.ImageList48.Images.SetKeyName(9, "TextDocumentDelete")
        Me.ImageList48.Images.SetKeyName(10, "MonitorWrench")
        Me.ImageList48.Images.SetKeyName(11, "MonitorGear")
        Me.ImageList48.Images.SetKeyName(12, "CellphoneGear")
        Me.ImageList48.Images.SetKeyName(13, "CellphoneWrench")
        Me.ImageList48.Images.SetKeyName(14, "ClockPlay")
        Me.ImageList48.Images.SetKeyName(15, "ExitDoor")
        Me.ImageList48.Images.SetKeyName(16, "HomeProperties")
        Me.ImageList48.Images.SetKeyName(17, "OpenFolderExport")
        Me.ImageList48.Images.SetKeyName(18, "Save")
        Me.ImageList48.Images.SetKeyName(19, "TextDocumentDownD")
        Me.ImageList48.Images.SetKeyName(20, "WizardPlay")
        Me.ImageList48.Images.SetKeyName(21, "SmileyFace")
        Me.ImageList48.Images.SetKeyName(22, "UnhappyFace")
        Me.ImageList48.Images.SetKeyName(23, "CheckmarkCircleGreen")
        Me.ImageList48.Images.SetKeyName(24, "HelpBlue")
        Me.ImageList48.Images.SetKeyName(25, "EAR32")
        Me.ImageList48.Images.SetKeyName(26, "Records_1")
        '
        'CheckBoxLinklist
        '
        Me.CheckBoxLinklist.AllowDrop = True
        Me.CheckBoxLinklist.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxLinklist.AutoCheck = False
        Me.CheckBoxLinklist.BackColor = System.Drawing.SystemColors.Window
        Me.CheckBoxLinklist.ImageKey = "(Keine)"
        Me.CheckBoxLinklist.Location = New System.Drawing.Point(3, 103)
        Me.CheckBoxLinklist.Name = "CheckBoxLinklist"
        Me.CheckBoxLinklist.Size = New System.Drawing.Size(80, 70)
        Me.CheckBoxLinklist.TabIndex = 2
        Me.CheckBoxLinklist.Tag = ""
        Me.CheckBoxLinklist.Text = "&Linklist"
        Me.ToolTip1.SetToolTip(Me.CheckBoxLinklist, "Upload a linklist to a reader" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Or download the linklist from a reader" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Browse" & _
                " a linklist" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Save linklist to file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Load a linklist " & _
                "from a file")
        Me.CheckBoxLinklist.UseVisualStyleBackColor = False
        '
        'CheckBoxMemory
        '
        Me.CheckBoxMemory.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxMemory.AutoCheck = False
        Me.CheckBoxMemory.BackColor = System.Drawing.SystemColors.Window
        Me.CheckBoxMemory.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.CheckBoxMemory.ImageKey = "(Keine)"
        Me.CheckBoxMemory.Location = New System.Drawing.Point(3, 27)
        Me.CheckBoxMemory.Name = "CheckBoxMemory"
        Me.CheckBoxMemory.Size = New System.Drawing.Size(80, 70)
        Me.CheckBoxMemory.TabIndex = 1
        Me.CheckBoxMemory.Tag = ""
        Me.CheckBoxMemory.Text = "Recorded &Data"
        Me.ToolTip1.SetToolTip(Me.CheckBoxMemory, "Download data from reader." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Save downloaded data to file.")
        Me.CheckBoxMemory.UseVisualStyleBackColor = False
        '
        'CheckBoxAlertList
        '
        Me.CheckBoxAlertList.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxAlertList.AutoCheck = False
        Me.CheckBoxAlertList.BackColor = System.Drawing.SystemColors.Window
        Me.CheckBoxAlertList.ImageKey = "(Keine)"
        Me.CheckBoxAlertList.Location = New System.Drawing.Point(3, 179)
        Me.CheckBoxAlertList.Name = "CheckBoxAlertList"
        Me.CheckBoxAlertList.Size = New System.Drawing.Size(80, 70)
        Me.CheckBoxAlertList.TabIndex = 3
        Me.CheckBoxAlertList.Tag = ""
        Me.CheckBoxAlertList.Text = "&Alertlist"
        Me.ToolTip1.SetToolTip(Me.CheckBoxAlertList, "Manage alert lists")
        Me.CheckBoxAlertList.UseVisualStyleBackColor = False
        '
        'CheckBoxConnection
        '
        Me.CheckBoxConnection.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxConnection.AutoCheck = False
        Me.CheckBoxConnection.ImageKey = "(Keine)"
        Me.CheckBoxConnection.Location = New System.Drawing.Point(3, 27)
        Me.CheckBoxConnection.Name = "CheckBoxConnection"
        Me.CheckBoxConnection.Size = New System.Drawing.Size(80, 80)
        Me.CheckBoxConnection.TabIndex = 2
        Me.CheckBoxConnection.Tag = ""
        Me.CheckBoxConnection.Text = "&Connection"
        Me.CheckBoxConnection.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ToolTip1.SetToolTip(Me.CheckBoxConnection, "select how readers are connected")
        Me.CheckBoxConnection.UseVisualStyleBackColor = True
        '
        'CheckBoxReaderSettings
        '
        Me.CheckBoxReaderSettings.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxReaderSettings.AutoCheck = False
        Me.CheckBoxReaderSettings.ImageKey = "(Keine)"
        Me.CheckBoxReaderSettings.Location = New System.Drawing.Point(3, 113)
        Me.CheckBoxReaderSettings.Name = "CheckBoxReaderSettings"
        Me.CheckBoxReaderSettings.Size = New System.Drawing.Size(80, 70)
        Me.CheckBoxReaderSettings.TabIndex = 3
        Me.CheckBoxReaderSettings.Tag = ""
        Me.CheckBoxReaderSettings.Text = "&Reader settings"
        Me.ToolTip1.SetToolTip(Me.CheckBoxReaderSettings, "change reader settings")
        Me.CheckBoxReaderSettings.UseVisualStyleBackColor = True
        '
        'CheckBoxAppSettings
        '
        Me.CheckBoxAppSettings.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxAppSettings.AutoCheck = False
        Me.CheckBoxAppSettings.ImageKey = "(Keine)"
        Me.CheckBoxAppSettings.Location = New System.Drawing.Point(3, 189)
        Me.CheckBoxAppSettings.Name = "CheckBoxAppSettings"
        Me.CheckBoxAppSettings.Size = New System.Drawing.Size(80, 70)
        Me.CheckBoxAppSettings.TabIndex = 4
        Me.CheckBoxAppSettings.Tag = ""
        Me.CheckBoxAppSettings.Text = "&Program Settings"
        Me.ToolTip1.SetToolTip(Me.CheckBoxAppSettings, "change program settings")
        Me.CheckBoxAppSettings.UseVisualStyleBackColor = True
        '
        'CheckBoxTaskData
        '
        Me.CheckBoxTaskData.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxTaskData.AutoCheck = False
        Me.CheckBoxTaskData.BackColor = System.Drawing.SystemColors.Window
        Me.CheckBoxTaskData.ImageKey = "(Keine)"
        Me.CheckBoxTaskData.Location = New System.Drawing.Point(3, 255)
        Me.CheckBoxTaskData.Name = "CheckBoxTaskData"
        Me.CheckBoxTaskData.Size = New System.Drawing.Size(80, 70)
        Me.CheckBoxTaskData.TabIndex = 4
        Me.CheckBoxTaskData.Tag = ""
        Me.CheckBoxTaskData.Text = "&Taskdata"
        Me.ToolTip1.SetToolTip(Me.CheckBoxTaskData, "Download task data")
        Me.CheckBoxTaskData.UseVisualStyleBackColor = False
        Me.CheckBoxTaskData.Visible = False
        '
        'CheckBoxTasks
        '
        Me.CheckBoxTasks.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxTasks.AutoCheck = False
        Me.CheckBoxTasks.BackColor = System.Drawing.SystemColors.Window
        Me.CheckBoxTasks.ImageKey = "(Keine)"
        Me.CheckBoxTasks.Location = New System.Drawing.Point(3, 331)
        Me.CheckBoxTasks.Name = "CheckBoxTasks"
        Me.CheckBoxTasks.Size = New System.Drawing.Size(80, 70)
        Me.CheckBoxTasks.TabIndex = 5
        Me.CheckBoxTasks.Tag = ""
        Me.CheckBoxTasks.Text = "&Tasks"
        Me.ToolTip1.SetToolTip(Me.CheckBoxTasks, "Upload tasks to reader." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Download task data f" & _
                "rom reader." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Save downloaded task data to file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.CheckBoxTasks.UseVisualStyleBackColor = False
        '
        'Label_iconHome
        '
        Me.Label_iconHome.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_iconHome.BackColor = System.Drawing.SystemColors.Control
        Me.Label_iconHome.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_iconHome.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label_iconHome.Image = CType(resources.GetObject("Label_iconHome.Image"), System.Drawing.Image)
        Me.Label_iconHome.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label_iconHome.Location = New System.Drawing.Point(2, 533)
        Me.Label_iconHome.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_iconHome.Name = "Label_iconHome"
        Me.Label_iconHome.Size = New System.Drawing.Size(26, 27)
        Me.Label_iconHome.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.Label_iconHome, "Goto startpage")
        '
        'ImageList128
        '
        Me.ImageList128.ImageStream = CType(resources.GetObject("ImageList128.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList128.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList128.Images.SetKeyName(0, "TextDocumentWarning")
        Me.ImageList128.Images.SetKeyName(1, "TextDocumentEdit")
        Me.ImageList128.Images.SetKeyName(2, "TextDocumentUser3")
        Me.ImageList128.Images.SetKeyName(3, "CellphoneGear")
        Me.ImageList128.Images.SetKeyName(4, "MonitorGear")
        Me.ImageList128.Images.SetKeyName(5, "Plugin")
        Me.ImageList128.Images.SetKeyName(6, "MonitorWrench")
        Me.ImageList128.Images.SetKeyName(7, "TextDocumentUp64d")
        Me.ImageList128.Images.SetKeyName(8, "EAR32")
        Me.ImageList128.Images.SetKeyName(9, "Records_1")
        '
        'ImageList16
        '
        Me.ImageList16.ImageStream = CType(resources.GetObject("ImageList16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList16.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList16.Images.SetKeyName(0, "OpenFolderExport")
        Me.ImageList16.Images.SetKeyName(1, "Save")
        Me.ImageList16.Images.SetKeyName(2, "AlignTextJustify")
        Me.ImageList16.Images.SetKeyName(3, "Home")
        Me.ImageList16.Images.SetKeyName(4, "PlusBlack")
        Me.ImageList16.Images.SetKeyName(5, "MinusBlack")
        Me.ImageList16.Images.SetKeyName(6, "SimpleButtonArrowDownGreen")
        Me.ImageList16.Images.SetKeyName(7, "SimpleButtonArrowUpBlack")
        Me.ImageList16.Images.SetKeyName(8, "SimpleArrowDownGreen")
        Me.ImageList16.Images.SetKeyName(9, "SimpleArrowUpBlack")
        Me.ImageList16.Images.SetKeyName(10, "StackedDocuments3D")
        Me.ImageList16.Images.SetKeyName(11, "TextDocumentEdit")
        Me.ImageList16.Images.SetKeyName(12, "MediaButtonBlankBlue")
        Me.ImageList16.Images.SetKeyName(13, "MediaButtonBlankOff")
        Me.ImageList16.Images.SetKeyName(14, "Records_2_16.png")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabelPort, Me.StatusLabelVersion, Me.StatusLabelStatus, Me.StatusButtonExportFile, Me.StatusButtonExportSeparator, Me.StatusButtonUpdateAvailable, Me.StatusLabelPlaceHolderProgressBar, Me.ProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(150, 534)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(634, 28)
        Me.StatusStrip1.TabIndex = 15
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabelPort
        '
        Me.StatusLabelPort.AutoSize = False
        Me.StatusLabelPort.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.StatusLabelPort.Name = "StatusLabelPort"
        Me.StatusLabelPort.Size = New System.Drawing.Size(80, 23)
        Me.StatusLabelPort.Text = "port"
        '
        'StatusLabelVersion
        '
        Me.StatusLabelVersion.AutoSize = False
        Me.StatusLabelVersion.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.StatusLabelVersion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StatusLabelVersion.Name = "StatusLabelVersion"
        Me.StatusLabelVersion.Size = New System.Drawing.Size(120, 23)
        Me.StatusLabelVersion.Text = "version"
        '
        'StatusLabelStatus
        '
        Me.StatusLabelStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.StatusLabelStatus.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusLabelStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StatusLabelStatus.Name = "StatusLabelStatus"
        Me.StatusLabelStatus.Size = New System.Drawing.Size(217, 23)
        Me.StatusLabelStatus.Spring = True
        '
        'StatusButtonExportFile
        '
        Me.StatusButtonExportFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.StatusButtonExportFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemExportFileOpenInExplorer, Me.MenuItemExportFileOpen})
        Me.StatusButtonExportFile.Image = CType(resources.GetObject("StatusButtonExportFile.Image"), System.Drawing.Image)
        Me.StatusButtonExportFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StatusButtonExportFile.Name = "StatusButtonExportFile"
        Me.StatusButtonExportFile.Size = New System.Drawing.Size(33, 26)
        Me.StatusButtonExportFile.ToolTipText = "open last exported file"
        Me.StatusButtonExportFile.Visible = False
        '
        'MenuItemExportFileOpenInExplorer
        '
        Me.MenuItemExportFileOpenInExplorer.Name = "MenuItemExportFileOpenInExplorer"
        Me.MenuItemExportFileOpenInExplorer.Size = New System.Drawing.Size(154, 22)
        Me.MenuItemExportFileOpenInExplorer.Text = "openInExplorer"
        Me.MenuItemExportFileOpenInExplorer.ToolTipText = "open file in explorer"
        '
        'MenuItemExportFileOpen
        '
        Me.MenuItemExportFileOpen.Name = "MenuItemExportFileOpen"
        Me.MenuItemExportFileOpen.Size = New System.Drawing.Size(154, 22)
        Me.MenuItemExportFileOpen.Text = "open"
        Me.MenuItemExportFileOpen.ToolTipText = "open file"
        '
        'StatusButtonExportSeparator
        '
        Me.StatusButtonExportSeparator.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.StatusButtonExportSeparator.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StatusButtonExportSeparator.Name = "StatusButtonExportSeparator"
        Me.StatusButtonExportSeparator.Size = New System.Drawing.Size(4, 23)
        Me.StatusButtonExportSeparator.Visible = False
        '
        'StatusButtonUpdateAvailable
        '
        Me.StatusButtonUpdateAvailable.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.StatusButtonUpdateAvailable.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemDownloadUpdate})
        Me.StatusButtonUpdateAvailable.Image = CType(resources.GetObject("StatusButtonUpdateAvailable.Image"), System.Drawing.Image)
        Me.StatusButtonUpdateAvailable.Name = "StatusButtonUpdateAvailable"
        Me.StatusButtonUpdateAvailable.ShowDropDownArrow = False
        Me.StatusButtonUpdateAvailable.Size = New System.Drawing.Size(24, 26)
        Me.StatusButtonUpdateAvailable.ToolTipText = "An SelveRix software update is available"
        Me.StatusButtonUpdateAvailable.Visible = False
        '
        'MenuItemDownloadUpdate
        '
        Me.MenuItemDownloadUpdate.Name = "MenuItemDownloadUpdate"
        Me.MenuItemDownloadUpdate.Size = New System.Drawing.Size(250, 22)
        Me.MenuItemDownloadUpdate.Text = "Download new SelveRix version..."
        '
        'StatusLabelPlaceHolderProgressBar
        '
        Me.StatusLabelPlaceHolderProgressBar.AutoSize = False
        Me.StatusLabelPlaceHolderProgressBar.Name = "StatusLabelPlaceHolderProgressBar"
        Me.StatusLabelPlaceHolderProgressBar.Size = New System.Drawing.Size(100, 23)
        '
        'ProgressBar1
        '
        Me.ProgressBar1.MarqueeAnimationSpeed = 50
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 22)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'LabelVersionToolTip
        '
        Me.LabelVersionToolTip.AutoSize = True
        Me.LabelVersionToolTip.BackColor = System.Drawing.Color.Yellow
        Me.LabelVersionToolTip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVersionToolTip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersionToolTip.Location = New System.Drawing.Point(2, 495)
        Me.LabelVersionToolTip.Name = "LabelVersionToolTip"
        Me.LabelVersionToolTip.Size = New System.Drawing.Size(157, 18)
        Me.LabelVersionToolTip.TabIndex = 18
        Me.LabelVersionToolTip.Text = "LabelVersionToolTip"
        Me.LabelVersionToolTip.Visible = False
        '
        'GroupBoxSideMenu
        '
        Me.GroupBoxSideMenu.Controls.Add(Me.Label_iconHome)
        Me.GroupBoxSideMenu.Controls.Add(Me.FlowLayoutPanelSideMenu)
        Me.GroupBoxSideMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBoxSideMenu.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxSideMenu.Name = "GroupBoxSideMenu"
        Me.GroupBoxSideMenu.Size = New System.Drawing.Size(150, 562)
        Me.GroupBoxSideMenu.TabIndex = 20
        Me.GroupBoxSideMenu.TabStop = False
        '
        'FlowLayoutPanelSideMenu
        '
        Me.FlowLayoutPanelSideMenu.Controls.Add(Me.FlowLayoutPanelData)
        Me.FlowLayoutPanelSideMenu.Controls.Add(Me.FlowLayoutPanelSettings)
        Me.FlowLayoutPanelSideMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanelSideMenu.Location = New System.Drawing.Point(3, 16)
        Me.FlowLayoutPanelSideMenu.Name = "FlowLayoutPanelSideMenu"
        Me.FlowLayoutPanelSideMenu.Size = New System.Drawing.Size(144, 543)
        Me.FlowLayoutPanelSideMenu.TabIndex = 0
        '
        'FlowLayoutPanelData
        '
        Me.FlowLayoutPanelData.Controls.Add(Me.ButtonMenuHeaderData)
        Me.FlowLayoutPanelData.Controls.Add(Me.CheckBoxMemory)
        Me.FlowLayoutPanelData.Controls.Add(Me.CheckBoxLinklist)
        Me.FlowLayoutPanelData.Controls.Add(Me.CheckBoxAlertList)
        Me.FlowLayoutPanelData.Controls.Add(Me.CheckBoxTaskData)
        Me.FlowLayoutPanelData.Controls.Add(Me.CheckBoxTasks)
        Me.FlowLayoutPanelData.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanelData.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanelData.Name = "FlowLayoutPanelData"
        Me.FlowLayoutPanelData.Size = New System.Drawing.Size(95, 407)
        Me.FlowLayoutPanelData.TabIndex = 0
        '
        'ButtonMenuHeaderData
        '
        Me.ButtonMenuHeaderData.ImageList = Me.ImageList16
        Me.ButtonMenuHeaderData.Location = New System.Drawing.Point(3, 3)
        Me.ButtonMenuHeaderData.Name = "ButtonMenuHeaderData"
        Me.ButtonMenuHeaderData.Size = New System.Drawing.Size(91, 18)
        Me.ButtonMenuHeaderData.TabIndex = 0
        Me.ButtonMenuHeaderData.Tag = ""
        Me.ButtonMenuHeaderData.Text = "Data &Management"
        Me.ButtonMenuHeaderData.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanelSettings
        '
        Me.FlowLayoutPanelSettings.Controls.Add(Me.ButtonMenuHeaderSettings)
        Me.FlowLayoutPanelSettings.Controls.Add(Me.CheckBoxConnection)
        Me.FlowLayoutPanelSettings.Controls.Add(Me.CheckBoxReaderSettings)
        Me.FlowLayoutPanelSettings.Controls.Add(Me.CheckBoxAppSettings)
        Me.FlowLayoutPanelSettings.Location = New System.Drawing.Point(0, 407)
        Me.FlowLayoutPanelSettings.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanelSettings.Name = "FlowLayoutPanelSettings"
        Me.FlowLayoutPanelSettings.Size = New System.Drawing.Size(95, 264)
        Me.FlowLayoutPanelSettings.TabIndex = 1
        '
        'ButtonMenuHeaderSettings
        '
        Me.ButtonMenuHeaderSettings.ImageList = Me.ImageList16
        Me.ButtonMenuHeaderSettings.Location = New System.Drawing.Point(3, 3)
        Me.ButtonMenuHeaderSettings.Name = "ButtonMenuHeaderSettings"
        Me.ButtonMenuHeaderSettings.Size = New System.Drawing.Size(91, 18)
        Me.ButtonMenuHeaderSettings.TabIndex = 0
        Me.ButtonMenuHeaderSettings.Tag = ""
        Me.ButtonMenuHeaderSettings.Text = "&Settings"
        Me.ButtonMenuHeaderSettings.UseVisualStyleBackColor = True
        '
        'MenuStripDummy
        '
        Me.MenuStripDummy.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStripDummy.Location = New System.Drawing.Point(150, 0)
        Me.MenuStripDummy.Name = "MenuStripDummy"
        Me.MenuStripDummy.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStripDummy.Size = New System.Drawing.Size(933, 24)
        Me.MenuStripDummy.TabIndex = 22
        Me.MenuStripDummy.Tag = "without menustrip mdiform shows a toolstrip"
        Me.MenuStripDummy.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuItemSerialMonitor, Me.menuItemSeparator1, Me.MenuItemShowAllReaderSettings})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(171, 54)
        '
        'menuItemSerialMonitor
        '
        Me.menuItemSerialMonitor.Name = "menuItemSerialMonitor"
        Me.menuItemSerialMonitor.Size = New System.Drawing.Size(170, 22)
        Me.menuItemSerialMonitor.Text = "Serial Monitor"
        '
        'menuItemSeparator1
        '
        Me.menuItemSeparator1.Name = "menuItemSeparator1"
        Me.menuItemSeparator1.Size = New System.Drawing.Size(167, 6)
        '
        'MenuItemShowAllReaderSettings
        '
        Me.MenuItemShowAllReaderSettings.Name = "MenuItemShowAllReaderSettings"
        Me.MenuItemShowAllReaderSettings.Size = New System.Drawing.Size(170, 22)
        Me.MenuItemShowAllReaderSettings.Text = "Show ALL settings"
        '
        'ToolTipBalloon
        '
        Me.ToolTipBalloon.IsBalloon = True
        Me.ToolTipBalloon.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStripDummy)
        Me.Controls.Add(Me.GroupBoxSideMenu)
        Me.Controls.Add(Me.LabelVersionToolTip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStripDummy
        Me.MinimumSize = New System.Drawing.Size(800, 599)
        Me.Name = "Form1"
        Me.Opacity = 0.3R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "1"
        Me.Text = "SelveRix"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBoxSideMenu.ResumeLayout(False)
        Me.FlowLayoutPanelSideMenu.ResumeLayout(False)
        Me.FlowLayoutPanelData.ResumeLayout(False)
        Me.FlowLayoutPanelSettings.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TimerGUI As System.Windows.Forms.Timer
    Friend WithEvents ImageList48 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabelStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelPort As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents StatusLabelPlaceHolderProgressBar As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LabelVersionToolTip As System.Windows.Forms.Label
    Friend WithEvents GroupBoxSideMenu As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanelSideMenu As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanelData As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ButtonMenuHeaderData As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanelSettings As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ButtonMenuHeaderSettings As System.Windows.Forms.Button
    Friend WithEvents CheckBoxMemory As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList16 As System.Windows.Forms.ImageList
    Friend WithEvents CheckBoxLinklist As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAlertList As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxConnection As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxReaderSettings As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAppSettings As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList128 As System.Windows.Forms.ImageList
    Friend WithEvents MenuStripDummy As System.Windows.Forms.MenuStrip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuItemSerialMonitor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemShowAllReaderSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckBoxTaskData As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTasks As System.Windows.Forms.CheckBox
    Friend WithEvents StatusButtonExportFile As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuItemExportFileOpenInExplorer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemExportFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusButtonUpdateAvailable As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuItemDownloadUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusButtonExportSeparator As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTipBalloon As System.Windows.Forms.ToolTip

    Friend WithEvents Label_iconHome As System.Windows.Forms.Label
End Class
