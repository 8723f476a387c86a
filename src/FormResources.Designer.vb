<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormResources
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormResources))
        Me.ImageList48 = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelMemorySmall = New System.Windows.Forms.Label()
        Me.LabelMemoryBig = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LabelTasksBig = New System.Windows.Forms.Label()
        Me.LabelSelectionListsSmall = New System.Windows.Forms.Label()
        Me.LabelTaskDefsSmall = New System.Windows.Forms.Label()
        Me.LabelTaskDataSmall = New System.Windows.Forms.Label()
        Me.LabelAlertlistBig = New System.Windows.Forms.Label()
        Me.LabelAlertlistSmall = New System.Windows.Forms.Label()
        Me.LabelLinklistBig = New System.Windows.Forms.Label()
        Me.LabelLinklistSmall = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.LabelReaderSettingsBig = New System.Windows.Forms.Label()
        Me.LabelReaderSettingsSmall = New System.Windows.Forms.Label()
        Me.LabelProgramSettingsBig = New System.Windows.Forms.Label()
        Me.LabelProgramSettingsSmall = New System.Windows.Forms.Label()
        Me.LabelConnectionBig = New System.Windows.Forms.Label()
        Me.LabelConnectionSmall = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.LabelButtonSetClock = New System.Windows.Forms.Label()
        Me.LabelButtonEraseList = New System.Windows.Forms.Label()
        Me.LabelButtonDownload = New System.Windows.Forms.Label()
        Me.LabelButtonUpload = New System.Windows.Forms.Label()
        Me.LabelHome48 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LabelMemorySmall_unwanted = New System.Windows.Forms.Label()
        Me.LabelMemoryBig_unwanted = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label_menuItemDisplayFilter16 = New System.Windows.Forms.Label()
        Me.LabelStatusBarButtonBell16 = New System.Windows.Forms.Label()
        Me.LabelMenuItemUpdateNew16 = New System.Windows.Forms.Label()
        Me.LabelMenuItemExportRecordsAppend = New System.Windows.Forms.Label()
        Me.LabelMenuItemExportRecordsNew = New System.Windows.Forms.Label()
        Me.LabelMenuItemFile16 = New System.Windows.Forms.Label()
        Me.LabelMenuItemExport16 = New System.Windows.Forms.Label()
        Me.LabelMenuItemFolder16 = New System.Windows.Forms.Label()
        Me.LabelMenuItemExportExcel16 = New System.Windows.Forms.Label()
        Me.LabelMenuItemShowAllSettings = New System.Windows.Forms.Label()
        Me.LabelMenuItemDownloadAll = New System.Windows.Forms.Label()
        Me.LabelMenuItemDownloadGroups = New System.Windows.Forms.Label()
        Me.LabelMenuItemExport = New System.Windows.Forms.Label()
        Me.LabelMenuItemExportExcel = New System.Windows.Forms.Label()
        Me.LabelSideMenuExpanded = New System.Windows.Forms.Label()
        Me.LabelSideMenuCollapsed = New System.Windows.Forms.Label()
        Me.LabelMenuFile = New System.Windows.Forms.Label()
        Me.LabelMenuItemLoad = New System.Windows.Forms.Label()
        Me.LabelMenuItemSave = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.LabelIconHome24 = New System.Windows.Forms.Label()
        Me.LabelIconProgramUpdateInterval2 = New System.Windows.Forms.Label()
        Me.LabelIconProgramUpdate2 = New System.Windows.Forms.Label()
        Me.LabeliconProgramUpdateInterval = New System.Windows.Forms.Label()
        Me.LabelIconProgramUpdate = New System.Windows.Forms.Label()
        Me.LabelIconMonitor48 = New System.Windows.Forms.Label()
        Me.LabelIconLanguageSelect2 = New System.Windows.Forms.Label()
        Me.LabelIconArrowDownBlue = New System.Windows.Forms.Label()
        Me.LabelIconUserBlue = New System.Windows.Forms.Label()
        Me.LabelIconUkFlag = New System.Windows.Forms.Label()
        Me.LabelIconMonitor = New System.Windows.Forms.Label()
        Me.LabelIconExitDoor = New System.Windows.Forms.Label()
        Me.LabelIconCheckmarkGreen = New System.Windows.Forms.Label()
        Me.LabelIconLanguageSelect = New System.Windows.Forms.Label()
        Me.LabelIconTranslationToolActive = New System.Windows.Forms.Label()
        Me.LabelIconTranslationTool = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.LabelPictureAnimatedGlobe = New System.Windows.Forms.Label()
        Me.LabelPictureSheep = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.LabelIconPaste32 = New System.Windows.Forms.Label()
        Me.LabelIconDelete32 = New System.Windows.Forms.Label()
        Me.LabelIconEdit32 = New System.Windows.Forms.Label()
        Me.LabelIconAdd32 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.Label_circleRed = New System.Windows.Forms.Label()
        Me.Label_circleGreen = New System.Windows.Forms.Label()
        Me.LabelOptionsGear16 = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.LabelUpdateError = New System.Windows.Forms.Label()
        Me.LabelUpdateOk = New System.Windows.Forms.Label()
        Me.LabelUpdateNew = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.SuspendLayout()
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
        'LabelMemorySmall
        '
        Me.LabelMemorySmall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMemorySmall.Image = CType(resources.GetObject("LabelMemorySmall.Image"), System.Drawing.Image)
        Me.LabelMemorySmall.Location = New System.Drawing.Point(6, 0)
        Me.LabelMemorySmall.Name = "LabelMemorySmall"
        Me.LabelMemorySmall.Size = New System.Drawing.Size(132, 69)
        Me.LabelMemorySmall.TabIndex = 0
        Me.LabelMemorySmall.Text = "Records_2_48.png"
        Me.LabelMemorySmall.Visible = False
        '
        'LabelMemoryBig
        '
        Me.LabelMemoryBig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMemoryBig.Image = CType(resources.GetObject("LabelMemoryBig.Image"), System.Drawing.Image)
        Me.LabelMemoryBig.Location = New System.Drawing.Point(0, 70)
        Me.LabelMemoryBig.Name = "LabelMemoryBig"
        Me.LabelMemoryBig.Size = New System.Drawing.Size(138, 145)
        Me.LabelMemoryBig.TabIndex = 1
        Me.LabelMemoryBig.Text = "Records_2_128.png"
        Me.LabelMemoryBig.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(774, 278)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LabelTasksBig)
        Me.TabPage1.Controls.Add(Me.LabelSelectionListsSmall)
        Me.TabPage1.Controls.Add(Me.LabelTaskDefsSmall)
        Me.TabPage1.Controls.Add(Me.LabelTaskDataSmall)
        Me.TabPage1.Controls.Add(Me.LabelAlertlistBig)
        Me.TabPage1.Controls.Add(Me.LabelAlertlistSmall)
        Me.TabPage1.Controls.Add(Me.LabelLinklistBig)
        Me.TabPage1.Controls.Add(Me.LabelLinklistSmall)
        Me.TabPage1.Controls.Add(Me.LabelMemorySmall)
        Me.TabPage1.Controls.Add(Me.LabelMemoryBig)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage1.Size = New System.Drawing.Size(766, 252)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "SideMenuData"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LabelTasksBig
        '
        Me.LabelTasksBig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTasksBig.Image = CType(resources.GetObject("LabelTasksBig.Image"), System.Drawing.Image)
        Me.LabelTasksBig.Location = New System.Drawing.Point(394, 85)
        Me.LabelTasksBig.Name = "LabelTasksBig"
        Me.LabelTasksBig.Size = New System.Drawing.Size(127, 139)
        Me.LabelTasksBig.TabIndex = 9
        Me.LabelTasksBig.Text = "Text Document - Properties 128 n g.gif"
        Me.LabelTasksBig.Visible = False
        '
        'LabelSelectionListsSmall
        '
        Me.LabelSelectionListsSmall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSelectionListsSmall.Image = CType(resources.GetObject("LabelSelectionListsSmall.Image"), System.Drawing.Image)
        Me.LabelSelectionListsSmall.Location = New System.Drawing.Point(543, 85)
        Me.LabelSelectionListsSmall.Name = "LabelSelectionListsSmall"
        Me.LabelSelectionListsSmall.Size = New System.Drawing.Size(167, 78)
        Me.LabelSelectionListsSmall.TabIndex = 8
        Me.LabelSelectionListsSmall.Text = "Numbered List Document 48 n g.gif"
        Me.LabelSelectionListsSmall.Visible = False
        '
        'LabelTaskDefsSmall
        '
        Me.LabelTaskDefsSmall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTaskDefsSmall.Image = CType(resources.GetObject("LabelTaskDefsSmall.Image"), System.Drawing.Image)
        Me.LabelTaskDefsSmall.Location = New System.Drawing.Point(543, 8)
        Me.LabelTaskDefsSmall.Name = "LabelTaskDefsSmall"
        Me.LabelTaskDefsSmall.Size = New System.Drawing.Size(167, 77)
        Me.LabelTaskDefsSmall.TabIndex = 7
        Me.LabelTaskDefsSmall.Text = "Clipboard - Edit 48 n g.gif"
        Me.LabelTaskDefsSmall.Visible = False
        '
        'LabelTaskDataSmall
        '
        Me.LabelTaskDataSmall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTaskDataSmall.Image = CType(resources.GetObject("LabelTaskDataSmall.Image"), System.Drawing.Image)
        Me.LabelTaskDataSmall.Location = New System.Drawing.Point(394, 8)
        Me.LabelTaskDataSmall.Name = "LabelTaskDataSmall"
        Me.LabelTaskDataSmall.Size = New System.Drawing.Size(131, 77)
        Me.LabelTaskDataSmall.TabIndex = 6
        Me.LabelTaskDataSmall.Text = "Text Document - Properties 48 n g.gif"
        Me.LabelTaskDataSmall.Visible = False
        '
        'LabelAlertlistBig
        '
        Me.LabelAlertlistBig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelAlertlistBig.Image = CType(resources.GetObject("LabelAlertlistBig.Image"), System.Drawing.Image)
        Me.LabelAlertlistBig.Location = New System.Drawing.Point(261, 85)
        Me.LabelAlertlistBig.Name = "LabelAlertlistBig"
        Me.LabelAlertlistBig.Size = New System.Drawing.Size(127, 139)
        Me.LabelAlertlistBig.TabIndex = 5
        Me.LabelAlertlistBig.Text = "Text Document - Warning 128 n g.gif"
        Me.LabelAlertlistBig.Visible = False
        '
        'LabelAlertlistSmall
        '
        Me.LabelAlertlistSmall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelAlertlistSmall.Image = CType(resources.GetObject("LabelAlertlistSmall.Image"), System.Drawing.Image)
        Me.LabelAlertlistSmall.Location = New System.Drawing.Point(261, 8)
        Me.LabelAlertlistSmall.Name = "LabelAlertlistSmall"
        Me.LabelAlertlistSmall.Size = New System.Drawing.Size(127, 77)
        Me.LabelAlertlistSmall.TabIndex = 4
        Me.LabelAlertlistSmall.Text = "Text Document - Warning 48 n g.gif"
        Me.LabelAlertlistSmall.Visible = False
        '
        'LabelLinklistBig
        '
        Me.LabelLinklistBig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLinklistBig.Image = CType(resources.GetObject("LabelLinklistBig.Image"), System.Drawing.Image)
        Me.LabelLinklistBig.Location = New System.Drawing.Point(144, 76)
        Me.LabelLinklistBig.Name = "LabelLinklistBig"
        Me.LabelLinklistBig.Size = New System.Drawing.Size(111, 139)
        Me.LabelLinklistBig.TabIndex = 3
        Me.LabelLinklistBig.Text = "LinkList_6_128.png"
        Me.LabelLinklistBig.Visible = False
        '
        'LabelLinklistSmall
        '
        Me.LabelLinklistSmall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLinklistSmall.Image = CType(resources.GetObject("LabelLinklistSmall.Image"), System.Drawing.Image)
        Me.LabelLinklistSmall.Location = New System.Drawing.Point(144, 3)
        Me.LabelLinklistSmall.Name = "LabelLinklistSmall"
        Me.LabelLinklistSmall.Size = New System.Drawing.Size(111, 65)
        Me.LabelLinklistSmall.TabIndex = 2
        Me.LabelLinklistSmall.Text = "LinkList_6_48.png"
        Me.LabelLinklistSmall.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.LabelReaderSettingsBig)
        Me.TabPage2.Controls.Add(Me.LabelReaderSettingsSmall)
        Me.TabPage2.Controls.Add(Me.LabelProgramSettingsBig)
        Me.TabPage2.Controls.Add(Me.LabelProgramSettingsSmall)
        Me.TabPage2.Controls.Add(Me.LabelConnectionBig)
        Me.TabPage2.Controls.Add(Me.LabelConnectionSmall)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage2.Size = New System.Drawing.Size(766, 252)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "SideMenuSetup"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'LabelReaderSettingsBig
        '
        Me.LabelReaderSettingsBig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelReaderSettingsBig.Image = CType(resources.GetObject("LabelReaderSettingsBig.Image"), System.Drawing.Image)
        Me.LabelReaderSettingsBig.Location = New System.Drawing.Point(203, 85)
        Me.LabelReaderSettingsBig.Name = "LabelReaderSettingsBig"
        Me.LabelReaderSettingsBig.Size = New System.Drawing.Size(189, 148)
        Me.LabelReaderSettingsBig.TabIndex = 11
        Me.LabelReaderSettingsBig.Text = "Cellphone - Gear 128 n g.gif"
        Me.LabelReaderSettingsBig.Visible = False
        '
        'LabelReaderSettingsSmall
        '
        Me.LabelReaderSettingsSmall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelReaderSettingsSmall.Image = CType(resources.GetObject("LabelReaderSettingsSmall.Image"), System.Drawing.Image)
        Me.LabelReaderSettingsSmall.Location = New System.Drawing.Point(203, 8)
        Me.LabelReaderSettingsSmall.Name = "LabelReaderSettingsSmall"
        Me.LabelReaderSettingsSmall.Size = New System.Drawing.Size(145, 77)
        Me.LabelReaderSettingsSmall.TabIndex = 10
        Me.LabelReaderSettingsSmall.Text = "Cellphone - Gear 48 n g.gif"
        Me.LabelReaderSettingsSmall.Visible = False
        '
        'LabelProgramSettingsBig
        '
        Me.LabelProgramSettingsBig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelProgramSettingsBig.Image = CType(resources.GetObject("LabelProgramSettingsBig.Image"), System.Drawing.Image)
        Me.LabelProgramSettingsBig.Location = New System.Drawing.Point(398, 85)
        Me.LabelProgramSettingsBig.Name = "LabelProgramSettingsBig"
        Me.LabelProgramSettingsBig.Size = New System.Drawing.Size(192, 145)
        Me.LabelProgramSettingsBig.TabIndex = 9
        Me.LabelProgramSettingsBig.Text = "Monitor - Gear 128 n g.gif"
        Me.LabelProgramSettingsBig.Visible = False
        '
        'LabelProgramSettingsSmall
        '
        Me.LabelProgramSettingsSmall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelProgramSettingsSmall.Image = CType(resources.GetObject("LabelProgramSettingsSmall.Image"), System.Drawing.Image)
        Me.LabelProgramSettingsSmall.Location = New System.Drawing.Point(398, 8)
        Me.LabelProgramSettingsSmall.Name = "LabelProgramSettingsSmall"
        Me.LabelProgramSettingsSmall.Size = New System.Drawing.Size(125, 77)
        Me.LabelProgramSettingsSmall.TabIndex = 8
        Me.LabelProgramSettingsSmall.Text = "Monitor - Gear 48 n g.gif"
        Me.LabelProgramSettingsSmall.Visible = False
        '
        'LabelConnectionBig
        '
        Me.LabelConnectionBig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelConnectionBig.Image = CType(resources.GetObject("LabelConnectionBig.Image"), System.Drawing.Image)
        Me.LabelConnectionBig.Location = New System.Drawing.Point(8, 85)
        Me.LabelConnectionBig.Name = "LabelConnectionBig"
        Me.LabelConnectionBig.Size = New System.Drawing.Size(189, 139)
        Me.LabelConnectionBig.TabIndex = 7
        Me.LabelConnectionBig.Text = "Plugin 128 n g.gif"
        Me.LabelConnectionBig.Visible = False
        '
        'LabelConnectionSmall
        '
        Me.LabelConnectionSmall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelConnectionSmall.Image = CType(resources.GetObject("LabelConnectionSmall.Image"), System.Drawing.Image)
        Me.LabelConnectionSmall.Location = New System.Drawing.Point(8, 8)
        Me.LabelConnectionSmall.Name = "LabelConnectionSmall"
        Me.LabelConnectionSmall.Size = New System.Drawing.Size(111, 77)
        Me.LabelConnectionSmall.TabIndex = 6
        Me.LabelConnectionSmall.Text = "Plugin 48 n g.gif"
        Me.LabelConnectionSmall.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.LabelButtonSetClock)
        Me.TabPage3.Controls.Add(Me.LabelButtonEraseList)
        Me.TabPage3.Controls.Add(Me.LabelButtonDownload)
        Me.TabPage3.Controls.Add(Me.LabelButtonUpload)
        Me.TabPage3.Controls.Add(Me.LabelHome48)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage3.Size = New System.Drawing.Size(766, 252)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "(toolbar)buttons"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'LabelButtonSetClock
        '
        Me.LabelButtonSetClock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelButtonSetClock.Image = CType(resources.GetObject("LabelButtonSetClock.Image"), System.Drawing.Image)
        Me.LabelButtonSetClock.Location = New System.Drawing.Point(201, 105)
        Me.LabelButtonSetClock.Name = "LabelButtonSetClock"
        Me.LabelButtonSetClock.Size = New System.Drawing.Size(119, 72)
        Me.LabelButtonSetClock.TabIndex = 7
        Me.LabelButtonSetClock.Text = "Clock - Play 48 n g.gif"
        Me.LabelButtonSetClock.Visible = False
        '
        'LabelButtonEraseList
        '
        Me.LabelButtonEraseList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelButtonEraseList.Image = CType(resources.GetObject("LabelButtonEraseList.Image"), System.Drawing.Image)
        Me.LabelButtonEraseList.Location = New System.Drawing.Point(293, 14)
        Me.LabelButtonEraseList.Name = "LabelButtonEraseList"
        Me.LabelButtonEraseList.Size = New System.Drawing.Size(174, 77)
        Me.LabelButtonEraseList.TabIndex = 6
        Me.LabelButtonEraseList.Text = "Text Document - Delete 48 n g.gif"
        Me.LabelButtonEraseList.Visible = False
        '
        'LabelButtonDownload
        '
        Me.LabelButtonDownload.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelButtonDownload.Image = CType(resources.GetObject("LabelButtonDownload.Image"), System.Drawing.Image)
        Me.LabelButtonDownload.Location = New System.Drawing.Point(17, 100)
        Me.LabelButtonDownload.Name = "LabelButtonDownload"
        Me.LabelButtonDownload.Size = New System.Drawing.Size(168, 77)
        Me.LabelButtonDownload.TabIndex = 5
        Me.LabelButtonDownload.Text = "Text Document - Down 48 n g.gif"
        Me.LabelButtonDownload.Visible = False
        '
        'LabelButtonUpload
        '
        Me.LabelButtonUpload.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelButtonUpload.Image = CType(resources.GetObject("LabelButtonUpload.Image"), System.Drawing.Image)
        Me.LabelButtonUpload.Location = New System.Drawing.Point(134, 14)
        Me.LabelButtonUpload.Name = "LabelButtonUpload"
        Me.LabelButtonUpload.Size = New System.Drawing.Size(153, 77)
        Me.LabelButtonUpload.TabIndex = 4
        Me.LabelButtonUpload.Text = "Text Document - Up 48 n g.gif"
        Me.LabelButtonUpload.Visible = False
        '
        'LabelHome48
        '
        Me.LabelHome48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelHome48.Image = CType(resources.GetObject("LabelHome48.Image"), System.Drawing.Image)
        Me.LabelHome48.Location = New System.Drawing.Point(17, 14)
        Me.LabelHome48.Name = "LabelHome48"
        Me.LabelHome48.Size = New System.Drawing.Size(111, 77)
        Me.LabelHome48.TabIndex = 3
        Me.LabelHome48.Text = "Home 48 n g.gif"
        Me.LabelHome48.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.LabelMemorySmall_unwanted)
        Me.TabPage4.Controls.Add(Me.LabelMemoryBig_unwanted)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage4.Size = New System.Drawing.Size(766, 252)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "unused"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'LabelMemorySmall_unwanted
        '
        Me.LabelMemorySmall_unwanted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMemorySmall_unwanted.Image = CType(resources.GetObject("LabelMemorySmall_unwanted.Image"), System.Drawing.Image)
        Me.LabelMemorySmall_unwanted.Location = New System.Drawing.Point(299, 9)
        Me.LabelMemorySmall_unwanted.Name = "LabelMemorySmall_unwanted"
        Me.LabelMemorySmall_unwanted.Size = New System.Drawing.Size(156, 69)
        Me.LabelMemorySmall_unwanted.TabIndex = 2
        Me.LabelMemorySmall_unwanted.Text = "Text Documents 48 n g.gif"
        Me.LabelMemorySmall_unwanted.Visible = False
        '
        'LabelMemoryBig_unwanted
        '
        Me.LabelMemoryBig_unwanted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMemoryBig_unwanted.Image = CType(resources.GetObject("LabelMemoryBig_unwanted.Image"), System.Drawing.Image)
        Me.LabelMemoryBig_unwanted.Location = New System.Drawing.Point(301, 79)
        Me.LabelMemoryBig_unwanted.Name = "LabelMemoryBig_unwanted"
        Me.LabelMemoryBig_unwanted.Size = New System.Drawing.Size(166, 145)
        Me.LabelMemoryBig_unwanted.TabIndex = 3
        Me.LabelMemoryBig_unwanted.Text = "Text Documents 128 n g.gif"
        Me.LabelMemoryBig_unwanted.Visible = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label_menuItemDisplayFilter16)
        Me.TabPage5.Controls.Add(Me.LabelStatusBarButtonBell16)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemUpdateNew16)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemExportRecordsAppend)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemExportRecordsNew)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemFile16)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemExport16)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemFolder16)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemExportExcel16)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemShowAllSettings)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemDownloadAll)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemDownloadGroups)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemExport)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemExportExcel)
        Me.TabPage5.Controls.Add(Me.LabelSideMenuExpanded)
        Me.TabPage5.Controls.Add(Me.LabelSideMenuCollapsed)
        Me.TabPage5.Controls.Add(Me.LabelMenuFile)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemLoad)
        Me.TabPage5.Controls.Add(Me.LabelMenuItemSave)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage5.Size = New System.Drawing.Size(766, 252)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "menuIcons"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label_menuItemDisplayFilter16
        '
        Me.Label_menuItemDisplayFilter16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_menuItemDisplayFilter16.Image = CType(resources.GetObject("Label_menuItemDisplayFilter16.Image"), System.Drawing.Image)
        Me.Label_menuItemDisplayFilter16.Location = New System.Drawing.Point(298, 214)
        Me.Label_menuItemDisplayFilter16.Name = "Label_menuItemDisplayFilter16"
        Me.Label_menuItemDisplayFilter16.Size = New System.Drawing.Size(164, 32)
        Me.Label_menuItemDisplayFilter16.TabIndex = 22
        Me.Label_menuItemDisplayFilter16.Text = "Text Document - Filter 16 n g.gif"
        Me.Label_menuItemDisplayFilter16.Visible = False
        '
        'LabelStatusBarButtonBell16
        '
        Me.LabelStatusBarButtonBell16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelStatusBarButtonBell16.Image = CType(resources.GetObject("LabelStatusBarButtonBell16.Image"), System.Drawing.Image)
        Me.LabelStatusBarButtonBell16.Location = New System.Drawing.Point(287, 115)
        Me.LabelStatusBarButtonBell16.Name = "LabelStatusBarButtonBell16"
        Me.LabelStatusBarButtonBell16.Size = New System.Drawing.Size(123, 32)
        Me.LabelStatusBarButtonBell16.TabIndex = 21
        Me.LabelStatusBarButtonBell16.Text = "Bell 16 n i8.ico"
        Me.LabelStatusBarButtonBell16.Visible = False
        '
        'LabelMenuItemUpdateNew16
        '
        Me.LabelMenuItemUpdateNew16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemUpdateNew16.Image = CType(resources.GetObject("LabelMenuItemUpdateNew16.Image"), System.Drawing.Image)
        Me.LabelMenuItemUpdateNew16.Location = New System.Drawing.Point(272, 83)
        Me.LabelMenuItemUpdateNew16.Name = "LabelMenuItemUpdateNew16"
        Me.LabelMenuItemUpdateNew16.Size = New System.Drawing.Size(123, 32)
        Me.LabelMenuItemUpdateNew16.TabIndex = 20
        Me.LabelMenuItemUpdateNew16.Text = "updateNEW_16.ico"
        Me.LabelMenuItemUpdateNew16.Visible = False
        '
        'LabelMenuItemExportRecordsAppend
        '
        Me.LabelMenuItemExportRecordsAppend.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemExportRecordsAppend.Image = CType(resources.GetObject("LabelMenuItemExportRecordsAppend.Image"), System.Drawing.Image)
        Me.LabelMenuItemExportRecordsAppend.Location = New System.Drawing.Point(8, 184)
        Me.LabelMenuItemExportRecordsAppend.Name = "LabelMenuItemExportRecordsAppend"
        Me.LabelMenuItemExportRecordsAppend.Size = New System.Drawing.Size(157, 63)
        Me.LabelMenuItemExportRecordsAppend.TabIndex = 19
        Me.LabelMenuItemExportRecordsAppend.Text = "Text Document - Add 48 n g.gif"
        '
        'LabelMenuItemExportRecordsNew
        '
        Me.LabelMenuItemExportRecordsNew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemExportRecordsNew.Image = CType(resources.GetObject("LabelMenuItemExportRecordsNew.Image"), System.Drawing.Image)
        Me.LabelMenuItemExportRecordsNew.Location = New System.Drawing.Point(4, 123)
        Me.LabelMenuItemExportRecordsNew.Name = "LabelMenuItemExportRecordsNew"
        Me.LabelMenuItemExportRecordsNew.Size = New System.Drawing.Size(173, 63)
        Me.LabelMenuItemExportRecordsNew.TabIndex = 18
        Me.LabelMenuItemExportRecordsNew.Text = "Blank Document - New 48 n g.gif"
        '
        'LabelMenuItemFile16
        '
        Me.LabelMenuItemFile16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemFile16.Image = CType(resources.GetObject("LabelMenuItemFile16.Image"), System.Drawing.Image)
        Me.LabelMenuItemFile16.Location = New System.Drawing.Point(371, 205)
        Me.LabelMenuItemFile16.Name = "LabelMenuItemFile16"
        Me.LabelMenuItemFile16.Size = New System.Drawing.Size(156, 32)
        Me.LabelMenuItemFile16.TabIndex = 17
        Me.LabelMenuItemFile16.Text = "Text Document 16 n g.gif"
        Me.LabelMenuItemFile16.Visible = False
        '
        'LabelMenuItemExport16
        '
        Me.LabelMenuItemExport16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemExport16.Image = CType(resources.GetObject("LabelMenuItemExport16.Image"), System.Drawing.Image)
        Me.LabelMenuItemExport16.Location = New System.Drawing.Point(129, 83)
        Me.LabelMenuItemExport16.Name = "LabelMenuItemExport16"
        Me.LabelMenuItemExport16.Size = New System.Drawing.Size(123, 32)
        Me.LabelMenuItemExport16.TabIndex = 16
        Me.LabelMenuItemExport16.Text = "Save As 16 n g.gif"
        Me.LabelMenuItemExport16.Visible = False
        '
        'LabelMenuItemFolder16
        '
        Me.LabelMenuItemFolder16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemFolder16.Image = CType(resources.GetObject("LabelMenuItemFolder16.Image"), System.Drawing.Image)
        Me.LabelMenuItemFolder16.Location = New System.Drawing.Point(3, 80)
        Me.LabelMenuItemFolder16.Name = "LabelMenuItemFolder16"
        Me.LabelMenuItemFolder16.Size = New System.Drawing.Size(123, 37)
        Me.LabelMenuItemFolder16.TabIndex = 15
        Me.LabelMenuItemFolder16.Text = "Open Folder 16 n g.gif"
        Me.LabelMenuItemFolder16.Visible = False
        '
        'LabelMenuItemExportExcel16
        '
        Me.LabelMenuItemExportExcel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemExportExcel16.Image = CType(resources.GetObject("LabelMenuItemExportExcel16.Image"), System.Drawing.Image)
        Me.LabelMenuItemExportExcel16.Location = New System.Drawing.Point(171, 202)
        Me.LabelMenuItemExportExcel16.Name = "LabelMenuItemExportExcel16"
        Me.LabelMenuItemExportExcel16.Size = New System.Drawing.Size(122, 45)
        Me.LabelMenuItemExportExcel16.TabIndex = 14
        Me.LabelMenuItemExportExcel16.Text = "Table - Next 16 n g.gif"
        Me.LabelMenuItemExportExcel16.Visible = False
        '
        'LabelMenuItemShowAllSettings
        '
        Me.LabelMenuItemShowAllSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemShowAllSettings.Image = CType(resources.GetObject("LabelMenuItemShowAllSettings.Image"), System.Drawing.Image)
        Me.LabelMenuItemShowAllSettings.Location = New System.Drawing.Point(533, 160)
        Me.LabelMenuItemShowAllSettings.Name = "LabelMenuItemShowAllSettings"
        Me.LabelMenuItemShowAllSettings.Size = New System.Drawing.Size(180, 77)
        Me.LabelMenuItemShowAllSettings.TabIndex = 13
        Me.LabelMenuItemShowAllSettings.Text = "Wizard - Properties 48 n g.gif"
        Me.LabelMenuItemShowAllSettings.Visible = False
        '
        'LabelMenuItemDownloadAll
        '
        Me.LabelMenuItemDownloadAll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemDownloadAll.Image = CType(resources.GetObject("LabelMenuItemDownloadAll.Image"), System.Drawing.Image)
        Me.LabelMenuItemDownloadAll.Location = New System.Drawing.Point(533, 80)
        Me.LabelMenuItemDownloadAll.Name = "LabelMenuItemDownloadAll"
        Me.LabelMenuItemDownloadAll.Size = New System.Drawing.Size(180, 71)
        Me.LabelMenuItemDownloadAll.TabIndex = 12
        Me.LabelMenuItemDownloadAll.Text = "Text Documents - down 48 n g.gif"
        Me.LabelMenuItemDownloadAll.Visible = False
        '
        'LabelMenuItemDownloadGroups
        '
        Me.LabelMenuItemDownloadGroups.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemDownloadGroups.Image = CType(resources.GetObject("LabelMenuItemDownloadGroups.Image"), System.Drawing.Image)
        Me.LabelMenuItemDownloadGroups.Location = New System.Drawing.Point(552, 3)
        Me.LabelMenuItemDownloadGroups.Name = "LabelMenuItemDownloadGroups"
        Me.LabelMenuItemDownloadGroups.Size = New System.Drawing.Size(156, 72)
        Me.LabelMenuItemDownloadGroups.TabIndex = 11
        Me.LabelMenuItemDownloadGroups.Text = "Document Tree 48 n g.gif"
        Me.LabelMenuItemDownloadGroups.Visible = False
        '
        'LabelMenuItemExport
        '
        Me.LabelMenuItemExport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemExport.Image = CType(resources.GetObject("LabelMenuItemExport.Image"), System.Drawing.Image)
        Me.LabelMenuItemExport.Location = New System.Drawing.Point(129, 3)
        Me.LabelMenuItemExport.Name = "LabelMenuItemExport"
        Me.LabelMenuItemExport.Size = New System.Drawing.Size(123, 73)
        Me.LabelMenuItemExport.TabIndex = 10
        Me.LabelMenuItemExport.Text = "Save As 48 n g.gif"
        Me.LabelMenuItemExport.Visible = False
        '
        'LabelMenuItemExportExcel
        '
        Me.LabelMenuItemExportExcel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemExportExcel.Image = CType(resources.GetObject("LabelMenuItemExportExcel.Image"), System.Drawing.Image)
        Me.LabelMenuItemExportExcel.Location = New System.Drawing.Point(183, 123)
        Me.LabelMenuItemExportExcel.Name = "LabelMenuItemExportExcel"
        Me.LabelMenuItemExportExcel.Size = New System.Drawing.Size(123, 77)
        Me.LabelMenuItemExportExcel.TabIndex = 9
        Me.LabelMenuItemExportExcel.Text = "Table - Next 48 n g.gif"
        Me.LabelMenuItemExportExcel.Visible = False
        '
        'LabelSideMenuExpanded
        '
        Me.LabelSideMenuExpanded.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSideMenuExpanded.Image = CType(resources.GetObject("LabelSideMenuExpanded.Image"), System.Drawing.Image)
        Me.LabelSideMenuExpanded.Location = New System.Drawing.Point(358, 55)
        Me.LabelSideMenuExpanded.Name = "LabelSideMenuExpanded"
        Me.LabelSideMenuExpanded.Size = New System.Drawing.Size(170, 51)
        Me.LabelSideMenuExpanded.TabIndex = 8
        Me.LabelSideMenuExpanded.Text = "Simple Arrow Up Black 16 n g.gif"
        Me.LabelSideMenuExpanded.Visible = False
        '
        'LabelSideMenuCollapsed
        '
        Me.LabelSideMenuCollapsed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSideMenuCollapsed.Image = CType(resources.GetObject("LabelSideMenuCollapsed.Image"), System.Drawing.Image)
        Me.LabelSideMenuCollapsed.Location = New System.Drawing.Point(356, 3)
        Me.LabelSideMenuCollapsed.Name = "LabelSideMenuCollapsed"
        Me.LabelSideMenuCollapsed.Size = New System.Drawing.Size(185, 52)
        Me.LabelSideMenuCollapsed.TabIndex = 7
        Me.LabelSideMenuCollapsed.Text = "Simple Arrow Down Green 16 h g.gif"
        Me.LabelSideMenuCollapsed.Visible = False
        '
        'LabelMenuFile
        '
        Me.LabelMenuFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuFile.Image = CType(resources.GetObject("LabelMenuFile.Image"), System.Drawing.Image)
        Me.LabelMenuFile.Location = New System.Drawing.Point(362, 121)
        Me.LabelMenuFile.Name = "LabelMenuFile"
        Me.LabelMenuFile.Size = New System.Drawing.Size(165, 77)
        Me.LabelMenuFile.TabIndex = 6
        Me.LabelMenuFile.Text = "Text Document - Save 48 n g.gif"
        Me.LabelMenuFile.Visible = False
        '
        'LabelMenuItemLoad
        '
        Me.LabelMenuItemLoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemLoad.Image = CType(resources.GetObject("LabelMenuItemLoad.Image"), System.Drawing.Image)
        Me.LabelMenuItemLoad.Location = New System.Drawing.Point(4, 3)
        Me.LabelMenuItemLoad.Name = "LabelMenuItemLoad"
        Me.LabelMenuItemLoad.Size = New System.Drawing.Size(123, 73)
        Me.LabelMenuItemLoad.TabIndex = 5
        Me.LabelMenuItemLoad.Text = "Open 48 n g.gif"
        Me.LabelMenuItemLoad.Visible = False
        '
        'LabelMenuItemSave
        '
        Me.LabelMenuItemSave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMenuItemSave.Image = CType(resources.GetObject("LabelMenuItemSave.Image"), System.Drawing.Image)
        Me.LabelMenuItemSave.Location = New System.Drawing.Point(257, 9)
        Me.LabelMenuItemSave.Name = "LabelMenuItemSave"
        Me.LabelMenuItemSave.Size = New System.Drawing.Size(93, 67)
        Me.LabelMenuItemSave.TabIndex = 4
        Me.LabelMenuItemSave.Text = "Save 48 n g.gif"
        Me.LabelMenuItemSave.Visible = False
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.LabelIconHome24)
        Me.TabPage6.Controls.Add(Me.LabelIconProgramUpdateInterval2)
        Me.TabPage6.Controls.Add(Me.LabelIconProgramUpdate2)
        Me.TabPage6.Controls.Add(Me.LabeliconProgramUpdateInterval)
        Me.TabPage6.Controls.Add(Me.LabelIconProgramUpdate)
        Me.TabPage6.Controls.Add(Me.LabelIconMonitor48)
        Me.TabPage6.Controls.Add(Me.LabelIconLanguageSelect2)
        Me.TabPage6.Controls.Add(Me.LabelIconArrowDownBlue)
        Me.TabPage6.Controls.Add(Me.LabelIconUserBlue)
        Me.TabPage6.Controls.Add(Me.LabelIconUkFlag)
        Me.TabPage6.Controls.Add(Me.LabelIconMonitor)
        Me.TabPage6.Controls.Add(Me.LabelIconExitDoor)
        Me.TabPage6.Controls.Add(Me.LabelIconCheckmarkGreen)
        Me.TabPage6.Controls.Add(Me.LabelIconLanguageSelect)
        Me.TabPage6.Controls.Add(Me.LabelIconTranslationToolActive)
        Me.TabPage6.Controls.Add(Me.LabelIconTranslationTool)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage6.Size = New System.Drawing.Size(766, 252)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "icons"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'LabelIconHome24
        '
        Me.LabelIconHome24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconHome24.Image = CType(resources.GetObject("LabelIconHome24.Image"), System.Drawing.Image)
        Me.LabelIconHome24.Location = New System.Drawing.Point(606, 33)
        Me.LabelIconHome24.Name = "LabelIconHome24"
        Me.LabelIconHome24.Size = New System.Drawing.Size(144, 60)
        Me.LabelIconHome24.TabIndex = 16
        Me.LabelIconHome24.Text = "Home 24 h g-t.ico"
        Me.LabelIconHome24.Visible = False
        '
        'LabelIconProgramUpdateInterval2
        '
        Me.LabelIconProgramUpdateInterval2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconProgramUpdateInterval2.Image = CType(resources.GetObject("LabelIconProgramUpdateInterval2.Image"), System.Drawing.Image)
        Me.LabelIconProgramUpdateInterval2.Location = New System.Drawing.Point(550, 198)
        Me.LabelIconProgramUpdateInterval2.Name = "LabelIconProgramUpdateInterval2"
        Me.LabelIconProgramUpdateInterval2.Size = New System.Drawing.Size(167, 49)
        Me.LabelIconProgramUpdateInterval2.TabIndex = 15
        Me.LabelIconProgramUpdateInterval2.Text = "Rarrow.ico"
        Me.LabelIconProgramUpdateInterval2.Visible = False
        '
        'LabelIconProgramUpdate2
        '
        Me.LabelIconProgramUpdate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconProgramUpdate2.Image = CType(resources.GetObject("LabelIconProgramUpdate2.Image"), System.Drawing.Image)
        Me.LabelIconProgramUpdate2.Location = New System.Drawing.Point(377, 198)
        Me.LabelIconProgramUpdate2.Name = "LabelIconProgramUpdate2"
        Me.LabelIconProgramUpdate2.Size = New System.Drawing.Size(167, 49)
        Me.LabelIconProgramUpdate2.TabIndex = 14
        Me.LabelIconProgramUpdate2.Text = "update48.ICO"
        Me.LabelIconProgramUpdate2.Visible = False
        '
        'LabeliconProgramUpdateInterval
        '
        Me.LabeliconProgramUpdateInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabeliconProgramUpdateInterval.Image = CType(resources.GetObject("LabeliconProgramUpdateInterval.Image"), System.Drawing.Image)
        Me.LabeliconProgramUpdateInterval.Location = New System.Drawing.Point(181, 198)
        Me.LabeliconProgramUpdateInterval.Name = "LabeliconProgramUpdateInterval"
        Me.LabeliconProgramUpdateInterval.Size = New System.Drawing.Size(167, 49)
        Me.LabeliconProgramUpdateInterval.TabIndex = 13
        Me.LabeliconProgramUpdateInterval.Text = "Rarrow.ico"
        Me.LabeliconProgramUpdateInterval.Visible = False
        '
        'LabelIconProgramUpdate
        '
        Me.LabelIconProgramUpdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconProgramUpdate.Image = CType(resources.GetObject("LabelIconProgramUpdate.Image"), System.Drawing.Image)
        Me.LabelIconProgramUpdate.Location = New System.Drawing.Point(8, 198)
        Me.LabelIconProgramUpdate.Name = "LabelIconProgramUpdate"
        Me.LabelIconProgramUpdate.Size = New System.Drawing.Size(167, 49)
        Me.LabelIconProgramUpdate.TabIndex = 12
        Me.LabelIconProgramUpdate.Text = "Rounded Arrow Bottom Blue 48 h g.gif"
        Me.LabelIconProgramUpdate.Visible = False
        '
        'LabelIconMonitor48
        '
        Me.LabelIconMonitor48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconMonitor48.Image = CType(resources.GetObject("LabelIconMonitor48.Image"), System.Drawing.Image)
        Me.LabelIconMonitor48.Location = New System.Drawing.Point(591, 151)
        Me.LabelIconMonitor48.Name = "LabelIconMonitor48"
        Me.LabelIconMonitor48.Size = New System.Drawing.Size(167, 49)
        Me.LabelIconMonitor48.TabIndex = 11
        Me.LabelIconMonitor48.Text = "White Monitor 48 n g.gif"
        Me.LabelIconMonitor48.Visible = False
        '
        'LabelIconLanguageSelect2
        '
        Me.LabelIconLanguageSelect2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconLanguageSelect2.Image = CType(resources.GetObject("LabelIconLanguageSelect2.Image"), System.Drawing.Image)
        Me.LabelIconLanguageSelect2.Location = New System.Drawing.Point(406, 151)
        Me.LabelIconLanguageSelect2.Name = "LabelIconLanguageSelect2"
        Me.LabelIconLanguageSelect2.Size = New System.Drawing.Size(167, 49)
        Me.LabelIconLanguageSelect2.TabIndex = 10
        Me.LabelIconLanguageSelect2.Text = "1403_Globe.png"
        Me.LabelIconLanguageSelect2.Visible = False
        '
        'LabelIconArrowDownBlue
        '
        Me.LabelIconArrowDownBlue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconArrowDownBlue.Image = CType(resources.GetObject("LabelIconArrowDownBlue.Image"), System.Drawing.Image)
        Me.LabelIconArrowDownBlue.Location = New System.Drawing.Point(246, 13)
        Me.LabelIconArrowDownBlue.Name = "LabelIconArrowDownBlue"
        Me.LabelIconArrowDownBlue.Size = New System.Drawing.Size(178, 60)
        Me.LabelIconArrowDownBlue.TabIndex = 9
        Me.LabelIconArrowDownBlue.Text = "Simple Arrow Down Blue 32 n g.gif"
        Me.LabelIconArrowDownBlue.Visible = False
        '
        'LabelIconUserBlue
        '
        Me.LabelIconUserBlue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconUserBlue.Image = CType(resources.GetObject("LabelIconUserBlue.Image"), System.Drawing.Image)
        Me.LabelIconUserBlue.Location = New System.Drawing.Point(246, 73)
        Me.LabelIconUserBlue.Name = "LabelIconUserBlue"
        Me.LabelIconUserBlue.Size = New System.Drawing.Size(144, 60)
        Me.LabelIconUserBlue.TabIndex = 8
        Me.LabelIconUserBlue.Text = "Generic User Blue 32 n g.gif"
        Me.LabelIconUserBlue.Visible = False
        '
        'LabelIconUkFlag
        '
        Me.LabelIconUkFlag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconUkFlag.Image = CType(resources.GetObject("LabelIconUkFlag.Image"), System.Drawing.Image)
        Me.LabelIconUkFlag.Location = New System.Drawing.Point(246, 133)
        Me.LabelIconUkFlag.Name = "LabelIconUkFlag"
        Me.LabelIconUkFlag.Size = New System.Drawing.Size(144, 60)
        Me.LabelIconUkFlag.TabIndex = 7
        Me.LabelIconUkFlag.Text = "United-Kingdom_flat_32.png"
        Me.LabelIconUkFlag.Visible = False
        '
        'LabelIconMonitor
        '
        Me.LabelIconMonitor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconMonitor.Image = CType(resources.GetObject("LabelIconMonitor.Image"), System.Drawing.Image)
        Me.LabelIconMonitor.Location = New System.Drawing.Point(132, 133)
        Me.LabelIconMonitor.Name = "LabelIconMonitor"
        Me.LabelIconMonitor.Size = New System.Drawing.Size(108, 60)
        Me.LabelIconMonitor.TabIndex = 6
        Me.LabelIconMonitor.Text = "Monitor 32 n g.gif"
        Me.LabelIconMonitor.Visible = False
        '
        'LabelIconExitDoor
        '
        Me.LabelIconExitDoor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconExitDoor.Image = CType(resources.GetObject("LabelIconExitDoor.Image"), System.Drawing.Image)
        Me.LabelIconExitDoor.Location = New System.Drawing.Point(8, 133)
        Me.LabelIconExitDoor.Name = "LabelIconExitDoor"
        Me.LabelIconExitDoor.Size = New System.Drawing.Size(108, 60)
        Me.LabelIconExitDoor.TabIndex = 5
        Me.LabelIconExitDoor.Text = "Exit Door 32 n g.gif"
        Me.LabelIconExitDoor.Visible = False
        '
        'LabelIconCheckmarkGreen
        '
        Me.LabelIconCheckmarkGreen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconCheckmarkGreen.Image = CType(resources.GetObject("LabelIconCheckmarkGreen.Image"), System.Drawing.Image)
        Me.LabelIconCheckmarkGreen.Location = New System.Drawing.Point(8, 82)
        Me.LabelIconCheckmarkGreen.Name = "LabelIconCheckmarkGreen"
        Me.LabelIconCheckmarkGreen.Size = New System.Drawing.Size(145, 43)
        Me.LabelIconCheckmarkGreen.TabIndex = 4
        Me.LabelIconCheckmarkGreen.Text = "Checkmark Green 32 n g.gif"
        Me.LabelIconCheckmarkGreen.Visible = False
        '
        'LabelIconLanguageSelect
        '
        Me.LabelIconLanguageSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconLanguageSelect.Image = CType(resources.GetObject("LabelIconLanguageSelect.Image"), System.Drawing.Image)
        Me.LabelIconLanguageSelect.Location = New System.Drawing.Point(8, 13)
        Me.LabelIconLanguageSelect.Name = "LabelIconLanguageSelect"
        Me.LabelIconLanguageSelect.Size = New System.Drawing.Size(167, 49)
        Me.LabelIconLanguageSelect.TabIndex = 3
        Me.LabelIconLanguageSelect.Text = "Web Globe - Properties 32 n g.gif"
        Me.LabelIconLanguageSelect.Visible = False
        '
        'LabelIconTranslationToolActive
        '
        Me.LabelIconTranslationToolActive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconTranslationToolActive.Image = CType(resources.GetObject("LabelIconTranslationToolActive.Image"), System.Drawing.Image)
        Me.LabelIconTranslationToolActive.Location = New System.Drawing.Point(433, 82)
        Me.LabelIconTranslationToolActive.Name = "LabelIconTranslationToolActive"
        Me.LabelIconTranslationToolActive.Size = New System.Drawing.Size(156, 69)
        Me.LabelIconTranslationToolActive.TabIndex = 2
        Me.LabelIconTranslationToolActive.Text = "Pencil Red 32 h g.gif"
        Me.LabelIconTranslationToolActive.Visible = False
        '
        'LabelIconTranslationTool
        '
        Me.LabelIconTranslationTool.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconTranslationTool.Image = CType(resources.GetObject("LabelIconTranslationTool.Image"), System.Drawing.Image)
        Me.LabelIconTranslationTool.Location = New System.Drawing.Point(433, 13)
        Me.LabelIconTranslationTool.Name = "LabelIconTranslationTool"
        Me.LabelIconTranslationTool.Size = New System.Drawing.Size(156, 69)
        Me.LabelIconTranslationTool.TabIndex = 1
        Me.LabelIconTranslationTool.Text = "Book - Edit 32 n g.gif"
        Me.LabelIconTranslationTool.Visible = False
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.LabelPictureAnimatedGlobe)
        Me.TabPage7.Controls.Add(Me.LabelPictureSheep)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage7.Size = New System.Drawing.Size(766, 252)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "pix"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'LabelPictureAnimatedGlobe
        '
        Me.LabelPictureAnimatedGlobe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPictureAnimatedGlobe.Image = CType(resources.GetObject("LabelPictureAnimatedGlobe.Image"), System.Drawing.Image)
        Me.LabelPictureAnimatedGlobe.Location = New System.Drawing.Point(469, 82)
        Me.LabelPictureAnimatedGlobe.Name = "LabelPictureAnimatedGlobe"
        Me.LabelPictureAnimatedGlobe.Size = New System.Drawing.Size(158, 101)
        Me.LabelPictureAnimatedGlobe.TabIndex = 3
        Me.LabelPictureAnimatedGlobe.Text = "animated-world-globe-image-0040.gif"
        Me.LabelPictureAnimatedGlobe.Visible = False
        '
        'LabelPictureSheep
        '
        Me.LabelPictureSheep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPictureSheep.Image = CType(resources.GetObject("LabelPictureSheep.Image"), System.Drawing.Image)
        Me.LabelPictureSheep.Location = New System.Drawing.Point(305, 82)
        Me.LabelPictureSheep.Name = "LabelPictureSheep"
        Me.LabelPictureSheep.Size = New System.Drawing.Size(158, 101)
        Me.LabelPictureSheep.TabIndex = 2
        Me.LabelPictureSheep.Text = "sheep.gif"
        Me.LabelPictureSheep.Visible = False
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.LabelIconPaste32)
        Me.TabPage8.Controls.Add(Me.LabelIconDelete32)
        Me.TabPage8.Controls.Add(Me.LabelIconEdit32)
        Me.TabPage8.Controls.Add(Me.LabelIconAdd32)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage8.Size = New System.Drawing.Size(766, 252)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "MenuIcons32"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'LabelIconPaste32
        '
        Me.LabelIconPaste32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconPaste32.Image = CType(resources.GetObject("LabelIconPaste32.Image"), System.Drawing.Image)
        Me.LabelIconPaste32.Location = New System.Drawing.Point(314, 96)
        Me.LabelIconPaste32.Name = "LabelIconPaste32"
        Me.LabelIconPaste32.Size = New System.Drawing.Size(138, 60)
        Me.LabelIconPaste32.TabIndex = 13
        Me.LabelIconPaste32.Text = "Clipboard - Down 32 n g.gif"
        Me.LabelIconPaste32.Visible = False
        '
        'LabelIconDelete32
        '
        Me.LabelIconDelete32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconDelete32.Image = CType(resources.GetObject("LabelIconDelete32.Image"), System.Drawing.Image)
        Me.LabelIconDelete32.Location = New System.Drawing.Point(152, 152)
        Me.LabelIconDelete32.Name = "LabelIconDelete32"
        Me.LabelIconDelete32.Size = New System.Drawing.Size(138, 60)
        Me.LabelIconDelete32.TabIndex = 12
        Me.LabelIconDelete32.Text = "Table - Delete 32 n g.gif"
        Me.LabelIconDelete32.Visible = False
        '
        'LabelIconEdit32
        '
        Me.LabelIconEdit32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconEdit32.Image = CType(resources.GetObject("LabelIconEdit32.Image"), System.Drawing.Image)
        Me.LabelIconEdit32.Location = New System.Drawing.Point(152, 83)
        Me.LabelIconEdit32.Name = "LabelIconEdit32"
        Me.LabelIconEdit32.Size = New System.Drawing.Size(138, 60)
        Me.LabelIconEdit32.TabIndex = 11
        Me.LabelIconEdit32.Text = "Table - Edit 32 n g.gif"
        Me.LabelIconEdit32.Visible = False
        '
        'LabelIconAdd32
        '
        Me.LabelIconAdd32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIconAdd32.Image = CType(resources.GetObject("LabelIconAdd32.Image"), System.Drawing.Image)
        Me.LabelIconAdd32.Location = New System.Drawing.Point(152, 13)
        Me.LabelIconAdd32.Name = "LabelIconAdd32"
        Me.LabelIconAdd32.Size = New System.Drawing.Size(138, 60)
        Me.LabelIconAdd32.TabIndex = 10
        Me.LabelIconAdd32.Text = "Table - Add 32 n g.gif"
        Me.LabelIconAdd32.Visible = False
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Label_circleRed)
        Me.TabPage9.Controls.Add(Me.Label_circleGreen)
        Me.TabPage9.Controls.Add(Me.LabelOptionsGear16)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage9.Size = New System.Drawing.Size(766, 252)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "icons16"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Label_circleRed
        '
        Me.Label_circleRed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_circleRed.Image = CType(resources.GetObject("Label_circleRed.Image"), System.Drawing.Image)
        Me.Label_circleRed.Location = New System.Drawing.Point(515, 86)
        Me.Label_circleRed.Name = "Label_circleRed"
        Me.Label_circleRed.Size = New System.Drawing.Size(138, 60)
        Me.Label_circleRed.TabIndex = 13
        Me.Label_circleRed.Text = "Circle Red 16 n i8.ico"
        Me.Label_circleRed.Visible = False
        '
        'Label_circleGreen
        '
        Me.Label_circleGreen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_circleGreen.Image = CType(resources.GetObject("Label_circleGreen.Image"), System.Drawing.Image)
        Me.Label_circleGreen.Location = New System.Drawing.Point(515, 21)
        Me.Label_circleGreen.Name = "Label_circleGreen"
        Me.Label_circleGreen.Size = New System.Drawing.Size(138, 60)
        Me.Label_circleGreen.TabIndex = 12
        Me.Label_circleGreen.Text = "Circle Green 16 n i8.ico"
        Me.Label_circleGreen.Visible = False
        '
        'LabelOptionsGear16
        '
        Me.LabelOptionsGear16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelOptionsGear16.Image = CType(resources.GetObject("LabelOptionsGear16.Image"), System.Drawing.Image)
        Me.LabelOptionsGear16.Location = New System.Drawing.Point(314, 86)
        Me.LabelOptionsGear16.Name = "LabelOptionsGear16"
        Me.LabelOptionsGear16.Size = New System.Drawing.Size(138, 60)
        Me.LabelOptionsGear16.TabIndex = 11
        Me.LabelOptionsGear16.Text = "Options Gear 16 n g.gif"
        Me.LabelOptionsGear16.Visible = False
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.LabelUpdateError)
        Me.TabPage10.Controls.Add(Me.LabelUpdateOk)
        Me.TabPage10.Controls.Add(Me.LabelUpdateNew)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage10.Size = New System.Drawing.Size(766, 252)
        Me.TabPage10.TabIndex = 10
        Me.TabPage10.Text = "update"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'LabelUpdateError
        '
        Me.LabelUpdateError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelUpdateError.Image = CType(resources.GetObject("LabelUpdateError.Image"), System.Drawing.Image)
        Me.LabelUpdateError.Location = New System.Drawing.Point(414, 73)
        Me.LabelUpdateError.Name = "LabelUpdateError"
        Me.LabelUpdateError.Size = New System.Drawing.Size(108, 68)
        Me.LabelUpdateError.TabIndex = 17
        Me.LabelUpdateError.Text = "updateERROR.ico"
        Me.LabelUpdateError.Visible = False
        '
        'LabelUpdateOk
        '
        Me.LabelUpdateOk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelUpdateOk.Image = CType(resources.GetObject("LabelUpdateOk.Image"), System.Drawing.Image)
        Me.LabelUpdateOk.Location = New System.Drawing.Point(559, 73)
        Me.LabelUpdateOk.Name = "LabelUpdateOk"
        Me.LabelUpdateOk.Size = New System.Drawing.Size(99, 68)
        Me.LabelUpdateOk.TabIndex = 16
        Me.LabelUpdateOk.Text = "updateOK.ico"
        Me.LabelUpdateOk.Visible = False
        '
        'LabelUpdateNew
        '
        Me.LabelUpdateNew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelUpdateNew.Image = CType(resources.GetObject("LabelUpdateNew.Image"), System.Drawing.Image)
        Me.LabelUpdateNew.Location = New System.Drawing.Point(252, 73)
        Me.LabelUpdateNew.Name = "LabelUpdateNew"
        Me.LabelUpdateNew.Size = New System.Drawing.Size(108, 68)
        Me.LabelUpdateNew.TabIndex = 15
        Me.LabelUpdateNew.Text = "updateNEW.ico"
        Me.LabelUpdateNew.Visible = False
        '
        'FormResources
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 278)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "FormResources"
        Me.Text = "FormResources"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList48 As System.Windows.Forms.ImageList
    Friend WithEvents LabelMemorySmall As System.Windows.Forms.Label
    Friend WithEvents LabelMemoryBig As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LabelLinklistBig As System.Windows.Forms.Label
    Friend WithEvents LabelLinklistSmall As System.Windows.Forms.Label
    Friend WithEvents LabelAlertlistBig As System.Windows.Forms.Label
    Friend WithEvents LabelAlertlistSmall As System.Windows.Forms.Label
    Friend WithEvents LabelConnectionBig As System.Windows.Forms.Label
    Friend WithEvents LabelConnectionSmall As System.Windows.Forms.Label
    Friend WithEvents LabelProgramSettingsBig As System.Windows.Forms.Label
    Friend WithEvents LabelProgramSettingsSmall As System.Windows.Forms.Label
    Friend WithEvents LabelReaderSettingsBig As System.Windows.Forms.Label
    Friend WithEvents LabelReaderSettingsSmall As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents LabelHome48 As System.Windows.Forms.Label
    Friend WithEvents LabelButtonUpload As System.Windows.Forms.Label
    Friend WithEvents LabelButtonDownload As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LabelMemorySmall_unwanted As System.Windows.Forms.Label
    Friend WithEvents LabelMemoryBig_unwanted As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents LabelMenuItemSave As System.Windows.Forms.Label
    Friend WithEvents LabelMenuItemLoad As System.Windows.Forms.Label
    Friend WithEvents LabelMenuFile As System.Windows.Forms.Label
    Friend WithEvents LabelButtonEraseList As System.Windows.Forms.Label
    Friend WithEvents LabelButtonSetClock As System.Windows.Forms.Label
    Friend WithEvents LabelSideMenuExpanded As System.Windows.Forms.Label
    Friend WithEvents LabelSideMenuCollapsed As System.Windows.Forms.Label
    Friend WithEvents LabelMenuItemExportExcel As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents LabelIconTranslationTool As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents LabelPictureSheep As System.Windows.Forms.Label
    Friend WithEvents LabelIconTranslationToolActive As System.Windows.Forms.Label
    Friend WithEvents LabelIconLanguageSelect As System.Windows.Forms.Label
    Friend WithEvents LabelIconCheckmarkGreen As System.Windows.Forms.Label
    Friend WithEvents LabelIconExitDoor As System.Windows.Forms.Label
    Friend WithEvents LabelPictureAnimatedGlobe As System.Windows.Forms.Label
    Friend WithEvents LabelIconMonitor As System.Windows.Forms.Label
    Friend WithEvents LabelIconUkFlag As System.Windows.Forms.Label
    Friend WithEvents LabelIconUserBlue As System.Windows.Forms.Label
    Friend WithEvents LabelIconArrowDownBlue As System.Windows.Forms.Label
    Friend WithEvents LabelMenuItemExport As System.Windows.Forms.Label
    Friend WithEvents LabelIconLanguageSelect2 As System.Windows.Forms.Label
    Friend WithEvents LabelMenuItemDownloadAll As System.Windows.Forms.Label
    Friend WithEvents LabelMenuItemDownloadGroups As System.Windows.Forms.Label
    Friend WithEvents LabelIconMonitor48 As System.Windows.Forms.Label
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents LabelIconAdd32 As System.Windows.Forms.Label
    Friend WithEvents LabelIconDelete32 As System.Windows.Forms.Label
    Friend WithEvents LabelIconEdit32 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents LabelOptionsGear16 As System.Windows.Forms.Label
    Friend WithEvents LabelTaskDataSmall As System.Windows.Forms.Label
    Friend WithEvents LabelMenuItemShowAllSettings As System.Windows.Forms.Label
    Friend WithEvents LabelTaskDefsSmall As System.Windows.Forms.Label
    Friend WithEvents LabelSelectionListsSmall As System.Windows.Forms.Label
    Friend WithEvents LabelTasksBig As System.Windows.Forms.Label
    Friend WithEvents LabelMenuItemExportExcel16 As System.Windows.Forms.Label
    Friend WithEvents LabelMenuItemFolder16 As System.Windows.Forms.Label
    Friend WithEvents LabelMenuItemExport16 As System.Windows.Forms.Label
    Friend WithEvents LabelMenuItemFile16 As System.Windows.Forms.Label
    Friend WithEvents LabelMenuItemExportRecordsNew As System.Windows.Forms.Label
    Friend WithEvents LabelMenuItemExportRecordsAppend As System.Windows.Forms.Label
    Friend WithEvents LabelIconPaste32 As System.Windows.Forms.Label
    Friend WithEvents LabelIconProgramUpdate As System.Windows.Forms.Label
    Friend WithEvents LabeliconProgramUpdateInterval As System.Windows.Forms.Label
    Friend WithEvents LabelIconProgramUpdateInterval2 As System.Windows.Forms.Label
    Friend WithEvents LabelIconProgramUpdate2 As System.Windows.Forms.Label
    Friend WithEvents LabelMenuItemUpdateNew16 As System.Windows.Forms.Label
    Friend WithEvents LabelStatusBarButtonBell16 As System.Windows.Forms.Label
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents LabelUpdateError As System.Windows.Forms.Label
    Friend WithEvents LabelUpdateOk As System.Windows.Forms.Label
    Friend WithEvents LabelUpdateNew As System.Windows.Forms.Label
    Friend WithEvents Label_menuItemDisplayFilter16 As System.Windows.Forms.Label
    Friend WithEvents Label_circleRed As System.Windows.Forms.Label
    Friend WithEvents Label_circleGreen As System.Windows.Forms.Label
    Friend WithEvents LabelIconHome24 As System.Windows.Forms.Label
End Class
