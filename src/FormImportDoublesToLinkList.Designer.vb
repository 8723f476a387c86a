<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormImportDoublesToLinkList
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
        Me.PanelButtons = New System.Windows.Forms.Panel()
        Me.CheckBoxRepeatForAll = New System.Windows.Forms.CheckBox()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonYes = New System.Windows.Forms.Button()
        Me.ButtonNo = New System.Windows.Forms.Button()
        Me.Label3DLine = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.LabelTagExists = New System.Windows.Forms.Label()
        Me.LabelOldTag = New System.Windows.Forms.Label()
        Me.LabelReplace = New System.Windows.Forms.Label()
        Me.LabelNewTag = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelButtons.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelButtons
        '
        Me.PanelButtons.BackColor = System.Drawing.SystemColors.Control
        Me.PanelButtons.Controls.Add(Me.CheckBoxRepeatForAll)
        Me.PanelButtons.Controls.Add(Me.ButtonCancel)
        Me.PanelButtons.Controls.Add(Me.ButtonYes)
        Me.PanelButtons.Controls.Add(Me.ButtonNo)
        Me.PanelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelButtons.Location = New System.Drawing.Point(0, 273)
        Me.PanelButtons.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Padding = New System.Windows.Forms.Padding(40, 0, 0, 0)
        Me.PanelButtons.Size = New System.Drawing.Size(747, 91)
        Me.PanelButtons.TabIndex = 0
        '
        'CheckBoxRepeatForAll
        '
        Me.CheckBoxRepeatForAll.Location = New System.Drawing.Point(48, 60)
        Me.CheckBoxRepeatForAll.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBoxRepeatForAll.Name = "CheckBoxRepeatForAll"
        Me.CheckBoxRepeatForAll.Size = New System.Drawing.Size(675, 30)
        Me.CheckBoxRepeatForAll.TabIndex = 5
        Me.CheckBoxRepeatForAll.Text = "Do this for the next %1 conflicts"
        Me.CheckBoxRepeatForAll.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(492, 14)
        Me.ButtonCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(192, 39)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonYes
        '
        Me.ButtonYes.Location = New System.Drawing.Point(44, 14)
        Me.ButtonYes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonYes.Name = "ButtonYes"
        Me.ButtonYes.Size = New System.Drawing.Size(192, 39)
        Me.ButtonYes.TabIndex = 4
        Me.ButtonYes.Text = "Yes"
        Me.ButtonYes.UseVisualStyleBackColor = True
        '
        'ButtonNo
        '
        Me.ButtonNo.Location = New System.Drawing.Point(277, 14)
        Me.ButtonNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonNo.Name = "ButtonNo"
        Me.ButtonNo.Size = New System.Drawing.Size(192, 39)
        Me.ButtonNo.TabIndex = 0
        Me.ButtonNo.Text = "No"
        Me.ButtonNo.UseVisualStyleBackColor = True
        '
        'Label3DLine
        '
        Me.Label3DLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label3DLine.Location = New System.Drawing.Point(0, 271)
        Me.Label3DLine.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3DLine.Name = "Label3DLine"
        Me.Label3DLine.Size = New System.Drawing.Size(747, 2)
        Me.Label3DLine.TabIndex = 6
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelTagExists)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelOldTag)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelReplace)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelNewTag)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(40, 0, 40, 0)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(747, 271)
        Me.FlowLayoutPanel1.TabIndex = 7
        '
        'LabelTagExists
        '
        Me.LabelTagExists.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTagExists.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTagExists.Location = New System.Drawing.Point(44, 0)
        Me.LabelTagExists.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelTagExists.Name = "LabelTagExists"
        Me.LabelTagExists.Size = New System.Drawing.Size(640, 43)
        Me.LabelTagExists.TabIndex = 10
        Me.LabelTagExists.Text = "a tag with the same number already exists in the current linklist:"
        Me.LabelTagExists.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelOldTag
        '
        Me.LabelOldTag.BackColor = System.Drawing.SystemColors.Info
        Me.LabelOldTag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelOldTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOldTag.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelOldTag.Location = New System.Drawing.Point(44, 43)
        Me.LabelOldTag.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelOldTag.Name = "LabelOldTag"
        Me.LabelOldTag.Size = New System.Drawing.Size(639, 83)
        Me.LabelOldTag.TabIndex = 11
        Me.LabelOldTag.Text = "123 000000789012" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "LabelOldTag"
        Me.LabelOldTag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelReplace
        '
        Me.LabelReplace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelReplace.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelReplace.Location = New System.Drawing.Point(44, 126)
        Me.LabelReplace.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelReplace.Name = "LabelReplace"
        Me.LabelReplace.Size = New System.Drawing.Size(640, 43)
        Me.LabelReplace.TabIndex = 12
        Me.LabelReplace.Text = "Do you want to replace the tag with this one:"
        Me.LabelReplace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNewTag
        '
        Me.LabelNewTag.BackColor = System.Drawing.SystemColors.Info
        Me.LabelNewTag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelNewTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNewTag.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelNewTag.Location = New System.Drawing.Point(44, 169)
        Me.LabelNewTag.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelNewTag.Name = "LabelNewTag"
        Me.LabelNewTag.Size = New System.Drawing.Size(639, 83)
        Me.LabelNewTag.TabIndex = 13
        Me.LabelNewTag.Text = "123 000000789012" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "LabelNewTag"
        Me.LabelNewTag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormImportDoublesToLinkList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(747, 364)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Label3DLine)
        Me.Controls.Add(Me.PanelButtons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormImportDoublesToLinkList"
        Me.ShowInTaskbar = False
        Me.Text = "Import into Linklist"
        Me.PanelButtons.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonYes As System.Windows.Forms.Button
    Friend WithEvents ButtonNo As System.Windows.Forms.Button
    Friend WithEvents Label3DLine As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LabelTagExists As System.Windows.Forms.Label
    Friend WithEvents LabelOldTag As System.Windows.Forms.Label
    Friend WithEvents LabelReplace As System.Windows.Forms.Label
    Friend WithEvents LabelNewTag As System.Windows.Forms.Label
    Friend WithEvents CheckBoxRepeatForAll As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
