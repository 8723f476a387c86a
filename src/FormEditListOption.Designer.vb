<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditListOption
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
        Me.GroupBoxDisplayString = New System.Windows.Forms.GroupBox
        Me.TextBoxDisplayString = New System.Windows.Forms.TextBox
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.Label3DLine = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBoxDownloadString = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBoxDownloadString = New System.Windows.Forms.GroupBox
        Me.GroupBoxDisplayString.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxDownloadString.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxDisplayString
        '
        Me.GroupBoxDisplayString.Controls.Add(Me.TextBoxDisplayString)
        Me.GroupBoxDisplayString.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDisplayString.Location = New System.Drawing.Point(95, 54)
        Me.GroupBoxDisplayString.Name = "GroupBoxDisplayString"
        Me.GroupBoxDisplayString.Size = New System.Drawing.Size(266, 57)
        Me.GroupBoxDisplayString.TabIndex = 0
        Me.GroupBoxDisplayString.TabStop = False
        Me.GroupBoxDisplayString.Tag = "3"
        Me.GroupBoxDisplayString.Text = "Option name"
        '
        'TextBoxDisplayString
        '
        Me.TextBoxDisplayString.Location = New System.Drawing.Point(6, 20)
        Me.TextBoxDisplayString.MaxLength = 20
        Me.TextBoxDisplayString.Name = "TextBoxDisplayString"
        Me.TextBoxDisplayString.Size = New System.Drawing.Size(254, 22)
        Me.TextBoxDisplayString.TabIndex = 0
        Me.TextBoxDisplayString.Tag = "4"
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(233, 182)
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
        Me.ButtonCancel.Location = New System.Drawing.Point(345, 182)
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
        Me.Label3DLine.Location = New System.Drawing.Point(0, 175)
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
        'TextBoxDownloadString
        '
        Me.TextBoxDownloadString.Location = New System.Drawing.Point(6, 20)
        Me.TextBoxDownloadString.MaxLength = 20
        Me.TextBoxDownloadString.Name = "TextBoxDownloadString"
        Me.TextBoxDownloadString.Size = New System.Drawing.Size(254, 22)
        Me.TextBoxDownloadString.TabIndex = 0
        Me.TextBoxDownloadString.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.TextBoxDownloadString, "The reader shows this message when the alert occurs")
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
        'GroupBoxDownloadString
        '
        Me.GroupBoxDownloadString.Controls.Add(Me.TextBoxDownloadString)
        Me.GroupBoxDownloadString.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDownloadString.Location = New System.Drawing.Point(95, 115)
        Me.GroupBoxDownloadString.Name = "GroupBoxDownloadString"
        Me.GroupBoxDownloadString.Size = New System.Drawing.Size(266, 57)
        Me.GroupBoxDownloadString.TabIndex = 1
        Me.GroupBoxDownloadString.TabStop = False
        Me.GroupBoxDownloadString.Tag = "3"
        Me.GroupBoxDownloadString.Text = "Download string"
        '
        'FormEditListOption
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(457, 221)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBoxDownloadString)
        Me.Controls.Add(Me.Label3DLine)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBoxDisplayString)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEditListOption"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "12"
        Me.Text = "Edit Option"
        Me.GroupBoxDisplayString.ResumeLayout(False)
        Me.GroupBoxDisplayString.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxDownloadString.ResumeLayout(False)
        Me.GroupBoxDownloadString.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxDisplayString As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxDisplayString As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3DLine As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBoxDownloadString As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxDownloadString As System.Windows.Forms.TextBox
End Class
