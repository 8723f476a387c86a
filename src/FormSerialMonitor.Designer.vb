<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSerialMonitor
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
        Me.TextBoxMonitor = New System.Windows.Forms.RichTextBox()
        Me.TimerQueue = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'TextBoxMonitor
        '
        Me.TextBoxMonitor.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxMonitor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxMonitor.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxMonitor.Name = "TextBoxMonitor"
        Me.TextBoxMonitor.ReadOnly = True
        Me.TextBoxMonitor.Size = New System.Drawing.Size(284, 262)
        Me.TextBoxMonitor.TabIndex = 0
        Me.TextBoxMonitor.Text = ""
        '
        'TimerQueue
        '
        Me.TimerQueue.Interval = 33
        '
        'FormSerialMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.TextBoxMonitor)
        Me.Name = "FormSerialMonitor"
        Me.ShowInTaskbar = False
        Me.Text = "DoubleClick to clear"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TextBoxMonitor As System.Windows.Forms.RichTextBox
    Friend WithEvents TimerQueue As System.Windows.Forms.Timer

End Class
