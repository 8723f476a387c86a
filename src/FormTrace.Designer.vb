<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTrace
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
        Me.ListBoxTrace = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonClear = New System.Windows.Forms.Button()
        Me.ButtonCopy = New System.Windows.Forms.Button()
        Me.CheckBoxAutoScroll = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBoxTrace
        '
        Me.ListBoxTrace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxTrace.FormattingEnabled = True
        Me.ListBoxTrace.IntegralHeight = False
        Me.ListBoxTrace.Location = New System.Drawing.Point(0, 31)
        Me.ListBoxTrace.Name = "ListBoxTrace"
        Me.ListBoxTrace.Size = New System.Drawing.Size(290, 363)
        Me.ListBoxTrace.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ButtonClear)
        Me.Panel1.Controls.Add(Me.ButtonCopy)
        Me.Panel1.Controls.Add(Me.CheckBoxAutoScroll)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(290, 31)
        Me.Panel1.TabIndex = 1
        '
        'ButtonClear
        '
        Me.ButtonClear.Location = New System.Drawing.Point(103, 4)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(91, 23)
        Me.ButtonClear.TabIndex = 2
        Me.ButtonClear.Text = "clear"
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'ButtonCopy
        '
        Me.ButtonCopy.Location = New System.Drawing.Point(6, 4)
        Me.ButtonCopy.Name = "ButtonCopy"
        Me.ButtonCopy.Size = New System.Drawing.Size(91, 23)
        Me.ButtonCopy.TabIndex = 1
        Me.ButtonCopy.Text = "copy"
        Me.ButtonCopy.UseVisualStyleBackColor = True
        '
        'CheckBoxAutoScroll
        '
        Me.CheckBoxAutoScroll.AutoSize = True
        Me.CheckBoxAutoScroll.Checked = True
        Me.CheckBoxAutoScroll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAutoScroll.Location = New System.Drawing.Point(216, 7)
        Me.CheckBoxAutoScroll.Name = "CheckBoxAutoScroll"
        Me.CheckBoxAutoScroll.Size = New System.Drawing.Size(71, 17)
        Me.CheckBoxAutoScroll.TabIndex = 0
        Me.CheckBoxAutoScroll.Text = "autoscroll"
        Me.CheckBoxAutoScroll.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'FormTrace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(290, 394)
        Me.Controls.Add(Me.ListBoxTrace)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FormTrace"
        Me.Text = "Trace"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListBoxTrace As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxAutoScroll As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents ButtonCopy As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
