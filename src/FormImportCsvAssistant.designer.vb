<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormImportCsvAssistant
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
        Me.GroupBoxImportData = New System.Windows.Forms.GroupBox()
        Me.NumericUpDownStartRow = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxEidLen16IsHex = New System.Windows.Forms.CheckBox()
        Me.ComboBoxFieldSeparator = New System.Windows.Forms.ComboBox()
        Me.ListViewImportData = New System.Windows.Forms.ListView()
        Me.LabelFieldSeparator = New System.Windows.Forms.Label()
        Me.LabelImportDataInfo = New System.Windows.Forms.Label()
        Me.LabelFirstDataRow = New System.Windows.Forms.Label()
        Me.ListViewLinkListPreview = New System.Windows.Forms.ListView()
        Me.ColumnHeaderEID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderVID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderAN = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuImportColumns = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemSetEID = CType(New System.Windows.Forms.ToolStripMenuItem(), System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItemSetCC = CType(New System.Windows.Forms.ToolStripMenuItem(), System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItemSetNID = CType(New System.Windows.Forms.ToolStripMenuItem(), System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItemSetVID = CType(New System.Windows.Forms.ToolStripMenuItem(), System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItemSetAN = CType(New System.Windows.Forms.ToolStripMenuItem(), System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItemSetIgnore = CType(New System.Windows.Forms.ToolStripMenuItem(), System.Windows.Forms.ToolStripMenuItem)
        Me.GroupBoxLinkList = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.PanelButtons = New System.Windows.Forms.Panel()
        Me.Label3DLine = New System.Windows.Forms.Label()
        Me.GroupBoxImportData.SuspendLayout()
        CType(Me.NumericUpDownStartRow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuImportColumns.SuspendLayout()
        Me.GroupBoxLinkList.SuspendLayout()
        Me.PanelButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxImportData
        '
        Me.GroupBoxImportData.Controls.Add(Me.NumericUpDownStartRow)
        Me.GroupBoxImportData.Controls.Add(Me.CheckBoxEidLen16IsHex)
        Me.GroupBoxImportData.Controls.Add(Me.ComboBoxFieldSeparator)
        Me.GroupBoxImportData.Controls.Add(Me.ListViewImportData)
        Me.GroupBoxImportData.Controls.Add(Me.LabelFieldSeparator)
        Me.GroupBoxImportData.Controls.Add(Me.LabelImportDataInfo)
        Me.GroupBoxImportData.Controls.Add(Me.LabelFirstDataRow)
        Me.GroupBoxImportData.Location = New System.Drawing.Point(8, 4)
        Me.GroupBoxImportData.Name = "GroupBoxImportData"
        Me.GroupBoxImportData.Size = New System.Drawing.Size(608, 219)
        Me.GroupBoxImportData.TabIndex = 0
        Me.GroupBoxImportData.TabStop = False
        Me.GroupBoxImportData.Text = "Source data"
        '
        'NumericUpDownStartRow
        '
        Me.NumericUpDownStartRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownStartRow.Location = New System.Drawing.Point(6, 189)
        Me.NumericUpDownStartRow.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericUpDownStartRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownStartRow.Name = "NumericUpDownStartRow"
        Me.NumericUpDownStartRow.ReadOnly = True
        Me.NumericUpDownStartRow.Size = New System.Drawing.Size(35, 22)
        Me.NumericUpDownStartRow.TabIndex = 0
        Me.NumericUpDownStartRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckBoxEidLen16IsHex
        '
        Me.CheckBoxEidLen16IsHex.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxEidLen16IsHex.Location = New System.Drawing.Point(396, 191)
        Me.CheckBoxEidLen16IsHex.Name = "CheckBoxEidLen16IsHex"
        Me.CheckBoxEidLen16IsHex.Size = New System.Drawing.Size(206, 17)
        Me.CheckBoxEidLen16IsHex.TabIndex = 4
        Me.CheckBoxEidLen16IsHex.Text = "EID is hex"
        Me.CheckBoxEidLen16IsHex.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxEidLen16IsHex.UseVisualStyleBackColor = True
        '
        'ComboBoxFieldSeparator
        '
        Me.ComboBoxFieldSeparator.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxFieldSeparator.FormattingEnabled = True
        Me.ComboBoxFieldSeparator.Location = New System.Drawing.Point(250, 187)
        Me.ComboBoxFieldSeparator.Name = "ComboBoxFieldSeparator"
        Me.ComboBoxFieldSeparator.Size = New System.Drawing.Size(75, 24)
        Me.ComboBoxFieldSeparator.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ComboBoxFieldSeparator, "Select the character that separates fields in import data")
        '
        'ListViewImportData
        '
        Me.ListViewImportData.Dock = System.Windows.Forms.DockStyle.Top
        Me.ListViewImportData.Location = New System.Drawing.Point(3, 45)
        Me.ListViewImportData.Name = "ListViewImportData"
        Me.ListViewImportData.Size = New System.Drawing.Size(602, 113)
        Me.ListViewImportData.TabIndex = 0
        Me.ListViewImportData.TabStop = False
        Me.ListViewImportData.UseCompatibleStateImageBehavior = False
        '
        'LabelFieldSeparator
        '
        Me.LabelFieldSeparator.Location = New System.Drawing.Point(247, 172)
        Me.LabelFieldSeparator.Name = "LabelFieldSeparator"
        Me.LabelFieldSeparator.Size = New System.Drawing.Size(134, 15)
        Me.LabelFieldSeparator.TabIndex = 2
        Me.LabelFieldSeparator.Text = "Fields are separated by"
        Me.LabelFieldSeparator.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LabelImportDataInfo
        '
        Me.LabelImportDataInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelImportDataInfo.Location = New System.Drawing.Point(3, 16)
        Me.LabelImportDataInfo.Name = "LabelImportDataInfo"
        Me.LabelImportDataInfo.Size = New System.Drawing.Size(602, 29)
        Me.LabelImportDataInfo.TabIndex = 1
        Me.LabelImportDataInfo.Text = "click on column headers to select EID and VID column"
        Me.LabelImportDataInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelFirstDataRow
        '
        Me.LabelFirstDataRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFirstDataRow.Location = New System.Drawing.Point(2, 170)
        Me.LabelFirstDataRow.Name = "LabelFirstDataRow"
        Me.LabelFirstDataRow.Size = New System.Drawing.Size(147, 17)
        Me.LabelFirstDataRow.TabIndex = 3
        Me.LabelFirstDataRow.Text = "First data row is"
        Me.LabelFirstDataRow.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ListViewLinkListPreview
        '
        Me.ListViewLinkListPreview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderEID, Me.ColumnHeaderVID, Me.ColumnHeaderAN})
        Me.ListViewLinkListPreview.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListViewLinkListPreview.FullRowSelect = True
        Me.ListViewLinkListPreview.GridLines = True
        Me.ListViewLinkListPreview.Location = New System.Drawing.Point(3, 20)
        Me.ListViewLinkListPreview.Name = "ListViewLinkListPreview"
        Me.ListViewLinkListPreview.Size = New System.Drawing.Size(384, 113)
        Me.ListViewLinkListPreview.TabIndex = 1
        Me.ListViewLinkListPreview.UseCompatibleStateImageBehavior = False
        Me.ListViewLinkListPreview.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderEID
        '
        Me.ColumnHeaderEID.Text = "EID"
        Me.ColumnHeaderEID.Width = 187
        '
        'ColumnHeaderVID
        '
        Me.ColumnHeaderVID.Text = "VID"
        '
        'ColumnHeaderAN
        '
        Me.ColumnHeaderAN.Text = "AN"
        '
        'ContextMenuImportColumns
        '
        Me.ContextMenuImportColumns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSetEID, Me.MenuItemSetCC, Me.MenuItemSetNID, Me.MenuItemSetVID, Me.MenuItemSetAN, Me.MenuItemSetIgnore})
        Me.ContextMenuImportColumns.Name = "MenuItemSetEID"
        Me.ContextMenuImportColumns.Size = New System.Drawing.Size(205, 136)
        '
        'MenuItemSetEID
        '
        Me.MenuItemSetEID.Name = "MenuItemSetEID"
        Me.MenuItemSetEID.Size = New System.Drawing.Size(204, 22)
        Me.MenuItemSetEID.Text = "This is the EID"
        '
        'MenuItemSetCC
        '
        Me.MenuItemSetCC.Name = "MenuItemSetCC"
        Me.MenuItemSetCC.Size = New System.Drawing.Size(204, 22)
        Me.MenuItemSetCC.Text = "This is the Country Code"
        '
        'MenuItemSetNID
        '
        Me.MenuItemSetNID.Name = "MenuItemSetNID"
        Me.MenuItemSetNID.Size = New System.Drawing.Size(204, 22)
        Me.MenuItemSetNID.Text = "This is the NID"
        '
        'MenuItemSetVID
        '
        Me.MenuItemSetVID.Name = "MenuItemSetVID"
        Me.MenuItemSetVID.Size = New System.Drawing.Size(204, 22)
        Me.MenuItemSetVID.Text = "This is the VID"
        '
        'MenuItemSetAN
        '
        Me.MenuItemSetAN.Name = "MenuItemSetAN"
        Me.MenuItemSetAN.Size = New System.Drawing.Size(204, 22)
        Me.MenuItemSetAN.Text = "This is the Alert number"
        '
        'MenuItemSetIgnore
        '
        Me.MenuItemSetIgnore.Name = "MenuItemSetIgnore"
        Me.MenuItemSetIgnore.Size = New System.Drawing.Size(204, 22)
        Me.MenuItemSetIgnore.Text = "Ignore this column"
        '
        'GroupBoxLinkList
        '
        Me.GroupBoxLinkList.Controls.Add(Me.ListViewLinkListPreview)
        Me.GroupBoxLinkList.Location = New System.Drawing.Point(8, 233)
        Me.GroupBoxLinkList.Name = "GroupBoxLinkList"
        Me.GroupBoxLinkList.Size = New System.Drawing.Size(390, 136)
        Me.GroupBoxLinkList.TabIndex = 13
        Me.GroupBoxLinkList.TabStop = False
        Me.GroupBoxLinkList.Text = "Linklist preview"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(208, 7)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(187, 32)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Tag = "6"
        Me.ButtonCancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.ButtonCancel, "Close th window without importing data")
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Enabled = False
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(8, 7)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(187, 32)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Tag = "5"
        Me.ButtonOK.Text = "Ok, import data"
        Me.ToolTip1.SetToolTip(Me.ButtonOK, "Click to import data to linklist")
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'PanelButtons
        '
        Me.PanelButtons.BackColor = System.Drawing.SystemColors.Control
        Me.PanelButtons.Controls.Add(Me.ButtonOK)
        Me.PanelButtons.Controls.Add(Me.ButtonCancel)
        Me.PanelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelButtons.Location = New System.Drawing.Point(0, 386)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Padding = New System.Windows.Forms.Padding(30, 0, 0, 0)
        Me.PanelButtons.Size = New System.Drawing.Size(624, 46)
        Me.PanelButtons.TabIndex = 14
        '
        'Label3DLine
        '
        Me.Label3DLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label3DLine.Location = New System.Drawing.Point(0, 384)
        Me.Label3DLine.Name = "Label3DLine"
        Me.Label3DLine.Size = New System.Drawing.Size(624, 2)
        Me.Label3DLine.TabIndex = 15
        '
        'FormImportCsvAssistant
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(624, 432)
        Me.Controls.Add(Me.Label3DLine)
        Me.Controls.Add(Me.PanelButtons)
        Me.Controls.Add(Me.GroupBoxLinkList)
        Me.Controls.Add(Me.GroupBoxImportData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormImportCsvAssistant"
        Me.ShowInTaskbar = False
        Me.Text = "Import data to Linklist"
        Me.GroupBoxImportData.ResumeLayout(False)
        CType(Me.NumericUpDownStartRow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuImportColumns.ResumeLayout(False)
        Me.GroupBoxLinkList.ResumeLayout(False)
        Me.PanelButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxImportData As System.Windows.Forms.GroupBox
    Friend WithEvents ListViewImportData As System.Windows.Forms.ListView
    Friend WithEvents ComboBoxFieldSeparator As System.Windows.Forms.ComboBox
    Friend WithEvents ListViewLinkListPreview As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderEID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderVID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuImportColumns As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemSetEID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSetVID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSetIgnore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxLinkList As System.Windows.Forms.GroupBox
    Friend WithEvents LabelImportDataInfo As System.Windows.Forms.Label
    Friend WithEvents LabelFieldSeparator As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelFirstDataRow As System.Windows.Forms.Label
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents Label3DLine As System.Windows.Forms.Label
    Friend WithEvents CheckBoxEidLen16IsHex As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItemSetAN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeaderAN As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItemSetCC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSetNID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumericUpDownStartRow As System.Windows.Forms.NumericUpDown

End Class
