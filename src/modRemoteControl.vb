Imports System.Windows.Forms

''' <summary>
''' Opens, closes and drives a reader-specific dialog form and one shared FormRemoteControl, and
''' turns PC keystrokes into reader key codes. remote_control_open creates the remote-control form
''' if needed, resets the running and cancel flags, then shows a modal reader form chosen by model;
''' remote_control_close and the shortcut key tear it down again. Keystrokes from the KeyPress and
''' KeyDown handlers go through SendPcKey or sendPcChar, which map them to keyCodes values, and
''' sendKey forwards them only while the remote-control form exists. updateRemoteControl reopens
''' everything when a connected reader reports a different model, and updateReaderFormIcons
''' refreshes icons and titles from the connection state. myFormRemoteControl, the two flags and
''' currentReaderModel are the state all these routines share.
''' </summary>
Module modRemoteControl

    ''' <summary>
    ''' VK_OK and the arrow values equal the matching Keys values (Enter 13, Left 37 to Down 40),
    ''' which is what lets SendPcKey pass those keys through unchanged.
    ''' </summary>
    Public Enum keyCodes As Integer
        VK_LBUTTON = 1
        VK_RBUTTON = 2
        VK_OK = 13
        VK_LEFT = 37
        VK_UP = 38
        VK_RIGHT = 39
        VK_DOWN = 40
        VK_ASTERISK = 164 'remote control button
        VK_HASH = 165 'remote control button
        _VK_EXIT = 131 'remote control button
    End Enum

    Public myFormRemoteControl As FormRemoteControl
    Private bRemoteControlRunning As Boolean
    Public bCancelRemoteControl As Boolean

    Public ShortCutKeyRemoteControl As Keys = Windows.Forms.Keys.F11
    Public currentReaderModel As ReaderVersion.ReaderModelConstants = ReaderVersion.ReaderModelConstants.unknown

    Public Function remote_control_running() As Boolean
        Return bRemoteControlRunning
    End Function

    Public Sub showNewReaderForm(ByVal readerModel As ReaderVersion.ReaderModelConstants)

        ' Nothing on an enum is its zero value, so a zero model falls back to the model reported
        ' by myReaderVersion.
        If readerModel = Nothing Then readerModel = myReaderVersion.ReaderModel

        Dim newForm As Form = Nothing

        ' Any model not named below also gets the AWR250 form through Case Else.
        Select Case readerModel
            ' case APR-150 same gui as 250
            Case ReaderVersion.ReaderModelConstants.APR250, ReaderVersion.ReaderModelConstants.APR150
                newForm = New FormApr250
            Case ReaderVersion.ReaderModelConstants.APR600, ReaderVersion.ReaderModelConstants.APR800, ReaderVersion.ReaderModelConstants.APR650, ReaderVersion.ReaderModelConstants.APR450
                newForm = New FormApr600
            Case ReaderVersion.ReaderModelConstants.AWR300
                newForm = New FormAwr300
            Case ReaderVersion.ReaderModelConstants.AWR250
                newForm = New FormAwr250
            Case Else
                newForm = New FormAwr250
        End Select

        If newForm IsNot Nothing Then
            setReaderFormIcon(newForm)
            ' ShowDialog is modal, so this call, and the remote_control_open that made it, returns
            ' only after the reader form closes.
            newForm.ShowDialog(myForm1)
        End If

    End Sub

    Public Sub remote_control_open(ByVal readerModel As ReaderVersion.ReaderModelConstants)
        ' The remote-control form is created once and reused; remote_control_close sets it back to
        ' Nothing so the next open builds a fresh one.
        If myFormRemoteControl Is Nothing Then
            myFormRemoteControl = New FormRemoteControl
            myFormRemoteControl.Show()
        End If
        bCancelRemoteControl = False
        bRemoteControlRunning = True
        showNewReaderForm(readerModel)
    End Sub

    Public Sub remote_control_open_single(Optional readerModel As ReaderVersion.ReaderModelConstants = ReaderVersion.ReaderModelConstants.unknown)
        close_all_readerForms()
        remote_control_open(readerModel)
    End Sub

    Public Sub remote_control_close()
        bCancelRemoteControl = True
        bRemoteControlRunning = False
        If Not myFormRemoteControl Is Nothing Then
            myFormRemoteControl.Close()
            myFormRemoteControl = Nothing
        End If
    End Sub

    Public Sub remoteControl_run(ByVal bRun As Boolean)
        If Not myFormRemoteControl Is Nothing Then
            myFormRemoteControl.Timer1.Enabled = bRun
        End If
    End Sub

    ''' <summary>
    ''' The title always uses myReaderVersion's model name, even when the form was chosen from an
    ''' explicitly passed model.
    ''' </summary>
    Public Sub setReaderFormIcon(ByVal f As Form)
        If f Is Nothing Then Exit Sub
        If myConnection.Connected Then
            f.Icon = convBMPtoICO(image_iconCircleGreen16)
        Else
            f.Icon = convBMPtoICO(image_iconCircleRed16)
        End If
        f.Text = myReaderVersion.ReaderModelName

    End Sub

    Public Sub close_all_readerForms()
        ' Counts down because closing a form removes it from OpenForms; counting up would shift
        ' later forms to lower indexes and skip them.
        For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
            If TypeOf Application.OpenForms(i) Is FormReader_base Then Application.OpenForms(i).Close()
        Next

    End Sub

    Public Function readerForms_opened() As Boolean
        For Each f As Form In Application.OpenForms
            If TypeOf f Is FormReader_base Then Return True
        Next

        Return False
    End Function

    Public Sub updateRemoteControl()
        If myConnection.Connected Then
            ' Reopens only while connected, when the reported model differs from the one last
            ' opened and is not the zero value.
            If Not currentReaderModel = myReaderVersion.ReaderModel Then
                If Not myReaderVersion.ReaderModel = Nothing Then
                    close_all_readerForms()
                    remote_control_close()
                    remote_control_open(myReaderVersion.ReaderModel)
                    ' Runs only after the modal reader form opened above has closed, so
                    ' currentReaderModel keeps the old model while that form is shown.
                    currentReaderModel = myReaderVersion.ReaderModel
                End If
            End If
        End If
    End Sub
    Public Sub updateReaderFormIcons()
        If myConnection.Connected = False Then
            If Not myFormRemoteControl Is Nothing Then myFormRemoteControl.clearDisplay()
        End If
        For Each f As Form In Application.OpenForms
            If TypeOf f Is FormReader_base Then
                setReaderFormIcon(f)
            End If
        Next
    End Sub

    Public Sub copyReaderDisplay()
        If Not myFormRemoteControl Is Nothing Then
            Clipboard.SetImage(myFormRemoteControl.getPictureBox_display.Image)
        End If
    End Sub

    Public Sub remoteControl_KeyPress_handler(ByVal ch As Char)
        Select Case ch
            Case Chr(27)
                SendPcKey(27)
            Case vbBack 'backspace
                sendKey(keyCodes.VK_LBUTTON)
            Case Else
                ' send pc key
                sendPcChar(ch)
                ' Example: '5' sends Asc code 53 through sendPcChar and then key code 39; a
                ' control character sends only its own code.
                If Char.IsControl(ch) = False Then
                    ' send the mapped character
                    sendKey(39)
                End If
        End Select
    End Sub
    Public Sub remoteControl_KeyDown_handler(ByVal e As KeyEventArgs)
        ' send control key
        Select Case e.KeyCode
            Case Windows.Forms.Keys.C
                If e.Control Then
                    copyReaderDisplay()
                End If
            Case Windows.Forms.Keys.F1, Windows.Forms.Keys.F12
                SendPcKey(e.KeyCode)
            Case Windows.Forms.Keys.Up, Windows.Forms.Keys.Down, Windows.Forms.Keys.Left, Windows.Forms.Keys.Right
                SendPcKey(e.KeyCode)
            Case Windows.Forms.Keys.Home, Windows.Forms.Keys.End
                SendPcKey(e.KeyCode)
            ' Cases are tried in order, so if ShortCutKeyRemoteControl is set to a key listed
            ' above, that earlier case handles it and this one never runs.
            Case ShortCutKeyRemoteControl
                bCancelRemoteControl = True
                close_all_readerForms()
                remote_control_close()
            Case Else

        End Select
    End Sub

    Public Sub sendKey(keyCode As Integer)
        If Not myFormRemoteControl Is Nothing Then
            myFormRemoteControl.sendKeyCode(keyCode)
        End If
    End Sub

    Public Sub SendPcKey(ByVal pcKeyCode As Integer)
        ' Stays zero for any key not matched below, including H, and a zero code is never sent.
        Dim keyCode As Integer = Nothing
        Select Case pcKeyCode
            Case Keys.F1
                keyCode = keyCodes.VK_LBUTTON
            Case Keys.F12
                keyCode = keyCodes.VK_RBUTTON
            Case Keys.Escape
                keyCode = keyCodes._VK_EXIT
            Case Keys.Enter, Keys.Left, Keys.Up, Keys.Right, Keys.Down
                keyCode = pcKeyCode
            Case Keys.Home
                keyCode = keyCodes.VK_ASTERISK
            Case Keys.End
                keyCode = keyCodes.VK_HASH
            Case Keys.H
        End Select

        If Not keyCode = Nothing Then sendKey(keyCode)
    End Sub
    Public Sub sendPcChar(ByVal c As Char)
        ' Asc gives the character's code, then '*' and '#' are replaced by VK_ASTERISK (164) and
        ' VK_HASH (165) instead of their own codes; a zero code is not sent.
        Dim i As Integer = Asc(c)

        Select Case c
            Case "*" ' asterisk
                i = keyCodes.VK_ASTERISK
            Case "#" ' hash
                i = keyCodes.VK_HASH
        End Select

        If Not i = Nothing Then sendKey(i)
    End Sub
End Module
