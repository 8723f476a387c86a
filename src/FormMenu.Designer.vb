<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMenu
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
        Me.ButtonGotoMemory = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ButtonGotoLinklist = New System.Windows.Forms.Button()
        Me.ButtonGotoAlertlist = New System.Windows.Forms.Button()
        Me.ButtonGotoConnection = New System.Windows.Forms.Button()
        Me.ButtonGotoReaderSettings = New System.Windows.Forms.Button()
        Me.ButtonGotoAppSettings = New System.Windows.Forms.Button()
        Me.ButtonGotoStartPage = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonGotoTasks = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonGotoMemory
        '
        Me.ButtonGotoMemory.BackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoMemory.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.ButtonGotoMemory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoMemory.Location = New System.Drawing.Point(3, 3)
        Me.ButtonGotoMemory.Name = "ButtonGotoMemory"
        Me.ButtonGotoMemory.Size = New System.Drawing.Size(96, 96)
        Me.ButtonGotoMemory.TabIndex = 0
        Me.ButtonGotoMemory.Tag = ""
        Me.ButtonGotoMemory.Text = "&Recorded Data"
        Me.ButtonGotoMemory.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoMemory, "Goto to Recorded Data functions")
        Me.ButtonGotoMemory.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonGotoMemory)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonGotoLinklist)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonGotoAlertlist)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonGotoTasks)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonGotoConnection)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonGotoReaderSettings)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonGotoAppSettings)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonGotoStartPage)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(309, 308)
        Me.FlowLayoutPanel1.TabIndex = 1
        Me.FlowLayoutPanel1.Tag = ""
        '
        'ButtonGotoLinklist
        '
        Me.ButtonGotoLinklist.BackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoLinklist.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.ButtonGotoLinklist.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoLinklist.Location = New System.Drawing.Point(105, 3)
        Me.ButtonGotoLinklist.Name = "ButtonGotoLinklist"
        Me.ButtonGotoLinklist.Size = New System.Drawing.Size(96, 96)
        Me.ButtonGotoLinklist.TabIndex = 1
        Me.ButtonGotoLinklist.Tag = ""
        Me.ButtonGotoLinklist.Text = "&Linklist"
        Me.ButtonGotoLinklist.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoLinklist, "Goto Linklist functions")
        Me.ButtonGotoLinklist.UseVisualStyleBackColor = False
        '
        'ButtonGotoAlertlist
        '
        Me.ButtonGotoAlertlist.BackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoAlertlist.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.ButtonGotoAlertlist.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoAlertlist.Location = New System.Drawing.Point(207, 3)
        Me.ButtonGotoAlertlist.Name = "ButtonGotoAlertlist"
        Me.ButtonGotoAlertlist.Size = New System.Drawing.Size(96, 96)
        Me.ButtonGotoAlertlist.TabIndex = 2
        Me.ButtonGotoAlertlist.Tag = ""
        Me.ButtonGotoAlertlist.Text = "&Alertlist"
        Me.ButtonGotoAlertlist.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoAlertlist, "Goto Alertlist functions")
        Me.ButtonGotoAlertlist.UseVisualStyleBackColor = False
        '
        'ButtonGotoConnection
        '
        Me.ButtonGotoConnection.BackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoConnection.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.ButtonGotoConnection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoConnection.Location = New System.Drawing.Point(105, 105)
        Me.ButtonGotoConnection.Name = "ButtonGotoConnection"
        Me.ButtonGotoConnection.Size = New System.Drawing.Size(96, 96)
        Me.ButtonGotoConnection.TabIndex = 4
        Me.ButtonGotoConnection.Tag = ""
        Me.ButtonGotoConnection.Text = "&Connection"
        Me.ButtonGotoConnection.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoConnection, "Goto Connection settings")
        Me.ButtonGotoConnection.UseVisualStyleBackColor = False
        '
        'ButtonGotoReaderSettings
        '
        Me.ButtonGotoReaderSettings.BackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoReaderSettings.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.ButtonGotoReaderSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoReaderSettings.Location = New System.Drawing.Point(207, 105)
        Me.ButtonGotoReaderSettings.Name = "ButtonGotoReaderSettings"
        Me.ButtonGotoReaderSettings.Size = New System.Drawing.Size(96, 96)
        Me.ButtonGotoReaderSettings.TabIndex = 5
        Me.ButtonGotoReaderSettings.Tag = ""
        Me.ButtonGotoReaderSettings.Text = "&Reader settings"
        Me.ButtonGotoReaderSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoReaderSettings, "Goto Reader Settings")
        Me.ButtonGotoReaderSettings.UseVisualStyleBackColor = False
        '
        'ButtonGotoAppSettings
        '
        Me.ButtonGotoAppSettings.BackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoAppSettings.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.ButtonGotoAppSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoAppSettings.Location = New System.Drawing.Point(3, 207)
        Me.ButtonGotoAppSettings.Name = "ButtonGotoAppSettings"
        Me.ButtonGotoAppSettings.Size = New System.Drawing.Size(96, 96)
        Me.ButtonGotoAppSettings.TabIndex = 6
        Me.ButtonGotoAppSettings.Tag = ""
        Me.ButtonGotoAppSettings.Text = "&Program settings"
        Me.ButtonGotoAppSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoAppSettings, "Goto program settings")
        Me.ButtonGotoAppSettings.UseVisualStyleBackColor = False
        '
        'ButtonGotoStartPage
        '
        Me.ButtonGotoStartPage.BackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoStartPage.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.ButtonGotoStartPage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoStartPage.Location = New System.Drawing.Point(105, 207)
        Me.ButtonGotoStartPage.Name = "ButtonGotoStartPage"
        Me.ButtonGotoStartPage.Size = New System.Drawing.Size(96, 96)
        Me.ButtonGotoStartPage.TabIndex = 7
        Me.ButtonGotoStartPage.Tag = ""
        Me.ButtonGotoStartPage.Text = "&Start page"
        Me.ButtonGotoStartPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoStartPage, "Goto startpage")
        Me.ButtonGotoStartPage.UseVisualStyleBackColor = False
        '
        'ButtonGotoTasks
        '
        Me.ButtonGotoTasks.BackColor = System.Drawing.SystemColors.Window
        Me.ButtonGotoTasks.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.ButtonGotoTasks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGotoTasks.Location = New System.Drawing.Point(3, 105)
        Me.ButtonGotoTasks.Name = "ButtonGotoTasks"
        Me.ButtonGotoTasks.Size = New System.Drawing.Size(96, 96)
        Me.ButtonGotoTasks.TabIndex = 3
        Me.ButtonGotoTasks.Tag = ""
        Me.ButtonGotoTasks.Text = "&Tasks"
        Me.ButtonGotoTasks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonGotoTasks, "Goto task functions")
        Me.ButtonGotoTasks.UseVisualStyleBackColor = False
        '
        'FormMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(309, 308)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "FormMenu"
        Me.ShowInTaskbar = False
        Me.Tag = "10"
        Me.Text = "FormMenu"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonGotoMemory As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ButtonGotoLinklist As System.Windows.Forms.Button
    Friend WithEvents ButtonGotoAlertlist As System.Windows.Forms.Button
    Friend WithEvents ButtonGotoConnection As System.Windows.Forms.Button
    Friend WithEvents ButtonGotoReaderSettings As System.Windows.Forms.Button
    Friend WithEvents ButtonGotoAppSettings As System.Windows.Forms.Button
    Friend WithEvents ButtonGotoStartPage As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonGotoTasks As System.Windows.Forms.Button
End Class
