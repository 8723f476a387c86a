<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditTag
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.NumericUpDownAlertId = New System.Windows.Forms.NumericUpDown()
        Me.ComboBoxAlertNumber = New System.Windows.Forms.ComboBox()
        Me.GroupBoxNIC = New System.Windows.Forms.GroupBox()
        Me.TextBoxNIC = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.PictureBoxSymbol = New System.Windows.Forms.PictureBox()
        Me.Label3DLine = New System.Windows.Forms.Label()
        Me.Label3DLine1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxCC = New System.Windows.Forms.GroupBox()
        Me.TextBoxCC = New System.Windows.Forms.TextBox()
        Me.GroupBoxVID = New System.Windows.Forms.GroupBox()
        Me.TextBoxVID = New System.Windows.Forms.TextBox()
        Me.CheckBoxNullTag = New System.Windows.Forms.CheckBox()
        Me.GroupBoxAlertNumber.SuspendLayout()
        CType(Me.NumericUpDownAlertId, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxNIC.SuspendLayout()
        CType(Me.PictureBoxSymbol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxCC.SuspendLayout()
        Me.GroupBoxVID.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxAlertNumber
        '
        Me.GroupBoxAlertNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxAlertNumber.Controls.Add(Me.NumericUpDownAlertId)
        Me.GroupBoxAlertNumber.Controls.Add(Me.ComboBoxAlertNumber)
        Me.GroupBoxAlertNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAlertNumber.Location = New System.Drawing.Point(403, 60)
        Me.GroupBoxAlertNumber.Name = "GroupBoxAlertNumber"
        Me.GroupBoxAlertNumber.Size = New System.Drawing.Size(182, 57)
        Me.GroupBoxAlertNumber.TabIndex = 3
        Me.GroupBoxAlertNumber.TabStop = False
        Me.GroupBoxAlertNumber.Tag = ""
        Me.GroupBoxAlertNumber.Text = "&Alert"
        Me.ToolTip1.SetToolTip(Me.GroupBoxAlertNumber, "The reader shows the alert when this tag is scanned")
        '
        'NumericUpDownAlertId
        '
        Me.NumericUpDownAlertId.Location = New System.Drawing.Point(6, 20)
        Me.NumericUpDownAlertId.Name = "NumericUpDownAlertId"
        Me.NumericUpDownAlertId.Size = New System.Drawing.Size(43, 22)
        Me.NumericUpDownAlertId.TabIndex = 0
        Me.NumericUpDownAlertId.Tag = ""
        Me.ToolTip1.SetToolTip(Me.NumericUpDownAlertId, "Enter the alert number for the tag")
        '
        'ComboBoxAlertNumber
        '
        Me.ComboBoxAlertNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAlertNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxAlertNumber.FormattingEnabled = True
        Me.ComboBoxAlertNumber.Location = New System.Drawing.Point(55, 20)
        Me.ComboBoxAlertNumber.Name = "ComboBoxAlertNumber"
        Me.ComboBoxAlertNumber.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxAlertNumber.TabIndex = 1
        Me.ComboBoxAlertNumber.Tag = ""
        Me.ToolTip1.SetToolTip(Me.ComboBoxAlertNumber, "Select from alert list")
        '
        'GroupBoxNIC
        '
        Me.GroupBoxNIC.Controls.Add(Me.TextBoxNIC)
        Me.GroupBoxNIC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxNIC.Location = New System.Drawing.Point(139, 60)
        Me.GroupBoxNIC.Name = "GroupBoxNIC"
        Me.GroupBoxNIC.Size = New System.Drawing.Size(127, 57)
        Me.GroupBoxNIC.TabIndex = 1
        Me.GroupBoxNIC.TabStop = False
        Me.GroupBoxNIC.Tag = ""
        Me.GroupBoxNIC.Text = "&NIC"
        Me.ToolTip1.SetToolTip(Me.GroupBoxNIC, "National Identification Code of the tag")
        '
        'TextBoxNIC
        '
        Me.TextBoxNIC.Location = New System.Drawing.Point(6, 20)
        Me.TextBoxNIC.MaxLength = 12
        Me.TextBoxNIC.Name = "TextBoxNIC"
        Me.TextBoxNIC.Size = New System.Drawing.Size(116, 22)
        Me.TextBoxNIC.TabIndex = 0
        Me.TextBoxNIC.Tag = ""
        Me.TextBoxNIC.Text = "888888888888"
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(367, 168)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(106, 32)
        Me.ButtonOK.TabIndex = 4
        Me.ButtonOK.Tag = ""
        Me.ButtonOK.Text = "Ok"
        Me.ToolTip1.SetToolTip(Me.ButtonOK, "Confirm changes and close this window")
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(479, 168)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(106, 32)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Tag = ""
        Me.ButtonCancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.ButtonCancel, "Discard changes and close this window")
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'PictureBoxSymbol
        '
        Me.PictureBoxSymbol.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxSymbol.Name = "PictureBoxSymbol"
        Me.PictureBoxSymbol.Size = New System.Drawing.Size(59, 42)
        Me.PictureBoxSymbol.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxSymbol.TabIndex = 4
        Me.PictureBoxSymbol.TabStop = False
        '
        'Label3DLine
        '
        Me.Label3DLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3DLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine.Location = New System.Drawing.Point(0, 161)
        Me.Label3DLine.Name = "Label3DLine"
        Me.Label3DLine.Size = New System.Drawing.Size(595, 2)
        Me.Label3DLine.TabIndex = 5
        '
        'Label3DLine1
        '
        Me.Label3DLine1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DLine1.Location = New System.Drawing.Point(-2, 49)
        Me.Label3DLine1.Name = "Label3DLine1"
        Me.Label3DLine1.Size = New System.Drawing.Size(599, 2)
        Me.Label3DLine1.TabIndex = 2
        '
        'GroupBoxCC
        '
        Me.GroupBoxCC.Controls.Add(Me.TextBoxCC)
        Me.GroupBoxCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCC.Location = New System.Drawing.Point(6, 60)
        Me.GroupBoxCC.Name = "GroupBoxCC"
        Me.GroupBoxCC.Size = New System.Drawing.Size(127, 57)
        Me.GroupBoxCC.TabIndex = 0
        Me.GroupBoxCC.TabStop = False
        Me.GroupBoxCC.Tag = ""
        Me.GroupBoxCC.Text = "&CC"
        Me.ToolTip1.SetToolTip(Me.GroupBoxCC, "Country Code of this tag")
        '
        'TextBoxCC
        '
        Me.TextBoxCC.Location = New System.Drawing.Point(6, 20)
        Me.TextBoxCC.MaxLength = 3
        Me.TextBoxCC.Name = "TextBoxCC"
        Me.TextBoxCC.Size = New System.Drawing.Size(116, 22)
        Me.TextBoxCC.TabIndex = 0
        Me.TextBoxCC.Tag = ""
        Me.TextBoxCC.Text = "888"
        '
        'GroupBoxVID
        '
        Me.GroupBoxVID.Controls.Add(Me.TextBoxVID)
        Me.GroupBoxVID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxVID.Location = New System.Drawing.Point(270, 60)
        Me.GroupBoxVID.Name = "GroupBoxVID"
        Me.GroupBoxVID.Size = New System.Drawing.Size(127, 57)
        Me.GroupBoxVID.TabIndex = 2
        Me.GroupBoxVID.TabStop = False
        Me.GroupBoxVID.Tag = ""
        Me.GroupBoxVID.Text = "&VID"
        Me.ToolTip1.SetToolTip(Me.GroupBoxVID, "The reader shows the Visual ID when this tag is scanned")
        '
        'TextBoxVID
        '
        Me.TextBoxVID.Location = New System.Drawing.Point(6, 20)
        Me.TextBoxVID.MaxLength = 20
        Me.TextBoxVID.Name = "TextBoxVID"
        Me.TextBoxVID.Size = New System.Drawing.Size(116, 22)
        Me.TextBoxVID.TabIndex = 0
        Me.TextBoxVID.Tag = ""
        Me.TextBoxVID.Text = "888888888888"
        '
        'CheckBoxNullTag
        '
        Me.CheckBoxNullTag.AutoSize = True
        Me.CheckBoxNullTag.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CheckBoxNullTag.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.CheckBoxNullTag.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.CheckBoxNullTag.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Window
        Me.CheckBoxNullTag.Location = New System.Drawing.Point(12, 175)
        Me.CheckBoxNullTag.Name = "CheckBoxNullTag"
        Me.CheckBoxNullTag.Size = New System.Drawing.Size(118, 17)
        Me.CheckBoxNullTag.TabIndex = 6
        Me.CheckBoxNullTag.Text = "Create a &FREE VID"
        Me.ToolTip1.SetToolTip(Me.CheckBoxNullTag, "A FREE VID is defined without a tagnumber." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The actual number is assigned on the reader using th" & _
        "e function" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Join Data->EID + VID' ")
        Me.CheckBoxNullTag.UseVisualStyleBackColor = True
        '
        'FormEditTag
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(591, 207)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBoxNullTag)
        Me.Controls.Add(Me.GroupBoxVID)
        Me.Controls.Add(Me.GroupBoxCC)
        Me.Controls.Add(Me.GroupBoxAlertNumber)
        Me.Controls.Add(Me.Label3DLine)
        Me.Controls.Add(Me.Label3DLine1)
        Me.Controls.Add(Me.PictureBoxSymbol)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBoxNIC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEditTag"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "11"
        Me.Text = "Edit Tag"
        Me.GroupBoxAlertNumber.ResumeLayout(False)
        CType(Me.NumericUpDownAlertId, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxNIC.ResumeLayout(False)
        Me.GroupBoxNIC.PerformLayout()
        CType(Me.PictureBoxSymbol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxCC.ResumeLayout(False)
        Me.GroupBoxCC.PerformLayout()
        Me.GroupBoxVID.ResumeLayout(False)
        Me.GroupBoxVID.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxAlertNumber As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxNIC As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxAlertNumber As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxNIC As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents PictureBoxSymbol As System.Windows.Forms.PictureBox
    Friend WithEvents Label3DLine As System.Windows.Forms.Label
    Friend WithEvents Label3DLine1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBoxCC As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxCC As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxVID As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxVID As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDownAlertId As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxNullTag As System.Windows.Forms.CheckBox
End Class
