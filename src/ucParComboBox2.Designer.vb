<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucParComboBox2
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelFontHilite = New System.Windows.Forms.Label()
        Me.LabelFont = New System.Windows.Forms.Label()
        Me.LabelInfoClick = New System.Windows.Forms.Label()
        Me.ComboBoxValue = New System.Windows.Forms.ComboBox()
        Me.ButtonGet = New System.Windows.Forms.Button()
        Me.ButtonSet = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelFontHilite)
        Me.GroupBox1.Controls.Add(Me.LabelFont)
        Me.GroupBox1.Controls.Add(Me.LabelInfoClick)
        Me.GroupBox1.Controls.Add(Me.ComboBoxValue)
        Me.GroupBox1.Controls.Add(Me.ButtonGet)
        Me.GroupBox1.Controls.Add(Me.ButtonSet)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(248, 46)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'LabelFontHilite
        '
        Me.LabelFontHilite.AutoSize = True
        Me.LabelFontHilite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFontHilite.Location = New System.Drawing.Point(32, 97)
        Me.LabelFontHilite.Name = "LabelFontHilite"
        Me.LabelFontHilite.Size = New System.Drawing.Size(61, 13)
        Me.LabelFontHilite.TabIndex = 6
        Me.LabelFontHilite.Text = "FontHilite"
        Me.LabelFontHilite.Visible = False
        '
        'LabelFont
        '
        Me.LabelFont.AutoSize = True
        Me.LabelFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFont.Location = New System.Drawing.Point(32, 74)
        Me.LabelFont.Name = "LabelFont"
        Me.LabelFont.Size = New System.Drawing.Size(28, 13)
        Me.LabelFont.TabIndex = 5
        Me.LabelFont.Text = "Font"
        Me.LabelFont.Visible = False
        '
        'LabelInfoClick
        '
        Me.LabelInfoClick.AutoSize = True
        Me.LabelInfoClick.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfoClick.Cursor = System.Windows.Forms.Cursors.Help
        Me.LabelInfoClick.Location = New System.Drawing.Point(0, 0)
        Me.LabelInfoClick.Name = "LabelInfoClick"
        Me.LabelInfoClick.Size = New System.Drawing.Size(10, 13)
        Me.LabelInfoClick.TabIndex = 4
        Me.LabelInfoClick.Text = " "
        Me.LabelInfoClick.Visible = False
        '
        'ComboBoxValue
        '
        Me.ComboBoxValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxValue.FormattingEnabled = True
        Me.ComboBoxValue.Location = New System.Drawing.Point(9, 16)
        Me.ComboBoxValue.Name = "ComboBoxValue"
        Me.ComboBoxValue.Size = New System.Drawing.Size(229, 21)
        Me.ComboBoxValue.TabIndex = 1
        '
        'ButtonGet
        '
        Me.ButtonGet.Location = New System.Drawing.Point(176, 3)
        Me.ButtonGet.Name = "ButtonGet"
        Me.ButtonGet.Size = New System.Drawing.Size(42, 21)
        Me.ButtonGet.TabIndex = 3
        Me.ButtonGet.Text = "get"
        Me.ButtonGet.UseVisualStyleBackColor = True
        Me.ButtonGet.Visible = False
        '
        'ButtonSet
        '
        Me.ButtonSet.Location = New System.Drawing.Point(134, 3)
        Me.ButtonSet.Name = "ButtonSet"
        Me.ButtonSet.Size = New System.Drawing.Size(42, 21)
        Me.ButtonSet.TabIndex = 2
        Me.ButtonSet.Text = "set"
        Me.ButtonSet.UseVisualStyleBackColor = True
        Me.ButtonSet.Visible = False
        '
        'ucParComboBox2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ucParComboBox2"
        Me.Size = New System.Drawing.Size(248, 46)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelInfoClick As System.Windows.Forms.Label
    Friend WithEvents ComboBoxValue As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonGet As System.Windows.Forms.Button
    Friend WithEvents ButtonSet As System.Windows.Forms.Button
    Friend WithEvents LabelFont As System.Windows.Forms.Label
    Friend WithEvents LabelFontHilite As System.Windows.Forms.Label

End Class
