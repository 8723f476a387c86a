' Guides the user through updating the firmware of a Bluetooth module, a WLAN module or the reader
' itself, page by page in a tab control: info, warning, update, then finish or wait. On load it
' picks the first update file for UpdateTarget and closes at once if there is none. An update file
' of type .exe is run as an external program. Any other file goes through executeUpdateWithMSD:
' the reader is switched into a USB drive, found by its volume label, given the file and the .wav
' files, and ejected. The serial port is then reconnected, and the start command and status
' polling follow. Auto connect is stopped while the reader is a drive and restored on each failure
' path after that point, after the eject, and when the form closes.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' Results of the firmware update steps. OK (0) and ACK (14, the DLE reply code) are what the
''' steps succeed with; the errors differ from them, from DEVICE_STATUS and from the DLE codes.
''' </summary>
Public Enum ERRCODES
    OK = 0
    ACK = 14
    ''' <summary>
    ''' Has the same value as ACK (14), so a Select Case branch for either one also catches the
    ''' other.
    ''' </summary>
    exc_noException = ACK
    ''' <summary>
    ''' The error codes start at 101, above OK and ACK. executeUpdateWithMSD also returns codes from
    ''' the device calls unchanged, so a caller can receive values that are not in this list.
    ''' </summary>
    err_userAbort = 101
    err_SystemError = 102
    err_timeout = 103
    err_copyFile = 104
    err_ejectDrive = 105
    err_wrong_comport = 106
    ''' <summary>
    ''' This code is not treated as a failure: startInternalUpdate sends it to the wait page,
    ''' because a reader update restarts the reader after the start command.
    ''' </summary>
    err_readerRestart = 107
    err_cancelled = 108
End Enum

Public Class FormFirmwareUpdate

    ''' <summary>
    ''' Must be set before the form loads, because Load, getUpdateFile and switchCaptions all branch
    ''' on it.
    ''' </summary>
    Private m_updateTarget As CDleMachine.UpdateTargetConstants
    ''' <summary>
    ''' Set True as soon as the update page is entered, so it is also True after a failed run.
    ''' </summary>
    Private m_bUpdateWasStarted As Boolean
    ''' <summary>
    ''' Set True only at the end of the polled update. The READER target returns before that point,
    ''' so the flag stays False for it.
    ''' </summary>
    Private m_bUpdateSuccess As Boolean

    Property UpdateTarget() As CDleMachine.UpdateTargetConstants
        Get
            UpdateTarget = m_updateTarget
        End Get
        Set(ByVal value As CDleMachine.UpdateTargetConstants)
            m_updateTarget = value
        End Set
    End Property

    Public Function UpdateWasStarted() As Boolean
        UpdateWasStarted = m_bUpdateWasStarted
    End Function
    Public Function UpdateSuccess() As Boolean
        UpdateSuccess = m_bUpdateSuccess
    End Function

    ''' <summary>
    ''' Runs from the constructor right after InitializeComponent, so the tags are in place before
    ''' Load calls setCaptions. The form's own Tag is also what registerCaptions passes on.
    ''' </summary>
    Private Sub setMyTags()
        Me.Tag = FormID.FID_FIRMWAREUPDATES

        LabelHeaderUpdateBluetoothModuleFirmware.Tag = 20
        LabelHeaderUpdateWlanModuleFirmware.Tag = 21
        LabelHeaderUpdateReaderFirmware.Tag = 22

        LabelBluetoothVersionReaderCaption.Tag = 30
        LabelBluetoothVersionUpdateCaption.Tag = 31
        LabelWlanVersionReaderCaption.Tag = 32
        LabelWlanVersionUpdateCaption.Tag = 33
        LabelFirmwareVersionReaderCaption.Tag = 34
        LabelFirmwareVersionUpdateCaption.Tag = 35

        LabelWarning.Tag = 40
        LabelCaptionStartUdateBluetooth.Tag = 50
        LabelCaptionStartUdateWlan.Tag = 51
        LabelCaptionStartUdateReader.Tag = 52
        LabelWaitInfo.Tag = 60

        LabelUpdateSuccess.Tag = 70

        ButtonNext.Tag = 100
        ButtonCancel.Tag = 101
        ButtonStart.Tag = 102
        ButtonWarningCancel.Tag = 103
        ButtonFinish.Tag = 104
        ButtonShowDetails.Tag = 105
        ButtonWait.Tag = 106
    End Sub

    ''' <summary>
    ''' While an update or the wait pause is running, bEscapeAllowed is False. Escape then only
    ''' raises bCancel, which waitForReconnect_onSelectedComPort checks on each pass; at other times
    ''' Escape cancels and closes the form.
    ''' </summary>
    Private Sub OnEscapePressed()
        If (bEscapeAllowed) Then
            OnCancel()
        Else
            bCancel = True
        End If
    End Sub

    Private Sub FormFirmwareUpdate_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The broadcast and the restore also run when Load closes the form early because no update
        ' file exists. The restore then does nothing, since auto connect was never suspended.
        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_MODAL_WINDOW_CLOSED)
        ' A failed copy or eject, or the wait page's close box, must not leave auto connect stopped.
        autoConnectRestore()
        ' Clears the global reference that Load set, so other code no longer reaches a closed
        ' form.
        myFormFirmwareUpdate = Nothing
    End Sub

    Private Sub FormFirmwareUpdate_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                OnEscapePressed()
            Case Else

        End Select
    End Sub

    Private Sub FormFirmwareUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        myFormFirmwareUpdate = Me
        m_bUpdateWasStarted = False
        m_bUpdateSuccess = False
        ' Depends on UpdateTarget being set already. The order after this matters too: setCaptions
        ' and initGUI both reach switchCaptions, which reads updateFile.
        updateFile = getUpdateFile()
        If (updateFile Is Nothing) Then
            Me.Close()
            Exit Sub
        Else
            m_strSourceFile = updateFile.FullFilename
        End If

        If (translationToolActive) Then
            addTranslationMouseHandlers(Me)
        End If

        setCaptions()
        Me.CenterToParent()
        initGUI()
        goto_page_info()
    End Sub

    Private Sub OnCancel()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Takes element 0 of the list for the target. An unknown target keeps the empty list, so the
    ''' result is Nothing and Load closes the form. selectAltUpdateFile lets the user choose a
    ''' different element later.
    ''' </summary>
    Private Function getUpdateFile() As CUpdateFile

        Dim updateFiles As New List(Of CUpdateFile)

        Select Case Me.UpdateTarget
            Case CDleMachine.UpdateTargetConstants.BLUETOOTH
                updateFiles = CUpdateFile.getUpdateFiles_bluetooth()
            Case CDleMachine.UpdateTargetConstants.WLAN
                updateFiles = CUpdateFile.getUpdateFiles_wlan()
            Case CDleMachine.UpdateTargetConstants.READER
                updateFiles = CUpdateFile.getUpdateFiles_reader()
            Case Else
        End Select

        If (updateFiles.Count > 0) Then
            getUpdateFile = updateFiles(0)
        Else
            getUpdateFile = Nothing
        End If
    End Function

    ''' <summary>
    ''' Strips at most one leading V or v: "V1.2" gives "1.2", "vV1" gives "V1", and Nothing or ""
    ''' gives "".
    ''' </summary>
    Private Function remove_v_from_versionstring(strVersion As String) As String

        If (String.IsNullOrEmpty(strVersion)) Then
            remove_v_from_versionstring = ""
            Exit Function
        Else

            Select Case strVersion(0)
                Case "V"c, "v"c
                    strVersion = strVersion.Substring(1)
                Case Else

            End Select
            remove_v_from_versionstring = strVersion
        End If

    End Function

    ''' <summary>
    ''' Versions compare part by part, numeric parts as numbers, as CUpdateFile sorts them. Equal
    ''' versions, or an empty reader version, get no tag.
    ''' </summary>
    Private Sub showVersions(readerVersion As String, updateVersion As String)

        ' Both strings are stripped before comparing. When compareVersionStrings returns -1, the
        ' reader text gets the older tag and the update text the newer tag; 1 does the reverse.
        ' Any other result leaves both texts without a tag.
        readerVersion = remove_v_from_versionstring(readerVersion)
        updateVersion = remove_v_from_versionstring(updateVersion)

        If (Not String.IsNullOrEmpty(readerVersion)) Then
            Select Case CUpdateFile.compareVersionStrings(readerVersion, updateVersion)
                Case -1
                    readerVersion = readerVersion & " " & strInfoOlder
                    updateVersion = updateVersion & " " & strInfoNewer
                Case 1
                    readerVersion = readerVersion & " " & strInfoNewer
                    updateVersion = updateVersion & " " & strInfoOlder
            End Select
        End If

        LabelVersionReader.Text = readerVersion
        LabelVersionUpdate.Text = updateVersion
    End Sub

    ''' <summary>
    ''' The leading spaces indent the file name under the version. An empty name clears the label
    ''' instead of leaving only spaces.
    ''' </summary>
    Private Sub _showUpdateFilename(strFilename As String)

        If (String.IsNullOrEmpty(strFilename)) Then
            LabelUpdateFilename.Text = ""
        Else
            LabelUpdateFilename.Text = "      " & strFilename
        End If
    End Sub

    ''' <summary>
    ''' All three header labels and all three start captions are docked Fill in the same spot by
    ''' initGUI, so BringToFront decides which one is seen. Only the chosen target's pair of version
    ''' captions is made visible. The file name is cleared first, so an unknown target shows none.
    ''' </summary>
    Private Sub switchCaptions()

        _showUpdateFilename("")

        Select Case UpdateTarget
            Case CDleMachine.UpdateTargetConstants.BLUETOOTH
                LabelBluetoothVersionReaderCaption.Visible = True
                LabelBluetoothVersionUpdateCaption.Visible = True
                LabelWlanVersionReaderCaption.Visible = False
                LabelWlanVersionUpdateCaption.Visible = False
                LabelFirmwareVersionReaderCaption.Visible = False
                LabelFirmwareVersionUpdateCaption.Visible = False

                LabelHeaderUpdateBluetoothModuleFirmware.BringToFront()
                LabelCaptionStartUdateBluetooth.BringToFront()

                showVersions(myReaderVersion.BluetoothVersion, updateFile.VersionString())
                _showUpdateFilename(updateFile.FileName())

            Case CDleMachine.UpdateTargetConstants.WLAN
                LabelBluetoothVersionReaderCaption.Visible = False
                LabelBluetoothVersionUpdateCaption.Visible = False
                LabelWlanVersionReaderCaption.Visible = True
                LabelWlanVersionUpdateCaption.Visible = True
                LabelFirmwareVersionReaderCaption.Visible = False
                LabelFirmwareVersionUpdateCaption.Visible = False

                LabelHeaderUpdateWlanModuleFirmware.BringToFront()
                LabelCaptionStartUdateWlan.BringToFront()

                showVersions(myReaderVersion.WlanVersion, updateFile.VersionString())
                _showUpdateFilename(updateFile.FileName())

            Case CDleMachine.UpdateTargetConstants.READER
                LabelBluetoothVersionReaderCaption.Visible = False
                LabelBluetoothVersionUpdateCaption.Visible = False
                LabelWlanVersionReaderCaption.Visible = False
                LabelWlanVersionUpdateCaption.Visible = False
                LabelFirmwareVersionReaderCaption.Visible = True
                LabelFirmwareVersionUpdateCaption.Visible = True

                LabelHeaderUpdateReaderFirmware.BringToFront()
                LabelCaptionStartUdateReader.BringToFront()

                showVersions(myReaderVersion.FirmwareVersion(True), updateFile.VersionString())
                _showUpdateFilename(updateFile.FileName())

            Case Else

        End Select
    End Sub

    Private Sub goto_page_info()
        TabControl1.SelectedTab = TabPageInfo
    End Sub

    ''' <summary>
    ''' Reached after a reader update returned err_readerRestart. The reader is restarting, so the
    ''' connection is dropped and auto connect stays stopped. The close box and ButtonWait stay
    ''' disabled for 10 seconds; ButtonWait_Click or FormClosing restores auto connect later.
    ''' </summary>
    Private Sub goto_page_wait()
        autoConnectSuspend(True)

        myConnection.Disconnect()
        TabControl1.SelectedTab = TabPageWait
        Me.ControlBox = False
        Me.ButtonWait.Enabled = False

        bEscapeAllowed = False
        Dim waitTimer As System.Diagnostics.Stopwatch = System.Diagnostics.Stopwatch.StartNew()
        ' A busy loop of 10000 ms; myDoEvents keeps the window painting and handling input in the
        ' meantime, and Escape only sets bCancel here.
        Do While (waitTimer.ElapsedMilliseconds < 10000)
            myDoEvents()
        Loop
        bEscapeAllowed = True

        Me.ButtonWait.Enabled = True
        Me.ControlBox = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get

            ' Adds the drop-shadow class style to the window class the form is created with.
            Const CS_DROPSHADOW As Integer = &H20000
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle += CS_DROPSHADOW
            Return cp

        End Get
    End Property

    ''' <summary>
    ''' Filled by checkNewVersion after a polled update.
    ''' </summary>
    Private strCurrentVersion As String
    Private updateFile As CUpdateFile
    ''' <summary>
    ''' Reset from updateFile in step_copyFile, so a file picked later through selectAltUpdateFile
    ''' is the one copied.
    ''' </summary>
    Private m_strSourceFile As String = ""
    ''' <summary>
    ''' Only set once the drive is found; it is both the copy target and the path sent with the
    ''' start command.
    ''' </summary>
    Private m_strDestFile As String = ""
    ''' <summary>
    ''' Cleared at the start of each executeUpdateWithMSD run and raised by Escape while escape is
    ''' blocked.
    ''' </summary>
    Private bCancel As Boolean
    Private bEscapeAllowed As Boolean = True
    Private logRTB As CLogRTB
    Private strUsbPortName As String = ""
    Private strUsbFriendlyName As String = ""
    ''' <summary>
    ''' Set by check_for_drive to the last matching drive; its Name is the drive root used for
    ''' copying and ejecting.
    ''' </summary>
    Private driveReader As DriveInfo
    Private strLog As String = ""
    ''' <summary>
    ''' English defaults that setCaptions replaces with translated captions.
    ''' </summary>
    Private strInfoNewer As String = "(newer)"
    Private strInfoOlder As String = "(older)"

    Private strMsgUpdateFailed As String = "Update failed!"

    ''' <summary>
    ''' Success for this step is ACK, not OK; the device reply is returned as it is.
    ''' </summary>
    Public Function step_switchToMdsMode() As Integer
        strLog = "switchReaderToMsdMode..."
        logRTB.Log(strLog)
        logLabel(strLog)
        step_switchToMdsMode = switchReaderToMsdMode()
        logOk(step_switchToMdsMode = ERRCODES.ACK)
    End Function

    ''' <summary>
    ''' The volume label is built from the reader's model name and serial number, see
    ''' makeDriveLabel.
    ''' </summary>
    Public Function step_waitForDrive() As Integer
        Dim volumeLabel As String = ""
        volumeLabel = makeDriveLabel()
        strLog = String.Format("waiting for drive {0}", volumeLabel)
        logRTB.Log(strLog)
        logLabel(getCaption("18.901"))
        step_waitForDrive = waitForDrive(volumeLabel)
    End Function

    ''' <summary>
    ''' Returns only OK or err_copyFile. The inner copyUpdateFile already shows a message box on
    ''' failure; an exception that still gets through is logged in the error colour.
    ''' </summary>
    Public Function step_copyFile() As Integer

        m_strSourceFile = updateFile.FullFilename
        logRTB.Log("COPY")
        logRTB.Log(m_strSourceFile)
        logRTB.Log("TO")
        logRTB.Log(m_strDestFile)

        logLabel(getCaption("18.902"))
        Try
            ' CInt is needed because copyUpdateFile() has no declared return type and so returns
            ' Object.
            If (CInt(copyUpdateFile()) <> ERRCODES.OK) Then
                step_copyFile = ERRCODES.err_copyFile
                Exit Function
            End If
        Catch ex As Exception
            logRTB.SetColorsError()
            logRTB.Log(ex.Message)
            step_copyFile = ERRCODES.err_copyFile
            Exit Function
        End Try
        step_copyFile = ERRCODES.OK
    End Function

    Public Function step_ejectDrive() As Integer
        strLog = "unmount drive..."
        logRTB.Log(strLog)
        logLabel(getCaption("18.903"))
        ' driveReader was set by check_for_drive during step_waitForDrive.
        Dim bEject As Boolean = RemovableDrive.EjectDrive(driveReader.Name)
        logOk(bEject)
        If (Not bEject) Then
            step_ejectDrive = ERRCODES.err_ejectDrive
        Else
            step_ejectDrive = ERRCODES.OK
        End If
    End Function

    ''' <summary>
    ''' Runs the whole drive-based update on the UI thread and returns OK on success. It passes on
    ''' the first failing step's code, or err_readerRestart for the READER target. The progress bar
    ''' gains 10+30+10+10+30+10 = 100 through the steps, and the status polling then moves it toward
    ''' 300.
    ''' </summary>
    Public Function executeUpdateWithMSD() As Integer

        bCancel = False
        ' A fresh logger is bound to ListBox1 for each run, so earlier runs' append mode and
        ' colours don't carry over.
        logRTB = New CLogRTB(ListBox1)
        logRTB.LB = ListBox1
        ' The device object must know the target before send_startUsbMsdMode and
        ' send_startFwUpdate are sent.
        myDleMachine.UpdateTarget = UpdateTarget

        logRTB.Clear()
        logLabel("")
        Me.Refresh()
        strLog = "check usb connection..."
        logRTB.Log(strLog)
        logLabel(strLog)

        strUsbPortName = ""
        strUsbFriendlyName = ""
        Dim iErr As Integer
        ' The port name found here is copied to strPortname below, to be compared with the port
        ' seen after the reader comes back.
        iErr = CMyDevice.checkUsbConnected(strUsbPortName, strUsbFriendlyName)
        logOk(iErr = ERRCODES.OK)
        If (iErr <> ERRCODES.OK) Then
            logRTB.Log("failed to find reader at USB")
            If (traceEnabled()) Then
                traceX("failed to find reader at USB")
            End If
            executeUpdateWithMSD = iErr
            Exit Function
        End If
        Dim strPortname As String = strUsbPortName
        strLog = String.Format("update file: {0}", updateFile.FileName)
        logRTB.Log(strLog)
        logLabel(strLog)
        ' Tracing is turned on and cleared for this run; only a failed status poll turns it off
        ' again.
        traceSetEnable(True)
        traceClear()

        retrigger_connection_request_timeout()

        iErr = step_switchToMdsMode()
        If (iErr <> ERRCODES.ACK) Then
            If (traceEnabled()) Then
                traceX("no ACK")
            End If
            executeUpdateWithMSD = iErr
            Exit Function
        End If
        ' incrementProgressBar skips an increment that would pass ProgressBar1.Maximum.
        incrementProgressBar(10)
        traceX(1)


        ' The reader is now a USB drive, so the serial connection is dropped and auto-connect is
        ' suspended. Auto-connect is restored if the drive is not found, the copy or eject fails,
        ' or after the eject.
        autoConnectSuspend(True)
        myConnection.Disconnect()
        iErr = step_waitForDrive()
        If (iErr <> ERRCODES.OK) Then
            If (traceEnabled()) Then
                traceX("step_waitForDrive()failed")
            End If
            autoConnectRestore()
            executeUpdateWithMSD = iErr
            Exit Function
        End If
        ' The update file name is appended directly to the folder path returned for this drive and
        ' target.
        m_strDestFile = CUpdateFile.makeDestFilepath(driveReader.Name, m_updateTarget) & updateFile.FileName()
        incrementProgressBar(30)
        traceX(2)

        ' Its result is not checked; a .wav file that fails to copy is only written to the log
        ' file, and the update goes on.
        copy_fullBat_wav_to_sd_card()

        iErr = step_copyFile()
        If (iErr <> ERRCODES.OK) Then
            If (traceEnabled()) Then
                traceX("step_copyFile()failed")
            End If
            autoConnectRestore()
            executeUpdateWithMSD = iErr
            Exit Function
        End If
        incrementProgressBar(10)
        traceX(3)


        iErr = step_ejectDrive()
        If (iErr <> ERRCODES.OK) Then
            If (traceEnabled()) Then
                traceX("step_ejectDrive()failed")
            End If
            autoConnectRestore()
            executeUpdateWithMSD = iErr
            Exit Function
        End If
        incrementProgressBar(10)
        traceX(4)
        ' A 1.5 second pause after the eject, before auto connect is restored and the port wait
        ' begins.
        Wait(1500)
        retrigger_connection_request_timeout()
        autoConnectRestore()

        strLog = String.Format("wait for port {0}...", strUsbPortName)
        logRTB.Log(strLog)
        logRTB.AppendMode = CLogRTB.AppendModeConstants.Append
        ' Set only around the reconnect wait and cleared again whatever the result is.
        bDisable_serialPort_auto = True
        iErr = waitForReconnect_onSelectedComPort()
        bDisable_serialPort_auto = False
        If (iErr <> ERRCODES.OK) Then
            executeUpdateWithMSD = iErr
            Exit Function
        End If
        ' Reloads strUsbPortName. If the reader comes back on another port than before, the run
        ' stops with err_wrong_comport, even though the reconnect itself succeeded.
        checkUsbConnected()
        If (strPortname = strUsbPortName) Then
            logOk(True)
            incrementProgressBar(30)
            traceX(5)
        Else
            logOk(True)
            logRTB.AppendMode = CLogRTB.AppendModeConstants.AppendLine
            strLog = String.Format("wrong comport: {0} ({1})", strUsbPortName, strUsbFriendlyName)
            logRTB.Log(strLog)
            logLabel(strLog)
            executeUpdateWithMSD = ERRCODES.err_wrong_comport
            Exit Function
        End If

        retrigger_connection_request_timeout()

        logRTB.AppendMode = CLogRTB.AppendModeConstants.AppendLine
        strLog = "start firmware update..."
        logRTB.Log(strLog)
        logLabel(strLog)
        ' The path sent is the one the file was copied to on the reader's drive.
        iErr = myDleMachine.send_startFwUpdate(m_strDestFile)
        logOk(iErr = ERRCODES.ACK)
        If (iErr <> ERRCODES.ACK) Then
            If (traceEnabled()) Then
                traceX("send_startFwUpdate()failed")
                traceX(iErr)
            End If
            executeUpdateWithMSD = iErr
            Exit Function
        End If

        incrementProgressBar(10)
        traceX(6)

        ' The reader restarts by itself after the start command, so there is no status to poll;
        ' the caller shows the wait page instead.
        If (UpdateTarget = CDleMachine.UpdateTargetConstants.READER) Then
            executeUpdateWithMSD = ERRCODES.err_readerRestart '...reader restarts automatically
            Exit Function

        End If


        ' iLastStatus starts at -1, so the first status read is always logged.
        ' firmware_update_running records whether any status from 1 to 199 was seen, which the
        ' check after the loop needs.
        Dim iFwUpdateStatus As Integer = 0
        Dim iLastStatus As Integer = -1
        logRTB.Log(String.Format("updating firmware {0}%", iFwUpdateStatus))
        logLabel(getCaption_p1("18.904", ""))
        ' From here each new percentage replaces the previous log line instead of adding a line.
        logRTB.AppendMode = CLogRTB.AppendModeConstants.ReplaceLastLine
        Dim firmware_update_running As Boolean = False
        ' Polls about every 33 ms with no time limit. The loop ends only on a failed reply or a
        ' status of 100 or more.
        While iFwUpdateStatus < 100
            iErr = myDleMachine.send_getFwUpdateStatus(iFwUpdateStatus)
            If (iErr <> ERRCODES.ACK) Then
                If (traceEnabled()) Then
                    traceX("send_getFwUpdateStatus()failed")
                    traceX(iErr)
                End If
                traceSetEnable(False)
                executeUpdateWithMSD = iErr

                Exit Function
            End If

            If (iFwUpdateStatus <> iLastStatus) Then
                logRTB.Log(String.Format("updating firmware {0}%", iFwUpdateStatus))
                logLabel(getCaption_p1("18.904", CStr(iFwUpdateStatus)))
                iLastStatus = iFwUpdateStatus
                If (Not firmware_update_running) Then
                    If (iFwUpdateStatus > 0) AndAlso (iFwUpdateStatus < 200) Then
                        firmware_update_running = True
                    End If
                End If
            End If
            myDoEvents()
            Threading.Thread.Sleep(33)
            If (iFwUpdateStatus <= 100) Then
                ' The bar moves to 100 + 2 × status: status 40 gives 180, and status 100 gives
                ' 300. The value is skipped when it exceeds Maximum, and a status above 100 is
                ' never shown.
                If (ProgressBar1.Maximum >= (100 + (2 * iFwUpdateStatus))) Then
                    ProgressBar1.Value = 100 + (2 * iFwUpdateStatus)
                End If
            End If
        End While

        ' A status of exactly 100 succeeds. A status of 200 succeeds only if a value from 1 to 199
        ' was seen earlier: the sequence 0, 50, 200 succeeds, but 0, 200 does not. Any other
        ' ending returns err_wrong_comport.
        If (iFwUpdateStatus <> 100) Then
            If (iFwUpdateStatus = 200) Then
                If (firmware_update_running) Then
                    GoTo success
                End If
            End If

            executeUpdateWithMSD = ERRCODES.err_wrong_comport

            Exit Function
        End If

' On this path no return value is assigned, so the function returns Integer's default 0, which
' equals ERRCODES.OK.
success:
        traceX(7)
        strLog = "update complete"
        logRTB.AppendMode = CLogRTB.AppendModeConstants.AppendLine
        logRTB.Log(strLog)
        logLabel(strLog)
        checkNewVersion()
        traceX(8)
        m_bUpdateSuccess = True

    End Function

    ''' <summary>
    ''' Checks on each pass whether the configured port exists, then tries Reconnect. It returns OK
    ''' once connected and err_cancelled once bCancel is set; otherwise it keeps looping with no
    ''' time limit.
    ''' </summary>
    Private Function waitForReconnect_onSelectedComPort() As Integer

        ' This loop has no timeout. It ends when the configured port is found and Reconnect
        ' succeeds, or when bCancel is set.
        While (True)

            myDoEvents()
            If (searchComPort(myConnection.ConnectionSettings.Portname)) Then
                myConnection.Reconnect()
                If (myConnection.Connected) Then
                    ' Other windows are told about the new connection, just as after a normal
                    ' connect.
                    myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_CONNECTION_MADE)
                    waitForReconnect_onSelectedComPort = ERRCODES.OK
                    Exit Function
                End If
                If (bCancel) Then
                    Exit While
                End If
            Else
                ' bCancel is checked whether or not the port is found. It is set by Escape through
                ' OnEscapePressed, which myDoEvents lets through.
                If (bCancel) Then
                    Exit While
                End If
            End If
        End While
        waitForReconnect_onSelectedComPort = ERRCODES.err_cancelled
    End Function

    ''' <summary>
    ''' Makes up to 11 attempts (0 to 10), each after a one second sleep, so about 11 seconds at
    ''' most. It stops at the first ACK with a non-empty version. There is no myDoEvents here, so
    ''' the window does not handle messages during the sleeps.
    ''' </summary>
    Private Sub checkNewVersion()
        logRTB.Log("check fw version")
        logRTB.AppendMode = CLogRTB.AppendModeConstants.Append
        logLabel(getCaption("18.905"))
        strCurrentVersion = ""
        Dim iCount As Integer
        For iCount = 0 To 10
            Threading.Thread.Sleep(1000)
            logRTB.Log(".")
            Dim iErr As Integer = myDleMachine.send_getFwVersion(strCurrentVersion)
            If (iErr = ERRCODES.ACK) Then
                If (strCurrentVersion <> "") Then
                    logRTB.Log(strCurrentVersion)
                    Exit For
                End If
            End If

        Next iCount
    End Sub

    ''' <summary>
    ''' Adds "OK" or "failed" to the end of the line just logged, for example "check usb
    ''' connection...OK". It then goes back to one entry per line and the default colours.
    ''' </summary>
    Private Sub logOk(ok As Boolean)
        logRTB.AppendMode = CLogRTB.AppendModeConstants.Append
        If (Not ok) Then
            logRTB.SetColorsError()
            logRTB.Log("failed")
        Else
            logRTB.SetColorsDefault()
            logRTB.Log("OK")
        End If
        logRTB.AppendMode = CLogRTB.AppendModeConstants.AppendLine
        logRTB.SetColorsDefault()
    End Sub

    ''' <summary>
    ''' Clears both fields before the call, so a failed lookup leaves them empty rather than holding
    ''' the previous port.
    ''' </summary>
    Private Function checkUsbConnected() As Integer
        strUsbPortName = ""
        strUsbFriendlyName = ""
        checkUsbConnected = CMyDevice.checkUsbConnected(strUsbPortName, strUsbFriendlyName)
    End Function

    Private Function switchReaderToMsdMode() As Integer
        switchReaderToMsdMode = myDleMachine.send_startUsbMsdMode()
    End Function

    ''' <summary>
    ''' Uses the last four characters of the serial number; a serial ending in "0042" on model M
    ''' gives "M_0042". A shorter serial is used whole, since Strings.Right returns the whole string
    ''' then.
    ''' </summary>
    Private Function makeDriveLabel() As String
        makeDriveLabel = myReaderVersion.SerialNumber(False)
        makeDriveLabel = Strings.Right(makeDriveLabel, 4)
        makeDriveLabel = myReaderVersion.ReaderModelName & "_" & makeDriveLabel
    End Function

    ''' <summary>
    ''' Checks every 100 ms for up to 15 seconds. Exactly one matching drive means OK and more than
    ''' one means err_SystemError, because the target can't be chosen. No match before the time runs
    ''' out gives err_timeout.
    ''' </summary>
    Private Function waitForDrive(volumeLabel As String)

        driveReader = Nothing
        Dim waitTimer As System.Diagnostics.Stopwatch = System.Diagnostics.Stopwatch.StartNew()

        Do
            Threading.Thread.Sleep(100)
            myDoEvents()
            Select Case check_for_drive(volumeLabel)
                Case 1
                    waitForDrive = ERRCODES.OK
                    Exit Function
                Case Is > 1
                    driveReader = Nothing
                    logRTB.SetColorsError()
                    logRTB.Log("more than one drive found")
                    logRTB.Log("cannot determine destination drive")
                    waitForDrive = ERRCODES.err_SystemError
                    Exit Function
                Case Else
            End Select
        Loop While (waitTimer.ElapsedMilliseconds < 15000)
        logRTB.Log("timeout")
        waitForDrive = ERRCODES.err_timeout
    End Function


    ''' <summary>
    ''' Counts only drives that are ready, removable, and whose label matches without regard to
    ''' case. driveReader ends up as the last match, which waitForDrive only keeps when the count is
    ''' 1.
    ''' </summary>
    Private Function check_for_drive(strVolume As String) As Integer
        Dim allDrives() As DriveInfo = DriveInfo.GetDrives()
        check_for_drive = 0
        Dim d As DriveInfo
        For Each d In allDrives
            If (d.IsReady) Then
                If (d.DriveType = DriveType.Removable) Then
                    If (StrComp(d.VolumeLabel, strVolume, CompareMethod.Text) = 0) Then
                        logRTB.Log(String.Format("detected: {0} ({1})", d.VolumeLabel, d.Name))
                        driveReader = d
                        check_for_drive = check_for_drive + 1
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Copies m_strSourceFile to m_strDestFile. An exception is shown in a message box and turned
    ''' into err_copyFile, so step_copyFile normally sees a code rather than an exception.
    ''' </summary>
    Private Function copyUpdateFile()

        Try
            copyUpdateFile(m_strSourceFile, m_strDestFile)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
            Return ERRCODES.err_copyFile
        End Try
        Return ERRCODES.OK

    End Function


    ''' <summary>
    ''' Creates the target folder when it is missing, then copies with overwrite set, so an older
    ''' file of the same name on the drive is replaced.
    ''' </summary>
    Private Sub copyUpdateFile(srcFile As String, dstFile As String)

        Dim fi As FileInfo = New FileInfo(dstFile)
        If (Not My.Computer.FileSystem.DirectoryExists(fi.DirectoryName)) Then
            My.Computer.FileSystem.CreateDirectory(fi.DirectoryName)
        End If
        My.Computer.FileSystem.CopyFile(srcFile, dstFile, True)


    End Sub


    ''' <summary>
    ''' The close box and Escape stay blocked for the whole run, which occupies the UI thread until
    ''' it returns. m_bUpdateWasStarted is set before the run, so a failed run still counts as
    ''' started.
    ''' </summary>
    Private Function goto_page_update() As Integer
        TabControl1.SelectedTab = TabPageUpdate
        Me.ControlBox = False
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        m_bUpdateWasStarted = True
        bEscapeAllowed = False
        goto_page_update = executeUpdateWithMSD()
        bEscapeAllowed = True
        Cursor = System.Windows.Forms.Cursors.Default
        Me.ControlBox = True
    End Function

    ''' <summary>
    ''' OK shows the finish page, err_readerRestart shows the wait page, and every other code shows
    ''' the failure message and closes the form. With tracing on, the detail list is shown before
    ''' the run starts.
    ''' </summary>
    Private Sub startInternalUpdate()

        If (traceEnabled()) Then
            showDetails()
            traceClear()
        End If

        Dim iErr As Integer = goto_page_update()
        Select Case iErr
            Case ERRCODES.OK
                My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
                goto_page_finish()
                Exit Sub
            Case ERRCODES.err_readerRestart
                goto_page_wait()
                Exit Sub
            Case Else
                MsgBox(strMsgUpdateFailed, MsgBoxStyle.Critical, Me.Text)
                Me.Close()
                Exit Sub
        End Select
    End Sub

    Private Sub goto_page_warning()
        TabControl1.SelectedTab = TabPageWarning
    End Sub

    Private Sub ButtonNext_Click(sender As Object, e As EventArgs) Handles ButtonNext.Click
        goto_page_warning()


    End Sub

    ''' <summary>
    ''' The log goes to ListBox1 through CLogRTB, so the rich text box is only set up and hidden.
    ''' The caption labels of all three targets are placed in the same two cells of the version
    ''' table; switchCaptions then shows one pair.
    ''' </summary>
    Private Sub initGUI()
        With RichTextBoxLog
            .ReadOnly = True
            .BackColor = System.Drawing.SystemColors.Window
            .BorderStyle = BorderStyle.FixedSingle
            .Visible = False
        End With

        moveControlToTlpVersions(LabelBluetoothVersionReaderCaption, 0, 0)
        moveControlToTlpVersions(LabelBluetoothVersionUpdateCaption, 0, 1)
        moveControlToTlpVersions(LabelWlanVersionReaderCaption, 0, 0)
        moveControlToTlpVersions(LabelWlanVersionUpdateCaption, 0, 1)
        moveControlToTlpVersions(LabelFirmwareVersionReaderCaption, 0, 0)
        moveControlToTlpVersions(LabelFirmwareVersionUpdateCaption, 0, 1)

        With LabelHeaderUpdateBluetoothModuleFirmware
            .AutoSize = False
            .Dock = DockStyle.Fill
            .ForeColor = System.Drawing.Color.White
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        End With

        With LabelHeaderUpdateWlanModuleFirmware
            .AutoSize = False
            .Dock = DockStyle.Fill
            .ForeColor = System.Drawing.Color.White
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        End With

        With LabelHeaderUpdateReaderFirmware
            .AutoSize = False
            .Dock = DockStyle.Fill
            .ForeColor = System.Drawing.Color.White
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        End With

        With LabelCaptionStartUdateBluetooth
            .AutoSize = False
            .Dock = DockStyle.Fill
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        End With

        With LabelCaptionStartUdateWlan
            .AutoSize = False
            .Dock = DockStyle.Fill
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        End With

        With LabelCaptionStartUdateReader
            .AutoSize = False
            .Dock = DockStyle.Fill
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        End With

        switchCaptions()
    End Sub

    ''' <summary>
    ''' An increment is dropped when it would exceed Maximum: a value of 90 with a maximum of 100
    ''' and an amount of 30 stays at 90.
    ''' </summary>
    Private Sub incrementProgressBar(amount As Integer)
        With ProgressBar1
            If (.Value + amount <= .Maximum) Then
                .Value += amount
            End If
        End With
    End Sub

    Private Sub ButtonFinish_Click(sender As Object, e As EventArgs) Handles ButtonFinish.Click
        Me.Close()
    End Sub

    Private Sub goto_page_finish()
        LabelCurrentVersion.Visible = False
        TabControl1.SelectedTab = TabPageFinish
        ButtonFinish.Focus()
    End Sub

    Private Sub PanelHeader_Paint(sender As Object, e As PaintEventArgs) Handles PanelHeader.Paint
        Dim _rect As New Rectangle(0, 0, PanelHeader.Width, PanelHeader.Height)

        ' Paints a left-to-right gradient from the panel's back colour to colorPriretra across the
        ' whole panel.
        Using leftToRight As New Drawing2D.LinearGradientBrush(_rect, PanelHeader.BackColor, colorPriretra, _
                                        Drawing2D.LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(leftToRight, _rect)
        End Using

    End Sub

    Private Sub ButtonStart_Click(sender As Object, e As EventArgs) Handles ButtonStart.Click

        startUpdate()
    End Sub

    ''' <summary>
    ''' An .exe update file is run as its own program while this form and the main form are hidden.
    ''' The returned text picks the icon: only text containing "success" gets the information icon.
    ''' Any other file type goes through the drive-based update.
    ''' </summary>
    Private Sub startUpdate()

        If (updateFile.FileType().ToLower() = ".exe") Then
            Me.Hide()
            myForm1.Visible = False
            Dim eWindowState As FormWindowState = myForm1.WindowState
            Dim strResult As String = startExternalUpdate(updateFile.FullFilename)
            myForm1.Visible = True
            Dim eIcon As MsgBoxStyle = MsgBoxStyle.Information
            If (Not strResult.Contains("success")) Then
                eIcon = MsgBoxStyle.Exclamation
            End If

            MsgBox(strResult, eIcon, CApp.getAppName & " Update")
            Me.Close()
            myForm1.Visible = True
        Else
            startInternalUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Refresh repaints the label at once, because the update runs on the UI thread and would
    ''' otherwise paint only when messages are handled.
    ''' </summary>
    Private Sub logLabel(text As String)
        With LabelLog
            .Text = text
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' The details button hides itself, since showing the list cannot be undone.
    ''' </summary>
    Private Sub showDetails()
        ButtonShowDetails.Visible = False
        With ListBox1
            .Visible = True
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub ButtonShowDetails_Click(sender As Object, e As EventArgs) Handles ButtonShowDetails.Click
        showDetails()
    End Sub

    ''' <summary>
    ''' Opens a picker only when the target has at least two update files. The picker is placed over
    ''' the update version label and made as wide as it. Closing it without a choice keeps the
    ''' current file; a choice replaces updateFile and redraws versions and file name.
    ''' </summary>
    Private Sub selectAltUpdateFile()

        Dim listUpdateFiles As List(Of CUpdateFile) = Nothing

        Select Case Me.UpdateTarget
            Case CDleMachine.UpdateTargetConstants.BLUETOOTH
                listUpdateFiles = CUpdateFile.getUpdateFiles_bluetooth()
            Case CDleMachine.UpdateTargetConstants.WLAN
                listUpdateFiles = CUpdateFile.getUpdateFiles_wlan()
            Case CDleMachine.UpdateTargetConstants.READER
                listUpdateFiles = CUpdateFile.getUpdateFiles_reader()
            Case Else
        End Select

        If (listUpdateFiles Is Nothing) OrElse (listUpdateFiles.Count < 2) Then
            Exit Sub
        End If

        Dim form As New FormSelectUpdateFile
        form.ListBox1.DataSource = listUpdateFiles.ToArray()
        form.StartPosition = FormStartPosition.Manual
        form.Location = LabelVersionUpdate.PointToScreen(New Point(0, 0))
        form.Width = LabelVersionUpdate.ClientSize.Width
        form.ShowDialog()
        Dim updateFile As CUpdateFile = form.SelectedUpdate()
        form.Dispose()
        If (Not updateFile Is Nothing) Then
            Me.updateFile = updateFile
            switchCaptions()
        End If
    End Sub


    ''' <summary>
    ''' Only a Shift-click opens the picker; a plain click does nothing.
    ''' </summary>
    Private Sub LabelVersionUpdate_Click(sender As Object, e As EventArgs) Handles LabelVersionUpdate.Click

        If (My.Computer.Keyboard.ShiftKeyDown) Then
            selectAltUpdateFile()
        End If

    End Sub

    ''' <summary>
    ''' autoConnectRestore also runs in FormClosing. The second call does nothing, because the first
    ''' clears m_autoConnectSuspended.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonWait.Click

        Me.Close()
        autoConnectRestore()
    End Sub

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        setMyTags()

    End Sub

    ''' <summary>
    ''' Passes the form's FormID tag set by setMyTags.
    ''' </summary>
    Public Sub registerCaptions()
        registerCaptions_form(Me, ToolTip1, Me.Tag)
    End Sub


    ''' <summary>
    ''' Replaces the default newer, older and failure texts. switchCaptions runs again so the
    ''' version labels get the translated tags.
    ''' </summary>
    Public Sub setCaptions()
        setCaptions_form(Me, ToolTip1)
        Text = getCaption("18.0")

        strInfoNewer = getCaption("18.1")
        strInfoOlder = getCaption("18.2")
        strMsgUpdateFailed = getCaption("18.3")

        switchCaptions()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        OnCancel()
    End Sub

    Private Sub ButtonWarningCancel_Click(sender As Object, e As EventArgs) Handles ButtonWarningCancel.Click
        OnCancel()
    End Sub


    ''' <summary>
    ''' The control is hidden while it moves; switchCaptions later makes the needed ones visible.
    ''' </summary>
    Private Sub moveControlToTableLayoutPanel(tlp As TableLayoutPanel, c As Control, column As Integer, row As Integer)
        c.Visible = False
        c.Parent = tlp
        tlp.SetColumn(c, column)
        tlp.SetRow(c, row)
    End Sub
    Private Sub moveControlToTlpVersions(c As Control, column As Integer, row As Integer)
        moveControlToTableLayoutPanel(TableLayoutPanelVersions, c, column, row)
        c.Dock = System.Windows.Forms.DockStyle.Fill
        ' Assumes the control is a Label; every call from initGUI passes a Label.
        CType(c, Label).TextAlign = System.Drawing.ContentAlignment.MiddleRight

    End Sub

    ''' <summary>
    ''' The update file name appears only while the mouse is over the update version.
    ''' </summary>
    Private Sub LabelVersionUpdate_MouseEnter(sender As Object, e As EventArgs) Handles LabelVersionUpdate.MouseEnter
        LabelUpdateFilename.Visible = True
    End Sub

    Private Sub LabelVersionUpdate_MouseLeave(sender As Object, e As EventArgs) Handles LabelVersionUpdate.MouseLeave
        LabelUpdateFilename.Visible = False
    End Sub


    ''' <summary>
    ''' Copies each .wav file from the firmware update folder to system\audio on the reader's drive.
    ''' A file is skipped when a file of the same name and length is already there. Each failed copy
    ''' is written to the log file and the loop goes on, so the result is always OK.
    ''' </summary>
    Private Function copy_fullBat_wav_to_sd_card() As Integer
        Dim strDstFilename As String = ""
        Dim strDir As String = Path.Combine(driveReader.Name, "system\audio")

        Dim dir As DirectoryInfo = New DirectoryInfo(myPath.Path_fwUpdates)
        Dim aFiles() As FileInfo = dir.GetFiles("*.wav")

        For Each fi As FileInfo In aFiles
            If (File.Exists(fi.FullName)) Then
                strDstFilename = Path.Combine(strDir, fi.Name)
                If (Not File.Exists(strDstFilename)) OrElse (fi.Length <> My.Computer.FileSystem.GetFileInfo(strDstFilename).Length) Then
                    'If we are here, then the file doesn't exist on SD card or both files have different sizes
                    Try
                        copyUpdateFile(fi.FullName, strDstFilename)
                    Catch ex As Exception
                        myLogFile.Log_ex(ex)
                    End Try
                End If
            End If
        Next
        Return ERRCODES.OK
    End Function



    ''' <summary>
    ''' Records whether this form stopped the connection timer, so that only this form's suspension
    ''' is undone.
    ''' </summary>
    Private m_autoConnectSuspended As Boolean

    ''' <summary>
    ''' Stops (or starts again) the connection timer, and with it auto connect, while the reader is
    ''' a USB drive.
    ''' </summary>
    Private Sub autoConnectSuspend(ByVal suspend As Boolean)
        m_autoConnectSuspended = suspend
        If suspend Then
            myFormConnection.StopTimer()
        Else
            myFormConnection.StartTimer()
        End If
    End Sub

    ''' <summary>
    ''' Restarts the timer only if this form stopped it; calling it again after that does nothing.
    ''' </summary>
    Private Sub autoConnectRestore()
        If m_autoConnectSuspended Then autoConnectSuspend(False)
    End Sub

    ''' <summary>
    ''' Runs the update program and waits for its end; the text tells how it ended.
    ''' </summary>
    Private Function startExternalUpdate(ByVal updateProgram As String) As String
        ' Waits for the program to end. Exit code 0 gives the text containing "success" that
        ' startUpdate looks for; any other exit code gives a failure text with the code. An
        ' exception gives its message instead.
        Try
            Using p As Process = Process.Start(updateProgram)
                p.WaitForExit()
                If p.ExitCode = 0 Then Return "Update finished with success."
                Return String.Format("Update failed (exit code {0}).", p.ExitCode)
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Class
