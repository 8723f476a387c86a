<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLanguageSelect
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
        Me.ListBoxLanguageSelect = New System.Windows.Forms.ListBox()
        Me.PictureBoxSymbol = New System.Windows.Forms.PictureBox()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonEnglish = New System.Windows.Forms.RadioButton()
        Me.RadioButtonLng = New System.Windows.Forms.RadioButton()
        Me.RadioButtonUser = New System.Windows.Forms.RadioButton()
        Me.Label3DLine1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBoxSymbol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBoxLanguageSelect
        '
        Me.ListBoxLanguageSelect.FormattingEnabled = True
        Me.ListBoxLanguageSelect.Location = New System.Drawing.Point(12, 146)
        Me.ListBoxLanguageSelect.Name = "ListBoxLanguageSelect"
        Me.ListBoxLanguageSelect.Size = New System.Drawing.Size(421, 199)
        Me.ListBoxLanguageSelect.TabIndex = 3
        '
        'PictureBoxSymbol
        '
        Me.PictureBoxSymbol.Location = New System.Drawing.Point(7, 8)
        Me.PictureBoxSymbol.Name = "PictureBoxSymbol"
        Me.PictureBoxSymbol.Size = New System.Drawing.Size(59, 42)
        Me.PictureBoxSymbol.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxSymbol.TabIndex = 8
        Me.PictureBoxSymbol.TabStop = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(333, 356)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(100, 48)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Tag = ""
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(227, 356)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(100, 48)
        Me.ButtonOK.TabIndex = 4
        Me.ButtonOK.Tag = ""
        Me.ButtonOK.Text = "Ok"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButtonEnglish)
        Me.GroupBox2.Controls.Add(Me.RadioButtonLng)
        Me.GroupBox2.Controls.Add(Me.RadioButtonUser)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 73)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(421, 67)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'RadioButtonEnglish
        '
        Me.RadioButtonEnglish.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioButtonEnglish.Location = New System.Drawing.Point(6, 18)
        Me.RadioButtonEnglish.Name = "RadioButtonEnglish"
        Me.RadioButtonEnglish.Size = New System.Drawing.Size(60, 36)
        Me.RadioButtonEnglish.TabIndex = 0
        Me.RadioButtonEnglish.TabStop = True
        Me.RadioButtonEnglish.Text = "eng"
        Me.RadioButtonEnglish.UseVisualStyleBackColor = True
        '
        'RadioButtonLng
        '
        Me.RadioButtonLng.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioButtonLng.Location = New System.Drawing.Point(320, 19)
        Me.RadioButtonLng.Name = "RadioButtonLng"
        Me.RadioButtonLng.Size = New System.Drawing.Size(60, 36)
        Me.RadioButtonLng.TabIndex = 2
        Me.RadioButtonLng.TabStop = True
        Me.RadioButtonLng.Text = "lng"
        Me.RadioButtonLng.UseVisualStyleBackColor = True
        '
        'RadioButtonUser
        '
        Me.RadioButtonUser.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioButtonUser.Location = New System.Drawing.Point(163, 19)
        Me.RadioButtonUser.Name = "RadioButtonUser"
        Me.RadioButtonUser.Size = New System.Drawing.Size(60, 36)
        Me.RadioButtonUser.TabIndex = 1
        Me.RadioButtonUser.Text = "user"
        Me.RadioButtonUser.UseVisualStyleBackColor = True
        '
        'Label3DLine1
        '
        Me.Label3DLine1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine1.Location = New System.Drawing.Point(-6, 68)
        Me.Label3DLine1.Name = "Label3DLine1"
        Me.Label3DLine1.Size = New System.Drawing.Size(596, 2)
        Me.Label3DLine1.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(-7, 351)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(596, 2)
        Me.Label1.TabIndex = 14
        '
        'FormLanguageSelect
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(445, 405)
        Me.ControlBox = False
        Me.Controls.Add(Me.ListBoxLanguageSelect)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label3DLine1)
        Me.Controls.Add(Me.PictureBoxSymbol)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormLanguageSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " "
        CType(Me.PictureBoxSymbol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBoxLanguageSelect As System.Windows.Forms.ListBox
    Friend WithEvents PictureBoxSymbol As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents RadioButtonLng As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonUser As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3DLine1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
