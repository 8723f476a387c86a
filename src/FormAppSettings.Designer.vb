<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAppSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAppSettings))
        Me.ToolStripAppSettings = New System.Windows.Forms.ToolStrip()
        Me.Labeltitle = New System.Windows.Forms.ToolStripLabel()
        Me.ButtonUnused = New System.Windows.Forms.ToolStripButton()
        Me.LabelVSizerAppSettings = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBoxProgramUpdateOptions = New System.Windows.Forms.GroupBox()
        Me.PictureBoxProgramUpdateOptions = New System.Windows.Forms.PictureBox()
        Me.ButtonProgramUpdateOptions = New System.Windows.Forms.Button()
        Me.LabelInvisible = New System.Windows.Forms.Label()
        Me.GroupBoxDataExportOptions = New System.Windows.Forms.GroupBox()
        Me.PictureBoxExportOptions = New System.Windows.Forms.PictureBox()
        Me.ButtonDataExportOptions = New System.Windows.Forms.Button()
        Me.GroupBoxReaderSettingsOptions = New System.Windows.Forms.GroupBox()
        Me.PictureBoxReaderSettingsOptions = New System.Windows.Forms.PictureBox()
        Me.ButtonReaderSettingsOptions = New System.Windows.Forms.Button()
        Me.GroupBoxDataDisplayOptions = New System.Windows.Forms.GroupBox()
        Me.PictureBoxDisplayOptions = New System.Windows.Forms.PictureBox()
        Me.ButtonDataDisplayOptions = New System.Windows.Forms.Button()
        Me.GroupBoxLanguageSelect = New System.Windows.Forms.GroupBox()
        Me.PictureBoxLanguage = New System.Windows.Forms.PictureBox()
        Me.ButtonLanguageSelect = New System.Windows.Forms.Button()
        Me.Label3DLine = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemConfigReaderSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripAppSettings.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxProgramUpdateOptions.SuspendLayout()
        CType(Me.PictureBoxProgramUpdateOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxDataExportOptions.SuspendLayout()
        CType(Me.PictureBoxExportOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxReaderSettingsOptions.SuspendLayout()
        CType(Me.PictureBoxReaderSettingsOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxDataDisplayOptions.SuspendLayout()
        CType(Me.PictureBoxDisplayOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxLanguageSelect.SuspendLayout()
        CType(Me.PictureBoxLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripAppSettings
        '
        Me.ToolStripAppSettings.AutoSize = False
        Me.ToolStripAppSettings.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStripAppSettings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Labeltitle, Me.ButtonUnused})
        Me.ToolStripAppSettings.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripAppSettings.Name = "ToolStripAppSettings"
        Me.ToolStripAppSettings.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStripAppSettings.Size = New System.Drawing.Size(627, 77)
        Me.ToolStripAppSettings.TabIndex = 20
        Me.ToolStripAppSettings.Text = "ToolStrip1"
        '
        'Labeltitle
        '
        Me.Labeltitle.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Labeltitle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Labeltitle.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeltitle.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Labeltitle.Margin = New System.Windows.Forms.Padding(0)
        Me.Labeltitle.Name = "Labeltitle"
        Me.Labeltitle.Size = New System.Drawing.Size(295, 77)
        Me.Labeltitle.Text = "Program settings"
        Me.Labeltitle.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Labeltitle.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ButtonUnused
        '
        Me.ButtonUnused.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonUnused.Image = CType(resources.GetObject("ButtonUnused.Image"), System.Drawing.Image)
        Me.ButtonUnused.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonUnused.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ButtonUnused.Name = "ButtonUnused"
        Me.ButtonUnused.Size = New System.Drawing.Size(52, 67)
        Me.ButtonUnused.Text = "Download"
        Me.ButtonUnused.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonUnused.ToolTipText = "Download all current settings from reader"
        Me.ButtonUnused.Visible = False
        '
        'LabelVSizerAppSettings
        '
        Me.LabelVSizerAppSettings.AutoSize = False
        Me.LabelVSizerAppSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.LabelVSizerAppSettings.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelVSizerAppSettings.Name = "LabelVSizerAppSettings"
        Me.LabelVSizerAppSettings.Size = New System.Drawing.Size(10, 77)
        Me.LabelVSizerAppSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.AutoToolTip = False
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton9.Text = "save"
        Me.ToolStripButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton9.ToolTipText = "save downloaded data"
        Me.ToolStripButton9.Visible = False
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.AutoToolTip = False
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Margin = New System.Windows.Forms.Padding(30, 5, 30, 5)
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton10.Text = "download"
        Me.ToolStripButton10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton10.ToolTipText = "download datasets from reader"
        Me.ToolStripButton10.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBoxProgramUpdateOptions)
        Me.Panel1.Controls.Add(Me.LabelInvisible)
        Me.Panel1.Controls.Add(Me.GroupBoxDataExportOptions)
        Me.Panel1.Controls.Add(Me.GroupBoxReaderSettingsOptions)
        Me.Panel1.Controls.Add(Me.GroupBoxDataDisplayOptions)
        Me.Panel1.Controls.Add(Me.GroupBoxLanguageSelect)
        Me.Panel1.Controls.Add(Me.Label3DLine)
        Me.Panel1.Controls.Add(Me.ToolStripAppSettings)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(629, 497)
        Me.Panel1.TabIndex = 21
        '
        'GroupBoxProgramUpdateOptions
        '
        Me.GroupBoxProgramUpdateOptions.Controls.Add(Me.PictureBoxProgramUpdateOptions)
        Me.GroupBoxProgramUpdateOptions.Controls.Add(Me.ButtonProgramUpdateOptions)
        Me.GroupBoxProgramUpdateOptions.Location = New System.Drawing.Point(10, 410)
        Me.GroupBoxProgramUpdateOptions.Name = "GroupBoxProgramUpdateOptions"
        Me.GroupBoxProgramUpdateOptions.Size = New System.Drawing.Size(327, 75)
        Me.GroupBoxProgramUpdateOptions.TabIndex = 4
        Me.GroupBoxProgramUpdateOptions.TabStop = False
        Me.GroupBoxProgramUpdateOptions.Text = "Define when to search for program updates"
        '
        'PictureBoxProgramUpdateOptions
        '
        Me.PictureBoxProgramUpdateOptions.Location = New System.Drawing.Point(269, 14)
        Me.PictureBoxProgramUpdateOptions.Name = "PictureBoxProgramUpdateOptions"
        Me.PictureBoxProgramUpdateOptions.Size = New System.Drawing.Size(48, 48)
        Me.PictureBoxProgramUpdateOptions.TabIndex = 35
        Me.PictureBoxProgramUpdateOptions.TabStop = False
        '
        'ButtonProgramUpdateOptions
        '
        Me.ButtonProgramUpdateOptions.Location = New System.Drawing.Point(6, 18)
        Me.ButtonProgramUpdateOptions.Name = "ButtonProgramUpdateOptions"
        Me.ButtonProgramUpdateOptions.Size = New System.Drawing.Size(257, 40)
        Me.ButtonProgramUpdateOptions.TabIndex = 0
        Me.ButtonProgramUpdateOptions.Text = "Program Update Options..."
        Me.ToolTip1.SetToolTip(Me.ButtonProgramUpdateOptions, "Open Program Update Options")
        Me.ButtonProgramUpdateOptions.UseVisualStyleBackColor = True
        '
        'LabelInvisible
        '
        Me.LabelInvisible.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelInvisible.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LabelInvisible.Font = New System.Drawing.Font("Wingdings", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabelInvisible.Location = New System.Drawing.Point(624, 79)
        Me.LabelInvisible.Name = "LabelInvisible"
        Me.LabelInvisible.Size = New System.Drawing.Size(3, 416)
        Me.LabelInvisible.TabIndex = 35
        Me.LabelInvisible.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxDataExportOptions
        '
        Me.GroupBoxDataExportOptions.Controls.Add(Me.PictureBoxExportOptions)
        Me.GroupBoxDataExportOptions.Controls.Add(Me.ButtonDataExportOptions)
        Me.GroupBoxDataExportOptions.Location = New System.Drawing.Point(10, 250)
        Me.GroupBoxDataExportOptions.Name = "GroupBoxDataExportOptions"
        Me.GroupBoxDataExportOptions.Size = New System.Drawing.Size(327, 75)
        Me.GroupBoxDataExportOptions.TabIndex = 2
        Me.GroupBoxDataExportOptions.TabStop = False
        Me.GroupBoxDataExportOptions.Text = "Define how data is exported"
        '
        'PictureBoxExportOptions
        '
        Me.PictureBoxExportOptions.Location = New System.Drawing.Point(269, 15)
        Me.PictureBoxExportOptions.Name = "PictureBoxExportOptions"
        Me.PictureBoxExportOptions.Size = New System.Drawing.Size(48, 48)
        Me.PictureBoxExportOptions.TabIndex = 33
        Me.PictureBoxExportOptions.TabStop = False
        '
        'ButtonDataExportOptions
        '
        Me.ButtonDataExportOptions.Location = New System.Drawing.Point(5, 19)
        Me.ButtonDataExportOptions.Name = "ButtonDataExportOptions"
        Me.ButtonDataExportOptions.Size = New System.Drawing.Size(257, 40)
        Me.ButtonDataExportOptions.TabIndex = 0
        Me.ButtonDataExportOptions.Text = "Data Export Options..."
        Me.ToolTip1.SetToolTip(Me.ButtonDataExportOptions, "Open Data Export Options")
        Me.ButtonDataExportOptions.UseVisualStyleBackColor = True
        '
        'GroupBoxReaderSettingsOptions
        '
        Me.GroupBoxReaderSettingsOptions.Controls.Add(Me.PictureBoxReaderSettingsOptions)
        Me.GroupBoxReaderSettingsOptions.Controls.Add(Me.ButtonReaderSettingsOptions)
        Me.GroupBoxReaderSettingsOptions.Location = New System.Drawing.Point(9, 330)
        Me.GroupBoxReaderSettingsOptions.Name = "GroupBoxReaderSettingsOptions"
        Me.GroupBoxReaderSettingsOptions.Size = New System.Drawing.Size(327, 75)
        Me.GroupBoxReaderSettingsOptions.TabIndex = 3
        Me.GroupBoxReaderSettingsOptions.TabStop = False
        Me.GroupBoxReaderSettingsOptions.Text = "Define how reader settings are displayed"
        '
        'PictureBoxReaderSettingsOptions
        '
        Me.PictureBoxReaderSettingsOptions.Location = New System.Drawing.Point(269, 14)
        Me.PictureBoxReaderSettingsOptions.Name = "PictureBoxReaderSettingsOptions"
        Me.PictureBoxReaderSettingsOptions.Size = New System.Drawing.Size(48, 48)
        Me.PictureBoxReaderSettingsOptions.TabIndex = 35
        Me.PictureBoxReaderSettingsOptions.TabStop = False
        '
        'ButtonReaderSettingsOptions
        '
        Me.ButtonReaderSettingsOptions.Location = New System.Drawing.Point(6, 18)
        Me.ButtonReaderSettingsOptions.Name = "ButtonReaderSettingsOptions"
        Me.ButtonReaderSettingsOptions.Size = New System.Drawing.Size(257, 40)
        Me.ButtonReaderSettingsOptions.TabIndex = 0
        Me.ButtonReaderSettingsOptions.Text = "Reader Settings Options..."
        Me.ToolTip1.SetToolTip(Me.ButtonReaderSettingsOptions, "Open Reader Settings Options")
        Me.ButtonReaderSettingsOptions.UseVisualStyleBackColor = True
        '
        'GroupBoxDataDisplayOptions
        '
        Me.GroupBoxDataDisplayOptions.Controls.Add(Me.PictureBoxDisplayOptions)
        Me.GroupBoxDataDisplayOptions.Controls.Add(Me.ButtonDataDisplayOptions)
        Me.GroupBoxDataDisplayOptions.Location = New System.Drawing.Point(10, 170)
        Me.GroupBoxDataDisplayOptions.Name = "GroupBoxDataDisplayOptions"
        Me.GroupBoxDataDisplayOptions.Size = New System.Drawing.Size(327, 75)
        Me.GroupBoxDataDisplayOptions.TabIndex = 1
        Me.GroupBoxDataDisplayOptions.TabStop = False
        Me.GroupBoxDataDisplayOptions.Text = "Define how data is displayed"
        '
        'PictureBoxDisplayOptions
        '
        Me.PictureBoxDisplayOptions.Location = New System.Drawing.Point(268, 19)
        Me.PictureBoxDisplayOptions.Name = "PictureBoxDisplayOptions"
        Me.PictureBoxDisplayOptions.Size = New System.Drawing.Size(48, 48)
        Me.PictureBoxDisplayOptions.TabIndex = 32
        Me.PictureBoxDisplayOptions.TabStop = False
        '
        'ButtonDataDisplayOptions
        '
        Me.ButtonDataDisplayOptions.Location = New System.Drawing.Point(4, 21)
        Me.ButtonDataDisplayOptions.Name = "ButtonDataDisplayOptions"
        Me.ButtonDataDisplayOptions.Size = New System.Drawing.Size(257, 40)
        Me.ButtonDataDisplayOptions.TabIndex = 0
        Me.ButtonDataDisplayOptions.Text = "Data Display Options..."
        Me.ToolTip1.SetToolTip(Me.ButtonDataDisplayOptions, "Open Display Options")
        Me.ButtonDataDisplayOptions.UseVisualStyleBackColor = True
        '
        'GroupBoxLanguageSelect
        '
        Me.GroupBoxLanguageSelect.Controls.Add(Me.PictureBoxLanguage)
        Me.GroupBoxLanguageSelect.Controls.Add(Me.ButtonLanguageSelect)
        Me.GroupBoxLanguageSelect.Location = New System.Drawing.Point(9, 90)
        Me.GroupBoxLanguageSelect.Name = "GroupBoxLanguageSelect"
        Me.GroupBoxLanguageSelect.Size = New System.Drawing.Size(327, 75)
        Me.GroupBoxLanguageSelect.TabIndex = 0
        Me.GroupBoxLanguageSelect.TabStop = False
        Me.GroupBoxLanguageSelect.Text = "Define the display language"
        '
        'PictureBoxLanguage
        '
        Me.PictureBoxLanguage.Location = New System.Drawing.Point(269, 18)
        Me.PictureBoxLanguage.Name = "PictureBoxLanguage"
        Me.PictureBoxLanguage.Size = New System.Drawing.Size(48, 48)
        Me.PictureBoxLanguage.TabIndex = 26
        Me.PictureBoxLanguage.TabStop = False
        '
        'ButtonLanguageSelect
        '
        Me.ButtonLanguageSelect.Location = New System.Drawing.Point(6, 20)
        Me.ButtonLanguageSelect.Name = "ButtonLanguageSelect"
        Me.ButtonLanguageSelect.Size = New System.Drawing.Size(257, 40)
        Me.ButtonLanguageSelect.TabIndex = 0
        Me.ButtonLanguageSelect.Text = "Select Language..."
        Me.ButtonLanguageSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ButtonLanguageSelect.UseVisualStyleBackColor = True
        '
        'Label3DLine
        '
        Me.Label3DLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3DLine.Location = New System.Drawing.Point(0, 77)
        Me.Label3DLine.Name = "Label3DLine"
        Me.Label3DLine.Size = New System.Drawing.Size(627, 2)
        Me.Label3DLine.TabIndex = 21
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemConfigReaderSettings})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(195, 26)
        '
        'MenuItemConfigReaderSettings
        '
        Me.MenuItemConfigReaderSettings.Name = "MenuItemConfigReaderSettings"
        Me.MenuItemConfigReaderSettings.Size = New System.Drawing.Size(194, 22)
        Me.MenuItemConfigReaderSettings.Text = "Config Reader Settings"
        Me.MenuItemConfigReaderSettings.ToolTipText = "Configure which settings are shown in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ReaderSettings windows." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Creat" & _
    "e a showInConfig.cgf file."
        '
        'FormAppSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(629, 497)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FormAppSettings"
        Me.Text = "FormAppSettings"
        Me.ToolStripAppSettings.ResumeLayout(False)
        Me.ToolStripAppSettings.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBoxProgramUpdateOptions.ResumeLayout(False)
        CType(Me.PictureBoxProgramUpdateOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxDataExportOptions.ResumeLayout(False)
        CType(Me.PictureBoxExportOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxReaderSettingsOptions.ResumeLayout(False)
        CType(Me.PictureBoxReaderSettingsOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxDataDisplayOptions.ResumeLayout(False)
        CType(Me.PictureBoxDisplayOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxLanguageSelect.ResumeLayout(False)
        CType(Me.PictureBoxLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripAppSettings As System.Windows.Forms.ToolStrip
    Friend WithEvents LabelVSizerAppSettings As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3DLine As System.Windows.Forms.Label
    Friend WithEvents Labeltitle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonLanguageSelect As System.Windows.Forms.Button
    Friend WithEvents GroupBoxLanguageSelect As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBoxLanguage As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonDataExportOptions As System.Windows.Forms.Button
    Friend WithEvents ButtonDataDisplayOptions As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDataDisplayOptions As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBoxDisplayOptions As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxExportOptions As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxReaderSettingsOptions As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonReaderSettingsOptions As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDataExportOptions As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxReaderSettingsOptions As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonUnused As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelInvisible As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemConfigReaderSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxProgramUpdateOptions As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBoxProgramUpdateOptions As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonProgramUpdateOptions As System.Windows.Forms.Button
End Class
