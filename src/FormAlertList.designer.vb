<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAlertList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAlertList))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UcSimpleStatusBar1 = New Selverix.ucSimpleStatusBar()
        Me.ContextMenuListViewAlertList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAlertAddNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAlertEditSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAlertDeleteSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3DLine = New System.Windows.Forms.Label()
        Me.ListViewAlerts = New System.Windows.Forms.ListView()
        Me.ColumnHeaderSeqNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderAlertNumber = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderAlertText = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStripAlerts = New System.Windows.Forms.ToolStrip()
        Me.ButtonAlertsFileMenu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MenuItemLoadAlerts = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSaveAlerts = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemExportAlertlistToFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButtonAlertsDownload = New System.Windows.Forms.ToolStripButton()
        Me.ButtonAlertsUpload = New System.Windows.Forms.ToolStripButton()
        Me.ButtonAlertsClear = New System.Windows.Forms.ToolStripButton()
        Me.LabelTitle = New System.Windows.Forms.ToolStripLabel()
        Me.ContextMenuOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemConfigureColumns = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSetAlertlistExportOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuListViewAlertList.SuspendLayout()
        Me.ToolStripAlerts.SuspendLayout()
        Me.ContextMenuOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.UcSimpleStatusBar1)
        Me.Panel1.Controls.Add(Me.Label3DLine)
        Me.Panel1.Controls.Add(Me.ListViewAlerts)
        Me.Panel1.Controls.Add(Me.ToolStripAlerts)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(997, 434)
        Me.Panel1.TabIndex = 0
        '
        'UcSimpleStatusBar1
        '
        Me.UcSimpleStatusBar1.ContextMenuStrip = Me.ContextMenuListViewAlertList
        Me.UcSimpleStatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UcSimpleStatusBar1.Location = New System.Drawing.Point(0, 407)
        Me.UcSimpleStatusBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.UcSimpleStatusBar1.MenuButton = False
        Me.UcSimpleStatusBar1.Name = "UcSimpleStatusBar1"
        Me.UcSimpleStatusBar1.Size = New System.Drawing.Size(995, 25)
        Me.UcSimpleStatusBar1.TabIndex = 23
        '
        'ContextMenuListViewAlertList
        '
        Me.ContextMenuListViewAlertList.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenuListViewAlertList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAlertAddNew, Me.mnuAlertEditSelected, Me.mnuAlertDeleteSelected})
        Me.ContextMenuListViewAlertList.Name = "ContextMenuListViewAlertList"
        Me.ContextMenuListViewAlertList.Size = New System.Drawing.Size(257, 76)
        '
        'mnuAlertAddNew
        '
        Me.mnuAlertAddNew.Name = "mnuAlertAddNew"
        Me.mnuAlertAddNew.ShortcutKeyDisplayString = ""
        Me.mnuAlertAddNew.ShortcutKeys = System.Windows.Forms.Keys.Insert
        Me.mnuAlertAddNew.Size = New System.Drawing.Size(256, 24)
        Me.mnuAlertAddNew.Text = "Add new alert..."
        '
        'mnuAlertEditSelected
        '
        Me.mnuAlertEditSelected.Name = "mnuAlertEditSelected"
        Me.mnuAlertEditSelected.ShortcutKeyDisplayString = "Enter"
        Me.mnuAlertEditSelected.Size = New System.Drawing.Size(256, 24)
        Me.mnuAlertEditSelected.Text = "Edit selected alert..."
        '
        'mnuAlertDeleteSelected
        '
        Me.mnuAlertDeleteSelected.Name = "mnuAlertDeleteSelected"
        Me.mnuAlertDeleteSelected.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.mnuAlertDeleteSelected.Size = New System.Drawing.Size(256, 24)
        Me.mnuAlertDeleteSelected.Text = "Delete selected alerts"
        '
        'Label3DLine
        '
        Me.Label3DLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3DLine.Location = New System.Drawing.Point(0, 62)
        Me.Label3DLine.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3DLine.Name = "Label3DLine"
        Me.Label3DLine.Size = New System.Drawing.Size(995, 2)
        Me.Label3DLine.TabIndex = 22
        '
        'ListViewAlerts
        '
        Me.ListViewAlerts.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewAlerts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderSeqNo, Me.ColumnHeaderAlertNumber, Me.ColumnHeaderAlertText})
        Me.ListViewAlerts.ContextMenuStrip = Me.ContextMenuListViewAlertList
        Me.ListViewAlerts.FullRowSelect = True
        Me.ListViewAlerts.GridLines = True
        Me.ListViewAlerts.HideSelection = False
        Me.ListViewAlerts.Location = New System.Drawing.Point(0, 107)
        Me.ListViewAlerts.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ListViewAlerts.Name = "ListViewAlerts"
        Me.ListViewAlerts.Size = New System.Drawing.Size(436, 293)
        Me.ListViewAlerts.TabIndex = 1
        Me.ListViewAlerts.Tag = ""
        Me.ListViewAlerts.UseCompatibleStateImageBehavior = False
        Me.ListViewAlerts.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderSeqNo
        '
        Me.ColumnHeaderSeqNo.DisplayIndex = 2
        Me.ColumnHeaderSeqNo.Text = ""
        '
        'ColumnHeaderAlertNumber
        '
        Me.ColumnHeaderAlertNumber.DisplayIndex = 0
        Me.ColumnHeaderAlertNumber.Text = "Alert number"
        '
        'ColumnHeaderAlertText
        '
        Me.ColumnHeaderAlertText.DisplayIndex = 1
        Me.ColumnHeaderAlertText.Text = "Message"
        '
        'ToolStripAlerts
        '
        Me.ToolStripAlerts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripAlerts.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStripAlerts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonAlertsFileMenu, Me.ToolStripSeparator5, Me.ButtonAlertsDownload, Me.ButtonAlertsUpload, Me.ButtonAlertsClear, Me.LabelTitle})
        Me.ToolStripAlerts.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripAlerts.Name = "ToolStripAlerts"
        Me.ToolStripAlerts.Size = New System.Drawing.Size(995, 62)
        Me.ToolStripAlerts.TabIndex = 0
        Me.ToolStripAlerts.TabStop = True
        Me.ToolStripAlerts.Text = "ToolStrip1"
        '
        'ButtonAlertsFileMenu
        '
        Me.ButtonAlertsFileMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonAlertsFileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemLoadAlerts, Me.MenuItemSaveAlerts, Me.ToolStripSeparator1, Me.MenuItemExportAlertlistToFile})
        Me.ButtonAlertsFileMenu.Image = CType(resources.GetObject("ButtonAlertsFileMenu.Image"), System.Drawing.Image)
        Me.ButtonAlertsFileMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonAlertsFileMenu.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonAlertsFileMenu.Name = "ButtonAlertsFileMenu"
        Me.ButtonAlertsFileMenu.Size = New System.Drawing.Size(62, 52)
        Me.ButtonAlertsFileMenu.Tag = ""
        Me.ButtonAlertsFileMenu.Text = "File"
        '
        'MenuItemLoadAlerts
        '
        Me.MenuItemLoadAlerts.Name = "MenuItemLoadAlerts"
        Me.MenuItemLoadAlerts.Size = New System.Drawing.Size(240, 26)
        Me.MenuItemLoadAlerts.Tag = ""
        Me.MenuItemLoadAlerts.Text = "Load alerts from file..."
        '
        'MenuItemSaveAlerts
        '
        Me.MenuItemSaveAlerts.Name = "MenuItemSaveAlerts"
        Me.MenuItemSaveAlerts.Size = New System.Drawing.Size(240, 26)
        Me.MenuItemSaveAlerts.Tag = ""
        Me.MenuItemSaveAlerts.Text = "Save alerts to file..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(237, 6)
        '
        'MenuItemExportAlertlistToFile
        '
        Me.MenuItemExportAlertlistToFile.Name = "MenuItemExportAlertlistToFile"
        Me.MenuItemExportAlertlistToFile.Size = New System.Drawing.Size(240, 26)
        Me.MenuItemExportAlertlistToFile.Text = "Export alertlist to file..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 62)
        '
        'ButtonAlertsDownload
        '
        Me.ButtonAlertsDownload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonAlertsDownload.Enabled = False
        Me.ButtonAlertsDownload.Image = CType(resources.GetObject("ButtonAlertsDownload.Image"), System.Drawing.Image)
        Me.ButtonAlertsDownload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonAlertsDownload.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonAlertsDownload.Name = "ButtonAlertsDownload"
        Me.ButtonAlertsDownload.Size = New System.Drawing.Size(52, 52)
        Me.ButtonAlertsDownload.Tag = ""
        Me.ButtonAlertsDownload.Text = "Download"
        Me.ButtonAlertsDownload.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ButtonAlertsUpload
        '
        Me.ButtonAlertsUpload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonAlertsUpload.Enabled = False
        Me.ButtonAlertsUpload.Image = CType(resources.GetObject("ButtonAlertsUpload.Image"), System.Drawing.Image)
        Me.ButtonAlertsUpload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonAlertsUpload.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonAlertsUpload.Name = "ButtonAlertsUpload"
        Me.ButtonAlertsUpload.Size = New System.Drawing.Size(52, 52)
        Me.ButtonAlertsUpload.Tag = ""
        Me.ButtonAlertsUpload.Text = "Upload"
        '
        'ButtonAlertsClear
        '
        Me.ButtonAlertsClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonAlertsClear.Enabled = False
        Me.ButtonAlertsClear.Image = CType(resources.GetObject("ButtonAlertsClear.Image"), System.Drawing.Image)
        Me.ButtonAlertsClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonAlertsClear.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonAlertsClear.Name = "ButtonAlertsClear"
        Me.ButtonAlertsClear.Size = New System.Drawing.Size(52, 52)
        Me.ButtonAlertsClear.Tag = ""
        Me.ButtonAlertsClear.Text = "Clear"
        '
        'LabelTitle
        '
        Me.LabelTitle.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LabelTitle.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(176, 62)
        Me.LabelTitle.Tag = "8"
        Me.LabelTitle.Text = "Alertlist"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelTitle.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ContextMenuOptions
        '
        Me.ContextMenuOptions.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemConfigureColumns, Me.MenuItemSetAlertlistExportOptions})
        Me.ContextMenuOptions.Name = "ContextMenuOptions"
        Me.ContextMenuOptions.Size = New System.Drawing.Size(258, 52)
        '
        'MenuItemConfigureColumns
        '
        Me.MenuItemConfigureColumns.Name = "MenuItemConfigureColumns"
        Me.MenuItemConfigureColumns.Size = New System.Drawing.Size(257, 24)
        Me.MenuItemConfigureColumns.Text = "Change DisplayOptions..."
        '
        'MenuItemSetAlertlistExportOptions
        '
        Me.MenuItemSetAlertlistExportOptions.Name = "MenuItemSetAlertlistExportOptions"
        Me.MenuItemSetAlertlistExportOptions.Size = New System.Drawing.Size(257, 24)
        Me.MenuItemSetAlertlistExportOptions.Text = "Set Alertlist Export Options"
        '
        'FormAlertList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(997, 434)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "FormAlertList"
        Me.Text = "FormAlertList"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuListViewAlertList.ResumeLayout(False)
        Me.ToolStripAlerts.ResumeLayout(False)
        Me.ToolStripAlerts.PerformLayout()
        Me.ContextMenuOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListViewAlerts As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderAlertNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderAlertText As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripAlerts As System.Windows.Forms.ToolStrip
    Friend WithEvents ButtonAlertsFileMenu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuItemLoadAlerts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSaveAlerts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonAlertsDownload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonAlertsUpload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonAlertsClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelTitle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label3DLine As System.Windows.Forms.Label
    Friend WithEvents ContextMenuListViewAlertList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAlertAddNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAlertEditSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAlertDeleteSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemExportAlertlistToFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UcSimpleStatusBar1 As Selverix.ucSimpleStatusBar
    Friend WithEvents ColumnHeaderSeqNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemConfigureColumns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSetAlertlistExportOptions As System.Windows.Forms.ToolStripMenuItem
End Class
