<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSoftwareUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSoftwareUpdate))
        Me.GroupBoxUpdates = New System.Windows.Forms.GroupBox()
        Me.LabelErrorMessageShadow = New System.Windows.Forms.Label()
        Me.ButtonErrorMessage = New System.Windows.Forms.Button()
        Me.RichTextBoxInfo = New System.Windows.Forms.RichTextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LabelVersionCheckResult = New System.Windows.Forms.Label()
        Me.LabelProgress = New System.Windows.Forms.Label()
        Me.LabelLatestVersion = New System.Windows.Forms.Label()
        Me.ButtonInstall = New System.Windows.Forms.Button()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.LabelCurrentVersion = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxUpdates.SuspendLayout()
        Me.PanelHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxUpdates
        '
        Me.GroupBoxUpdates.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxUpdates.Controls.Add(Me.LabelErrorMessageShadow)
        Me.GroupBoxUpdates.Controls.Add(Me.ButtonErrorMessage)
        Me.GroupBoxUpdates.Controls.Add(Me.RichTextBoxInfo)
        Me.GroupBoxUpdates.Controls.Add(Me.ProgressBar1)
        Me.GroupBoxUpdates.Controls.Add(Me.LabelVersionCheckResult)
        Me.GroupBoxUpdates.Controls.Add(Me.LabelProgress)
        Me.GroupBoxUpdates.Controls.Add(Me.LabelLatestVersion)
        Me.GroupBoxUpdates.Location = New System.Drawing.Point(7, 70)
        Me.GroupBoxUpdates.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBoxUpdates.Name = "GroupBoxUpdates"
        Me.GroupBoxUpdates.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBoxUpdates.Size = New System.Drawing.Size(604, 324)
        Me.GroupBoxUpdates.TabIndex = 0
        Me.GroupBoxUpdates.TabStop = False
        Me.GroupBoxUpdates.Text = "Updates"
        '
        'LabelErrorMessageShadow
        '
        Me.LabelErrorMessageShadow.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.LabelErrorMessageShadow.Location = New System.Drawing.Point(341, 0)
        Me.LabelErrorMessageShadow.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelErrorMessageShadow.Name = "LabelErrorMessageShadow"
        Me.LabelErrorMessageShadow.Size = New System.Drawing.Size(195, 25)
        Me.LabelErrorMessageShadow.TabIndex = 13
        Me.LabelErrorMessageShadow.Text = "LabelErrorMessageShadow"
        Me.LabelErrorMessageShadow.Visible = False
        '
        'ButtonErrorMessage
        '
        Me.ButtonErrorMessage.BackColor = System.Drawing.SystemColors.Window
        Me.ButtonErrorMessage.CausesValidation = False
        Me.ButtonErrorMessage.FlatAppearance.BorderSize = 3
        Me.ButtonErrorMessage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonErrorMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.ButtonErrorMessage.Image = CType(resources.GetObject("ButtonErrorMessage.Image"), System.Drawing.Image)
        Me.ButtonErrorMessage.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonErrorMessage.Location = New System.Drawing.Point(24, 98)
        Me.ButtonErrorMessage.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonErrorMessage.Name = "ButtonErrorMessage"
        Me.ButtonErrorMessage.Size = New System.Drawing.Size(560, 101)
        Me.ButtonErrorMessage.TabIndex = 12
        Me.ButtonErrorMessage.TabStop = False
        Me.ButtonErrorMessage.Text = "errormessage"
        Me.ButtonErrorMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonErrorMessage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonErrorMessage.UseMnemonic = False
        Me.ButtonErrorMessage.UseVisualStyleBackColor = False
        Me.ButtonErrorMessage.Visible = False
        '
        'RichTextBoxInfo
        '
        Me.RichTextBoxInfo.BackColor = System.Drawing.SystemColors.Info
        Me.RichTextBoxInfo.DetectUrls = False
        Me.RichTextBoxInfo.Location = New System.Drawing.Point(4, 59)
        Me.RichTextBoxInfo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RichTextBoxInfo.Name = "RichTextBoxInfo"
        Me.RichTextBoxInfo.ReadOnly = True
        Me.RichTextBoxInfo.Size = New System.Drawing.Size(595, 201)
        Me.RichTextBoxInfo.TabIndex = 7
        Me.RichTextBoxInfo.TabStop = False
        Me.RichTextBoxInfo.Text = ""
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(9, 294)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(585, 21)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 6
        Me.ProgressBar1.Visible = False
        '
        'LabelVersionCheckResult
        '
        Me.LabelVersionCheckResult.BackColor = System.Drawing.SystemColors.Window
        Me.LabelVersionCheckResult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVersionCheckResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersionCheckResult.Image = CType(resources.GetObject("LabelVersionCheckResult.Image"), System.Drawing.Image)
        Me.LabelVersionCheckResult.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelVersionCheckResult.Location = New System.Drawing.Point(4, 265)
        Me.LabelVersionCheckResult.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVersionCheckResult.Name = "LabelVersionCheckResult"
        Me.LabelVersionCheckResult.Size = New System.Drawing.Size(595, 52)
        Me.LabelVersionCheckResult.TabIndex = 4
        Me.LabelVersionCheckResult.Text = "Update or not"
        Me.LabelVersionCheckResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelVersionCheckResult.Visible = False
        '
        'LabelProgress
        '
        Me.LabelProgress.AutoSize = True
        Me.LabelProgress.Location = New System.Drawing.Point(13, 268)
        Me.LabelProgress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelProgress.Name = "LabelProgress"
        Me.LabelProgress.Size = New System.Drawing.Size(100, 17)
        Me.LabelProgress.TabIndex = 3
        Me.LabelProgress.Text = "LabelProgress"
        Me.LabelProgress.Visible = False
        '
        'LabelLatestVersion
        '
        Me.LabelLatestVersion.BackColor = System.Drawing.SystemColors.Window
        Me.LabelLatestVersion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelLatestVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLatestVersion.Location = New System.Drawing.Point(4, 28)
        Me.LabelLatestVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelLatestVersion.Name = "LabelLatestVersion"
        Me.LabelLatestVersion.Size = New System.Drawing.Size(595, 27)
        Me.LabelLatestVersion.TabIndex = 2
        Me.LabelLatestVersion.Text = "Latest version:"
        Me.LabelLatestVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelLatestVersion.Visible = False
        '
        'ButtonInstall
        '
        Me.ButtonInstall.Enabled = False
        Me.ButtonInstall.Location = New System.Drawing.Point(7, 401)
        Me.ButtonInstall.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonInstall.Name = "ButtonInstall"
        Me.ButtonInstall.Size = New System.Drawing.Size(288, 59)
        Me.ButtonInstall.TabIndex = 5
        Me.ButtonInstall.Text = "Install Update"
        Me.ToolTip1.SetToolTip(Me.ButtonInstall, "Download and install the new program version")
        Me.ButtonInstall.UseVisualStyleBackColor = True
        Me.ButtonInstall.Visible = False
        '
        'ButtonOk
        '
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonOk.Location = New System.Drawing.Point(339, 401)
        Me.ButtonOk.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(275, 59)
        Me.ButtonOk.TabIndex = 0
        Me.ButtonOk.Text = "&Close"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'PanelHeader
        '
        Me.PanelHeader.BackColor = System.Drawing.SystemColors.Window
        Me.PanelHeader.Controls.Add(Me.LabelCurrentVersion)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 0)
        Me.PanelHeader.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(617, 53)
        Me.PanelHeader.TabIndex = 8
        '
        'LabelCurrentVersion
        '
        Me.LabelCurrentVersion.BackColor = System.Drawing.Color.Transparent
        Me.LabelCurrentVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCurrentVersion.Location = New System.Drawing.Point(8, 14)
        Me.LabelCurrentVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelCurrentVersion.Name = "LabelCurrentVersion"
        Me.LabelCurrentVersion.Size = New System.Drawing.Size(600, 26)
        Me.LabelCurrentVersion.TabIndex = 22
        Me.LabelCurrentVersion.Text = "SelveRix Version:"
        Me.LabelCurrentVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormSoftwareUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonOk
        Me.ClientSize = New System.Drawing.Size(617, 469)
        Me.Controls.Add(Me.PanelHeader)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonInstall)
        Me.Controls.Add(Me.GroupBoxUpdates)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "FormSoftwareUpdate"
        Me.ShowInTaskbar = False
        Me.Text = "Selverix Software Updater"
        Me.GroupBoxUpdates.ResumeLayout(False)
        Me.GroupBoxUpdates.PerformLayout()
        Me.PanelHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxUpdates As System.Windows.Forms.GroupBox
    Friend WithEvents LabelProgress As System.Windows.Forms.Label
    Friend WithEvents LabelLatestVersion As System.Windows.Forms.Label
    Friend WithEvents LabelVersionCheckResult As System.Windows.Forms.Label
    Friend WithEvents ButtonInstall As System.Windows.Forms.Button
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents RichTextBoxInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents LabelCurrentVersion As System.Windows.Forms.Label
    Friend WithEvents ButtonErrorMessage As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelErrorMessageShadow As System.Windows.Forms.Label
End Class
