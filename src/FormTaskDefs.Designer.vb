<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTaskDefs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTaskDefs))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControlTasks = New System.Windows.Forms.TabControl()
        Me.TabPageTasks = New System.Windows.Forms.TabPage()
        Me.ListViewTasks = New System.Windows.Forms.ListView()
        Me.ColumnHeaderTasksSN = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderTaskName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderTaskDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPageLists = New System.Windows.Forms.TabPage()
        Me.ListViewOptions = New System.Windows.Forms.ListView()
        Me.ColumnHeaderOptionsSN = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderOptions = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuListViewOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemAddOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemEditOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemDeleteOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListViewLists = New System.Windows.Forms.ListView()
        Me.ColumnHeaderSelectionListsSN = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderSelectionLists = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPageTaskData = New System.Windows.Forms.TabPage()
        Me.LabelNoData = New System.Windows.Forms.Label()
        Me.TabControlTaskData = New System.Windows.Forms.TabControl()
        Me.Label3DLine = New System.Windows.Forms.Label()
        Me.ToolStripTaskDefs = New System.Windows.Forms.ToolStrip()
        Me.ButtonFileMenu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MenuItemExportExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemExportToFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItemLoadTasksFromDisk = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButtonDownload = New System.Windows.Forms.ToolStripButton()
        Me.LabelTitle = New System.Windows.Forms.ToolStripLabel()
        Me.ButtonUpload = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MenuItemuploadTaskDefinitons = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemUploadSelectionLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonClear = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ListBoxTestAusgaben = New System.Windows.Forms.ListBox()
        Me.ContextMenuOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemSetTaskdataExportOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.TabControlTasks.SuspendLayout()
        Me.TabPageTasks.SuspendLayout()
        Me.TabPageLists.SuspendLayout()
        Me.ContextMenuListViewOptions.SuspendLayout()
        Me.TabPageTaskData.SuspendLayout()
        Me.ToolStripTaskDefs.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TabControlTasks)
        Me.Panel1.Controls.Add(Me.Label3DLine)
        Me.Panel1.Controls.Add(Me.ToolStripTaskDefs)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1008, 521)
        Me.Panel1.TabIndex = 0
        '
        'TabControlTasks
        '
        Me.TabControlTasks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlTasks.Controls.Add(Me.TabPageTasks)
        Me.TabControlTasks.Controls.Add(Me.TabPageLists)
        Me.TabControlTasks.Controls.Add(Me.TabPageTaskData)
        Me.TabControlTasks.Location = New System.Drawing.Point(13, 110)
        Me.TabControlTasks.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControlTasks.Multiline = True
        Me.TabControlTasks.Name = "TabControlTasks"
        Me.TabControlTasks.SelectedIndex = 0
        Me.TabControlTasks.Size = New System.Drawing.Size(988, 405)
        Me.TabControlTasks.TabIndex = 26
        '
        'TabPageTasks
        '
        Me.TabPageTasks.Controls.Add(Me.ListViewTasks)
        Me.TabPageTasks.Location = New System.Drawing.Point(4, 25)
        Me.TabPageTasks.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageTasks.Name = "TabPageTasks"
        Me.TabPageTasks.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPageTasks.Size = New System.Drawing.Size(980, 376)
        Me.TabPageTasks.TabIndex = 0
        Me.TabPageTasks.Text = "Tasks"
        Me.TabPageTasks.UseVisualStyleBackColor = True
        '
        'ListViewTasks
        '
        Me.ListViewTasks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderTasksSN, Me.ColumnHeaderTaskName, Me.ColumnHeaderTaskDescription})
        Me.ListViewTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewTasks.FullRowSelect = True
        Me.ListViewTasks.GridLines = True
        Me.ListViewTasks.HideSelection = False
        Me.ListViewTasks.Location = New System.Drawing.Point(4, 4)
        Me.ListViewTasks.Margin = New System.Windows.Forms.Padding(4)
        Me.ListViewTasks.Name = "ListViewTasks"
        Me.ListViewTasks.Size = New System.Drawing.Size(972, 368)
        Me.ListViewTasks.TabIndex = 11
        Me.ListViewTasks.UseCompatibleStateImageBehavior = False
        Me.ListViewTasks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderTasksSN
        '
        Me.ColumnHeaderTasksSN.Text = "#"
        '
        'ColumnHeaderTaskName
        '
        Me.ColumnHeaderTaskName.Text = "Tasks"
        '
        'ColumnHeaderTaskDescription
        '
        Me.ColumnHeaderTaskDescription.Text = "Description"
        '
        'TabPageLists
        '
        Me.TabPageLists.Controls.Add(Me.ListViewOptions)
        Me.TabPageLists.Controls.Add(Me.ListViewLists)
        Me.TabPageLists.Location = New System.Drawing.Point(4, 25)
        Me.TabPageLists.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageLists.Name = "TabPageLists"
        Me.TabPageLists.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPageLists.Size = New System.Drawing.Size(980, 376)
        Me.TabPageLists.TabIndex = 1
        Me.TabPageLists.Text = "Selection Lists"
        Me.TabPageLists.UseVisualStyleBackColor = True
        '
        'ListViewOptions
        '
        Me.ListViewOptions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewOptions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderOptionsSN, Me.ColumnHeaderOptions})
        Me.ListViewOptions.ContextMenuStrip = Me.ContextMenuListViewOptions
        Me.ListViewOptions.FullRowSelect = True
        Me.ListViewOptions.GridLines = True
        Me.ListViewOptions.HideSelection = False
        Me.ListViewOptions.Location = New System.Drawing.Point(301, 7)
        Me.ListViewOptions.Margin = New System.Windows.Forms.Padding(4)
        Me.ListViewOptions.Name = "ListViewOptions"
        Me.ListViewOptions.Size = New System.Drawing.Size(668, 357)
        Me.ListViewOptions.TabIndex = 14
        Me.ListViewOptions.UseCompatibleStateImageBehavior = False
        Me.ListViewOptions.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderOptionsSN
        '
        Me.ColumnHeaderOptionsSN.Text = "#"
        '
        'ColumnHeaderOptions
        '
        Me.ColumnHeaderOptions.Text = "Options"
        '
        'ContextMenuListViewOptions
        '
        Me.ContextMenuListViewOptions.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenuListViewOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemAddOption, Me.MenuItemEditOption, Me.MenuItemDeleteOption})
        Me.ContextMenuListViewOptions.Name = "ContextMenuListViewAlertList"
        Me.ContextMenuListViewOptions.Size = New System.Drawing.Size(280, 76)
        '
        'MenuItemAddOption
        '
        Me.MenuItemAddOption.Name = "MenuItemAddOption"
        Me.MenuItemAddOption.ShortcutKeyDisplayString = ""
        Me.MenuItemAddOption.ShortcutKeys = System.Windows.Forms.Keys.Insert
        Me.MenuItemAddOption.Size = New System.Drawing.Size(279, 24)
        Me.MenuItemAddOption.Text = "Add new option..."
        '
        'MenuItemEditOption
        '
        Me.MenuItemEditOption.Name = "MenuItemEditOption"
        Me.MenuItemEditOption.ShortcutKeyDisplayString = "Enter"
        Me.MenuItemEditOption.Size = New System.Drawing.Size(279, 24)
        Me.MenuItemEditOption.Text = "Edit selected option"
        '
        'MenuItemDeleteOption
        '
        Me.MenuItemDeleteOption.Name = "MenuItemDeleteOption"
        Me.MenuItemDeleteOption.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.MenuItemDeleteOption.Size = New System.Drawing.Size(279, 24)
        Me.MenuItemDeleteOption.Text = "Delete selected options..."
        '
        'ListViewLists
        '
        Me.ListViewLists.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListViewLists.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderSelectionListsSN, Me.ColumnHeaderSelectionLists})
        Me.ListViewLists.FullRowSelect = True
        Me.ListViewLists.GridLines = True
        Me.ListViewLists.HideSelection = False
        Me.ListViewLists.Location = New System.Drawing.Point(8, 7)
        Me.ListViewLists.Margin = New System.Windows.Forms.Padding(4)
        Me.ListViewLists.MultiSelect = False
        Me.ListViewLists.Name = "ListViewLists"
        Me.ListViewLists.ShowGroups = False
        Me.ListViewLists.Size = New System.Drawing.Size(291, 357)
        Me.ListViewLists.TabIndex = 13
        Me.ListViewLists.UseCompatibleStateImageBehavior = False
        Me.ListViewLists.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderSelectionListsSN
        '
        Me.ColumnHeaderSelectionListsSN.Text = "#"
        '
        'ColumnHeaderSelectionLists
        '
        Me.ColumnHeaderSelectionLists.Text = "Lists"
        '
        'TabPageTaskData
        '
        Me.TabPageTaskData.Controls.Add(Me.LabelNoData)
        Me.TabPageTaskData.Controls.Add(Me.TabControlTaskData)
        Me.TabPageTaskData.Location = New System.Drawing.Point(4, 25)
        Me.TabPageTaskData.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageTaskData.Name = "TabPageTaskData"
        Me.TabPageTaskData.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPageTaskData.Size = New System.Drawing.Size(980, 376)
        Me.TabPageTaskData.TabIndex = 2
        Me.TabPageTaskData.Text = "Recorded Taskdata"
        Me.TabPageTaskData.UseVisualStyleBackColor = True
        '
        'LabelNoData
        '
        Me.LabelNoData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelNoData.Location = New System.Drawing.Point(4, 4)
        Me.LabelNoData.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelNoData.Name = "LabelNoData"
        Me.LabelNoData.Size = New System.Drawing.Size(972, 368)
        Me.LabelNoData.TabIndex = 27
        Me.LabelNoData.Text = "No data loaded " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "click download w" &
    "hen reader is connected"
        Me.LabelNoData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControlTaskData
        '
        Me.TabControlTaskData.Location = New System.Drawing.Point(117, 98)
        Me.TabControlTaskData.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControlTaskData.Name = "TabControlTaskData"
        Me.TabControlTaskData.SelectedIndex = 0
        Me.TabControlTaskData.Size = New System.Drawing.Size(184, 91)
        Me.TabControlTaskData.TabIndex = 0
        '
        'Label3DLine
        '
        Me.Label3DLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3DLine.Location = New System.Drawing.Point(0, 82)
        Me.Label3DLine.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3DLine.Name = "Label3DLine"
        Me.Label3DLine.Size = New System.Drawing.Size(1006, 2)
        Me.Label3DLine.TabIndex = 24
        '
        'ToolStripTaskDefs
        '
        Me.ToolStripTaskDefs.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStripTaskDefs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonFileMenu, Me.ToolStripSeparator2, Me.ButtonDownload, Me.LabelTitle, Me.ButtonUpload, Me.ButtonClear})
        Me.ToolStripTaskDefs.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripTaskDefs.Name = "ToolStripTaskDefs"
        Me.ToolStripTaskDefs.Size = New System.Drawing.Size(1006, 82)
        Me.ToolStripTaskDefs.TabIndex = 15
        Me.ToolStripTaskDefs.Text = "ToolStrip1"
        '
        'ButtonFileMenu
        '
        Me.ButtonFileMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonFileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemExportExcel, Me.MenuItemExportToFile, Me.menuItemLoadTasksFromDisk})
        Me.ButtonFileMenu.Image = CType(resources.GetObject("ButtonFileMenu.Image"), System.Drawing.Image)
        Me.ButtonFileMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonFileMenu.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonFileMenu.Name = "ButtonFileMenu"
        Me.ButtonFileMenu.Size = New System.Drawing.Size(62, 72)
        Me.ButtonFileMenu.Tag = "1"
        Me.ButtonFileMenu.Text = "File"
        '
        'MenuItemExportExcel
        '
        Me.MenuItemExportExcel.Name = "MenuItemExportExcel"
        Me.MenuItemExportExcel.Size = New System.Drawing.Size(280, 26)
        Me.MenuItemExportExcel.Tag = "2"
        Me.MenuItemExportExcel.Text = "Export selected task to Excel"
        '
        'MenuItemExportToFile
        '
        Me.MenuItemExportToFile.Name = "MenuItemExportToFile"
        Me.MenuItemExportToFile.Size = New System.Drawing.Size(280, 26)
        Me.MenuItemExportToFile.Text = "Export selected task to file..."
        '
        'menuItemLoadTasksFromDisk
        '
        Me.menuItemLoadTasksFromDisk.Name = "menuItemLoadTasksFromDisk"
        Me.menuItemLoadTasksFromDisk.Size = New System.Drawing.Size(280, 26)
        Me.menuItemLoadTasksFromDisk.Text = "Load Tasks from File..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 82)
        '
        'ButtonDownload
        '
        Me.ButtonDownload.Image = CType(resources.GetObject("ButtonDownload.Image"), System.Drawing.Image)
        Me.ButtonDownload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonDownload.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonDownload.Name = "ButtonDownload"
        Me.ButtonDownload.Size = New System.Drawing.Size(82, 72)
        Me.ButtonDownload.Tag = "4"
        Me.ButtonDownload.Text = "Download"
        Me.ButtonDownload.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonDownload.ToolTipText = "Download Task Data"
        '
        'LabelTitle
        '
        Me.LabelTitle.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LabelTitle.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(143, 82)
        Me.LabelTitle.Tag = "7"
        Me.LabelTitle.Text = "Tasks"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ButtonUpload
        '
        Me.ButtonUpload.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemuploadTaskDefinitons, Me.MenuItemUploadSelectionLists})
        Me.ButtonUpload.Enabled = False
        Me.ButtonUpload.Image = CType(resources.GetObject("ButtonUpload.Image"), System.Drawing.Image)
        Me.ButtonUpload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonUpload.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonUpload.Name = "ButtonUpload"
        Me.ButtonUpload.Size = New System.Drawing.Size(72, 72)
        Me.ButtonUpload.Tag = "5"
        Me.ButtonUpload.Text = "Upload"
        Me.ButtonUpload.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'MenuItemuploadTaskDefinitons
        '
        Me.MenuItemuploadTaskDefinitons.Name = "MenuItemuploadTaskDefinitons"
        Me.MenuItemuploadTaskDefinitons.Size = New System.Drawing.Size(307, 26)
        Me.MenuItemuploadTaskDefinitons.Text = "Upload tasks to reader..."
        '
        'MenuItemUploadSelectionLists
        '
        Me.MenuItemUploadSelectionLists.Name = "MenuItemUploadSelectionLists"
        Me.MenuItemUploadSelectionLists.Size = New System.Drawing.Size(307, 26)
        Me.MenuItemUploadSelectionLists.Text = "Upload Selection Lists to Reader"
        '
        'ButtonClear
        '
        Me.ButtonClear.Enabled = False
        Me.ButtonClear.Image = CType(resources.GetObject("ButtonClear.Image"), System.Drawing.Image)
        Me.ButtonClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonClear.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(56, 72)
        Me.ButtonClear.Tag = "6"
        Me.ButtonClear.Text = "Clear..."
        Me.ButtonClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonClear.ToolTipText = "Erase all task data in reader..."
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ListBoxTestAusgaben)
        Me.GroupBox1.Location = New System.Drawing.Point(770, 110)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(221, 396)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Testausgaben"
        Me.GroupBox1.Visible = False
        '
        'ListBoxTestAusgaben
        '
        Me.ListBoxTestAusgaben.BackColor = System.Drawing.SystemColors.Info
        Me.ListBoxTestAusgaben.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxTestAusgaben.FormattingEnabled = True
        Me.ListBoxTestAusgaben.ItemHeight = 16
        Me.ListBoxTestAusgaben.Location = New System.Drawing.Point(4, 19)
        Me.ListBoxTestAusgaben.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBoxTestAusgaben.Name = "ListBoxTestAusgaben"
        Me.ListBoxTestAusgaben.Size = New System.Drawing.Size(213, 373)
        Me.ListBoxTestAusgaben.TabIndex = 11
        '
        'ContextMenuOptions
        '
        Me.ContextMenuOptions.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSetTaskdataExportOptions})
        Me.ContextMenuOptions.Name = "ContextMenuOptions"
        Me.ContextMenuOptions.Size = New System.Drawing.Size(264, 28)
        '
        'MenuItemSetTaskdataExportOptions
        '
        Me.MenuItemSetTaskdataExportOptions.Name = "MenuItemSetTaskdataExportOptions"
        Me.MenuItemSetTaskdataExportOptions.Size = New System.Drawing.Size(263, 24)
        Me.MenuItemSetTaskdataExportOptions.Text = "Set Taskdata Export Options"
        '
        'FormTaskDefs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 521)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormTaskDefs"
        Me.Text = "FormTestOnly"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControlTasks.ResumeLayout(False)
        Me.TabPageTasks.ResumeLayout(False)
        Me.TabPageLists.ResumeLayout(False)
        Me.ContextMenuListViewOptions.ResumeLayout(False)
        Me.TabPageTaskData.ResumeLayout(False)
        Me.ToolStripTaskDefs.ResumeLayout(False)
        Me.ToolStripTaskDefs.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ContextMenuOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListBoxTestAusgaben As System.Windows.Forms.ListBox
    Friend WithEvents ToolStripTaskDefs As System.Windows.Forms.ToolStrip
    Friend WithEvents ButtonFileMenu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonDownload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelTitle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label3DLine As System.Windows.Forms.Label
    Friend WithEvents ListViewTasks As System.Windows.Forms.ListView
    Friend WithEvents ListViewLists As System.Windows.Forms.ListView
    Friend WithEvents ListViewOptions As System.Windows.Forms.ListView
    Friend WithEvents menuItemLoadTasksFromDisk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControlTasks As System.Windows.Forms.TabControl
    Friend WithEvents TabPageTasks As System.Windows.Forms.TabPage
    Friend WithEvents TabPageLists As System.Windows.Forms.TabPage
    Friend WithEvents TabPageTaskData As System.Windows.Forms.TabPage
    Friend WithEvents TabControlTaskData As System.Windows.Forms.TabControl
    Friend WithEvents LabelNoData As System.Windows.Forms.Label
    Friend WithEvents MenuItemExportExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemExportToFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonUpload As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuItemuploadTaskDefinitons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemUploadSelectionLists As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuListViewOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemAddOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemEditOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemDeleteOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeaderOptionsSN As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderOptions As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderTasksSN As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderTaskName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderTaskDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderSelectionListsSN As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderSelectionLists As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemSetTaskdataExportOptions As System.Windows.Forms.ToolStripMenuItem
End Class
