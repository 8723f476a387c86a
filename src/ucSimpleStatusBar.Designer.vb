<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSimpleStatusBar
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
        Me.Label3DBorderTop = New System.Windows.Forms.Label()
        Me.LabelText = New System.Windows.Forms.Label()
        Me.LabelMenuButton = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label3DBorderTop
        '
        Me.Label3DBorderTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3DBorderTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3DBorderTop.Location = New System.Drawing.Point(0, 0)
        Me.Label3DBorderTop.Name = "Label3DBorderTop"
        Me.Label3DBorderTop.Size = New System.Drawing.Size(204, 1)
        Me.Label3DBorderTop.TabIndex = 0
        '
        'LabelText
        '
        Me.LabelText.BackColor = System.Drawing.SystemColors.Window
        Me.LabelText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelText.Location = New System.Drawing.Point(0, 1)
        Me.LabelText.Name = "LabelText"
        Me.LabelText.Size = New System.Drawing.Size(204, 21)
        Me.LabelText.TabIndex = 1
        Me.LabelText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelMenuButton
        '
        Me.LabelMenuButton.BackColor = System.Drawing.SystemColors.Window
        Me.LabelMenuButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelMenuButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelMenuButton.Location = New System.Drawing.Point(188, 1)
        Me.LabelMenuButton.Name = "LabelMenuButton"
        Me.LabelMenuButton.Size = New System.Drawing.Size(16, 21)
        Me.LabelMenuButton.TabIndex = 2
        '
        'ucSimpleStatusBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LabelMenuButton)
        Me.Controls.Add(Me.LabelText)
        Me.Controls.Add(Me.Label3DBorderTop)
        Me.Name = "ucSimpleStatusBar"
        Me.Size = New System.Drawing.Size(204, 22)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3DBorderTop As System.Windows.Forms.Label
    Friend WithEvents LabelText As System.Windows.Forms.Label
    Friend WithEvents LabelMenuButton As System.Windows.Forms.Label

End Class
