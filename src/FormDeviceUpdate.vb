' Runs a firmware update for a USB-connected reader from the form's Shown event, entirely on the
' UI thread. The sequence checks that the reader is on USB and switches it to mass-storage mode.
' It then waits for a removable drive labelled with the model name and the last four serial
' characters, copies the update file onto it, and ejects the drive. Finally it waits for the USB
' port to return, starts the update and polls progress and then the firmware version. The shared
' bCancel flag, set by Escape, form closing or final_stop, is checked inside the polling loops,
' which pump messages so those events can fire. driveReader is filled by check_for_drive and read
' later by the copy and eject steps.
Imports System.IO

Public Class FormDeviceUpdate
    Dim todo_m_strSourceFile As String = "D:\!\BT43H_161114A.bin"
    ''' <summary>
    ''' Only the part after this path's root is used for the copy, because copyUpdateFile swaps the
    ''' root for the detected drive's root. The full string is sent as-is to send_startFwUpdate.
    ''' </summary>
    Dim todo_m_destFile As String = "F:\system\update\1\2\3\BT43H\BT43H_161114A.bin"
    Dim bCancel As Boolean = False
    Dim bKeyPressed As Boolean = False
    Dim driveReader As System.IO.DriveInfo
    Dim strUsbPortName As String = ""
    Dim logRTB As CLogRTB

    Public Function updateTest() As Integer
        Dim iErr As Integer

        ' logRTB is created here, so every helper that logs relies on updateTest having run first.
        logRTB = New CLogRTB(RichTextBox1)

        myDleMachine.UpdateTarget = CDleMachine.UpdateTargetConstants.BLUETOOTH
        logRTB.Clear()
        logRTB.Log("update target {0}", myDleMachine.UpdateTarget.ToString)
        ' Refresh paints the cleared log before the blocking steps begin.
        Me.Refresh()
        bCancel = False

        logRTB.Log("check usb connection...")
        strUsbPortName = ""
        iErr = checkUsbConnected()
        ' logOk appends "OK" or "failed" to the line just written.
        logOk(iErr = ERRCODES.OK)
        If (iErr <> 0) Then
            logRTB.Log("failed to find reader at USB")
            updateTest = iErr
            Exit Function
        End If

        logRTB.Log("src: {0}", todo_m_strSourceFile)
        logRTB.Log("dst: {0}", todo_m_destFile)

        logRTB.Log("switchReaderToMsdMode...")
        iErr = switchReaderToMsdMode()

        If (iErr <> ERRCODES.exc_noException) Then
            logRTB.SetColorsError()
            logRTB.Log("failed to switch reader to MSD mode")
            updateTest = iErr
            Exit Function
        End If

        ' For example, model name BT43H with a serial ending in 1234 gives the label BT43H_1234.
        Dim driveLabel = makeDriveLabel()
        logRTB.Log("waiting for drive {0}", driveLabel)

        iErr = waitForDrive(driveLabel)
        If (iErr <> 0) Then
            updateTest = iErr
            Exit Function
        End If

        logRTB.Log("copy {0} to {1}", todo_m_strSourceFile, todo_m_destFile)

        Try
            'COPY FILE HERE
            iErr = copyUpdateFile()
            If (iErr <> ERRCODES.OK) Then
                logRTB.SetColorsError()
                updateTest = iErr
                Exit Function
            End If
        Catch ex As Exception
            logRTB.SetColorsError()

            logRTB.Log(ex.Message)
            Exit Function
        End Try

        logRTB.Log("dismount drive...")
        ' driveReader.Name is the drive root, such as "G:\", as found by check_for_drive during
        ' waitForDrive.
        Dim bDismountOk As Boolean = RemovableDrive.EjectDrive(driveReader.Name)
        logOk(bDismountOk)
        If Not bDismountOk Then
            Exit Function
        End If

        logRTB.Log("wait for port {0}", strUsbPortName)
        ' This loop polls every 100 ms with no time limit, so only bCancel can end it before the
        ' port reappears.
        Do
            Threading.Thread.Sleep(100)
            My.Application.DoEvents()
            If (bCancel) Then
                updateTest = ERRCODES.err_userAbort
                Exit Function
            End If
        Loop While checkUsbConnected() <> ERRCODES.OK

        logRTB.Log("start firmware update...")
        iErr = myDleMachine.send_startFwUpdate(todo_m_destFile)
        If (iErr = ERRCODES.exc_noException) Then
            Dim progress As Integer = 0
            logRTB.Log("update progress {0}%", progress)
            ' ReplaceLastLine makes each progress report overwrite the previous one instead of
            ' adding a line.
            logRTB.AppendMode = CLogRTB.AppendModeConstants.ReplaceLastLine
            ' The loop ends only when progress reaches 100 or a status call returns something
            ' other than exc_noException.
            While progress < 100
                iErr = myDleMachine.send_getFwUpdateStatus(progress)
                If (iErr <> ERRCODES.exc_noException) Then
                    Exit Function
                End If
                logRTB.Log("update progress {0}%", progress)
                My.Application.DoEvents()
                Threading.Thread.Sleep(1000)
            End While
            logRTB.AppendMode = CLogRTB.AppendModeConstants.AppendLine
            logRTB.Log("update complete")

            logRTB.Log("check fw version")
            ' Append mode keeps the dots and the version string on one line.
            logRTB.AppendMode = CLogRTB.AppendModeConstants.Append
            Dim strVersion As String = "???"
            Dim cnt As Integer = 0
            Do
                Threading.Thread.Sleep(1000)
                logRTB.Log(".")
                iErr = myDleMachine.send_getFwVersion(strVersion)
                If (iErr = ERRCODES.exc_noException) Then
                    If (strVersion <> "") Then
                        logRTB.Log(strVersion)
                        Exit Do
                    End If
                End If
                ' Up to 11 attempts are made, about one second apart: the loop exits once cnt
                ' reaches 11.
                cnt += 1
                If (cnt > 10) Then
                    Exit Do
                End If
            Loop

        End If

    End Function

    ''' <summary>
    ''' If bCancel is already set, for example by Escape during the update, the form closes
    ''' immediately. Otherwise the first call sets the flag and turns ButtonOK into a close button.
    ''' </summary>
    Public Sub final_stop()
        If (bCancel) Then
            Me.Close()
            Exit Sub
        End If

        bCancel = True

        Me.ControlBox = True
        With ButtonOK
            .Text = "close this window"
            .Enabled = True
            .Focus()
        End With
    End Sub

    Private Function checkUsbConnected() As Integer
        ' The port name is reset so that a failed check leaves it empty rather than stale.
        strUsbPortName = ""
        Dim comPort As String = ""
        Return CMyDevice.checkUsbConnected(strUsbPortName, comPort)
    End Function

    Private Function switchReaderToMsdMode() As Integer
        Return myDleMachine.send_startUsbMsdMode()
    End Function

    Private Function makeDriveLabel() As String
        Dim ss As String = myReaderVersion.SerialNumber(False)
        ' Right returns the whole serial if it has fewer than four characters.
        ss = Microsoft.VisualBasic.Right(ss, 4)
        Return myReaderVersion.ReaderModelName() & "_" & ss
    End Function

    ''' <summary>
    ''' Polls every 100 ms for up to 15 s. It succeeds only when exactly one matching drive is
    ''' found, and it returns err_userAbort as soon as bCancel is set.
    ''' </summary>
    Private Function waitForDrive(volumeLabel As String)
        driveReader = Nothing

        Dim waitTimer As System.Diagnostics.Stopwatch = System.Diagnostics.Stopwatch.StartNew()
        Do
            Threading.Thread.Sleep(100)
            myDoEvents()

            If (bCancel) Then
                Return ERRCODES.err_userAbort
            End If

            Dim iFound As Integer = check_for_drive(volumeLabel)
            If (iFound = 1) Then
                Return ERRCODES.OK
            ElseIf (iFound > 1) Then
                driveReader = Nothing
                logRTB.SetColorsError()
                logRTB.Log("more than one drive found")
                logRTB.Log("cannot determine destination drive")
                Return ERRCODES.err_SystemError
            End If

        Loop While waitTimer.ElapsedMilliseconds < 15000
        logRTB.Log("timeout")
        Return ERRCODES.err_timeout

    End Function

    ''' <summary>
    ''' Counts ready removable drives whose label matches, ignoring case; driveReader is left on the
    ''' last match.
    ''' </summary>
    Private Function check_for_drive(strVolume As String) As Integer
        Dim ret As Integer = 0
        For Each dr As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
            If dr.IsReady Then
                If dr.DriveType = DriveType.Removable Then
                    If StrComp(dr.VolumeLabel, strVolume, CompareMethod.Text) = 0 Then
                        logRTB.Log(String.Format("detected: {0} ({1})", dr.VolumeLabel, dr.Name))
                        Me.driveReader = dr
                        ret += 1
                    End If
                End If
            End If
        Next
        Return ret
    End Function

    Private Function copyUpdateFile()
        Try
            Dim dstFile As String = Path.Combine(driveReader.Name, todo_m_destFile.Substring(Path.GetPathRoot(todo_m_destFile).Length))
            copyUpdateFile(todo_m_strSourceFile, dstFile)
        Catch ex As Exception
            ' Any copy exception is shown in a message box and mapped to err_copyFile, so it does
            ' not reach the Catch in updateTest.
            MsgBox(ex.Message)
            Return ERRCODES.err_copyFile
        End Try
        Return ERRCODES.OK
    End Function
    Private Sub copyUpdateFile(srcFile As String, dstFile As String)
        Dim fi As New FileInfo(dstFile)
        ' Missing destination folders are created before the copy, and CopyFile overwrites an
        ' existing file.
        If Not My.Computer.FileSystem.DirectoryExists(fi.DirectoryName) Then
            My.Computer.FileSystem.CreateDirectory(fi.DirectoryName)
        End If
        My.Computer.FileSystem.CopyFile(srcFile, dstFile, True)
    End Sub


    ''' <summary>
    ''' Shown fires once the form is visible, so the log is on screen while updateTest blocks.
    ''' final_stop then decides whether to close or to wait for the user.
    ''' </summary>
    Private Sub FormDeviceUpdate_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Me.RichTextBox1.Cursor = Cursors.WaitCursor
        updateTest()
        Me.RichTextBox1.Cursor = Cursors.Default
        final_stop()
    End Sub

    ' drop shadow around the form
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            Const CS_DROPSHADOW As Integer = &H20000
            ' Adds the drop-shadow class style bit to the window class style.
            cp.ClassStyle = cp.ClassStyle + CS_DROPSHADOW
            Return cp
        End Get
    End Property

    Private Sub FormDeviceUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CenterToParent()

        initGUI()
    End Sub

    Private Sub FormDeviceUpdate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        bKeyPressed = True
        Dim key As Integer
        key = Asc(e.KeyChar)
        If (key = 27) Then 'Escape
            bCancel = True
        End If
    End Sub

    ''' <summary>
    ''' Setting bCancel here lets any running poll loop return err_userAbort when the window is
    ''' closed mid-update.
    ''' </summary>
    Private Sub FormDeviceUpdate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        bCancel = True
        bKeyPressed = True
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub


    Private Sub initGUI()
        With RichTextBox1
            .ReadOnly = True
            .BackColor = Color.Black
            .ForeColor = Color.LawnGreen
            .Dock = DockStyle.Fill
        End With

    End Sub

    Private Sub logOk(ok As Boolean)
        ' The result is appended to the current line, and the mode and colours are then restored
        ' so later log lines start fresh.
        logRTB.AppendMode = CLogRTB.AppendModeConstants.Append
        If Not ok Then
            logRTB.SetColorsError()
            logRTB.Log("failed")
        Else
            logRTB.SetColorsDefault()
            logRTB.Log("OK")
        End If
        logRTB.AppendMode = CLogRTB.AppendModeConstants.AppendLine
        logRTB.SetColorsDefault()
    End Sub

End Class
