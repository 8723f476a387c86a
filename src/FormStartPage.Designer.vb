<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormStartPage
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_apr600 = New System.Windows.Forms.Button()
        Me.Button_awr300 = New System.Windows.Forms.Button()
        Me.Button_awr250 = New System.Windows.Forms.Button()
        Me.LabelFontCalibri = New System.Windows.Forms.Label()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PanelStart = New System.Windows.Forms.Panel()
        Me.ButtonGotoTasks = New System.Windows.Forms.Button()
        Me.ButtonGotoMemory = New System.Windows.Forms.Button()
        Me.ButtonGotoLinklist = New System.Windows.Forms.Button()
        Me.ButtonGotoReaderSettings = New System.Windows.Forms.Button()
        Me.ButtonGotoAlertlist = New System.Windows.Forms.Button()
        Me.ButtonGotoAppSettings = New System.Windows.Forms.Button()
        Me.ButtonGotoConnection = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_apr250 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelStart.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button_apr250)
        Me.Panel1.Controls.Add(Me.Button_apr600)
        Me.Panel1.Controls.Add(Me.Button_awr300)
        Me.Panel1.Controls.Add(Me.Button_awr250)
        Me.Panel1.Controls.Add(Me.LabelFontCalibri)
        Me.Panel1.Controls.Add(Me.ButtonExit)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(865, 445)
        Me.Panel1.TabIndex = 0
        '
        'Button_apr600
        '
        Me.Button_apr600.Location = New System.Drawing.Point(219, 0)
        Me.Button_apr600.Name = "Button_apr600"
        Me.Button_apr600.Size = New System.Drawing.Size(102, 48)
        Me.Button_apr600.TabIndex = 17
        Me.Button_apr600.Text = "APR600"
        Me.Button_apr600.UseVisualStyleBackColor = True
        Me.Button_apr600.Visible = False
        '
        'Button_awr300
        '
        Me.Button_awr300.Location = New System.Drawing.Point(101, 0)
        Me.Button_awr300.Name = "Button_awr300"
        Me.Button_awr300.Size = New System.Drawing.Size(102, 48)
        Me.Button_awr300.TabIndex = 16
        Me.Button_awr300.Text = "AWR300"
        Me.Button_awr300.UseVisualStyleBackColor = True
        Me.Button_awr300.Visible = False
        '
        'Button_awr250
        '
        Me.Button_awr250.Location = New System.Drawing.Point(-17, 0)
        Me.Button_awr250.Name = "Button_awr250"
        Me.Button_awr250.Size = New System.Drawing.Size(102, 48)
        Me.Button_awr250.TabIndex = 15
        Me.Button_awr250.Text = "AWR250"
        Me.Button_awr250.UseVisualStyleBackColor = True
        Me.Button_awr250.Visible = False
        '
        'LabelFontCalibri
        '
        Me.LabelFontCalibri.AutoSize = True
        Me.LabelFontCalibri.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFontCalibri.Location = New System.Drawing.Point(793, 69)
        Me.LabelFontCalibri.Name = "LabelFontCalibri"
        Me.LabelFontCalibri.Size = New System.Drawing.Size(60, 23)
        Me.LabelFontCalibri.TabIndex = 14
        Me.LabelFontCalibri.Text = "Label2"
        Me.LabelFontCalibri.Visible = False
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonExit.AutoSize = True
        Me.ButtonExit.ImageKey = "ExitDoor"
        Me.ButtonExit.Location = New System.Drawing.Point(756, 377)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(104, 59)
        Me.ButtonExit.TabIndex = 0
        Me.ButtonExit.Tag = ""
        Me.ButtonExit.Text = "Exit"
        Me.ButtonExit.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(753, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 24)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "A g r i l i n k"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 356)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 80)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'PanelStart
        '
        Me.PanelStart.Controls.Add(Me.ButtonGotoTasks)
        Me.PanelStart.Controls.Add(Me.ButtonGotoMemory)
        Me.PanelStart.Controls.Add(Me.ButtonGotoLinklist)
        Me.PanelStart.Controls.Add(Me.ButtonGotoReaderSettings)
        Me.PanelStart.Controls.Add(Me.ButtonGotoAlertlist)
        Me.PanelStart.Controls.Add(Me.ButtonGotoAppSettings)
        Me.PanelStart.Controls.Add(Me.ButtonGotoConnection)
        Me.PanelStart.Location = New System.Drawing.Point(108, 26)
        Me.PanelStart.Name = "PanelStart"
        Me.PanelStart.Size = New System.Drawing.Size(666, 329)
        Me.PanelStart.TabIndex = 14
        '
        'ButtonGotoTasks
        '
        Me.ButtonGotoTasks.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoTasks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoTasks.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.ButtonGotoTasks.ImageKey = "(Keine)"
        Me.ButtonGotoTasks.Location = New System.Drawing.Point(486, 3)
        Me.ButtonGotoTasks.Name = "ButtonGotoTasks"
        Me.ButtonGotoTasks.Size = New System.Drawing.Size(155, 155)
        Me.ButtonGotoTasks.TabIndex = 3
        Me.ButtonGotoTasks.Tag = ""
        Me.ButtonGotoTasks.Text = "&Tasks"
        Me.ButtonGotoTasks.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ButtonGotoTasks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoTasks, "Upload tasks  to reader" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Download recorded task data from reader")
        Me.ButtonGotoTasks.UseVisualStyleBackColor = True
        '
        'ButtonGotoMemory
        '
        Me.ButtonGotoMemory.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoMemory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoMemory.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonGotoMemory.ImageKey = "TextDocumentEdit"
        Me.ButtonGotoMemory.Location = New System.Drawing.Point(3, 3)
        Me.ButtonGotoMemory.Name = "ButtonGotoMemory"
        Me.ButtonGotoMemory.Size = New System.Drawing.Size(155, 155)
        Me.ButtonGotoMemory.TabIndex = 0
        Me.ButtonGotoMemory.Tag = ""
        Me.ButtonGotoMemory.Text = "&Recorded Data"
        Me.ButtonGotoMemory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonGotoMemory.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoMemory, "Download data from reader" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Save data to file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ButtonGotoMemory.UseVisualStyleBackColor = True
        '
        'ButtonGotoLinklist
        '
        Me.ButtonGotoLinklist.AllowDrop = True
        Me.ButtonGotoLinklist.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoLinklist.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoLinklist.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonGotoLinklist.Location = New System.Drawing.Point(164, 3)
        Me.ButtonGotoLinklist.Name = "ButtonGotoLinklist"
        Me.ButtonGotoLinklist.Size = New System.Drawing.Size(155, 155)
        Me.ButtonGotoLinklist.TabIndex = 1
        Me.ButtonGotoLinklist.Tag = ""
        Me.ButtonGotoLinklist.Text = "&Linklist"
        Me.ButtonGotoLinklist.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoLinklist, "Upload linklist to reader" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Download linklist from reader" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Save linklist to file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Loa" &
        "d linklist from file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ButtonGotoLinklist.UseVisualStyleBackColor = True
        '
        'ButtonGotoReaderSettings
        '
        Me.ButtonGotoReaderSettings.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoReaderSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoReaderSettings.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.ButtonGotoReaderSettings.ImageKey = "CellphoneGear"
        Me.ButtonGotoReaderSettings.Location = New System.Drawing.Point(164, 164)
        Me.ButtonGotoReaderSettings.Name = "ButtonGotoReaderSettings"
        Me.ButtonGotoReaderSettings.Size = New System.Drawing.Size(155, 155)
        Me.ButtonGotoReaderSettings.TabIndex = 5
        Me.ButtonGotoReaderSettings.Tag = ""
        Me.ButtonGotoReaderSettings.Text = "&Reader settings"
        Me.ButtonGotoReaderSettings.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ButtonGotoReaderSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoReaderSettings, "Configure reader settings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ButtonGotoReaderSettings.UseVisualStyleBackColor = True
        '
        'ButtonGotoAlertlist
        '
        Me.ButtonGotoAlertlist.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoAlertlist.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoAlertlist.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.ButtonGotoAlertlist.ImageKey = "(Keine)"
        Me.ButtonGotoAlertlist.Location = New System.Drawing.Point(325, 3)
        Me.ButtonGotoAlertlist.Name = "ButtonGotoAlertlist"
        Me.ButtonGotoAlertlist.Size = New System.Drawing.Size(155, 155)
        Me.ButtonGotoAlertlist.TabIndex = 2
        Me.ButtonGotoAlertlist.Tag = ""
        Me.ButtonGotoAlertlist.Text = "&Alertlist"
        Me.ButtonGotoAlertlist.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ButtonGotoAlertlist.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoAlertlist, "Upload alert list to reader" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Download alert list from reader" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Save alert list to file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Load alert list from f" & _
                "ile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ButtonGotoAlertlist.UseVisualStyleBackColor = True
        '
        'ButtonGotoAppSettings
        '
        Me.ButtonGotoAppSettings.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoAppSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoAppSettings.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonGotoAppSettings.ImageKey = "MonitorGear"
        Me.ButtonGotoAppSettings.Location = New System.Drawing.Point(325, 164)
        Me.ButtonGotoAppSettings.Name = "ButtonGotoAppSettings"
        Me.ButtonGotoAppSettings.Size = New System.Drawing.Size(155, 155)
        Me.ButtonGotoAppSettings.TabIndex = 6
        Me.ButtonGotoAppSettings.Tag = ""
        Me.ButtonGotoAppSettings.Text = "&Program settings"
        Me.ButtonGotoAppSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoAppSettings, "Configure program settings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ButtonGotoAppSettings.UseVisualStyleBackColor = True
        '
        'ButtonGotoConnection
        '
        Me.ButtonGotoConnection.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoConnection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoConnection.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonGotoConnection.ImageKey = "Plugin"
        Me.ButtonGotoConnection.Location = New System.Drawing.Point(3, 164)
        Me.ButtonGotoConnection.Name = "ButtonGotoConnection"
        Me.ButtonGotoConnection.Size = New System.Drawing.Size(155, 155)
        Me.ButtonGotoConnection.TabIndex = 4
        Me.ButtonGotoConnection.Tag = ""
        Me.ButtonGotoConnection.Text = "&Connection"
        Me.ButtonGotoConnection.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonGotoConnection.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoConnection, "Configure how to connect readers" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ButtonGotoConnection.UseVisualStyleBackColor = True
        '
        'Button_apr250
        '
        Me.Button_apr250.Location = New System.Drawing.Point(342, 2)
        Me.Button_apr250.Name = "Button_apr250"
        Me.Button_apr250.Size = New System.Drawing.Size(102, 48)
        Me.Button_apr250.TabIndex = 18
        Me.Button_apr250.Text = "APR250"
        Me.Button_apr250.UseVisualStyleBackColor = True
        Me.Button_apr250.Visible = False
        '
        'FormStartPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(865, 445)
        Me.Controls.Add(Me.PanelStart)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "FormStartPage"
        Me.Text = "FormStartPage"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelStart.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelStart As System.Windows.Forms.Panel
    Friend WithEvents ButtonGotoMemory As System.Windows.Forms.Button
    Friend WithEvents ButtonGotoLinklist As System.Windows.Forms.Button
    Friend WithEvents ButtonGotoReaderSettings As System.Windows.Forms.Button
    Friend WithEvents ButtonGotoAlertlist As System.Windows.Forms.Button
    Friend WithEvents ButtonGotoAppSettings As System.Windows.Forms.Button
    Friend WithEvents ButtonGotoConnection As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonGotoTasks As System.Windows.Forms.Button
    Friend WithEvents LabelFontCalibri As System.Windows.Forms.Label
    Friend WithEvents Button_awr250 As System.Windows.Forms.Button
    Friend WithEvents Button_apr600 As System.Windows.Forms.Button
    Friend WithEvents Button_awr300 As System.Windows.Forms.Button
    Friend WithEvents Button_apr250 As System.Windows.Forms.Button
End Class
