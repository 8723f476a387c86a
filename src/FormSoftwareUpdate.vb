' Checks a remote version file for a newer release and, on request, downloads, verifies and unzips
' a setup package. The form closes with DialogResult OK once it succeeds, after which the setup
' paths can be read. The Shown event starts the version check through a CAutoUpdate instance, and
' its completion events route back into handle_versionInfoReceived and
' handle_setupPackageReceived. The Install button is shown only when a newer version is found, so
' the package download always reuses the updater that the version check created. Every step passes
' through setDownloadStatus, which locks the OK button while a download is pending.
Imports System.IO
Imports System.Net
Imports System.ComponentModel

Imports System.Drawing.Drawing2D

Public Class FormSoftwareUpdate

    ''' <summary>
    ''' Created fresh in initMyAutoUpdater at each version check; the completion and progress events
    ''' of this instance drive the whole workflow.
    ''' </summary>
    Private WithEvents myAutoUpdater As CAutoUpdate

    ''' <summary>
    ''' Set only after unzipSetupPackage succeeds, so both accessors return Nothing until the
    ''' package has been downloaded, verified and extracted.
    ''' </summary>
    Private m_strLocalSetupZipFile As String
    Private m_strLocalSetupExeFile As String

    Private m_strRemoteVersionInfoFile As String = "https://updates.example/updates/SelveRix/SelveRixVersion.txt"
    Private m_bShowDebugInfos As Boolean = False
    Private m_bRemoteVersionInfoAvailable As Boolean
    Private m_myVersion As System.Version = My.Application.Info.Version
    ''' <summary>
    ''' Only the two WAIT values disable the OK button (see updateGUI); every other value leaves it
    ''' enabled.
    ''' </summary>
    Private downloadStatus As dlStatus = dlStatus.IDLE

    Public Function isRemoteVersionInfoAvailable() As Boolean
        Return m_bRemoteVersionInfoAvailable
    End Function

    Enum dlStatus
        IDLE
        VERSION_INFO_WAIT
        VERSION_INFO_RECEIVED
        VERSION_INFO_FAILED
        SETUP_PACKAGE_WAIT
        SETUP_PACKAGE_RECEIVED
        SETUP_PACKAGE_FAILED
    End Enum

    Public Property ShowDebugInfos As Boolean
        Get
            Return m_bShowDebugInfos
        End Get
        Set(ByVal bShowDebug As Boolean)
            m_bShowDebugInfos = bShowDebug
        End Set
    End Property
    ''' <summary>
    ''' Load writes this value into the current-version label, and initMyAutoUpdater hands it to the
    ''' updater, so set it before the form loads.
    ''' </summary>
    Public Property MyVersion As Version
        Get
            Return m_myVersion
        End Get
        Set(ByVal strVersion As Version)
            m_myVersion = strVersion
        End Set
    End Property


    ''' <summary>
    ''' Copied into the updater by initMyAutoUpdater when the version check starts, so a change
    ''' after the form is shown has no effect on that check.
    ''' </summary>
    Public Property RemoteVersionInfoFile As String
        Get
            Return m_strRemoteVersionInfoFile
        End Get
        Set(ByVal strRemoteVersionInfoFile As String)
            m_strRemoteVersionInfoFile = strRemoteVersionInfoFile
        End Set
    End Property
    Public Function LocalSetupZipFile() As String
        Return m_strLocalSetupZipFile
    End Function
    Public Function LocalSetupExeFile() As String
        Return m_strLocalSetupExeFile
    End Function

    Private Sub FormSoftwareUpdate_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If myAutoUpdater Is checking the server for the latest version info then it must be canceled
        myAutoUpdater.Cancel()
    End Sub

    Private Sub FormSoftwareUpdate_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = CApp.getAppName() & " Software Updater"

        setCaptions()

        With ButtonInstall
        .Image = image_programupdate_48
        .ImageAlign = System.Drawing.ContentAlignment.TopLeft
        End With

        With LabelCurrentVersion
            .ForeColor = Color.White
            .Text = getCaption_p1("21.905", m_myVersion.ToString())
        End With

        ' add mouse handlers to all labels to translate
        If translationToolActive Then
            addTranslationMouseHandlers(Me)
        End If

        CenterToScreen()
        Call window_fade_in(Handle, 200)
    End Sub

    Private Sub setMyTags()
        ' registerCaptions reads this form Tag, so it must be set before captions are registered.
        Tag = FormID.FID_SOFTWARE_UPDATE

        GroupBoxUpdates.Tag = 10
        ButtonOk.Tag = 100
        ButtonInstall.Tag = 101
    End Sub


    Public Sub registerCaptions()
        registerCaptions_form(Me, Me.ToolTip1, CStr(Me.Tag))
    End Sub

    Public Sub setCaptions()
        Call setCaptions_form(Me, ToolTip1)

        Me.ToolTip1.ShowAlways = translationToolActive

        Me.Text = getCaption("21.0")
    End Sub

    Private Sub initMyAutoUpdater()
        myAutoUpdater = New CAutoUpdate()

        With myAutoUpdater
            ' Extraction target for the package; unzipSetupPackage reads it back from the updater.
            .LocalAutoSetupPath = CStr(CPath.combinePaths("Priretra", "Selverix", "{~setup}"))
            .RemoteVersionInfoFile = RemoteVersionInfoFile
            .MyVersion = m_myVersion
        End With
    End Sub
    Private Sub start_downloadVersionInfo()
        ' Resets the result from any earlier check so the accessor reports False while this one
        ' runs.
        m_bRemoteVersionInfoAvailable = False
        LabelLatestVersion.Visible = False
        LabelVersionCheckResult.Visible = False

        ButtonInstall.Visible = False

        showProgressBar(True)
        setDownloadStatus(dlStatus.VERSION_INFO_WAIT)

        ' ##################################################################
        initMyAutoUpdater()
        ' ##################################################################
        showInfo(getCaption("21.900"))
        showDebugInfo("searching for version infos in", myAutoUpdater.RemoteVersionInfoFile)
        ' ##################################################################
        If myAutoUpdater.DownloadRemoteVersionInfoAsync() Is Nothing Then
            ' OK
        Else
            setDownloadStatus(dlStatus.VERSION_INFO_FAILED)
            showException()
        End If
        ' ##################################################################
    End Sub
    Private Sub handle_versionInfoReceived(ByVal bFailed As Boolean)
        ' A failure the updater recorded on its own counts as failure even when the event args
        ' report neither cancellation nor error.
        If myAutoUpdater.Exception() IsNot Nothing Then
            bFailed = True
        End If

        Call showProgressBar(False)
        ButtonInstall.Visible = False

        If Not bFailed Then
            m_bRemoteVersionInfoAvailable = myAutoUpdater.isRemoteVersionInfoAvailable()
            With LabelLatestVersion
                .Text = getCaption_p1("21.906", myAutoUpdater.RemoteVersionInfo().ToString())
                .Visible = True
            End With

            showInfo(myAutoUpdater.InfoText())

            ' Select Case on a constant True picks the first Case whose expression is True, so a
            ' newer version takes priority over up-to-date; if neither holds, the generic result
            ' text is shown without an image.
            Const newVersionAvailable As Boolean = True

            Select Case newVersionAvailable
                Case myAutoUpdater.isNewVersionAvailable()
                    showVersionCheckResult(getCaption("21.902"), image_iconUpdateNew32)
                    ButtonInstall.Visible = True
                    ButtonInstall.Enabled = True
                Case myAutoUpdater.isMyVersionUpToDate()
                    showVersionCheckResult(getCaption("21.904"), image_iconUpdateOk32)
                Case Else
                    showVersionCheckResult(getCaption("21.903"))
            End Select

            setDownloadStatus(dlStatus.VERSION_INFO_RECEIVED)
        Else
            showException()
            LabelLatestVersion.Visible = False

            showVersionCheckResult(getCaption("21.903"), image_iconUpdateError32)

            setDownloadStatus(dlStatus.VERSION_INFO_FAILED)
        End If
    End Sub
    Private Sub start_downloadSetupPackage()
        ButtonInstall.Enabled = False

        LabelVersionCheckResult.Visible = False

        showProgressBar(True)
        setDownloadStatus(dlStatus.SETUP_PACKAGE_WAIT)

        showInfo(getCaption("21.901"))
        showDebugInfo("from url", myAutoUpdater.RemoteSetupZipFile())

        ' Forces the disabled button and the new info text to paint before the download begins.
        Refresh()
        myAutoUpdater.DownloadSetupZipAsync()
    End Sub
    Private Sub handle_setupPackageReceived(ByVal bFailed As Boolean)
        showProgressBar(False)

        ' On failure the form stays open with OK enabled, because FAILED is not a wait state.
        If Not bFailed Then
            setDownloadStatus(dlStatus.SETUP_PACKAGE_RECEIVED)
        Else
            showException()
            setDownloadStatus(dlStatus.SETUP_PACKAGE_FAILED)
            Return
        End If

        Dim rc As Int32

        ' ###############################################################
        rc = verifyPackage()
        ' Each check returns 0 on success; any nonzero code leaves the form open, and the step has
        ' already shown its own error.
        If rc <> 0 Then
            Return
        End If
        If True Then
            rc = unzipSetupPackage()
            If rc <> 0 Then
                Return
            End If
        End If
        ' ###############################################################
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Function verifyPackage() As Int32
        showInfo(getCaption("21.910"))

        ' A package rejected by vCS against the updater's PackageID is deleted, so a rejected zip
        ' is not left on disk.
        If Not vCS(myAutoUpdater.LocalSetupZipFile, myAutoUpdater.PackageID) Then
            deleteDownloadPackage()
            showDebugInfo("PackageID=", myAutoUpdater.PackageID)
            ' Clear is False, so the error is appended after the debug line above instead of
            ' replacing it.
            showError("PackageID invalid", False)
            Return 1
        End If

        Return 0
    End Function

    Private Sub deleteDownloadPackage()
        Try
            File.Delete(myAutoUpdater.LocalSetupZipFile)
        Catch ex As Exception
            MsgBoxException(ex)
        End Try
    End Sub

    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Const CS_DROPSHADOW As Integer = &H20000
            Dim p As CreateParams = MyBase.CreateParams
            ' Adds the drop-shadow bit to the window class style, so the form is created with a
            ' system shadow.
            p.ClassStyle = p.ClassStyle + CS_DROPSHADOW
            Return p

        End Get
    End Property


    Private Sub myAutoUpdater_DownloadSetupPackageCompleted(ByVal e As AsyncCompletedEventArgs) Handles myAutoUpdater.DownloadSetupPackageCompleted
        Dim bFailed As Boolean

        bFailed = e.Cancelled OrElse e.Error IsNot Nothing
        handle_setupPackageReceived(bFailed)
    End Sub
    Private Sub myAutoUpdater_DownloadVersionInfoCompleted(ByVal e As System.Net.DownloadStringCompletedEventArgs) Handles myAutoUpdater.DownloadVersionInfoCompleted
        Dim bFailed As Boolean

        bFailed = e.Cancelled OrElse e.Error IsNot Nothing

        handle_versionInfoReceived(bFailed)
    End Sub

    Private Sub myAutoUpdater_ProgressChanged(ByVal e As DownloadProgressChangedEventArgs) Handles myAutoUpdater.ProgressChanged
        Dim strMsg As String

        ' UserState carries the download type the updater passed. The setup package is shown in KB
        ' rounded to whole numbers, e.g. 1536000 of 3072000 bytes gives "1500 / 3000 KB", while
        ' version-info progress shows raw byte counts.
        If e.UserState = CAutoUpdate.downloadType.SETUPPACKAGE Then
            strMsg = If(e.TotalBytesToReceive > 0, _
                String.Format("{0:0} / {1:0} KB", e.BytesReceived / 1024.0, e.TotalBytesToReceive / 1024.0), _
                String.Format("{0:0} KB", e.BytesReceived / 1024.0))
        Else
            strMsg = String.Format("{0} / {1}", e.BytesReceived, _
                                   e.TotalBytesToReceive)
        End If

        LabelProgress.Text = strMsg

        With ProgressBar1
            ' A zero or negative total means the size is unknown, so the bar stays in marquee mode
            ' rather than getting a zero maximum.
            If e.TotalBytesToReceive > 0 Then
                .Style = ProgressBarStyle.Continuous
                .Maximum = e.TotalBytesToReceive
                .Value = e.BytesReceived
            Else
                .Style = ProgressBarStyle.Marquee
            End If
        End With
    End Sub
    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Me.Close()
    End Sub
    Private Sub setDownloadStatus(ByVal dls As dlStatus)
        downloadStatus = dls
        updateGUI()
    End Sub
    Private Sub showProgressBar(Optional ByVal visible As Boolean = True)
        If visible Then
            With ProgressBar1
                ' Resets the bar to marquee mode at 0/100 so a previous download's continuous
                ' range does not show at the start of the next; ProgressChanged switches it to
                ' continuous once the total is known.
                .Style = ProgressBarStyle.Marquee
                .Maximum = 100
                .Value = 0
            End With
        End If
        ProgressBar1.Visible = visible
        LabelProgress.Visible = visible
    End Sub
    Private Sub updateGUI()
        Select Case downloadStatus
            Case dlStatus.VERSION_INFO_WAIT, dlStatus.SETUP_PACKAGE_WAIT
                ButtonOk.Enabled = False
            Case Else
                ButtonOk.Enabled = True
        End Select
        ButtonOk.Refresh()

        With LabelProgress
            ' Clears the progress text on every status change so stale byte counts do not stay
            ' after a download ends.
            .Text = String.Empty
            .Refresh()
        End With
    End Sub
    Private Sub FormSoftwareUpdate_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Paints the form fully before the version check starts and updates the controls.
        Refresh()
        start_downloadVersionInfo()
    End Sub
    Private Sub ButtonInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInstall.Click
        start_downloadSetupPackage()
    End Sub
    Private Function unzipSetupPackage() As Int32
        showInfo(getCaption("21.907"))
        showDebugInfo("from archive", myAutoUpdater.LocalSetupZipFile)

        ' ###########################################################
        If Not File.Exists(myAutoUpdater.LocalSetupZipFile) Then
            showError("package not found:" & ControlChars.NewLine & myAutoUpdater.LocalSetupZipFile, True)
            Return 1
        End If

        ' Unzip returning anything but Nothing is treated as an extraction failure.
        If Unzip(myAutoUpdater.LocalSetupZipFile, myAutoUpdater.LocalAutoSetupPath) IsNot Nothing Then
            showError("failed to extract setup files:" & _
                      ControlChars.NewLine & myAutoUpdater.LocalSetupZipFile, True)
            Return 1
        End If
        ' ########################################
        showInfo(getCaption("21.908"))
        showDebugInfo("installer=", myAutoUpdater.LocalSetupExeFile)
        ' The installer is checked only after extraction, since it comes out of the archive; the
        ' paths are stored only once it exists.
        If Not File.Exists(myAutoUpdater.LocalSetupExeFile) Then
            showError(getCaption("21.909"), False)
            Return 1
        Else
            m_strLocalSetupExeFile = myAutoUpdater.LocalSetupExeFile
            m_strLocalSetupZipFile = myAutoUpdater.LocalSetupZipFile
        End If
        Return 0
    End Function

    Private Sub PanelHeader_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelHeader.Paint
        Dim colEnd As Color = Color.FromArgb(50, 68, 150)
        Dim rc As New Rectangle(0, 0, PanelHeader.Width, PanelHeader.Height)

        ' Horizontal gradient from the panel's own BackColor on the left to a fixed dark blue on
        ' the right, covering the whole panel.
        Using br As New LinearGradientBrush(rc, PanelHeader.BackColor, colEnd, LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(br, rc)
        End Using
    End Sub

    ''' <summary>
    ''' Clear is True by default, so each normal info message replaces the box; debug and error
    ''' output pass False to append.
    ''' </summary>
    Private Sub showInfo(ByVal s As String, Optional ByVal Clear As Boolean = True)
        With RichTextBoxInfo
            If Clear Then
                .Text = ""
            End If
            If Not String.IsNullOrEmpty(s) Then
                ' Inserting through SelectedText places the line at the current caret, which after
                ' a clear is the start of the empty box.
                .SelectedText = s + ControlChars.NewLine
            End If
            .Refresh()
        End With
    End Sub
    ''' <summary>
    ''' Both overloads are no-ops unless ShowDebugInfos is True, and they always append rather than
    ''' clear.
    ''' </summary>
    Private Sub showDebugInfo(ByVal s As String)
        If m_bShowDebugInfos Then
            showInfo(s, False)
        End If
    End Sub
    Private Sub showDebugInfo(ByVal s1 As String, ByVal s2 As String)
        If m_bShowDebugInfos Then
            showInfo(s1 & ControlChars.NewLine & s2, False)
        End If
    End Sub
    Private Sub showError(ByVal s As String, Optional ByVal Clear As Boolean = True)
        ' Plays an alert, writes the message in red without a trailing newline, and mirrors it on
        ' a clickable banner that hides itself when clicked.
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)

        If Clear Then
            showInfo("", True)
        End If

        With RichTextBoxInfo
            .SelectionColor = Color.Red
            .SelectedText = s
        End With

        ButtonErrorMessage.Text = s
        setErrorMessageVisible(True)
    End Sub
    Private Sub showException()
        ' Relies on the updater having stored an exception; the callers reach it only after a
        ' failed start, a failed completion or a recorded exception.
        showError(myAutoUpdater.Exception.Message, False)
    End Sub

    Private Sub setErrorMessageVisible(ByVal visible As Boolean)
        If Not visible Then
            LabelErrorMessageShadow.Visible = False
            ButtonErrorMessage.Visible = False
        Else
            ' The shadow label takes the button's size, is offset 5 pixels right and down, and is
            ' brought to front first so the button ends up above it.
            With LabelErrorMessageShadow
                .Size = ButtonErrorMessage.Size
                .Left = ButtonErrorMessage.Left + 5
                .Top = ButtonErrorMessage.Top + 5
                .Visible = True
                .BringToFront()
            End With

            With ButtonErrorMessage
                .Visible = True
                .BringToFront()
            End With
        End If
    End Sub
    Private Sub ButtonErrorMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonErrorMessage.Click
        setErrorMessageVisible(False)
    End Sub

    Private Sub showVersionCheckResult(ByVal text As String)
        With LabelVersionCheckResult
            .Text = text
            .Visible = True
        End With
    End Sub
    ''' <summary>
    ''' The one-argument overload leaves the label's image unchanged, so pass an image here when it
    ''' must change.
    ''' </summary>
    Private Sub showVersionCheckResult(ByVal text As String, ByVal image As Image)
        showVersionCheckResult(text)
        LabelVersionCheckResult.Image = image
    End Sub

    Public Sub New()
        InitializeComponent()

        ' Tags are assigned after InitializeComponent because the controls must exist first.
        setMyTags()
    End Sub
    Private Sub RichTextBoxInfo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RichTextBoxInfo.KeyPress

        Select Case e.KeyChar

            ' Plus and minus in the info box scale its font by factors of 1.1 and 0.9.
            Case "+"c
                changeFontSize(RichTextBoxInfo, 1.1F)

            Case "-"c
                changeFontSize(RichTextBoxInfo, 0.9F)

        End Select

    End Sub
End Class
