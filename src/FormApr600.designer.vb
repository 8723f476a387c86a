<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormApr600
    Inherits Selverix.FormReader_base

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormApr600))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label_raute = New System.Windows.Forms.Label
        Me.Label_0 = New System.Windows.Forms.Label
        Me.Label_stern = New System.Windows.Forms.Label
        Me.Label_9 = New System.Windows.Forms.Label
        Me.Label_8 = New System.Windows.Forms.Label
        Me.Label_7 = New System.Windows.Forms.Label
        Me.Label_6 = New System.Windows.Forms.Label
        Me.Label_5 = New System.Windows.Forms.Label
        Me.Label_4 = New System.Windows.Forms.Label
        Me.Label_3 = New System.Windows.Forms.Label
        Me.Label_2 = New System.Windows.Forms.Label
        Me.Label_1 = New System.Windows.Forms.Label
        Me.Label_softkeyLeft = New System.Windows.Forms.Label
        Me.Label_down = New System.Windows.Forms.Label
        Me.Label_right = New System.Windows.Forms.Label
        Me.Label_ok = New System.Windows.Forms.Label
        Me.Label_left = New System.Windows.Forms.Label
        Me.Label_up = New System.Windows.Forms.Label
        Me.Label_softkeyRight = New System.Windows.Forms.Label
        Me.PictureBox_display = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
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
        Me.Panel1.Controls.Add(Me.Label_raute)
        Me.Panel1.Controls.Add(Me.Label_0)
        Me.Panel1.Controls.Add(Me.Label_stern)
        Me.Panel1.Controls.Add(Me.Label_9)
        Me.Panel1.Controls.Add(Me.Label_8)
        Me.Panel1.Controls.Add(Me.Label_7)
        Me.Panel1.Controls.Add(Me.Label_6)
        Me.Panel1.Controls.Add(Me.Label_5)
        Me.Panel1.Controls.Add(Me.Label_4)
        Me.Panel1.Controls.Add(Me.Label_3)
        Me.Panel1.Controls.Add(Me.Label_2)
        Me.Panel1.Controls.Add(Me.Label_1)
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
        Me.Panel1.Size = New System.Drawing.Size(653, 1141)
        Me.Panel1.TabIndex = 4
        '
        'Label_raute
        '
        Me.Label_raute.BackColor = System.Drawing.Color.Transparent
        Me.Label_raute.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_raute.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_raute.Location = New System.Drawing.Point(397, 1046)
        Me.Label_raute.Name = "Label_raute"
        Me.Label_raute.Size = New System.Drawing.Size(74, 52)
        Me.Label_raute.TabIndex = 20
        Me.Label_raute.Tag = "&HA5"
        '
        'Label_0
        '
        Me.Label_0.BackColor = System.Drawing.Color.Transparent
        Me.Label_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_0.Location = New System.Drawing.Point(294, 1048)
        Me.Label_0.Name = "Label_0"
        Me.Label_0.Size = New System.Drawing.Size(74, 52)
        Me.Label_0.TabIndex = 19
        Me.Label_0.Tag = "&H30"
        '
        'Label_stern
        '
        Me.Label_stern.BackColor = System.Drawing.Color.Transparent
        Me.Label_stern.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_stern.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_stern.Location = New System.Drawing.Point(193, 1048)
        Me.Label_stern.Name = "Label_stern"
        Me.Label_stern.Size = New System.Drawing.Size(74, 52)
        Me.Label_stern.TabIndex = 18
        Me.Label_stern.Tag = "&HA4"
        '
        'Label_9
        '
        Me.Label_9.BackColor = System.Drawing.Color.Transparent
        Me.Label_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_9.Location = New System.Drawing.Point(395, 967)
        Me.Label_9.Name = "Label_9"
        Me.Label_9.Size = New System.Drawing.Size(74, 52)
        Me.Label_9.TabIndex = 17
        Me.Label_9.Tag = "&H39"
        '
        'Label_8
        '
        Me.Label_8.BackColor = System.Drawing.Color.Transparent
        Me.Label_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_8.Location = New System.Drawing.Point(294, 966)
        Me.Label_8.Name = "Label_8"
        Me.Label_8.Size = New System.Drawing.Size(74, 52)
        Me.Label_8.TabIndex = 16
        Me.Label_8.Tag = "&H38"
        '
        'Label_7
        '
        Me.Label_7.BackColor = System.Drawing.Color.Transparent
        Me.Label_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_7.Location = New System.Drawing.Point(194, 964)
        Me.Label_7.Name = "Label_7"
        Me.Label_7.Size = New System.Drawing.Size(74, 52)
        Me.Label_7.TabIndex = 15
        Me.Label_7.Tag = "&H37"
        '
        'Label_6
        '
        Me.Label_6.BackColor = System.Drawing.Color.Transparent
        Me.Label_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_6.Location = New System.Drawing.Point(395, 887)
        Me.Label_6.Name = "Label_6"
        Me.Label_6.Size = New System.Drawing.Size(74, 52)
        Me.Label_6.TabIndex = 14
        Me.Label_6.Tag = "&H36"
        '
        'Label_5
        '
        Me.Label_5.BackColor = System.Drawing.Color.Transparent
        Me.Label_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_5.Location = New System.Drawing.Point(292, 887)
        Me.Label_5.Name = "Label_5"
        Me.Label_5.Size = New System.Drawing.Size(74, 52)
        Me.Label_5.TabIndex = 13
        Me.Label_5.Tag = "&H35"
        '
        'Label_4
        '
        Me.Label_4.BackColor = System.Drawing.Color.Transparent
        Me.Label_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_4.Location = New System.Drawing.Point(193, 886)
        Me.Label_4.Name = "Label_4"
        Me.Label_4.Size = New System.Drawing.Size(74, 52)
        Me.Label_4.TabIndex = 12
        Me.Label_4.Tag = "&H34"
        '
        'Label_3
        '
        Me.Label_3.BackColor = System.Drawing.Color.Transparent
        Me.Label_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_3.Location = New System.Drawing.Point(395, 806)
        Me.Label_3.Name = "Label_3"
        Me.Label_3.Size = New System.Drawing.Size(74, 52)
        Me.Label_3.TabIndex = 11
        Me.Label_3.Tag = "&H33"
        '
        'Label_2
        '
        Me.Label_2.BackColor = System.Drawing.Color.Transparent
        Me.Label_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_2.Location = New System.Drawing.Point(294, 806)
        Me.Label_2.Name = "Label_2"
        Me.Label_2.Size = New System.Drawing.Size(74, 52)
        Me.Label_2.TabIndex = 10
        Me.Label_2.Tag = "&H32"
        '
        'Label_1
        '
        Me.Label_1.BackColor = System.Drawing.Color.Transparent
        Me.Label_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_1.Location = New System.Drawing.Point(193, 806)
        Me.Label_1.Name = "Label_1"
        Me.Label_1.Size = New System.Drawing.Size(74, 52)
        Me.Label_1.TabIndex = 9
        Me.Label_1.Tag = "&H31"
        '
        'Label_softkeyLeft
        '
        Me.Label_softkeyLeft.BackColor = System.Drawing.Color.Transparent
        Me.Label_softkeyLeft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_softkeyLeft.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_softkeyLeft.Location = New System.Drawing.Point(193, 518)
        Me.Label_softkeyLeft.Name = "Label_softkeyLeft"
        Me.Label_softkeyLeft.Size = New System.Drawing.Size(74, 52)
        Me.Label_softkeyLeft.TabIndex = 2
        Me.Label_softkeyLeft.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.Label_softkeyLeft, "[F1]")
        '
        'Label_down
        '
        Me.Label_down.BackColor = System.Drawing.Color.Transparent
        Me.Label_down.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_down.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_down.Location = New System.Drawing.Point(294, 707)
        Me.Label_down.Name = "Label_down"
        Me.Label_down.Size = New System.Drawing.Size(74, 52)
        Me.Label_down.TabIndex = 8
        Me.Label_down.Tag = "&H28"
        '
        'Label_right
        '
        Me.Label_right.BackColor = System.Drawing.Color.Transparent
        Me.Label_right.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_right.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_right.Location = New System.Drawing.Point(393, 625)
        Me.Label_right.Name = "Label_right"
        Me.Label_right.Size = New System.Drawing.Size(74, 52)
        Me.Label_right.TabIndex = 7
        Me.Label_right.Tag = "&H27"
        '
        'Label_ok
        '
        Me.Label_ok.BackColor = System.Drawing.Color.Transparent
        Me.Label_ok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_ok.Location = New System.Drawing.Point(292, 626)
        Me.Label_ok.Name = "Label_ok"
        Me.Label_ok.Size = New System.Drawing.Size(74, 52)
        Me.Label_ok.TabIndex = 6
        Me.Label_ok.Tag = "13"
        '
        'Label_left
        '
        Me.Label_left.BackColor = System.Drawing.Color.Transparent
        Me.Label_left.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_left.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_left.Location = New System.Drawing.Point(193, 625)
        Me.Label_left.Name = "Label_left"
        Me.Label_left.Size = New System.Drawing.Size(74, 52)
        Me.Label_left.TabIndex = 5
        Me.Label_left.Tag = "&H25"
        '
        'Label_up
        '
        Me.Label_up.BackColor = System.Drawing.Color.Transparent
        Me.Label_up.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_up.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_up.Location = New System.Drawing.Point(294, 544)
        Me.Label_up.Name = "Label_up"
        Me.Label_up.Size = New System.Drawing.Size(74, 52)
        Me.Label_up.TabIndex = 4
        Me.Label_up.Tag = "&H26"
        '
        'Label_softkeyRight
        '
        Me.Label_softkeyRight.BackColor = System.Drawing.Color.Transparent
        Me.Label_softkeyRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_softkeyRight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_softkeyRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_softkeyRight.Location = New System.Drawing.Point(394, 519)
        Me.Label_softkeyRight.Name = "Label_softkeyRight"
        Me.Label_softkeyRight.Size = New System.Drawing.Size(77, 52)
        Me.Label_softkeyRight.TabIndex = 3
        Me.Label_softkeyRight.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.Label_softkeyRight, "[F12]")
        '
        'PictureBox_display
        '
        Me.PictureBox_display.BackColor = System.Drawing.Color.DimGray
        Me.PictureBox_display.Location = New System.Drawing.Point(169, 182)
        Me.PictureBox_display.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox_display.Name = "PictureBox_display"
        Me.PictureBox_display.Size = New System.Drawing.Size(320, 240)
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
        'FormApr600
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(696, 845)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "FormApr600"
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
    Friend WithEvents Label_raute As System.Windows.Forms.Label
    Friend WithEvents Label_0 As System.Windows.Forms.Label
    Friend WithEvents Label_stern As System.Windows.Forms.Label
    Friend WithEvents Label_9 As System.Windows.Forms.Label
    Friend WithEvents Label_8 As System.Windows.Forms.Label
    Friend WithEvents Label_7 As System.Windows.Forms.Label
    Friend WithEvents Label_6 As System.Windows.Forms.Label
    Friend WithEvents Label_5 As System.Windows.Forms.Label
    Friend WithEvents Label_4 As System.Windows.Forms.Label
    Friend WithEvents Label_3 As System.Windows.Forms.Label
    Friend WithEvents Label_2 As System.Windows.Forms.Label
    Friend WithEvents Label_1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
