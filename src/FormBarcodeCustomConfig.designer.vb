<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBarcodeCustomConfig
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
        Me.components = New System.ComponentModel.Container
        Me.ButtonClear = New System.Windows.Forms.Button
        Me.ButtonExample = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RichTextBoxCustomString = New System.Windows.Forms.RichTextBox
        Me.ButtonSetCustomString = New System.Windows.Forms.Button
        Me.ButtonGetCustomString = New System.Windows.Forms.Button
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.ButtonLoad = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonClear
        '
        Me.ButtonClear.Location = New System.Drawing.Point(7, 138)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(180, 40)
        Me.ButtonClear.TabIndex = 2
        Me.ButtonClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.ButtonClear, "Clear the input box")
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'ButtonExample
        '
        Me.ButtonExample.Location = New System.Drawing.Point(7, 92)
        Me.ButtonExample.Name = "ButtonExample"
        Me.ButtonExample.Size = New System.Drawing.Size(181, 40)
        Me.ButtonExample.TabIndex = 1
        Me.ButtonExample.Text = "Show example"
        Me.ToolTip1.SetToolTip(Me.ButtonExample, "Copy example data into the input box")
        Me.ButtonExample.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RichTextBoxCustomString)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(778, 79)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data that the reader sends to the printer"
        '
        'RichTextBoxCustomString
        '
        Me.RichTextBoxCustomString.Location = New System.Drawing.Point(9, 19)
        Me.RichTextBoxCustomString.MaxLength = 2048
        Me.RichTextBoxCustomString.Multiline = False
        Me.RichTextBoxCustomString.Name = "RichTextBoxCustomString"
        Me.RichTextBoxCustomString.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBoxCustomString.Size = New System.Drawing.Size(765, 22)
        Me.RichTextBoxCustomString.TabIndex = 0
        Me.RichTextBoxCustomString.Text = ""
        Me.RichTextBoxCustomString.WordWrap = False
        '
        'ButtonSetCustomString
        '
        Me.ButtonSetCustomString.Location = New System.Drawing.Point(605, 92)
        Me.ButtonSetCustomString.Name = "ButtonSetCustomString"
        Me.ButtonSetCustomString.Size = New System.Drawing.Size(180, 40)
        Me.ButtonSetCustomString.TabIndex = 5
        Me.ButtonSetCustomString.Text = "SET configuration in reader"
        Me.ToolTip1.SetToolTip(Me.ButtonSetCustomString, "Send data from the input box " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to the connected reader")
        Me.ButtonSetCustomString.UseVisualStyleBackColor = True
        '
        'ButtonGetCustomString
        '
        Me.ButtonGetCustomString.Location = New System.Drawing.Point(605, 138)
        Me.ButtonGetCustomString.Name = "ButtonGetCustomString"
        Me.ButtonGetCustomString.Size = New System.Drawing.Size(180, 40)
        Me.ButtonGetCustomString.TabIndex = 6
        Me.ButtonGetCustomString.Text = "GET configuration from reader"
        Me.ToolTip1.SetToolTip(Me.ButtonGetCustomString, "Get configuration data from the connected reader and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "show it in the " & _
                "input box")
        Me.ButtonGetCustomString.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(197, 92)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(181, 40)
        Me.ButtonSave.TabIndex = 3
        Me.ButtonSave.Text = "SAVE configuration to file"
        Me.ToolTip1.SetToolTip(Me.ButtonSave, "Save data from the input box to a text file")
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonLoad
        '
        Me.ButtonLoad.Location = New System.Drawing.Point(197, 138)
        Me.ButtonLoad.Name = "ButtonLoad"
        Me.ButtonLoad.Size = New System.Drawing.Size(180, 40)
        Me.ButtonLoad.TabIndex = 4
        Me.ButtonLoad.Text = "LOAD configuration from file"
        Me.ToolTip1.SetToolTip(Me.ButtonLoad, "Load data from a text file into the input box")
        Me.ButtonLoad.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(605, 207)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(180, 40)
        Me.ButtonClose.TabIndex = 7
        Me.ButtonClose.Text = "Close this window"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'FormBarcodeCustomConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(793, 259)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonLoad)
        Me.Controls.Add(Me.ButtonSetCustomString)
        Me.Controls.Add(Me.ButtonGetCustomString)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonExample)
        Me.Controls.Add(Me.ButtonClear)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormBarcodeCustomConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Printer Barcode Config"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents ButtonExample As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBoxCustomString As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonSetCustomString As System.Windows.Forms.Button
    Friend WithEvents ButtonGetCustomString As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonLoad As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
