<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditVID
    Inherits System.Windows.Forms.Form

    'Die überschreibende Dispose-Methode dient zum Bereinigen der Komponentenliste.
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
        Me.Label3DLine = New System.Windows.Forms.Label()
        Me.Label3DLine1 = New System.Windows.Forms.Label()
        Me.PictureBoxSymbol = New System.Windows.Forms.PictureBox()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.GroupBox_vid = New System.Windows.Forms.GroupBox()
        Me.TextBox_vid = New System.Windows.Forms.TextBox()
        Me.NumericUpDown_numDigits = New System.Windows.Forms.NumericUpDown()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label_captionEID = New System.Windows.Forms.Label()
        Me.Label_captionPrefix = New System.Windows.Forms.Label()
        Me.Label_captionNumDigits = New System.Windows.Forms.Label()
        Me.Label_eid = New System.Windows.Forms.Label()
        Me.TextBox_prefix = New System.Windows.Forms.TextBox()
        CType(Me.PictureBoxSymbol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_vid.SuspendLayout()
        CType(Me.NumericUpDown_numDigits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3DLine
        '
        Me.Label3DLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3DLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine.Location = New System.Drawing.Point(-2, 164)
        Me.Label3DLine.Name = "Label3DLine"
        Me.Label3DLine.Size = New System.Drawing.Size(595, 2)
        Me.Label3DLine.TabIndex = 9
        '
        'Label3DLine1
        '
        Me.Label3DLine1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine1.Location = New System.Drawing.Point(-4, 52)
        Me.Label3DLine1.Name = "Label3DLine1"
        Me.Label3DLine1.Size = New System.Drawing.Size(599, 2)
        Me.Label3DLine1.TabIndex = 6
        '
        'PictureBoxSymbol
        '
        Me.PictureBoxSymbol.Location = New System.Drawing.Point(-2, 3)
        Me.PictureBoxSymbol.Name = "PictureBoxSymbol"
        Me.PictureBoxSymbol.Size = New System.Drawing.Size(59, 42)
        Me.PictureBoxSymbol.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxSymbol.TabIndex = 7
        Me.PictureBoxSymbol.TabStop = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(477, 171)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(106, 32)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Tag = ""
        Me.ButtonCancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.ButtonCancel, "Discard changes and close this window")
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(365, 171)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(106, 32)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Tag = ""
        Me.ButtonOK.Text = "Ok"
        Me.ToolTip1.SetToolTip(Me.ButtonOK, "Confirm changes and close this window")
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'GroupBox_vid
        '
        Me.GroupBox_vid.Controls.Add(Me.TextBox_vid)
        Me.GroupBox_vid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_vid.Location = New System.Drawing.Point(336, 75)
        Me.GroupBox_vid.Name = "GroupBox_vid"
        Me.GroupBox_vid.Size = New System.Drawing.Size(243, 57)
        Me.GroupBox_vid.TabIndex = 11
        Me.GroupBox_vid.TabStop = False
        Me.GroupBox_vid.Tag = ""
        Me.GroupBox_vid.Text = "generated &VID"
        Me.ToolTip1.SetToolTip(Me.GroupBox_vid, "The VID is automatically created depending on " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PREFIX and DIGITS FROM EID")
        '
        'TextBox_vid
        '
        Me.TextBox_vid.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_vid.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_vid.Location = New System.Drawing.Point(6, 20)
        Me.TextBox_vid.MaxLength = 20
        Me.TextBox_vid.Name = "TextBox_vid"
        Me.TextBox_vid.ReadOnly = True
        Me.TextBox_vid.Size = New System.Drawing.Size(230, 27)
        Me.TextBox_vid.TabIndex = 0
        Me.TextBox_vid.TabStop = False
        Me.TextBox_vid.Tag = ""
        '
        'NumericUpDown_numDigits
        '
        Me.NumericUpDown_numDigits.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDown_numDigits.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown_numDigits.Location = New System.Drawing.Point(178, 110)
        Me.NumericUpDown_numDigits.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_numDigits.Name = "NumericUpDown_numDigits"
        Me.NumericUpDown_numDigits.ReadOnly = True
        Me.NumericUpDown_numDigits.Size = New System.Drawing.Size(54, 27)
        Me.NumericUpDown_numDigits.TabIndex = 0
        Me.NumericUpDown_numDigits.Tag = ""
        Me.NumericUpDown_numDigits.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown_numDigits.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label_captionEID
        '
        Me.Label_captionEID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_captionEID.Location = New System.Drawing.Point(63, 16)
        Me.Label_captionEID.Name = "Label_captionEID"
        Me.Label_captionEID.Size = New System.Drawing.Size(109, 21)
        Me.Label_captionEID.TabIndex = 15
        Me.Label_captionEID.Text = "EID:"
        Me.Label_captionEID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label_captionEID, "Electronic Tag Number")
        '
        'Label_captionPrefix
        '
        Me.Label_captionPrefix.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_captionPrefix.Location = New System.Drawing.Point(12, 67)
        Me.Label_captionPrefix.Name = "Label_captionPrefix"
        Me.Label_captionPrefix.Size = New System.Drawing.Size(160, 25)
        Me.Label_captionPrefix.TabIndex = 16
        Me.Label_captionPrefix.Text = "Prefix:"
        Me.Label_captionPrefix.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label_captionPrefix, "The PREFIX characters are inserted at the beginning of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the automatically created VID")
        '
        'Label_captionNumDigits
        '
        Me.Label_captionNumDigits.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_captionNumDigits.Location = New System.Drawing.Point(12, 112)
        Me.Label_captionNumDigits.Name = "Label_captionNumDigits"
        Me.Label_captionNumDigits.Size = New System.Drawing.Size(160, 20)
        Me.Label_captionNumDigits.TabIndex = 17
        Me.Label_captionNumDigits.Text = "Digits from EID:"
        Me.Label_captionNumDigits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label_captionNumDigits, "Number of digits from the electonic tag number" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "that are appended to the automatically create" & _
                "d VID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label_eid
        '
        Me.Label_eid.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_eid.Location = New System.Drawing.Point(174, 15)
        Me.Label_eid.Name = "Label_eid"
        Me.Label_eid.Size = New System.Drawing.Size(329, 22)
        Me.Label_eid.TabIndex = 13
        Me.Label_eid.Text = "999 123456789012"
        Me.Label_eid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_prefix
        '
        Me.TextBox_prefix.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_prefix.Location = New System.Drawing.Point(178, 69)
        Me.TextBox_prefix.MaxLength = 8
        Me.TextBox_prefix.Name = "TextBox_prefix"
        Me.TextBox_prefix.Size = New System.Drawing.Size(116, 27)
        Me.TextBox_prefix.TabIndex = 3
        Me.TextBox_prefix.Tag = ""
        '
        'FormEditVID
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(591, 207)
        Me.ControlBox = False
        Me.Controls.Add(Me.NumericUpDown_numDigits)
        Me.Controls.Add(Me.Label_captionNumDigits)
        Me.Controls.Add(Me.TextBox_prefix)
        Me.Controls.Add(Me.Label_captionPrefix)
        Me.Controls.Add(Me.Label_captionEID)
        Me.Controls.Add(Me.Label_eid)
        Me.Controls.Add(Me.GroupBox_vid)
        Me.Controls.Add(Me.Label3DLine)
        Me.Controls.Add(Me.Label3DLine1)
        Me.Controls.Add(Me.PictureBoxSymbol)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEditVID"
        Me.Text = "Create VIDs from EIDs"
        CType(Me.PictureBoxSymbol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_vid.ResumeLayout(False)
        Me.GroupBox_vid.PerformLayout()
        CType(Me.NumericUpDown_numDigits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3DLine As System.Windows.Forms.Label
    Friend WithEvents Label3DLine1 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxSymbol As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox_vid As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_vid As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown_numDigits As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label_eid As System.Windows.Forms.Label
    Friend WithEvents TextBox_prefix As System.Windows.Forms.TextBox
    Friend WithEvents Label_captionEID As System.Windows.Forms.Label
    Friend WithEvents Label_captionPrefix As System.Windows.Forms.Label
    Friend WithEvents Label_captionNumDigits As System.Windows.Forms.Label
End Class
