<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAnimatedDots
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
        Me.components = New System.ComponentModel.Container()
        Me.LabelDots = New System.Windows.Forms.Label()
        Me.LabelCheckLen = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'LabelDots
        '
        Me.LabelDots.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDots.ForeColor = System.Drawing.Color.White
        Me.LabelDots.Location = New System.Drawing.Point(3, 0)
        Me.LabelDots.Name = "LabelDots"
        Me.LabelDots.Size = New System.Drawing.Size(80, 28)
        Me.LabelDots.TabIndex = 0
        Me.LabelDots.Text = "...."
        '
        'LabelCheckLen
        '
        Me.LabelCheckLen.AutoSize = True
        Me.LabelCheckLen.Location = New System.Drawing.Point(16, 98)
        Me.LabelCheckLen.Name = "LabelCheckLen"
        Me.LabelCheckLen.Size = New System.Drawing.Size(82, 13)
        Me.LabelCheckLen.TabIndex = 1
        Me.LabelCheckLen.Text = "LabelCheckLen"
        Me.LabelCheckLen.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'ucAnimatedDots
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LabelCheckLen)
        Me.Controls.Add(Me.LabelDots)
        Me.Name = "ucAnimatedDots"
        Me.Size = New System.Drawing.Size(199, 30)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelDots As System.Windows.Forms.Label
    Friend WithEvents LabelCheckLen As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
