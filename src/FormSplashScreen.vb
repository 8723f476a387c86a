Public NotInheritable Class FormSplashScreen

    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Set title.  The application framework will use the AssemblyTitle 
        ' attribute of the Main form if not called. 
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Initialize all labels. 
        Version.Text = CApp.getAppVersion()
        Copyright.Text = My.Application.Info.Copyright

    End Sub

    ''' <summary>
    ''' Holding the mouse down stops the auto-close, and releasing it closes the splash.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown

        Timer1.Enabled = False

    End Sub

    Private Sub Panel1_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel1.MouseUp

        quit()

    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

        ControlPaint.DrawBorder3D(e.Graphics, Panel1.ClientRectangle, Border3DStyle.RaisedOuter, Border3DSide.Left Or Border3DSide.Top)
        ControlPaint.DrawBorder3D(e.Graphics, Panel1.ClientRectangle, Border3DStyle.RaisedInner, Border3DSide.Right Or Border3DSide.Bottom)

    End Sub

    Private Sub quit()

        ' The timer is stopped first so a tick cannot start a second quit during the 500 ms fade.
        Timer1.Enabled = False
        AnimateWindow(Handle, 500, (modAnimateWindow.AW_BLEND Or modAnimateWindow.AW_HIDE))
        Close()

    End Sub

    ''' <summary>
    ''' The splash closes by itself after 5 seconds unless the mouse is held down on it.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        quit()

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H20000 is the CS_DROPSHADOW class style, which gives the borderless splash a
            ' shadow.
            cp.ClassStyle = cp.ClassStyle + &H20000
            Return cp
        End Get
    End Property

    Private Sub FormSplashScreen_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The panel is hidden until the form has been shown.
        Panel1.Visible = True
    End Sub

End Class
