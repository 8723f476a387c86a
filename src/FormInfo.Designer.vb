<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormInfo))
        Me.LabelInfo = New System.Windows.Forms.Label()
        Me.LabelShadow = New System.Windows.Forms.Label()
        Me.LabelArrow = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'LabelInfo
        '
        Me.LabelInfo.BackColor = System.Drawing.SystemColors.Info
        Me.LabelInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelInfo.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelInfo.Location = New System.Drawing.Point(19, 33)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(181, 36)
        Me.LabelInfo.TabIndex = 0
        Me.LabelInfo.Text = "asd adsas adsd ad da sd ad ad  asd" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "asdsda asd"
        Me.LabelInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelShadow
        '
        Me.LabelShadow.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.LabelShadow.Location = New System.Drawing.Point(88, 9)
        Me.LabelShadow.Name = "LabelShadow"
        Me.LabelShadow.Size = New System.Drawing.Size(161, 26)
        Me.LabelShadow.TabIndex = 1
        '
        'LabelArrow
        '
        Me.LabelArrow.BackColor = System.Drawing.Color.Yellow
        Me.LabelArrow.Image = CType(resources.GetObject("LabelArrow.Image"), System.Drawing.Image)
        Me.LabelArrow.Location = New System.Drawing.Point(95, 72)
        Me.LabelArrow.Name = "LabelArrow"
        Me.LabelArrow.Size = New System.Drawing.Size(36, 26)
        Me.LabelArrow.TabIndex = 2
        '
        'Timer1
        '
        Me.Timer1.Interval = 33
        '
        'FormInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(227, 113)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelArrow)
        Me.Controls.Add(Me.LabelInfo)
        Me.Controls.Add(Me.LabelShadow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form2"
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
    Friend WithEvents LabelShadow As System.Windows.Forms.Label
    Friend WithEvents LabelArrow As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
