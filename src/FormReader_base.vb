''' <summary>
''' Base form for a reader window that shows a background picture with an embedded display and key
''' labels, scaled together as the form changes size. A derived form sets m_pictureBox_display,
''' m_pictureBox_original and m_panel_background, then calls initGUI. That call copies the panel's
''' background into the hidden original box, records the display's starting bounds and the key
''' labels, and runs updateGUI. updateGUI sets the width from the image's aspect ratio and
''' repositions the display and labels. New display images come from remoteControl's DisplayUpdated
''' event, and key presses go to the remote-control handlers.
''' </summary>
Public Class FormReader_base
    'init variables:
    Private WithEvents remoteControl As FormRemoteControl = myFormRemoteControl
    Protected m_display_originalBounds As Rectangle   ' bounds of the embedded display

    Protected m_pictureBox_display As PictureBox
    Protected m_pictureBox_original As PictureBox
    Protected m_panel_background As Panel

    Private keyLabels As List(Of Label)

    Sub New()
        InitializeComponent()
    End Sub

    Public Overridable Sub updateDisplay(ByVal newImage As Image)
        Dim oldImage As Image = m_pictureBox_display.Image
        ' The incoming image is drawn into a new bitmap of the box's size, so the box never holds
        ' the caller's image.
        m_pictureBox_display.Image = New Bitmap(newImage, m_pictureBox_display.Size)
        ' The old bitmap is disposed only after it has been replaced, so the box is never left
        ' showing a disposed image.
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    Private Sub remoteControl_DisplayUpdated(ByVal newImage As Image) Handles remoteControl.DisplayUpdated
        updateDisplay(newImage)
    End Sub

    Public Overridable Sub updateGUI()
        Dim myRatio As Double

        ' update form Size
        myRatio = m_pictureBox_original.Image.Height / m_pictureBox_original.Image.Width
        ' The width follows the height: an 800x400 image (ratio 0.5) on a form 600 high gives a
        ' width of 1200.
        Me.Width = Me.Height / myRatio

        'update background Panel:
        m_panel_background.BackgroundImage = New Bitmap(m_pictureBox_original.Image, m_panel_background.Size)
        ' The panel is hidden while the display and labels move and shown again afterwards, so the
        ' in-between layouts are not drawn.
        m_panel_background.Visible = False
        ' move pictureBox_display:
        moveControl(m_pictureBox_display, m_display_originalBounds, _
                    m_panel_background.Bounds, m_pictureBox_original.Bounds)
        ' move lables:
        moveLabels(keyLabels, m_panel_background.Bounds, m_pictureBox_original.Bounds)
        m_panel_background.Visible = True
    End Sub

    Protected Sub initGUI()
        '
        'init background (Picturebox):
        m_pictureBox_original.Image = m_panel_background.BackgroundImage
        ' Mono does not apply AutoSize to this hidden box; updateGUI and moveControl need the image size.
        m_pictureBox_original.Size = m_pictureBox_original.Image.Size
        '
        'init bounds of the embedded display:
        m_display_originalBounds = m_pictureBox_display.Bounds
        m_pictureBox_display.BackColor = Color.Black
        '
        'get keyLabels for later re-sizing
        keyLabels = registerLabels(m_panel_background)

        m_panel_background.Dock = System.Windows.Forms.DockStyle.Fill

        updateGUI()
    End Sub

    '
    'detect maximizing
    Private Const WM_SIZE As Integer = 5

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' WM_SIZE is the Windows message sent after the window's size changes.
        If m.Msg = WM_SIZE Then
            ' A maximize becomes a normal, full-height window at the top. updateGUI then sets the
            ' width from the aspect ratio instead of filling the screen.
            If Me.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Normal
                Me.Top = 0
                Me.Height = My.Computer.Screen.WorkingArea.Height
                updateGUI()
            End If
        End If
        MyBase.WndProc(m)
    End Sub

    Private Sub FormReader_base_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        remoteControl_KeyDown_handler(e)
    End Sub

    Private Sub FormReader_base_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        remoteControl_KeyPress_handler(e.KeyChar)
    End Sub

    Private Sub FormReader_base_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' While dragging, the panel is hidden and remoteControl_run(False) is called. ResizeEnd
        ' reverses both after running updateGUI.
        m_panel_background.Visible = False
        remoteControl_run(False)
    End Sub

    Private Sub FormReader_base_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        m_panel_background.Visible = True
        updateGUI()
        remoteControl_run(True)
    End Sub

    Private Sub FormReader_base_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        remote_control_close()
    End Sub
End Class
