<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLinkList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormLinkList))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox_filter = New System.Windows.Forms.GroupBox()
        Me.Button_closeFilter = New System.Windows.Forms.Button()
        Me.GroupBox_filterVID = New System.Windows.Forms.GroupBox()
        Me.TextBox_filterVID = New System.Windows.Forms.TextBox()
        Me.GroupBox_filterAlert = New System.Windows.Forms.GroupBox()
        Me.TextBox_filterAlert = New System.Windows.Forms.TextBox()
        Me.GroupBox_filterEID = New System.Windows.Forms.GroupBox()
        Me.TextBox_filterEID = New System.Windows.Forms.TextBox()
        Me.ContextMenuListViewLinkList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuLinkAddNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinkEditSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinkDeleteSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLinkPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3DLine = New System.Windows.Forms.Label()
        Me.ListViewLinkList = New System.Windows.Forms.ListView()
        Me.ColumnHeaderSeqNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderLinkListEID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderLinkListVID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderLinkListAlert = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStripLinklist = New System.Windows.Forms.ToolStrip()
        Me.ButtonLinkListFileMenu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MenuItemLinkListLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemLinkListSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemExportLinklistToFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemImportTagsFromFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButtonLinkListDownload = New System.Windows.Forms.ToolStripButton()
        Me.ButtonLinkListUpload = New System.Windows.Forms.ToolStripButton()
        Me.ButtonLinkListClear = New System.Windows.Forms.ToolStripButton()
        Me.LabelTitle = New System.Windows.Forms.ToolStripLabel()
        Me.ContextMenuOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemChangeDisplayOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSetLinklistExportOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_displayFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.MenuItemSetDataExportOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemConfigureColumns = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCreateVidsFromEids = New System.Windows.Forms.ToolStripMenuItem()
        Me.UcSimpleStatusBar1 = New Selverix.ucSimpleStatusBar()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel1.SuspendLayout()
        Me.GroupBox_filter.SuspendLayout()
        Me.GroupBox_filterVID.SuspendLayout()
        Me.GroupBox_filterAlert.SuspendLayout()
        Me.GroupBox_filterEID.SuspendLayout()
        Me.ContextMenuListViewLinkList.SuspendLayout()
        Me.ToolStripLinklist.SuspendLayout()
        Me.ContextMenuOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox_filter)
        Me.Panel1.Controls.Add(Me.UcSimpleStatusBar1)
        Me.Panel1.Controls.Add(Me.Label3DLine)
        Me.Panel1.Controls.Add(Me.ListViewLinkList)
        Me.Panel1.Controls.Add(Me.ToolStripLinklist)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1144, 416)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox_filter
        '
        Me.GroupBox_filter.Controls.Add(Me.Button_closeFilter)
        Me.GroupBox_filter.Controls.Add(Me.GroupBox_filterVID)
        Me.GroupBox_filter.Controls.Add(Me.GroupBox_filterAlert)
        Me.GroupBox_filter.Controls.Add(Me.GroupBox_filterEID)
        Me.GroupBox_filter.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox_filter.Location = New System.Drawing.Point(964, 64)
        Me.GroupBox_filter.Name = "GroupBox_filter"
        Me.GroupBox_filter.Size = New System.Drawing.Size(178, 325)
        Me.GroupBox_filter.TabIndex = 25
        Me.GroupBox_filter.TabStop = False
        Me.GroupBox_filter.Text = "Display filter"
        Me.GroupBox_filter.Visible = False
        '
        'Button_closeFilter
        '
        Me.Button_closeFilter.AutoSize = True
        Me.Button_closeFilter.FlatAppearance.BorderSize = 0
        Me.Button_closeFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_closeFilter.Font = New System.Drawing.Font("Marlett", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Button_closeFilter.Location = New System.Drawing.Point(147, 14)
        Me.Button_closeFilter.Name = "Button_closeFilter"
        Me.Button_closeFilter.Size = New System.Drawing.Size(32, 24)
        Me.Button_closeFilter.TabIndex = 4
        Me.Button_closeFilter.TabStop = False
        Me.Button_closeFilter.Text = "r"
        Me.Button_closeFilter.UseVisualStyleBackColor = True
        '
        'GroupBox_filterVID
        '
        Me.GroupBox_filterVID.Controls.Add(Me.TextBox_filterVID)
        Me.GroupBox_filterVID.Location = New System.Drawing.Point(12, 103)
        Me.GroupBox_filterVID.Name = "GroupBox_filterVID"
        Me.GroupBox_filterVID.Size = New System.Drawing.Size(152, 59)
        Me.GroupBox_filterVID.TabIndex = 1
        Me.GroupBox_filterVID.TabStop = False
        Me.GroupBox_filterVID.Text = "VID"
        '
        'TextBox_filterVID
        '
        Me.TextBox_filterVID.Location = New System.Drawing.Point(6, 21)
        Me.TextBox_filterVID.Name = "TextBox_filterVID"
        Me.TextBox_filterVID.Size = New System.Drawing.Size(138, 22)
        Me.TextBox_filterVID.TabIndex = 0
        '
        'GroupBox_filterAlert
        '
        Me.GroupBox_filterAlert.Controls.Add(Me.TextBox_filterAlert)
        Me.GroupBox_filterAlert.Location = New System.Drawing.Point(12, 168)
        Me.GroupBox_filterAlert.Name = "GroupBox_filterAlert"
        Me.GroupBox_filterAlert.Size = New System.Drawing.Size(152, 59)
        Me.GroupBox_filterAlert.TabIndex = 2
        Me.GroupBox_filterAlert.TabStop = False
        Me.GroupBox_filterAlert.Text = "Alert"
        '
        'TextBox_filterAlert
        '
        Me.TextBox_filterAlert.Location = New System.Drawing.Point(6, 21)
        Me.TextBox_filterAlert.Name = "TextBox_filterAlert"
        Me.TextBox_filterAlert.Size = New System.Drawing.Size(138, 22)
        Me.TextBox_filterAlert.TabIndex = 0
        '
        'GroupBox_filterEID
        '
        Me.GroupBox_filterEID.Controls.Add(Me.TextBox_filterEID)
        Me.GroupBox_filterEID.Location = New System.Drawing.Point(12, 38)
        Me.GroupBox_filterEID.Name = "GroupBox_filterEID"
        Me.GroupBox_filterEID.Size = New System.Drawing.Size(152, 59)
        Me.GroupBox_filterEID.TabIndex = 0
        Me.GroupBox_filterEID.TabStop = False
        Me.GroupBox_filterEID.Text = "EID"
        '
        'TextBox_filterEID
        '
        Me.TextBox_filterEID.Location = New System.Drawing.Point(6, 21)
        Me.TextBox_filterEID.Name = "TextBox_filterEID"
        Me.TextBox_filterEID.Size = New System.Drawing.Size(138, 22)
        Me.TextBox_filterEID.TabIndex = 0
        '
        'ContextMenuListViewLinkList
        '
        Me.ContextMenuListViewLinkList.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenuListViewLinkList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLinkAddNew, Me.mnuLinkEditSelected, Me.mnuLinkDeleteSelected, Me.ToolStripSeparator3, Me.mnuLinkPaste, Me.ToolStripSeparator4, Me.mnuCreateVidsFromEids})
        Me.ContextMenuListViewLinkList.Name = "ContextMenuListViewAlertList"
        Me.ContextMenuListViewLinkList.Size = New System.Drawing.Size(315, 164)
        '
        'mnuLinkAddNew
        '
        Me.mnuLinkAddNew.Name = "mnuLinkAddNew"
        Me.mnuLinkAddNew.ShortcutKeyDisplayString = ""
        Me.mnuLinkAddNew.ShortcutKeys = System.Windows.Forms.Keys.Insert
        Me.mnuLinkAddNew.Size = New System.Drawing.Size(314, 24)
        Me.mnuLinkAddNew.Text = "Add new tag..."
        '
        'mnuLinkEditSelected
        '
        Me.mnuLinkEditSelected.Name = "mnuLinkEditSelected"
        Me.mnuLinkEditSelected.ShortcutKeyDisplayString = "Enter"
        Me.mnuLinkEditSelected.Size = New System.Drawing.Size(314, 24)
        Me.mnuLinkEditSelected.Text = "Edit selected tag..."
        '
        'mnuLinkDeleteSelected
        '
        Me.mnuLinkDeleteSelected.Name = "mnuLinkDeleteSelected"
        Me.mnuLinkDeleteSelected.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.mnuLinkDeleteSelected.Size = New System.Drawing.Size(314, 24)
        Me.mnuLinkDeleteSelected.Text = "Delete selected links"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(311, 6)
        '
        'mnuLinkPaste
        '
        Me.mnuLinkPaste.Name = "mnuLinkPaste"
        Me.mnuLinkPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuLinkPaste.Size = New System.Drawing.Size(314, 24)
        Me.mnuLinkPaste.Text = "Insert tags from clipboard..."
        '
        'Label3DLine
        '
        Me.Label3DLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3DLine.Location = New System.Drawing.Point(0, 62)
        Me.Label3DLine.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3DLine.Name = "Label3DLine"
        Me.Label3DLine.Size = New System.Drawing.Size(1142, 2)
        Me.Label3DLine.TabIndex = 22
        '
        'ListViewLinkList
        '
        Me.ListViewLinkList.AllowColumnReorder = True
        Me.ListViewLinkList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewLinkList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderSeqNo, Me.ColumnHeaderLinkListEID, Me.ColumnHeaderLinkListVID, Me.ColumnHeaderLinkListAlert})
        Me.ListViewLinkList.ContextMenuStrip = Me.ContextMenuListViewLinkList
        Me.ListViewLinkList.FullRowSelect = True
        Me.ListViewLinkList.GridLines = True
        Me.ListViewLinkList.HideSelection = False
        Me.ListViewLinkList.Location = New System.Drawing.Point(20, 192)
        Me.ListViewLinkList.Margin = New System.Windows.Forms.Padding(4)
        Me.ListViewLinkList.Name = "ListViewLinkList"
        Me.ListViewLinkList.Size = New System.Drawing.Size(397, 123)
        Me.ListViewLinkList.TabIndex = 9
        Me.ListViewLinkList.UseCompatibleStateImageBehavior = False
        Me.ListViewLinkList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderSeqNo
        '
        Me.ColumnHeaderSeqNo.Text = ""
        '
        'ColumnHeaderLinkListEID
        '
        Me.ColumnHeaderLinkListEID.Tag = "8"
        Me.ColumnHeaderLinkListEID.Text = "EID"
        '
        'ColumnHeaderLinkListVID
        '
        Me.ColumnHeaderLinkListVID.Text = "VID"
        '
        'ColumnHeaderLinkListAlert
        '
        Me.ColumnHeaderLinkListAlert.Tag = "10"
        Me.ColumnHeaderLinkListAlert.Text = "Alert number"
        '
        'ToolStripLinklist
        '
        Me.ToolStripLinklist.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStripLinklist.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonLinkListFileMenu, Me.ToolStripSeparator2, Me.ButtonLinkListDownload, Me.ButtonLinkListUpload, Me.ButtonLinkListClear, Me.LabelTitle})
        Me.ToolStripLinklist.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripLinklist.Name = "ToolStripLinklist"
        Me.ToolStripLinklist.Size = New System.Drawing.Size(1142, 62)
        Me.ToolStripLinklist.TabIndex = 8
        Me.ToolStripLinklist.Text = "ToolStrip1"
        '
        'ButtonLinkListFileMenu
        '
        Me.ButtonLinkListFileMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonLinkListFileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemLinkListLoad, Me.MenuItemLinkListSave, Me.ToolStripSeparator1, Me.MenuItemExportLinklistToFile, Me.MenuItemImportTagsFromFile})
        Me.ButtonLinkListFileMenu.Image = CType(resources.GetObject("ButtonLinkListFileMenu.Image"), System.Drawing.Image)
        Me.ButtonLinkListFileMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonLinkListFileMenu.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonLinkListFileMenu.Name = "ButtonLinkListFileMenu"
        Me.ButtonLinkListFileMenu.Size = New System.Drawing.Size(62, 52)
        Me.ButtonLinkListFileMenu.Tag = "1"
        Me.ButtonLinkListFileMenu.Text = "File"
        '
        'MenuItemLinkListLoad
        '
        Me.MenuItemLinkListLoad.Name = "MenuItemLinkListLoad"
        Me.MenuItemLinkListLoad.Size = New System.Drawing.Size(241, 26)
        Me.MenuItemLinkListLoad.Tag = "2"
        Me.MenuItemLinkListLoad.Text = "Load linklist from file..."
        '
        'MenuItemLinkListSave
        '
        Me.MenuItemLinkListSave.Name = "MenuItemLinkListSave"
        Me.MenuItemLinkListSave.Size = New System.Drawing.Size(241, 26)
        Me.MenuItemLinkListSave.Tag = "3"
        Me.MenuItemLinkListSave.Text = "Save linklist to file..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(238, 6)
        '
        'MenuItemExportLinklistToFile
        '
        Me.MenuItemExportLinklistToFile.Name = "MenuItemExportLinklistToFile"
        Me.MenuItemExportLinklistToFile.Size = New System.Drawing.Size(241, 26)
        Me.MenuItemExportLinklistToFile.Text = "Export linklist to file..."
        '
        'MenuItemImportTagsFromFile
        '
        Me.MenuItemImportTagsFromFile.Name = "MenuItemImportTagsFromFile"
        Me.MenuItemImportTagsFromFile.Size = New System.Drawing.Size(241, 26)
        Me.MenuItemImportTagsFromFile.Text = "Import from file..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 62)
        '
        'ButtonLinkListDownload
        '
        Me.ButtonLinkListDownload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonLinkListDownload.Enabled = False
        Me.ButtonLinkListDownload.Image = CType(resources.GetObject("ButtonLinkListDownload.Image"), System.Drawing.Image)
        Me.ButtonLinkListDownload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonLinkListDownload.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonLinkListDownload.Name = "ButtonLinkListDownload"
        Me.ButtonLinkListDownload.Size = New System.Drawing.Size(52, 52)
        Me.ButtonLinkListDownload.Tag = "4"
        Me.ButtonLinkListDownload.Text = "Download"
        Me.ButtonLinkListDownload.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ButtonLinkListUpload
        '
        Me.ButtonLinkListUpload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonLinkListUpload.Enabled = False
        Me.ButtonLinkListUpload.Image = CType(resources.GetObject("ButtonLinkListUpload.Image"), System.Drawing.Image)
        Me.ButtonLinkListUpload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonLinkListUpload.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonLinkListUpload.Name = "ButtonLinkListUpload"
        Me.ButtonLinkListUpload.Size = New System.Drawing.Size(52, 52)
        Me.ButtonLinkListUpload.Tag = "5"
        Me.ButtonLinkListUpload.Text = "Upload"
        '
        'ButtonLinkListClear
        '
        Me.ButtonLinkListClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonLinkListClear.Enabled = False
        Me.ButtonLinkListClear.Image = CType(resources.GetObject("ButtonLinkListClear.Image"), System.Drawing.Image)
        Me.ButtonLinkListClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonLinkListClear.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonLinkListClear.Name = "ButtonLinkListClear"
        Me.ButtonLinkListClear.Size = New System.Drawing.Size(52, 52)
        Me.ButtonLinkListClear.Tag = "6"
        Me.ButtonLinkListClear.Text = "Clear"
        '
        'LabelTitle
        '
        Me.LabelTitle.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LabelTitle.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(165, 62)
        Me.LabelTitle.Tag = "7"
        Me.LabelTitle.Text = "Linklist"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ContextMenuOptions
        '
        Me.ContextMenuOptions.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemChangeDisplayOptions, Me.MenuItemSetLinklistExportOptions, Me.MenuItem_displayFilter})
        Me.ContextMenuOptions.Name = "ContextMenuOptions"
        Me.ContextMenuOptions.Size = New System.Drawing.Size(261, 76)
        '
        'MenuItemChangeDisplayOptions
        '
        Me.MenuItemChangeDisplayOptions.Name = "MenuItemChangeDisplayOptions"
        Me.MenuItemChangeDisplayOptions.Size = New System.Drawing.Size(260, 24)
        Me.MenuItemChangeDisplayOptions.Text = "Change DisplayOptions..."
        '
        'MenuItemSetLinklistExportOptions
        '
        Me.MenuItemSetLinklistExportOptions.Name = "MenuItemSetLinklistExportOptions"
        Me.MenuItemSetLinklistExportOptions.Size = New System.Drawing.Size(260, 24)
        Me.MenuItemSetLinklistExportOptions.Text = "Set Linklist Export Options..."
        '
        'MenuItem_displayFilter
        '
        Me.MenuItem_displayFilter.CheckOnClick = True
        Me.MenuItem_displayFilter.Name = "MenuItem_displayFilter"
        Me.MenuItem_displayFilter.Size = New System.Drawing.Size(260, 24)
        Me.MenuItem_displayFilter.Text = "Show Display Filter"
        '
        'TimerUpdate
        '
        Me.TimerUpdate.Interval = 30
        '
        'MenuItemSetDataExportOptions
        '
        Me.MenuItemSetDataExportOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemConfigureColumns})
        Me.MenuItemSetDataExportOptions.Name = "MenuItemSetDataExportOptions"
        Me.MenuItemSetDataExportOptions.Size = New System.Drawing.Size(212, 22)
        Me.MenuItemSetDataExportOptions.Text = "Set Data Export Options..."
        Me.MenuItemSetDataExportOptions.Visible = False
        '
        'MenuItemConfigureColumns
        '
        Me.MenuItemConfigureColumns.Name = "MenuItemConfigureColumns"
        Me.MenuItemConfigureColumns.Size = New System.Drawing.Size(227, 26)
        Me.MenuItemConfigureColumns.Text = "Configure Columns..."
        Me.MenuItemConfigureColumns.Visible = False
        '
        'mnuCreateVidsFromEids
        '
        Me.mnuCreateVidsFromEids.Name = "mnuCreateVidsFromEids"
        Me.mnuCreateVidsFromEids.Size = New System.Drawing.Size(314, 24)
        Me.mnuCreateVidsFromEids.Text = "Create VIDs from EIDs..."
        '
        'UcSimpleStatusBar1
        '
        Me.UcSimpleStatusBar1.ContextMenuStrip = Me.ContextMenuListViewLinkList
        Me.UcSimpleStatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UcSimpleStatusBar1.Location = New System.Drawing.Point(0, 389)
        Me.UcSimpleStatusBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.UcSimpleStatusBar1.MenuButton = True
        Me.UcSimpleStatusBar1.Name = "UcSimpleStatusBar1"
        Me.UcSimpleStatusBar1.Size = New System.Drawing.Size(1142, 25)
        Me.UcSimpleStatusBar1.TabIndex = 23
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(311, 6)
        '
        'FormLinkList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1144, 416)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormLinkList"
        Me.Text = "FormLinkList"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox_filter.ResumeLayout(False)
        Me.GroupBox_filter.PerformLayout()
        Me.GroupBox_filterVID.ResumeLayout(False)
        Me.GroupBox_filterVID.PerformLayout()
        Me.GroupBox_filterAlert.ResumeLayout(False)
        Me.GroupBox_filterAlert.PerformLayout()
        Me.GroupBox_filterEID.ResumeLayout(False)
        Me.GroupBox_filterEID.PerformLayout()
        Me.ContextMenuListViewLinkList.ResumeLayout(False)
        Me.ToolStripLinklist.ResumeLayout(False)
        Me.ToolStripLinklist.PerformLayout()
        Me.ContextMenuOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListViewLinkList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderLinkListEID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderLinkListVID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderLinkListAlert As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripLinklist As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonLinkListFileMenu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuItemLinkListLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemLinkListSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonLinkListDownload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonLinkListUpload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonLinkListClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelTitle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label3DLine As System.Windows.Forms.Label
    Friend WithEvents ContextMenuListViewLinkList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuLinkAddNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLinkEditSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLinkDeleteSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemExportLinklistToFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UcSimpleStatusBar1 As Selverix.ucSimpleStatusBar
    Friend WithEvents ColumnHeaderSeqNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemChangeDisplayOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSetLinklistExportOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLinkPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemImportTagsFromFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerUpdate As System.Windows.Forms.Timer
    Friend WithEvents MenuItemSetDataExportOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemConfigureColumns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox_filter As System.Windows.Forms.GroupBox
    Friend WithEvents Button_closeFilter As System.Windows.Forms.Button
    Friend WithEvents GroupBox_filterVID As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_filterVID As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_filterAlert As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_filterAlert As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_filterEID As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_filterEID As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem_displayFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCreateVidsFromEids As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
End Class
