<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
 Partial Class FormAwr300
    Inherits Selverix.FormReader_base

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAwr300))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label_softkeyLeft = New System.Windows.Forms.Label()
        Me.Label_down = New System.Windows.Forms.Label()
        Me.Label_right = New System.Windows.Forms.Label()
        Me.Label_ok = New System.Windows.Forms.Label()
        Me.Label_left = New System.Windows.Forms.Label()
        Me.Label_up = New System.Windows.Forms.Label()
        Me.Label_softkeyRight = New System.Windows.Forms.Label()
        Me.PictureBox_display = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox_display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel1.Controls.Add(Me.Label_softkeyLeft)
        Me.Panel1.Controls.Add(Me.Label_down)
        Me.Panel1.Controls.Add(Me.Label_right)
        Me.Panel1.Controls.Add(Me.Label_ok)
        Me.Panel1.Controls.Add(Me.Label_left)
        Me.Panel1.Controls.Add(Me.Label_up)
        Me.Panel1.Controls.Add(Me.Label_softkeyRight)
        Me.Panel1.Controls.Add(Me.PictureBox_display)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(653, 878)
        Me.Panel1.TabIndex = 4
        '
        'Label_softkeyLeft
        '
        Me.Label_softkeyLeft.BackColor = System.Drawing.Color.Transparent
        Me.Label_softkeyLeft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_softkeyLeft.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_softkeyLeft.Location = New System.Drawing.Point(222, 483)
        Me.Label_softkeyLeft.Name = "Label_softkeyLeft"
        Me.Label_softkeyLeft.Size = New System.Drawing.Size(74, 70)
        Me.Label_softkeyLeft.TabIndex = 2
        Me.Label_softkeyLeft.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.Label_softkeyLeft, "[F1]")
        '
        'Label_down
        '
        Me.Label_down.BackColor = System.Drawing.Color.Transparent
        Me.Label_down.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_down.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_down.Location = New System.Drawing.Point(321, 682)
        Me.Label_down.Name = "Label_down"
        Me.Label_down.Size = New System.Drawing.Size(76, 67)
        Me.Label_down.TabIndex = 8
        Me.Label_down.Tag = "&H28"
        '
        'Label_right
        '
        Me.Label_right.BackColor = System.Drawing.Color.Transparent
        Me.Label_right.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_right.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_right.Location = New System.Drawing.Point(416, 603)
        Me.Label_right.Name = "Label_right"
        Me.Label_right.Size = New System.Drawing.Size(78, 72)
        Me.Label_right.TabIndex = 7
        Me.Label_right.Tag = "&H27"
        '
        'Label_ok
        '
        Me.Label_ok.BackColor = System.Drawing.Color.Transparent
        Me.Label_ok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_ok.Location = New System.Drawing.Point(324, 601)
        Me.Label_ok.Name = "Label_ok"
        Me.Label_ok.Size = New System.Drawing.Size(74, 72)
        Me.Label_ok.TabIndex = 6
        Me.Label_ok.Tag = "13"
        '
        'Label_left
        '
        Me.Label_left.BackColor = System.Drawing.Color.Transparent
        Me.Label_left.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_left.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_left.Location = New System.Drawing.Point(224, 599)
        Me.Label_left.Name = "Label_left"
        Me.Label_left.Size = New System.Drawing.Size(74, 74)
        Me.Label_left.TabIndex = 5
        Me.Label_left.Tag = "&H25"
        '
        'Label_up
        '
        Me.Label_up.BackColor = System.Drawing.Color.Transparent
        Me.Label_up.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_up.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_up.Location = New System.Drawing.Point(319, 519)
        Me.Label_up.Name = "Label_up"
        Me.Label_up.Size = New System.Drawing.Size(77, 72)
        Me.Label_up.TabIndex = 4
        Me.Label_up.Tag = "&H26"
        '
        'Label_softkeyRight
        '
        Me.Label_softkeyRight.BackColor = System.Drawing.Color.Transparent
        Me.Label_softkeyRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_softkeyRight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_softkeyRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_softkeyRight.Location = New System.Drawing.Point(425, 483)
        Me.Label_softkeyRight.Name = "Label_softkeyRight"
        Me.Label_softkeyRight.Size = New System.Drawing.Size(77, 74)
        Me.Label_softkeyRight.TabIndex = 3
        Me.Label_softkeyRight.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.Label_softkeyRight, "[F12]")
        '
        'PictureBox_display
        '
        Me.PictureBox_display.BackColor = System.Drawing.Color.DimGray
        Me.PictureBox_display.Location = New System.Drawing.Point(211, 226)
        Me.PictureBox_display.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PictureBox_display.Name = "PictureBox_display"
        Me.PictureBox_display.Size = New System.Drawing.Size(300, 226)
        Me.PictureBox_display.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_display.TabIndex = 0
        Me.PictureBox_display.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.ErrorImage = CType(resources.GetObject("PictureBox1.ErrorImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(663, 93)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'FormAwr300
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(549, 567)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MinimizeBox = False
        Me.Name = "FormAwr300"
        Me.Text = "FormApr600"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox_display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_softkeyLeft As System.Windows.Forms.Label
    Friend WithEvents Label_down As System.Windows.Forms.Label
    Friend WithEvents Label_right As System.Windows.Forms.Label
    Friend WithEvents Label_ok As System.Windows.Forms.Label
    Friend WithEvents Label_left As System.Windows.Forms.Label
    Friend WithEvents Label_up As System.Windows.Forms.Label
    Friend WithEvents Label_softkeyRight As System.Windows.Forms.Label
    Friend WithEvents PictureBox_display As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
