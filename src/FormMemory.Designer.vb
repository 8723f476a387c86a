<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMemory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMemory))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SplitContainerMemory = New System.Windows.Forms.SplitContainer()
        Me.ListViewMemoryGroupList = New System.Windows.Forms.ListView()
        Me.ColumnMemoryGroups = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuListviewMemoryGroups = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemDownloadAllGroups = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListViewMemoryGroup = New System.Windows.Forms.ListView()
        Me.ColumnHeaderSeqNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderTime = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderEID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderVID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderAlert = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderTagType = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderJdWeight = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderJdBarcode = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderJdBarcodeType = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListViewMemory = New System.Windows.Forms.ListView()
        Me.Label3DLine = New System.Windows.Forms.Label()
        Me.ToolStripMemory = New System.Windows.Forms.ToolStrip()
        Me.ButtonFileMenu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MenuItemLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItemFileSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemExportExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemExportMemoryToFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorExportToLinklist = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemExportRecordsToLinklist = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemExportRecordsToLinklistNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemExportRecordsToLinklistAppend = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButtonMemoryDownloadGroups = New System.Windows.Forms.ToolStripButton()
        Me.ButtonMemoryDownload = New System.Windows.Forms.ToolStripSplitButton()
        Me.MenuItemDownloadGroupList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemDownloadAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonMemoryClear = New System.Windows.Forms.ToolStripButton()
        Me.LabelTitle = New System.Windows.Forms.ToolStripLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemChangeDisplayOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSetDataExportOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList16_senselink = New System.Windows.Forms.ImageList(Me.components)
        Me.ColumnHeaderJdTemperature = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.UcSimpleStatusBarMemoryGroupList = New Selverix.ucSimpleStatusBar()
        Me.UcSimpleStatusBarMemoryGroup = New Selverix.ucSimpleStatusBar()
        Me.Panel1.SuspendLayout()
        Me.SplitContainerMemory.Panel1.SuspendLayout()
        Me.SplitContainerMemory.Panel2.SuspendLayout()
        Me.SplitContainerMemory.SuspendLayout()
        Me.ContextMenuListviewMemoryGroups.SuspendLayout()
        Me.ToolStripMemory.SuspendLayout()
        Me.ContextMenuOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.SplitContainerMemory)
        Me.Panel1.Controls.Add(Me.ListViewMemory)
        Me.Panel1.Controls.Add(Me.Label3DLine)
        Me.Panel1.Controls.Add(Me.ToolStripMemory)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(812, 363)
        Me.Panel1.TabIndex = 1
        '
        'SplitContainerMemory
        '
        Me.SplitContainerMemory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerMemory.Location = New System.Drawing.Point(0, 64)
        Me.SplitContainerMemory.Name = "SplitContainerMemory"
        '
        'SplitContainerMemory.Panel1
        '
        Me.SplitContainerMemory.Panel1.Controls.Add(Me.UcSimpleStatusBarMemoryGroupList)
        Me.SplitContainerMemory.Panel1.Controls.Add(Me.ListViewMemoryGroupList)
        '
        'SplitContainerMemory.Panel2
        '
        Me.SplitContainerMemory.Panel2.Controls.Add(Me.UcSimpleStatusBarMemoryGroup)
        Me.SplitContainerMemory.Panel2.Controls.Add(Me.ListViewMemoryGroup)
        Me.SplitContainerMemory.Size = New System.Drawing.Size(810, 297)
        Me.SplitContainerMemory.SplitterDistance = 197
        Me.SplitContainerMemory.TabIndex = 7
        Me.SplitContainerMemory.TabStop = False
        '
        'ListViewMemoryGroupList
        '
        Me.ListViewMemoryGroupList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewMemoryGroupList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnMemoryGroups})
        Me.ListViewMemoryGroupList.ContextMenuStrip = Me.ContextMenuListviewMemoryGroups
        Me.ListViewMemoryGroupList.FullRowSelect = True
        Me.ListViewMemoryGroupList.GridLines = True
        Me.ListViewMemoryGroupList.HideSelection = False
        Me.ListViewMemoryGroupList.Location = New System.Drawing.Point(0, 0)
        Me.ListViewMemoryGroupList.Name = "ListViewMemoryGroupList"
        Me.ListViewMemoryGroupList.ShowGroups = False
        Me.ListViewMemoryGroupList.Size = New System.Drawing.Size(127, 126)
        Me.ListViewMemoryGroupList.TabIndex = 4
        Me.ListViewMemoryGroupList.UseCompatibleStateImageBehavior = False
        Me.ListViewMemoryGroupList.View = System.Windows.Forms.View.Details
        '
        'ColumnMemoryGroups
        '
        Me.ColumnMemoryGroups.Text = "Groups in reader memory"
        Me.ColumnMemoryGroups.Width = 100
        '
        'ContextMenuListviewMemoryGroups
        '
        Me.ContextMenuListviewMemoryGroups.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ContextMenuListviewMemoryGroups.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemDownloadAllGroups})
        Me.ContextMenuListviewMemoryGroups.Name = "ContextMenuListviewMemoryGroups"
        Me.ContextMenuListviewMemoryGroups.Size = New System.Drawing.Size(187, 26)
        '
        'MenuItemDownloadAllGroups
        '
        Me.MenuItemDownloadAllGroups.Name = "MenuItemDownloadAllGroups"
        Me.MenuItemDownloadAllGroups.Size = New System.Drawing.Size(186, 22)
        Me.MenuItemDownloadAllGroups.Text = "Download All Groups"
        '
        'ListViewMemoryGroup
        '
        Me.ListViewMemoryGroup.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewMemoryGroup.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderSeqNo, Me.ColumnHeaderDate, Me.ColumnHeaderTime, Me.ColumnHeaderEID, Me.ColumnHeaderVID, Me.ColumnHeaderAlert, Me.ColumnHeaderTagType, Me.ColumnHeaderJdWeight, Me.ColumnHeaderJdBarcode, Me.ColumnHeaderJdBarcodeType, Me.ColumnHeaderJdTemperature})
        Me.ListViewMemoryGroup.FullRowSelect = True
        Me.ListViewMemoryGroup.GridLines = True
        Me.ListViewMemoryGroup.Location = New System.Drawing.Point(0, 0)
        Me.ListViewMemoryGroup.Name = "ListViewMemoryGroup"
        Me.ListViewMemoryGroup.Size = New System.Drawing.Size(574, 164)
        Me.ListViewMemoryGroup.TabIndex = 0
        Me.ListViewMemoryGroup.UseCompatibleStateImageBehavior = False
        Me.ListViewMemoryGroup.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderSeqNo
        '
        Me.ColumnHeaderSeqNo.Text = ""
        Me.ColumnHeaderSeqNo.Width = 40
        '
        'ColumnHeaderDate
        '
        Me.ColumnHeaderDate.Text = "Date"
        Me.ColumnHeaderDate.Width = 80
        '
        'ColumnHeaderTime
        '
        Me.ColumnHeaderTime.Text = "Time"
        Me.ColumnHeaderTime.Width = 70
        '
        'ColumnHeaderEID
        '
        Me.ColumnHeaderEID.Text = "EID"
        Me.ColumnHeaderEID.Width = 120
        '
        'ColumnHeaderVID
        '
        Me.ColumnHeaderVID.Text = "VID"
        Me.ColumnHeaderVID.Width = 100
        '
        'ColumnHeaderAlert
        '
        Me.ColumnHeaderAlert.Text = "Alert"
        Me.ColumnHeaderAlert.Width = 100
        '
        'ColumnHeaderTagType
        '
        Me.ColumnHeaderTagType.Text = "Tagtype"
        Me.ColumnHeaderTagType.Width = 100
        '
        'ColumnHeaderJdWeight
        '
        Me.ColumnHeaderJdWeight.Text = "Weight"
        Me.ColumnHeaderJdWeight.Width = 100
        '
        'ColumnHeaderJdBarcode
        '
        Me.ColumnHeaderJdBarcode.Text = "Barcode"
        Me.ColumnHeaderJdBarcode.Width = 100
        '
        'ColumnHeaderJdBarcodeType
        '
        Me.ColumnHeaderJdBarcodeType.Text = "Bc Type"
        Me.ColumnHeaderJdBarcodeType.Width = 100
        '
        'ListViewMemory
        '
        Me.ListViewMemory.GridLines = True
        Me.ListViewMemory.Location = New System.Drawing.Point(17, 128)
        Me.ListViewMemory.Name = "ListViewMemory"
        Me.ListViewMemory.Size = New System.Drawing.Size(100, 100)
        Me.ListViewMemory.TabIndex = 6
        Me.ListViewMemory.UseCompatibleStateImageBehavior = False
        Me.ListViewMemory.View = System.Windows.Forms.View.Details
        Me.ListViewMemory.Visible = False
        '
        'Label3DLine
        '
        Me.Label3DLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3DLine.Location = New System.Drawing.Point(0, 62)
        Me.Label3DLine.Name = "Label3DLine"
        Me.Label3DLine.Size = New System.Drawing.Size(810, 2)
        Me.Label3DLine.TabIndex = 22
        '
        'ToolStripMemory
        '
        Me.ToolStripMemory.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStripMemory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonFileMenu, Me.ToolStripSeparator3, Me.ButtonMemoryDownloadGroups, Me.ButtonMemoryDownload, Me.ButtonMemoryClear, Me.LabelTitle})
        Me.ToolStripMemory.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripMemory.Name = "ToolStripMemory"
        Me.ToolStripMemory.Size = New System.Drawing.Size(810, 62)
        Me.ToolStripMemory.TabIndex = 5
        Me.ToolStripMemory.Text = "ToolStrip1"
        '
        'ButtonFileMenu
        '
        Me.ButtonFileMenu.AutoToolTip = False
        Me.ButtonFileMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonFileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemLoad, Me.MenuItemSave, Me.menuItemFileSeparator1, Me.MenuItemExportExcel, Me.MenuItemExportMemoryToFile, Me.MenuSeparatorExportToLinklist, Me.MenuItemExportRecordsToLinklist})
        Me.ButtonFileMenu.Image = CType(resources.GetObject("ButtonFileMenu.Image"), System.Drawing.Image)
        Me.ButtonFileMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonFileMenu.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonFileMenu.Name = "ButtonFileMenu"
        Me.ButtonFileMenu.Size = New System.Drawing.Size(61, 52)
        Me.ButtonFileMenu.Text = "File"
        '
        'MenuItemLoad
        '
        Me.MenuItemLoad.Name = "MenuItemLoad"
        Me.MenuItemLoad.Size = New System.Drawing.Size(286, 22)
        Me.MenuItemLoad.Text = "Load from file..."
        Me.MenuItemLoad.Visible = False
        '
        'MenuItemSave
        '
        Me.MenuItemSave.Name = "MenuItemSave"
        Me.MenuItemSave.Size = New System.Drawing.Size(286, 22)
        Me.MenuItemSave.Text = "Save selected group to file..."
        Me.MenuItemSave.Visible = False
        '
        'menuItemFileSeparator1
        '
        Me.menuItemFileSeparator1.Name = "menuItemFileSeparator1"
        Me.menuItemFileSeparator1.Size = New System.Drawing.Size(283, 6)
        Me.menuItemFileSeparator1.Visible = False
        '
        'MenuItemExportExcel
        '
        Me.MenuItemExportExcel.Name = "MenuItemExportExcel"
        Me.MenuItemExportExcel.Size = New System.Drawing.Size(286, 22)
        Me.MenuItemExportExcel.Text = "Export selected groups to Excel"
        '
        'MenuItemExportMemoryToFile
        '
        Me.MenuItemExportMemoryToFile.Name = "MenuItemExportMemoryToFile"
        Me.MenuItemExportMemoryToFile.Size = New System.Drawing.Size(286, 22)
        Me.MenuItemExportMemoryToFile.Text = "Export selected groups to file"
        '
        'MenuSeparatorExportToLinklist
        '
        Me.MenuSeparatorExportToLinklist.Name = "MenuSeparatorExportToLinklist"
        Me.MenuSeparatorExportToLinklist.Size = New System.Drawing.Size(283, 6)
        Me.MenuSeparatorExportToLinklist.Visible = False
        '
        'MenuItemExportRecordsToLinklist
        '
        Me.MenuItemExportRecordsToLinklist.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemExportRecordsToLinklistNew, Me.MenuItemExportRecordsToLinklistAppend})
        Me.MenuItemExportRecordsToLinklist.Enabled = False
        Me.MenuItemExportRecordsToLinklist.Name = "MenuItemExportRecordsToLinklist"
        Me.MenuItemExportRecordsToLinklist.Size = New System.Drawing.Size(286, 22)
        Me.MenuItemExportRecordsToLinklist.Text = "Export selected records as tags to linklist"
        Me.MenuItemExportRecordsToLinklist.Visible = False
        '
        'MenuItemExportRecordsToLinklistNew
        '
        Me.MenuItemExportRecordsToLinklistNew.Name = "MenuItemExportRecordsToLinklistNew"
        Me.MenuItemExportRecordsToLinklistNew.Size = New System.Drawing.Size(208, 22)
        Me.MenuItemExportRecordsToLinklistNew.Text = "Create new linklist"
        '
        'MenuItemExportRecordsToLinklistAppend
        '
        Me.MenuItemExportRecordsToLinklistAppend.Name = "MenuItemExportRecordsToLinklistAppend"
        Me.MenuItemExportRecordsToLinklistAppend.Size = New System.Drawing.Size(208, 22)
        Me.MenuItemExportRecordsToLinklistAppend.Text = "Append to current linklist"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 62)
        '
        'ButtonMemoryDownloadGroups
        '
        Me.ButtonMemoryDownloadGroups.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonMemoryDownloadGroups.Image = CType(resources.GetObject("ButtonMemoryDownloadGroups.Image"), System.Drawing.Image)
        Me.ButtonMemoryDownloadGroups.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonMemoryDownloadGroups.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonMemoryDownloadGroups.Name = "ButtonMemoryDownloadGroups"
        Me.ButtonMemoryDownloadGroups.Size = New System.Drawing.Size(52, 52)
        Me.ButtonMemoryDownloadGroups.Text = "Download"
        Me.ButtonMemoryDownloadGroups.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonMemoryDownloadGroups.ToolTipText = "Download recorded data from reader"
        '
        'ButtonMemoryDownload
        '
        Me.ButtonMemoryDownload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonMemoryDownload.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemDownloadGroupList, Me.MenuItemDownloadAll})
        Me.ButtonMemoryDownload.Image = CType(resources.GetObject("ButtonMemoryDownload.Image"), System.Drawing.Image)
        Me.ButtonMemoryDownload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonMemoryDownload.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonMemoryDownload.Name = "ButtonMemoryDownload"
        Me.ButtonMemoryDownload.Size = New System.Drawing.Size(64, 52)
        Me.ButtonMemoryDownload.Text = "Download"
        Me.ButtonMemoryDownload.ToolTipText = "Download recorded data from reader"
        '
        'MenuItemDownloadGroupList
        '
        Me.MenuItemDownloadGroupList.Name = "MenuItemDownloadGroupList"
        Me.MenuItemDownloadGroupList.Size = New System.Drawing.Size(186, 22)
        Me.MenuItemDownloadGroupList.Text = "Download groups list"
        Me.MenuItemDownloadGroupList.ToolTipText = "Download the names of the groups stored in the reader"
        '
        'MenuItemDownloadAll
        '
        Me.MenuItemDownloadAll.Name = "MenuItemDownloadAll"
        Me.MenuItemDownloadAll.Size = New System.Drawing.Size(186, 22)
        Me.MenuItemDownloadAll.Text = "Download all groups"
        Me.MenuItemDownloadAll.ToolTipText = "Download all recorded data from all groups stored in the reader"
        '
        'ButtonMemoryClear
        '
        Me.ButtonMemoryClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonMemoryClear.Image = CType(resources.GetObject("ButtonMemoryClear.Image"), System.Drawing.Image)
        Me.ButtonMemoryClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonMemoryClear.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonMemoryClear.Name = "ButtonMemoryClear"
        Me.ButtonMemoryClear.Size = New System.Drawing.Size(52, 52)
        Me.ButtonMemoryClear.Text = "Clear"
        Me.ButtonMemoryClear.ToolTipText = "Clear recorded data in reader"
        '
        'LabelTitle
        '
        Me.LabelTitle.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LabelTitle.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(266, 62)
        Me.LabelTitle.Text = "Recorded Data"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelTitle.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ContextMenuOptions
        '
        Me.ContextMenuOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemChangeDisplayOptions, Me.MenuItemSetDataExportOptions})
        Me.ContextMenuOptions.Name = "ContextMenuOptions"
        Me.ContextMenuOptions.Size = New System.Drawing.Size(209, 48)
        '
        'MenuItemChangeDisplayOptions
        '
        Me.MenuItemChangeDisplayOptions.Name = "MenuItemChangeDisplayOptions"
        Me.MenuItemChangeDisplayOptions.Size = New System.Drawing.Size(208, 22)
        Me.MenuItemChangeDisplayOptions.Text = "Change DisplayOptions..."
        '
        'MenuItemSetDataExportOptions
        '
        Me.MenuItemSetDataExportOptions.Name = "MenuItemSetDataExportOptions"
        Me.MenuItemSetDataExportOptions.Size = New System.Drawing.Size(208, 22)
        Me.MenuItemSetDataExportOptions.Text = "Set Data Export Options..."
        '
        'ImageList16_senselink
        '
        Me.ImageList16_senselink.ImageStream = CType(resources.GetObject("ImageList16_senselink.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList16_senselink.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList16_senselink.Images.SetKeyName(0, "Records_2_16.png")
        '
        'ColumnHeaderJdTemperature
        '
        Me.ColumnHeaderJdTemperature.Text = "Temp."
        Me.ColumnHeaderJdTemperature.Width = 100
        '
        'UcSimpleStatusBarMemoryGroupList
        '
        Me.UcSimpleStatusBarMemoryGroupList.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UcSimpleStatusBarMemoryGroupList.Location = New System.Drawing.Point(0, 278)
        Me.UcSimpleStatusBarMemoryGroupList.Margin = New System.Windows.Forms.Padding(0)
        Me.UcSimpleStatusBarMemoryGroupList.MenuButton = False
        Me.UcSimpleStatusBarMemoryGroupList.Name = "UcSimpleStatusBarMemoryGroupList"
        Me.UcSimpleStatusBarMemoryGroupList.Size = New System.Drawing.Size(197, 19)
        Me.UcSimpleStatusBarMemoryGroupList.TabIndex = 5
        '
        'UcSimpleStatusBarMemoryGroup
        '
        Me.UcSimpleStatusBarMemoryGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UcSimpleStatusBarMemoryGroup.Location = New System.Drawing.Point(0, 278)
        Me.UcSimpleStatusBarMemoryGroup.Margin = New System.Windows.Forms.Padding(0)
        Me.UcSimpleStatusBarMemoryGroup.MenuButton = True
        Me.UcSimpleStatusBarMemoryGroup.Name = "UcSimpleStatusBarMemoryGroup"
        Me.UcSimpleStatusBarMemoryGroup.Size = New System.Drawing.Size(609, 19)
        Me.UcSimpleStatusBarMemoryGroup.TabIndex = 6
        '
        'FormMemory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(812, 363)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "FormMemory"
        Me.Text = "FormMemory"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainerMemory.Panel1.ResumeLayout(False)
        Me.SplitContainerMemory.Panel2.ResumeLayout(False)
        Me.SplitContainerMemory.ResumeLayout(False)
        Me.ContextMenuListviewMemoryGroups.ResumeLayout(False)
        Me.ToolStripMemory.ResumeLayout(False)
        Me.ToolStripMemory.PerformLayout()
        Me.ContextMenuOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainerMemory As System.Windows.Forms.SplitContainer
    Friend WithEvents ListViewMemoryGroupList As System.Windows.Forms.ListView
    Friend WithEvents ColumnMemoryGroups As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListViewMemoryGroup As System.Windows.Forms.ListView
    Friend WithEvents ListViewMemory As System.Windows.Forms.ListView
    Friend WithEvents ToolStripMemory As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonMemoryDownloadGroups As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonMemoryClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelTitle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label3DLine As System.Windows.Forms.Label
    Friend WithEvents ContextMenuListviewMemoryGroups As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemDownloadAllGroups As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonFileMenu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuItemLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemExportExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItemFileSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColumnHeaderSeqNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColumnHeaderDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderEID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderVID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderAlert As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItemExportMemoryToFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonMemoryDownload As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents MenuItemDownloadGroupList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemDownloadAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeaderTagType As System.Windows.Forms.ColumnHeader
    Friend WithEvents UcSimpleStatusBarMemoryGroupList As Selverix.ucSimpleStatusBar
    Friend WithEvents UcSimpleStatusBarMemoryGroup As Selverix.ucSimpleStatusBar
    Friend WithEvents ContextMenuOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemChangeDisplayOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSetDataExportOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemExportRecordsToLinklist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemExportRecordsToLinklistNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemExportRecordsToLinklistAppend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparatorExportToLinklist As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColumnHeaderJdWeight As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderJdBarcode As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderJdBarcodeType As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList16_senselink As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeaderJdTemperature As System.Windows.Forms.ColumnHeader
End Class
