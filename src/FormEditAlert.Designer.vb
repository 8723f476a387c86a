<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditAlert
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
        Me.GroupBoxAlertNumber = New System.Windows.Forms.GroupBox()
        Me.ComboBoxAlertNumber = New System.Windows.Forms.ComboBox()
        Me.GroupBoxAlertText = New System.Windows.Forms.GroupBox()
        Me.TextBoxAlertText = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Label3DLine = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBoxAlertNumber.SuspendLayout()
        Me.GroupBoxAlertText.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxAlertNumber
        '
        Me.GroupBoxAlertNumber.Controls.Add(Me.ComboBoxAlertNumber)
        Me.GroupBoxAlertNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAlertNumber.Location = New System.Drawing.Point(4, 60)
        Me.GroupBoxAlertNumber.Name = "GroupBoxAlertNumber"
        Me.GroupBoxAlertNumber.Size = New System.Drawing.Size(175, 57)
        Me.GroupBoxAlertNumber.TabIndex = 0
        Me.GroupBoxAlertNumber.TabStop = False
        Me.GroupBoxAlertNumber.Tag = "1"
        Me.GroupBoxAlertNumber.Text = "Alert number"
        '
        'ComboBoxAlertNumber
        '
        Me.ComboBoxAlertNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAlertNumber.FormattingEnabled = True
        Me.ComboBoxAlertNumber.Location = New System.Drawing.Point(8, 21)
        Me.ComboBoxAlertNumber.Name = "ComboBoxAlertNumber"
        Me.ComboBoxAlertNumber.Size = New System.Drawing.Size(89, 24)
        Me.ComboBoxAlertNumber.TabIndex = 0
        Me.ComboBoxAlertNumber.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.ComboBoxAlertNumber, "Select the number for this alert")
        '
        'GroupBoxAlertText
        '
        Me.GroupBoxAlertText.Controls.Add(Me.TextBoxAlertText)
        Me.GroupBoxAlertText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAlertText.Location = New System.Drawing.Point(185, 60)
        Me.GroupBoxAlertText.Name = "GroupBoxAlertText"
        Me.GroupBoxAlertText.Size = New System.Drawing.Size(266, 57)
        Me.GroupBoxAlertText.TabIndex = 1
        Me.GroupBoxAlertText.TabStop = False
        Me.GroupBoxAlertText.Tag = "3"
        Me.GroupBoxAlertText.Text = "Message"
        '
        'TextBoxAlertText
        '
        Me.TextBoxAlertText.Location = New System.Drawing.Point(6, 20)
        Me.TextBoxAlertText.MaxLength = 20
        Me.TextBoxAlertText.Name = "TextBoxAlertText"
        Me.TextBoxAlertText.Size = New System.Drawing.Size(254, 22)
        Me.TextBoxAlertText.TabIndex = 0
        Me.TextBoxAlertText.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.TextBoxAlertText, "The reader shows this message when the alert occurs")
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(233, 168)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(106, 32)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Tag = "5"
        Me.ButtonOK.Text = "Ok"
        Me.ToolTip1.SetToolTip(Me.ButtonOK, "Confirm changes and close this window")
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(345, 168)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(106, 32)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Tag = "6"
        Me.ButtonCancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.ButtonCancel, "Discard changes and close this window")
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'Label3DLine
        '
        Me.Label3DLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3DLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine.Location = New System.Drawing.Point(0, 161)
        Me.Label3DLine.Name = "Label3DLine"
        Me.Label3DLine.Size = New System.Drawing.Size(461, 2)
        Me.Label3DLine.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(-2, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(599, 2)
        Me.Label1.TabIndex = 2
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(59, 42)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'FormEditAlert
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(457, 207)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3DLine)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBoxAlertText)
        Me.Controls.Add(Me.GroupBoxAlertNumber)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEditAlert"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "12"
        Me.Text = "Edit Alert"
        Me.GroupBoxAlertNumber.ResumeLayout(False)
        Me.GroupBoxAlertText.ResumeLayout(False)
        Me.GroupBoxAlertText.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxAlertNumber As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxAlertText As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxAlertNumber As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxAlertText As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3DLine As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
