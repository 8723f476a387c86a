Public NotInheritable Class FormSplashScreen_senselink

    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set up the dialog text at runtime according to the application's assembly information.  

        'Application title
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            'If the application title is missing, use the application name, without the extension
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Version.Text = CApp.getAppVersion()

        Copyright.Text = My.Application.Info.Copyright

    End Sub

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panel1.MouseDown
        ' With the timer off, only the matching mouse-up closes the form.
        Timer1.Enabled = False
    End Sub

    Private Sub Panel1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panel1.MouseUp
        quit()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ControlPaint.DrawBorder3D(e.Graphics, Panel1.ClientRectangle, Border3DStyle.RaisedOuter, Border3DSide.Left Or Border3DSide.Top)
        ControlPaint.DrawBorder3D(e.Graphics, Panel1.ClientRectangle, Border3DStyle.RaisedInner, Border3DSide.Right Or Border3DSide.Bottom)
    End Sub
    
    Private Sub quit()
        ' Stopped first so no later tick calls quit again on a closing form.
        Timer1.Enabled = False
        ' Blends the window out over 500 ms before it is closed.
        AnimateWindow(Me.Handle, 500, AW_HIDE Or AW_BLEND)
        Me.Close()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        quit()
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Const CS_DROPSHADOW As Int32 = &H20000
            Dim parentParams As System.Windows.Forms.CreateParams = MyBase.CreateParams
            Dim classStyle As Int32 = parentParams.ClassStyle
            ' Adds the drop-shadow class style to the window when its handle is created.
            classStyle += CS_DROPSHADOW
            parentParams.ClassStyle = classStyle
            Return parentParams
        End Get
    End Property

    Private Sub FormSplashScreen_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Panel1.Visible = True
    End Sub
End Class
