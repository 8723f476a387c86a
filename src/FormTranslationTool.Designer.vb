<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTranslationTool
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTranslationTool))
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonLoad = New System.Windows.Forms.Button()
        Me.CheckBoxStringIds = New System.Windows.Forms.CheckBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CheckBoxTrackKeys = New System.Windows.Forms.CheckBox()
        Me.ButtonRestore = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBoxMarkUntranslated = New System.Windows.Forms.CheckBox()
        Me.LabelHint = New System.Windows.Forms.Label()
        Me.LabelFileNameToShow = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(4, 23)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(103, 25)
        Me.ButtonSave.TabIndex = 13
        Me.ButtonSave.Text = "Save changes"
        Me.ToolTip1.SetToolTip(Me.ButtonSave, "Save string table changes to active language file")
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonLoad
        '
        Me.ButtonLoad.Location = New System.Drawing.Point(113, 23)
        Me.ButtonLoad.Name = "ButtonLoad"
        Me.ButtonLoad.Size = New System.Drawing.Size(103, 25)
        Me.ButtonLoad.TabIndex = 11
        Me.ButtonLoad.Text = "Reload"
        Me.ToolTip1.SetToolTip(Me.ButtonLoad, "Reload all strings from active language file")
        Me.ButtonLoad.UseVisualStyleBackColor = True
        '
        'CheckBoxStringIds
        '
        Me.CheckBoxStringIds.Location = New System.Drawing.Point(4, 4)
        Me.CheckBoxStringIds.Name = "CheckBoxStringIds"
        Me.CheckBoxStringIds.Size = New System.Drawing.Size(102, 17)
        Me.CheckBoxStringIds.TabIndex = 15
        Me.CheckBoxStringIds.Text = "Show StringIDs"
        Me.ToolTip1.SetToolTip(Me.CheckBoxStringIds, "Show string ID as prefix")
        Me.CheckBoxStringIds.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 67)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.Size = New System.Drawing.Size(340, 360)
        Me.DataGridView1.TabIndex = 16
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'CheckBoxTrackKeys
        '
        Me.CheckBoxTrackKeys.Checked = True
        Me.CheckBoxTrackKeys.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxTrackKeys.Location = New System.Drawing.Point(116, 3)
        Me.CheckBoxTrackKeys.Name = "CheckBoxTrackKeys"
        Me.CheckBoxTrackKeys.Size = New System.Drawing.Size(111, 17)
        Me.CheckBoxTrackKeys.TabIndex = 16
        Me.CheckBoxTrackKeys.Text = "Track captions"
        Me.ToolTip1.SetToolTip(Me.CheckBoxTrackKeys, resources.GetString("CheckBoxTrackKeys.ToolTip"))
        Me.CheckBoxTrackKeys.UseVisualStyleBackColor = True
        '
        'ButtonRestore
        '
        Me.ButtonRestore.Location = New System.Drawing.Point(222, 23)
        Me.ButtonRestore.Name = "ButtonRestore"
        Me.ButtonRestore.Size = New System.Drawing.Size(103, 25)
        Me.ButtonRestore.TabIndex = 17
        Me.ButtonRestore.Text = "Restore"
        Me.ToolTip1.SetToolTip(Me.ButtonRestore, "Replace selected strings with original (english) strings")
        Me.ButtonRestore.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CheckBoxMarkUntranslated)
        Me.Panel1.Controls.Add(Me.LabelHint)
        Me.Panel1.Controls.Add(Me.ButtonRestore)
        Me.Panel1.Controls.Add(Me.ButtonLoad)
        Me.Panel1.Controls.Add(Me.ButtonSave)
        Me.Panel1.Controls.Add(Me.CheckBoxStringIds)
        Me.Panel1.Controls.Add(Me.CheckBoxTrackKeys)
        Me.Panel1.Controls.Add(Me.LabelFileNameToShow)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(340, 67)
        Me.Panel1.TabIndex = 18
        '
        'CheckBoxMarkUntranslated
        '
        Me.CheckBoxMarkUntranslated.Checked = True
        Me.CheckBoxMarkUntranslated.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxMarkUntranslated.Location = New System.Drawing.Point(226, 4)
        Me.CheckBoxMarkUntranslated.Name = "CheckBoxMarkUntranslated"
        Me.CheckBoxMarkUntranslated.Size = New System.Drawing.Size(111, 17)
        Me.CheckBoxMarkUntranslated.TabIndex = 22
        Me.CheckBoxMarkUntranslated.Text = "Mark untranslated"
        Me.ToolTip1.SetToolTip(Me.CheckBoxMarkUntranslated, "Highlite untranslated strings")
        Me.CheckBoxMarkUntranslated.UseVisualStyleBackColor = True
        '
        'LabelHint
        '
        Me.LabelHint.BackColor = System.Drawing.SystemColors.Info
        Me.LabelHint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHint.Location = New System.Drawing.Point(4, 49)
        Me.LabelHint.Name = "LabelHint"
        Me.LabelHint.Size = New System.Drawing.Size(321, 15)
        Me.LabelHint.TabIndex = 18
        Me.LabelHint.Text = "Press F2 to edit"
        '
        'LabelFileNameToShow
        '
        Me.LabelFileNameToShow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelFileNameToShow.Location = New System.Drawing.Point(3, 50)
        Me.LabelFileNameToShow.Name = "LabelFileNameToShow"
        Me.LabelFileNameToShow.Size = New System.Drawing.Size(334, 14)
        Me.LabelFileNameToShow.TabIndex = 20
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'FormTranslationTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 427)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FormTranslationTool"
        Me.Text = "Translation tool"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonLoad As System.Windows.Forms.Button
    Friend WithEvents CheckBoxStringIds As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CheckBoxTrackKeys As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonRestore As System.Windows.Forms.Button
    Friend WithEvents LabelHint As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelFileNameToShow As System.Windows.Forms.Label
    Friend WithEvents CheckBoxMarkUntranslated As System.Windows.Forms.CheckBox
End Class
