''' <summary>
''' Main MDI window of the application: at load it shows a splash screen, builds the side menu,
''' opens a fixed set of borderless, maximized child pages, fills the caption tables and registers
''' for USB device-change messages. Navigation goes through the shared broadcaster: a side-menu
''' click sends CMD_COMMAND, this form turns it into CMD_ACTIVATE, and a MSG_FORM_ACTIVATED reply
''' selects the matching checkbox and hides the side menu on the start page. Device transfers are
''' bracketed by TX_begin/RX_begin and TX_end/RX_end, which disable the GUI, show progress and pause
''' the GUI timer through bBusy. A background program update check runs once, and a requested update
''' closes the form so that FormClosing can launch the updater unless unsaved data cancels the
''' close. Dropped language and task project files are copied into the program's folders.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Receives WM_DEVICECHANGE messages that WndProc forwards to it after Form1_Load registers the
    ''' window handle, and raises the attached and removed events handled at the end of the class.
    ''' </summary>
    Private WithEvents USBPort As New USBClassLibrary.USBClass

#Region "right click user prevention"

#End Region


#Region "constants, globals, class and form variables"

    ''' <summary>
    ''' Top, bottom and side margins are applied as Padding to every child page in loadMdiChild.
    ''' </summary>
    Private Const MARGIN_TOP As Integer = 5
    Private Const MARGIN_BOTTOM As Integer = 10
    Private Const MARGIN_X As Integer = 10

    ''' <summary>
    ''' Initialized from myBroadCaster when the form is constructed; WithEvents routes incoming
    ''' broadcasts to broadcaster_BroadcastReceived, while most sends in this form go through
    ''' myBroadCaster directly.
    ''' </summary>
    Private WithEvents broadcaster As CBroadCaster = myBroadCaster
    ''' <summary>
    ''' Declared WithEvents so that closing the splash screen can restore opacity and start the
    ''' update check.
    ''' </summary>
    Private WithEvents splashScreen As FormSplashScreen

    Private lngTable As New todoLanguage
    Private WithEvents sideMenu As CButtonMenu

    Public todoNurTestDontHideProgress As Boolean

    ''' <summary>
    ''' Holds the MenuID last reported by MSG_FORM_ACTIVATED; it is sent along with the enable and
    ''' disable broadcasts and chooses the F10 menu.
    ''' </summary>
    Private activeMenuId As Integer
    ''' <summary>
    ''' Set by enableMe(False) and cleared by enableMe(True); while it is True the GUI timer skips
    ''' its update broadcast.
    ''' </summary>
    Private bBusy As Boolean    ' gui should not updated

    ''' <summary>
    ''' Created anew for each background version check and set to Nothing again in the completion
    ''' handler.
    ''' </summary>
    Private WithEvents mySoftwareUpdateChecker As CAutoUpdate

    ''' <summary>
    ''' Chooses when the single background update check starts; both trigger points compare against
    ''' this value, and the check sets DONE first, so it runs at most once. With the initial value
    ''' the check starts when the splash screen closes, and the Form1_Shown branch does nothing.
    ''' </summary>
    Private status_checkForProgramUpdates As checkForUpdatesConstants = checkForUpdatesConstants.ON_SPLASHSCREEN_CLOSED
    Private Enum checkForUpdatesConstants
        [DONE]
        [ON_FORM1_SHOWN]
        [ON_SPLASHSCREEN_CLOSED]
    End Enum

#End Region


#Region "Form Code (loading, items)"

    ''' <summary>
    ''' Turns a form into a full-size page of the MDI client: MdiParent is set before Show, and the
    ''' frame, buttons and title are removed so that only the page content is visible.
    ''' </summary>
    Private Sub loadMdiChild(ByVal mdiChildForm As Form)

        mdiChildForm.MdiParent = Me

        mdiChildForm.ControlBox = False
        mdiChildForm.MaximizeBox = False
        mdiChildForm.MinimizeBox = False
        mdiChildForm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        mdiChildForm.Text = ""

        mdiChildForm.Padding = New Padding(MARGIN_X, MARGIN_TOP, MARGIN_X, MARGIN_BOTTOM)

        mdiChildForm.WindowState = FormWindowState.Maximized

        mdiChildForm.Show()

    End Sub

    ''' <summary>
    ''' Each page is constructed with its own MenuID, which is the id used by CMD_ACTIVATE and
    ''' MSG_FORM_ACTIVATED broadcasts. The inner MDI border is removed only after all children
    ''' exist; the start page is activated later, in Form1_Shown.
    ''' </summary>
    Private Sub loadMdiChilds()

        myFormAlertList = New FormAlertList(MenuID.MID_GOTO_ALERTLIST)
        loadMdiChild(myFormAlertList)

        myFormAppSettings = New FormAppSettings(MenuID.MID_GOTO_APPSETTINGS)
        loadMdiChild(myFormAppSettings)

        myFormLinkList = New FormLinkList(MenuID.MID_GOTO_LINKLIST)
        loadMdiChild(myFormLinkList)

        myFormMemory = New FormMemory(MenuID.MID_GOTO_MEMORY)
        loadMdiChild(myFormMemory)

        myFormReaderSettings = New FormReaderSettings(MenuID.MID_GOTO_READERSETTINGS)
        loadMdiChild(myFormReaderSettings)

        myFormStartPage = New FormStartPage(MenuID.MID_GOTO_STARTPAGE)
        loadMdiChild(myFormStartPage)

        myFormConnection = New FormConnection(MenuID.MID_GOTO_CONNECTION)
        loadMdiChild(myFormConnection)

        myFormTaskdefs = New FormTaskDefs(MenuID.MID_GOTO_TASKS)
        loadMdiChild(myFormTaskdefs)

        removeInnerMdiBorder(Me)

    End Sub

    ''' <summary>
    ''' Reads FeatureTasksEnabled, so it must run after checkTaskProjects. When tasks are enabled
    ''' the Tasks checkbox is shown and TaskData is hidden regardless of its own flag; otherwise
    ''' Tasks is hidden, so the two are never visible together.
    ''' </summary>
    Private Sub initSideMenu()

        sideMenu = New CButtonMenu(FlowLayoutPanelSideMenu)

        CheckBoxAlertList.Image = image_alertlist_48

        CheckBoxAppSettings.Image = image_programSettings_48

        CheckBoxConnection.Image = image_connection_48

        CheckBoxLinklist.Image = image_linklist_48

        CheckBoxMemory.Image = image_memory_48

        CheckBoxReaderSettings.Image = image_readerSettings_48

        With CheckBoxTaskData
            .Image = image_taskdata_48
            .Visible = myAppSettings.todo_enableFeatureTaskData
        End With

        With CheckBoxTasks
            .Image = image_taskdata_48
            .Visible = myAppSettings.FeatureTasksEnabled
        End With

        If myAppSettings.FeatureTasksEnabled Then
            CheckBoxTaskData.Visible = False
        End If

    End Sub
#End Region


#Region "closing app (already unsaved data)"

    ''' <summary>
    ''' Checks the alert list, the link list and the task project in that order and returns True at
    ''' the first one that needs saving. When none does, control reaches End Function and the VB
    ''' default of False is returned.
    ''' </summary>
    Private Function _cannotExitBecauseOfUnsavedData() As Boolean
        ' ------------------------------------------------------------------
        ' can't quit app because there is unsaved data
        ' ------------------------------------------------------------------

        If myAlertList.needsToBeSaved() Then
            Return True
        End If

        If myLinkList.needsToBeSaved() Then
            Return True
        End If

        If myTaskProject.needsToBeSaved() Then
            Return True
        End If

    End Function

    ''' <summary>
    ''' Remote control is closed, window geometry is stored and the settings are saved before the
    ''' unsaved-data check, so all of this also happens when the close is then cancelled.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ------------------------------------------------------------------
        ' saving settings and probably closing app
        ' ------------------------------------------------------------------

        modRemoteControl.remote_control_close()

        ' Must come before mySettings.Save so that the geometry written into the settings is
        ' persisted.
        SaveWindow()

        ' save and close settings
        mySettings.Save()

        ' check for unsaved data
        e.Cancel = _cannotExitBecauseOfUnsavedData()

        ' A cancelled close drops any pending update request, so a later normal close does not
        ' launch the updater.
        If e.Cancel Then
            CSoftwareUpdate.clearProgramUpdateRequest()
            Exit Sub
        End If

        ' start external app
        If CSoftwareUpdate.isProgramUpdateRequested Then
            Try
                ' The updater is started only when the close goes ahead; if starting it fails, an
                ' error box is shown and the application still exits.
                Diagnostics.Process.Start(CSoftwareUpdate.programUpdater)
            Catch ex As Exception
                CGuiHelper.MsgBoxError(ex.Message, 0)
            End Try
        End If

    End Sub
#End Region


#Region "form loading and localization"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Called first, before the update and firmware downloads started later in this method.
        enableTLS12()

        Me.Tag = FormID.FID_FORM1

        ' The splash screen is owned by this form, and DoEvents lets it paint before the long
        ' initialisation below.
        splashScreen = New FormSplashScreen()
        splashScreen.Show(Me)
        ' ta da
        Application.DoEvents()

        ' Title plus version; a major version outside 1 to 8, for example 0, adds the spaced test
        ' marker.
        Me.Text = String.Format("{0} {1}", My.Application.Info.Title, CApp.getAppVersion())
        If My.Application.Info.Version.Major < 1 OrElse _
           My.Application.Info.Version.Major > 8 Then
            Me.Text = Me.Text & "  T  E  S  T  V  E  R  S  I  O  N"
        End If

        StatusButtonUpdateAvailable.ToolTipText = "An SelveRix software update is available"

        MenuItemDownloadUpdate.Text = "Download new SelveRix version..."

        ' Must precede initSideMenu, which reads the task feature flag this call may switch on.
        checkTaskProjects()

        initSideMenu()

        ' The form's image lists are published to shared variables for use elsewhere.
        myImageList16 = Me.ImageList16
        myImageList48 = Me.ImageList48
        myImageList128 = Me.ImageList128

        Me.Label_iconHome.Image = modResources.image_iconHome_24

        scanComPorts()

        ' Alert and link lists are created before the child pages are constructed.
        initData()

        ' myForm1 is set before the child pages are created and before captions are registered.
        myForm1 = Me

        loadMdiChilds()

        ' Runs after all pages exist and before the status bar wrapper is created.
        initStringsAndCaptions()

        myStatusBar = New CStatusBar(Me.StatusStrip1, Me.LabelVersionToolTip)
        myStatusBar.Clear()

        Me.StatusButtonExportFile.Image = modResources.image_menuItemExport_16
        Me.MenuItemExportFileOpen.Image = modResources.image_menuItemFile_16
        Me.MenuItemExportFileOpenInExplorer.Image = modResources.image_menuItemLoad_16

        Me.StatusButtonUpdateAvailable.Image = modResources.image_iconBell_16

        startTimers()

        ' When the splash screen exists, its dots animation starts and its timer is enabled with a
        ' 1500 ms interval; splashScreen_FormClosed reacts when it closes. Without a splash screen
        ' the opacity is set directly.
        If Not splashScreen Is Nothing Then
            splashScreen.UcAnimatedDots1.Visible = True
            splashScreen.UcAnimatedDots1.Animate = True
            splashScreen.Timer1.Interval = 1500
            splashScreen.Timer1.Enabled = True
        Else
            Me.Opacity = 100
        End If

        ' show translationTool if active
        If translationToolActive Then
            modMouseMove.addTranslationMouseHandlers(Me)
            With FormTranslationTool
                .StartPosition = FormStartPosition.Manual
                ' The translation tool is placed in the bottom right corner of the working area,
                ' for example a 400x300 tool on a 1920x1040 area ends up at Left 1520, Top 740.
                .Top = My.Computer.Screen.WorkingArea.Height - .Height
                .Left = My.Computer.Screen.WorkingArea.Width - .Width
                .Show(Me)
            End With
        End If

        ' The project is auto-loaded before the start page buttons are refreshed, so the buttons
        ' reflect the loaded project.
        myFormTaskdefs.autoLoadProject()
        myFormStartPage.updateStartButtons()

        ' register for usb device change notifications
        USBPort.RegisterForDeviceChange(True, Me.Handle)

        TaskbarProgress.init(Me.Handle)

        searchForFwUpdatesInBackground()

    End Sub

    ''' <summary>
    ''' Can only switch the task feature on, never off. It is switched on when a recent task
    ''' definitions file name is stored or when the task definitions folder holds at least one *.apr
    ''' file; only that extension is counted here.
    ''' </summary>
    Private Sub checkTaskProjects()
        ' ------------------------------------------------------------------
        ' take a look for task project files and 
        ' if not already set and files found set property
        ' ------------------------------------------------------------------

        If myAppSettings.FeatureTasksEnabled Then
            Exit Sub
        End If

        If Not mySettings.RecentTaskDefinitionsFileName = "" Then
            myAppSettings.FeatureTasksEnabled = True
            Exit Sub
        End If

        Dim dirInfo As New System.IO.DirectoryInfo(myPath.Path_taskDefinitions)
        If dirInfo.GetFiles("*.apr").Length > 0 Then
            myAppSettings.FeatureTasksEnabled = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Assigns numeric tags, grouped in tens by area: 1x data band items, 2x settings band items,
    ''' 3x export file items, 4x update items. Called from the constructor so the tags exist before
    ''' Load and caption registration; Me.Tag is passed as the form id to the caption routines.
    ''' </summary>
    Private Sub setMyTags()

        Me.Tag = FormID.FID_FORM1
        ButtonMenuHeaderData.Tag = 10
        CheckBoxMemory.Tag = 11
        CheckBoxLinklist.Tag = 12
        CheckBoxAlertList.Tag = 13
        CheckBoxTasks.Tag = 15
        ButtonMenuHeaderSettings.Tag = 20
        CheckBoxConnection.Tag = 21
        CheckBoxReaderSettings.Tag = 22
        CheckBoxAppSettings.Tag = 23

        StatusButtonExportFile.Tag = 30
        MenuItemExportFileOpen.Tag = 31
        MenuItemExportFileOpenInExplorer.Tag = 32

        StatusButtonUpdateAvailable.Tag = 40
        MenuItemDownloadUpdate.Tag = 41


    End Sub

    ''' <summary>
    ''' The caption table is built from scratch, then a copy is kept as the English baseline before
    ''' the language file overrides entries. string_table_initialized is set before the captions are
    ''' updated from the language file.
    ''' </summary>
    Private Sub initStringsAndCaptions()

        captionTable = New SortedDictionary(Of String, String)

        ' english strings and captions
        ' ----------------------------

        registerStrings()

        myReaderSettings.init()

        registerAllCaptions()

        ' create english table
        captionTable_english = New SortedDictionary(Of String, String)(captionTable)

        ' try to load language file
        log_errors_selected_lng_file()

        string_table_initialized = True

        ' update captions from language file
        update_all_captions_from_current_lngFile()

    End Sub

    Private Sub startTimers()

        ' The connection page timer and the GUI refresh timer are started last in Load, after all
        ' pages exist.
        myFormConnection.StartTimer()

        TimerGUI.Enabled = True
    End Sub

#End Region


#Region "update GUI"

    ''' <summary>
    ''' Pages refresh themselves on the CMD_UPDATE_GUI broadcast; the GUI timer calls this on every
    ''' tick unless the form is busy.
    ''' </summary>
    Public Sub updateGUI()

        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.CMD_UPDATE_GUI)

    End Sub

    Private Sub TimerGUI_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerGUI.Tick

        ' No refresh broadcast while a transfer has the GUI disabled.
        If bBusy Then Exit Sub

        updateGUI()

    End Sub

#End Region


#Region "form activation, enabling and disabling form during tx/rx"

    ''' <summary>
    ''' Fresh alert and link list objects; called once from Form1_Load.
    ''' </summary>
    Private Sub initData()

        myAlertList = New CAlertList
        myLinkList = New CLinkList

    End Sub

    ''' <summary>
    ''' Disables or enables the side menu, the control box and the status bar buttons, so the window
    ''' cannot be closed through its control box during a command. The broadcast carries
    ''' activeMenuId so the pages can see which page is active.
    ''' </summary>
    Public Sub enableMe(ByVal enable As Boolean)
        'enable/disable form during cmd execution

        Me.ControlBox = enable

        Me.GroupBoxSideMenu.Enabled = enable

        Dim bId As CBroadCaster.BroadcastMessageId = CBroadCaster.BroadcastMessageId.CMD_ENABLE_GUI
        If Not enable Then bId = CBroadCaster.BroadcastMessageId.CMD_DISABLE_GUI

        broadcaster.sendBroadCast(bId, activeMenuId)

        bBusy = Not enable

        StatusButtonExportFile.Enabled = enable

        StatusButtonUpdateAvailable.Enabled = enable

    End Sub

    ''' <summary>
    ''' An empty text leaves the current status text unchanged, so a caller can start an operation
    ''' without overwriting the status line.
    ''' </summary>
    Public Sub txRx_show_start(ByVal statusText As String)

        ' if statusText.length > 0 then set status text in statusstrip
        ' if text length <= 0 then only set progressbar (next setting of
        ' correct text and end of operation.
        If statusText.Length > 0 Then
            myStatusBar.setText_Status(statusText)
        End If

    End Sub

    ''' <summary>
    ''' The SID overloads here and below resolve the id to text with _SID and delegate to the string
    ''' version.
    ''' </summary>
    Friend Sub txRx_show_start(ByVal stringId As SID)
        txRx_show_start(_SID(stringId))
    End Sub

    ''' <summary>
    ''' Disables the GUI, sets the status text and the upload flag, and opens the progress window
    ''' only for expectedCount &gt;= 0; for example TX_begin("text") passes 1 and shows progress, a
    ''' negative count shows none. The wait cursor is set last.
    ''' </summary>
    Private Sub txRx_begin(ByVal statusText As String, ByVal expectedCount As Integer, ByVal isUpload As Boolean)

        enableMe(False)

        txRx_show_start(statusText)

        myProgress.UploadRunning = isUpload

        ' init progress
        If expectedCount >= 0 Then
            myProgress.Show(expectedCount, True)
            myProgress.Text = statusText

            TaskbarProgress.SetStateMarquee()
        End If

        Me.Cursor = Cursors.WaitCursor
    End Sub

    Private Sub txRx_begin(ByVal stringId As SID, ByVal expectedCount As Integer, ByVal isUpload As Boolean)
        txRx_begin(_SID(stringId), expectedCount, isUpload)
    End Sub

    ''' <summary>
    ''' TX variants mark the operation as an upload, the RX variants as a download; both share
    ''' txRx_begin.
    ''' </summary>
    Friend Sub TX_begin(ByVal statusText As String, ByVal expectedCount As Integer)
        txRx_begin(statusText, expectedCount, True)
    End Sub

    Friend Sub TX_begin(ByVal stringId As SID, ByVal expectedCount As Integer)
        TX_begin(_SID(stringId), expectedCount)
    End Sub

    ''' <summary>
    ''' Without a count the progress window is opened for one expected item.
    ''' </summary>
    Public Sub TX_begin(ByVal statusText As String)
        TX_begin(statusText, 1)
    End Sub

    Friend Sub TX_begin(ByVal stringId As SID)
        TX_begin(_SID(stringId))
    End Sub

    Public Sub RX_begin(ByVal statusText As String, ByVal expectedCount As Integer)
        txRx_begin(statusText, expectedCount, False)
    End Sub

    Friend Sub RX_begin(ByVal stringId As SID, ByVal expectedCount As Integer)
        RX_begin(_SID(stringId), expectedCount)
    End Sub

    Public Sub RX_begin(ByVal statusText As String)
        RX_begin(statusText, 1)
    End Sub

    Friend Sub RX_begin(ByVal stringId As SID)
        RX_begin(_SID(stringId))
    End Sub

    Private Sub txRx_end(Optional ByVal updateControls As Boolean = False)

        If todoNurTestDontHideProgress Then Exit Sub

        Me.Cursor = Cursors.Default

        myProgress.Close()

        enableMe(True)
        If updateControls Then
            updateGUI()
            myFormConnection.show_connection_status()
        End If

    End Sub

    ''' <summary>
    ''' TX_end and RX_end behave identically.
    ''' </summary>
    Public Sub TX_end(Optional ByVal updateControls As Boolean = False)
        txRx_end(updateControls)
    End Sub

    Public Sub RX_end(Optional ByVal updateControls As Boolean = False)
        txRx_end(updateControls)
    End Sub


#End Region


#Region "GUI vents, key, location changed, ..."

    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

        ' Keeps the serial monitor docked to the main window as it moves.
        mySerialMonitor.Dock()

    End Sub

#End Region


#Region "menu, sidemenu, statusbar events"

    Private Sub ButtonMenuHeaderData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenuHeaderData.Click
        ' Header buttons open or close their band in the side menu.
        Me.sideMenu.clickBand(ButtonMenuHeaderData)
    End Sub

    Private Sub ButtonMenuHeaderSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenuHeaderSettings.Click
        Me.sideMenu.clickBand(ButtonMenuHeaderSettings)
    End Sub

#End Region


#Region "init menu, actions"



#End Region


#Region "notaus"

    Private Sub splashScreen_FormClosed(sender As Object, e As FormClosedEventArgs) Handles splashScreen.FormClosed
        ' Restores full opacity, then starts the background update check if it is configured for
        ' this moment.
        Me.Opacity = 100

        If status_checkForProgramUpdates = checkForUpdatesConstants.ON_SPLASHSCREEN_CLOSED Then
            searchForUpdatesInBackground()
        End If
    End Sub

    Private Function portNochDa() As Boolean

    End Function

    ''' <summary>
    ''' Runs on every USB removal without checking which device left. It acts only when auto-disable
    ''' is set, a connection is open and the connection type is a COM port; it disconnects and then
    ''' broadcasts MSG_CONNECTION_LOST.
    ''' </summary>
    Private Sub NotAus()
        ' ------------------------------------------------------------------
        ' if we lost the port, we need to shut down everything,
        ' kill remotecontrol, hide goto menu, any subforms open
        ' and possibly locked by a modal dialog, clear status
        ' ------------------------------------------------------------------


        If Not bDisable_serialPort_auto Then Exit Sub

        If Not myConnection.Connected() Then Exit Sub
        If Not MyConnectionSettings.ConnectionType = Selverix.Connection.enumCONNECTIONTYPES.conCOMPORT Then Exit Sub


        ' tell other forms we do not really wanna play with usb/com connections
        traceX("NotAus()")
        myConnection.Disconnect()
        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_CONNECTION_LOST)

    End Sub

#End Region


#Region "USB port message handling, overrides, ..."

    ''' <summary>
    ''' Device-change messages go to the USB class library before the base handling; the handled
    ''' flag it returns is not used, so the base WndProc still runs for them.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' ----------------------------------------------------------------------
        ' usb device events for other usb devices from class lib
        ' get serial port events from .net-classes 
        ' ----------------------------------------------------------------------

        If (m.Msg = USBClassLibrary.USBClass.WM_DEVICECHANGE) Then
            Dim bHandled As Boolean = False
            USBPort.ProcessWindowsMessage(m.Msg, m.WParam, m.LParam, bHandled)
        End If

        MyBase.WndProc(m)

        ' 0x1C is WM_ACTIVATEAPP; a nonzero WParam means the application is being activated, zero
        ' means another application takes focus.
        If (m.Msg = &H1C) Then
            CApp.appActivated = (m.WParam <> IntPtr.Zero)
        End If

    End Sub

#End Region


#Region "test functions"

    ''' <summary>
    ''' Returning True marks Ctrl+Tab and Ctrl+F6, with or without Shift, as handled, so the user
    ''' cannot cycle the MDI pages and pages change only through this form's navigation.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        Select Case keyData

            Case Keys.Control Or Keys.Tab, Keys.Control Or Keys.Shift Or Keys.Tab
                ' swallow mdi child switching keys
                Return True


            Case Keys.Control Or Keys.F6, Keys.Control Or Keys.Shift Or Keys.F6
                ' swallow mdi child switching keys
                Return True

        End Select

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    ''' <summary>
    ''' Writes every image of the list as a PNG to a fixed folder named prefix plus index, for
    ''' example prefix "image16-" and index 3 gives image16-3.png; used by the F9 test key.
    ''' </summary>
    Private Sub saveImageList(ByVal il As ImageList, ByVal name As String)

        Dim i As Integer

        For i = 0 To il.Images.Count - 1
            il.Images.Item(i).Save("d:\!\" & name & i & ".png", System.Drawing.Imaging.ImageFormat.Png)
        Next

    End Sub

#End Region


#Region "key + mauskey events"

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Select Case takes the first matching case, so if ShortCutKeyRemoteControl equals one of
        ' the keys listed before it, the earlier case handles that key.
        Select Case e.KeyCode

            ' F10 opens the page menu at the top right corner, except on the start page.
            Case Keys.F10
                If activeMenuId <> MenuID.MID_GOTO_STARTPAGE Then
                    CXMenu.ShowAtTopRightCorner(activeMenuId, Me)
                End If

                Return

            Case Keys.I
                ' open programs inifile
                ' with notepad or another editor windows decides
                If e.Control AndAlso e.Shift Then
                    Try
                        Diagnostics.Process.Start(mySettings.IniFileName)
                    Catch ex As Exception
                        CGuiHelper.MsgBoxError(ex.Message, 0)
                    End Try

                End If
                Return
            Case Keys.L
                ' open programs logfile
                ' with notepad or another editor windows decides
                If e.Control AndAlso e.Shift Then
                    Try
                        Diagnostics.Process.Start(myLogFile.Filename)
                    Catch ex As Exception
                        CGuiHelper.MsgBoxError(ex.Message, 0)
                    End Try
                End If
                Return
            Case Keys.F12
                ' activate/show test function menu
                If myAppSettings.myTestFunctionsEnabled Then
                    goto_page(MenuID.MID_TESTONLY)
                End If

                Return

            ' Toggles remote control: closes it when running, otherwise opens it for an unknown
            ' reader model.
            Case ShortCutKeyRemoteControl
                If remote_control_running() Then
                    remote_control_close()
                Else
                    remote_control_open_single(ReaderVersion.ReaderModelConstants.unknown)
                End If

            ' Test key: dumps the 16-pixel image list, then opens the tasks page even if the dump
            ' failed.
            Case Keys.F9
                If myAppSettings.myTestFunctionsEnabled Then
                    Try
                        saveImageList(myImageList16, "image16-")
                    Catch ex As Exception
                        CGuiHelper.MsgBoxError(ex.Message, 0)
                    End Try

                    goto_page(MenuID.MID_GOTO_TASKS)
                End If

        End Select

    End Sub

#End Region


#Region "sideMenu and StatusBar EVENTS"

    ''' <summary>
    ''' Hiding only changes visibility; when shown, the selected band is reopened and the group box
    ''' and status strip are reordered in z-order.
    ''' </summary>
    Private Sub showSideMenu(ByVal visible As Boolean)

        Me.GroupBoxSideMenu.Visible = visible

        If visible Then
            sideMenu.openSelected()
            GroupBoxSideMenu.BringToFront()
            StatusStrip1.SendToBack()
        End If

    End Sub

    ''' <summary>
    ''' Only sends the activation command; the side menu is updated when a MSG_FORM_ACTIVATED
    ''' broadcast comes back.
    ''' </summary>
    Private Sub goto_page(ByVal menId As MenuID)

        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.CMD_ACTIVATE, menId)

    End Sub

    Private Sub broadcaster_BroadcastReceived(ByVal messageId As CBroadCaster.BroadcastMessageId, ByVal iParameter As Integer) _
                                                     Handles broadcaster.BroadcastReceived

        ' MSG_FORM_ACTIVATED records the page and selects its checkbox, which is Nothing for the
        ' start page, and shows the side menu on every page except the start page. CMD_COMMAND is
        ' how side-menu clicks reach goto_page.
        Select Case messageId

            Case CBroadCaster.BroadcastMessageId.MSG_FORM_ACTIVATED
                activeMenuId = iParameter
                sideMenu.selectItem(getCheckBoxFromMenuId(iParameter))
                showSideMenu(Not (iParameter = MenuID.MID_GOTO_STARTPAGE))

            Case CBroadCaster.BroadcastMessageId.CMD_COMMAND
                goto_page(iParameter)

            Case CBroadCaster.BroadcastMessageId.MSG_MODAL_WINDOW_CLOSED
                Me.Enabled = True

            Case CBroadCaster.BroadcastMessageId.MSG_PROGRAM_UPDATE_REQUESTED
                handle_programUpdateRequest()

        End Select

    End Sub

    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Every resize asks listeners to auto-size their list view columns.
        broadcaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_AUTOSIZELISTVIEWCOLUMNS_CHANGED)
    End Sub

    ''' <summary>
    ''' Maps a page id to its side-menu checkbox; ids without one, such as the start page or the
    ''' test page, give Nothing.
    ''' </summary>
    Private Function getCheckBoxFromMenuId(ByVal m As MenuID) As CheckBox

        Select Case m

            Case MenuID.MID_GOTO_ALERTLIST
                Return Me.CheckBoxAlertList

            Case MenuID.MID_GOTO_APPSETTINGS
                Return Me.CheckBoxAppSettings

            Case MenuID.MID_GOTO_CONNECTION
                Return Me.CheckBoxConnection

            Case MenuID.MID_GOTO_LINKLIST
                Return Me.CheckBoxLinklist

            Case MenuID.MID_GOTO_MEMORY
                Return Me.CheckBoxMemory

            Case MenuID.MID_GOTO_READERSETTINGS
                Return Me.CheckBoxReaderSettings

            Case MenuID.MID_GOTO_TASKDATA
                Return Me.CheckBoxTaskData

            Case MenuID.MID_GOTO_TASKS
                Return Me.CheckBoxTasks

            Case Else
                Return Nothing
        End Select

    End Function

    ''' <summary>
    ''' Reverse of getCheckBoxFromMenuId; a checkbox that matches none of the cases falls off the
    ''' end and yields the default MenuID value 0.
    ''' </summary>
    Private Function getMenuIdFromCheckBox(ByVal cb As CheckBox) As MenuID

        Select Case True
            Case cb Is CheckBoxAlertList
                Return MenuID.MID_GOTO_ALERTLIST
            Case cb Is CheckBoxAppSettings
                Return MenuID.MID_GOTO_APPSETTINGS
            Case cb Is CheckBoxConnection
                Return MenuID.MID_GOTO_CONNECTION
            Case cb Is CheckBoxLinklist
                Return MenuID.MID_GOTO_LINKLIST
            Case cb Is CheckBoxMemory
                Return MenuID.MID_GOTO_MEMORY
            Case cb Is CheckBoxReaderSettings
                Return MenuID.MID_GOTO_READERSETTINGS
            Case cb Is CheckBoxTaskData
                Return MenuID.MID_GOTO_TASKDATA
            Case cb Is CheckBoxTasks
                Return MenuID.MID_GOTO_TASKS
        End Select

    End Function

    Private Sub sideMenu_ButtonClick(sender As Object, e As EventArgs) Handles sideMenu.ButtonClick
        ' The click is not handled here directly; it goes out as CMD_COMMAND and returns through
        ' broadcaster_BroadcastReceived to goto_page.
        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.CMD_COMMAND, getMenuIdFromCheckBox(sender))
    End Sub

#End Region


#Region "translation"

    Public Sub registerCaptions()
        ' Form and status strip captions are registered under this form's Tag id.
        registerCaptions_form(Me, ToolTip1, Me.Tag)
        registerCaptions_toolStrip(Me.Tag, Me.StatusStrip1)
    End Sub

    Public Sub setCaptions()

        ' Tooltips are shown even for inactive windows only while the translation tool is active.
        Me.ToolTip1.ShowAlways = translationToolActive

        setCaptions_form(Me, Me.ToolTip1)
        setCaptions_toolstrip(Me.StatusStrip1, Me.Tag)

    End Sub

#End Region

    ''' <summary>
    ''' Tags are assigned right after InitializeComponent, before Load and before any caption
    ''' registration.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        setMyTags()

    End Sub

#Region "files, drag and drop"

    ''' <summary>
    ''' The dropped file name must equal the expected settings file name, compared
    ''' case-insensitively, otherwise an error box is shown. The copy uses the shell dialogs, and
    ''' cancelling them does nothing.
    ''' </summary>
    Private Sub handle_file_showInSettings(ByVal fullFileName As String)
        ' ------------------------------------------------------------------
        ' only statistic file allowed
        ' ------------------------------------------------------------------

        If Not StrComp(IO.Path.GetFileName(fullFileName), myPath.get_fileName_showInSettings, CompareMethod.Text) = 0 Then
            CGuiHelper.MsgBoxError_wrong_file_type()
            Exit Sub
        End If

        My.Computer.FileSystem.CopyFile(fullFileName, myPath.get_fullFileName_showInSettings, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)

    End Sub

    ''' <summary>
    ''' Only files with a .lng extension and a valid header are copied, any other entries are
    ''' skipped silently. The first failed copy stops the loop, but files already copied still
    ''' count, for example three files with the second failing gives nFiles 1 and the broadcast is
    ''' still sent.
    ''' </summary>
    Private Sub handle_files_lng(ByVal files() As String)
        ' ------------------------------------------------------------------
        ' copy new language files
        ' ------------------------------------------------------------------

        Dim nFiles As Integer = 0

        For Each f As String In files
            If System.IO.Path.GetExtension(f).ToLower = ".lng" AndAlso _
               is_lng_file_header_ok(f) Then

                Try

                    ' The file keeps its name in the language folder; the shell shows its progress
                    ' and confirmation dialogs.
                    My.Computer.FileSystem.CopyFile(f, IO.Path.Combine(myPath.Path_language, IO.Path.GetFileName(f)), FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)

                    nFiles = nFiles + 1

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    Exit For
                End Try
            End If
        Next

        If nFiles > 0 Then
            myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_LNGFILES_CHANGED)
        End If

        ' Brings the main window back to the front after the copy dialogs.
        Me.Activate()

    End Sub

    ''' <summary>
    ''' Copies .apr and .altasks files whose header check returns 0; as with language files, the
    ''' first failed copy ends the loop.
    ''' </summary>
    Private Sub handle_files_taskProjects(ByVal files() As String)
        ' ------------------------------------------------------------------
        ' copy new task project files
        ' ------------------------------------------------------------------

        Dim nFiles As Integer = 0

        For Each f As String In files
            Select Case True

                Case System.IO.Path.GetExtension(f).ToLower = ".apr",
                     System.IO.Path.GetExtension(f).ToLower = ".altasks"

                    If CTaskProject.check_fileHeader_taskProject(f) = 0 Then
                        Try

                            My.Computer.FileSystem.CopyFile(f, IO.Path.Combine(myPath.Path_taskDefinitions, IO.Path.GetFileName(f)), FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)

                            nFiles = nFiles + 1

                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical)
                            Exit For
                        End Try

                    End If

            End Select

        Next

        ' A copied project enables the tasks page as at program start (checkTaskProjects).
        If nFiles > 0 Then
            checkTaskProjects()
            ' Only the Tasks checkbox is refreshed here, because initSideMenu ran only once at
            ' load.
            CheckBoxTasks.Visible = myAppSettings.FeatureTasksEnabled
            myFormStartPage.updateStartButtons()
        End If

        Me.Activate()

    End Sub

    ''' <summary>
    ''' The handler is chosen by the extension of the first file only: a .cfg drop handles that one
    ''' file, while the language and task handlers get the whole list and filter it again, so in a
    ''' mix such as .lng then .apr the .apr file is ignored.
    ''' </summary>
    Private Sub Form1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' ------------------------------------------------------------------
        ' process files dropped
        ' ------------------------------------------------------------------
        Dim fl() As String
        fl = CType(e.Data.GetData(DataFormats.FileDrop), String())

        Select Case IO.Path.GetExtension(fl(0)).ToLower()

            Case ".cfg"
                ' Filetype: statistic file config file
                handle_file_showInSettings(fl(0))


            Case ".lng"
                ' Filetype: languagefile (translation file)
                handle_files_lng(fl)


            Case ".apr", ".altasks"
                ' Filetype: task project files (*.apr, *.altasks)
                handle_files_taskProjects(fl)

            Case Else
                ' not supported or dangerous files
                Exit Sub
        End Select

    End Sub

    Private Sub Form1_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        ' work only with file drop
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then Exit Sub

        ' drop only above the client area
        Dim p As Point
        ' Client coordinates are negative above the client area, for example on the title bar, so
        ' there Y <= 0 allows a copy; 10 pixels inside the client area gives Y = 10 and refuses
        ' it.
        p = Me.PointToClient(New Point(e.X, e.Y))

        e.Effect = If(p.Y > 0, DragDropEffects.None, DragDropEffects.Copy)

    End Sub

#End Region


#Region "serial monitor"

    ''' <summary>
    ''' Toggles the serial monitor; the menu check mark is read back from isOpen after the action.
    ''' </summary>
    Private Sub menuItemSerialMonitor_Click(sender As Object, e As EventArgs) Handles menuItemSerialMonitor.Click
        ' ------------------------------------------------------------------
        ' open close serial monitor
        ' ------------------------------------------------------------------
        With mySerialMonitor
            If .isOpen Then
                .Close()
            Else
                .Open(Me)
                Me.Activate()
            End If

            Me.menuItemSerialMonitor.Checked = .isOpen
        End With

    End Sub


#End Region

#Region "show/hide ALL reader settings"

    ''' <summary>
    ''' A right click on the progress bar placeholder opens the status bar context menu.
    ''' </summary>
    Private Sub StatusLabelPlaceHolderProgressBar_MouseDown(sender As System.Object, e As MouseEventArgs) Handles StatusLabelPlaceHolderProgressBar.MouseDown
        ' ------------------------------------------------------------------
        ' show / hide ALL / visible reader settings
        ' ------------------------------------------------------------------
        If e.Button = Windows.Forms.MouseButtons.Right Then
            openContextMenu()
        End If

    End Sub

    ''' <summary>
    ''' The show-all reader settings item is offered only when the reader settings page is active
    ''' and both Ctrl and Shift are held; GetAsyncKeyState returns 0 for a key that is up, which
    ''' hides the item.
    ''' </summary>
    Private Sub openContextMenu()

        ' open context menu here
        Dim pCursor As Point = Cursor.Position

        Dim bAllParameterSelectable As Boolean = Me.ActiveMdiChild Is myFormReaderSettings

        If GetAsyncKeyState(Keys.ControlKey) = 0 Then
            bAllParameterSelectable = False
        End If

        If GetAsyncKeyState(Keys.ShiftKey) = 0 Then
            bAllParameterSelectable = False
        End If

        Me.menuItemSeparator1.Visible = bAllParameterSelectable
        Me.MenuItemShowAllReaderSettings.Visible = bAllParameterSelectable

        ' show
        Me.ContextMenuStrip1.Show(pCursor.X, pCursor.Y)

    End Sub

    ''' <summary>
    ''' Toggles the flag, mirrors it in the check mark, then broadcasts so the pages can rebuild
    ''' their parameter lists.
    ''' </summary>
    Private Sub MenuItemShowAllReaderSettings_Click(sender As System.Object, e As EventArgs) Handles MenuItemShowAllReaderSettings.Click
        ' ------------------------------------------------------------------
        ' show / hide ALL / visible reader settings
        ' ------------------------------------------------------------------

        With myReaderSettings
            .ShowAllParametersInSettings = Not .ShowAllParametersInSettings
            Me.MenuItemShowAllReaderSettings.Checked = .ShowAllParametersInSettings
        End With

        ' send a message to those who wanna react to software revisions
        ' especially the readerSettings form
        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_READERSETTINGS_CONFIG_CHANGED)

    End Sub

#End Region


#Region "Save and Restore Window Position and WindowState"

    ''' <summary>
    ''' When the window is maximized or minimized, RestoreBounds is used so that the normal-size
    ''' geometry is stored; the state itself is stored separately.
    ''' </summary>
    Private Sub SaveWindow()

        With mySettings
            If WindowState = FormWindowState.Normal Then
                .MainWindowPosLeft = Location.X
                .MainWindowPosTop = Location.Y
                .MainWindowSizeWidth = Size.Width
                .MainWindowSizeHeight = Size.Height
            Else
                .MainWindowPosLeft = RestoreBounds.Location.X
                .MainWindowPosTop = RestoreBounds.Location.Y
                .MainWindowSizeWidth = RestoreBounds.Size.Width
                .MainWindowSizeHeight = RestoreBounds.Size.Height
            End If

            .MainWindowState = WindowState
        End With

    End Sub
    ''' <summary>
    ''' Only Normal and Maximized are restored, so a window saved minimized opens in its designer
    ''' state. Negative stored values are treated as unset and leave the current position or size.
    ''' </summary>
    Private Sub RestoreWindow()

        With mySettings
            If .MainWindowState = FormWindowState.Normal OrElse _
               .MainWindowState = FormWindowState.Maximized Then
                WindowState = .MainWindowState
            End If

            If .MainWindowPosLeft >= 0 Then
                Left = .MainWindowPosLeft
            End If

            If .MainWindowPosTop >= 0 Then
                Top = .MainWindowPosTop
            End If

            If .MainWindowSizeWidth >= 0 Then
                Width = .MainWindowSizeWidth
            End If

            If .MainWindowSizeHeight >= 0 Then
                Height = .MainWindowSizeHeight
            End If

        End With

    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Geometry is restored here rather than in Load, and the start page is activated after the
        ' window is shown.
        RestoreWindow()
        ' Mono ignores activating a child while the main window is still being shown (Load).
        goto_page(MenuID.MID_GOTO_STARTPAGE)

        ' With tracing enabled, the trace output and the serial monitor are opened as well.
        If traceEnabled() Then
            traceShow()

            ' open serial monitor
            mySerialMonitor.Open(Me)
        End If

        If status_checkForProgramUpdates = checkForUpdatesConstants.ON_FORM1_SHOWN Then
            searchForUpdatesInBackground()
        End If

    End Sub

#End Region

    Private Sub ContextMenuStrip1_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Keeps the check mark in step with the setting every time the menu opens.
        MenuItemShowAllReaderSettings.Checked = myReaderSettings.ShowAllParametersInSettings
    End Sub

#Region "ExportFile in statusbar"

    ''' <summary>
    ''' Shows the export file name in both menu items. The separator is shown only when the update
    ''' button is visible too; showButtonUpdateAvailable makes the reverse check, so the order of
    ''' the two calls does not matter.
    ''' </summary>
    Public Sub showButtonExportFile(ByVal fullFilename As String)
        ' ------------------------------------------------------------------
        ' show the export file + menu item in statusbar
        ' params: filename
        ' ret   : nothing
        ' ------------------------------------------------------------------
        Dim filename = IO.Path.GetFileNameWithoutExtension(fullFilename)

        MenuItemExportFileOpen.Text = filename
        MenuItemExportFileOpenInExplorer.Text = filename

        StatusLabelPlaceHolderProgressBar.BorderSides = ToolStripStatusLabelBorderSides.Left
        StatusButtonExportFile.Visible = True

        If StatusButtonUpdateAvailable.Visible Then
            StatusButtonExportSeparator.Visible = True
        End If

    End Sub

#End Region

#Region "SoftwareUpdateAvailable in StatusBar"

    ''' <summary>
    ''' Shows the update button, adds the separator when the export button is also visible, and pops
    ''' up the info window.
    ''' </summary>
    Public Sub showButtonUpdateAvailable()
        StatusLabelPlaceHolderProgressBar.BorderSides = ToolStripStatusLabelBorderSides.Left
        StatusButtonUpdateAvailable.Visible = True

        If StatusButtonExportFile.Visible Then
            StatusButtonExportSeparator.Visible = True
        End If

        showStatusButtonUpdateToolTip()

    End Sub

#End Region

    Private Sub MenuItemExportFileOpen_Click(sender As Object, e As EventArgs) Handles MenuItemExportFileOpen.Click
        myExportFile.Open()
    End Sub

    Private Sub MenuItemExportFileOpenInExplorer_Click(sender As Object, e As EventArgs) Handles MenuItemExportFileOpenInExplorer.Click
        myExportFile.OpenInExplorer()
    End Sub

#Region "check for software updates"

    ''' <summary>
    ''' Synchronous version of the update check: marks the check as done, checks only when the
    ''' settings require it, and closes the form if an update was requested.
    ''' </summary>
    Private Sub searchForUpdates()

        status_checkForProgramUpdates = checkForUpdatesConstants.DONE

        If mySettings.isProgramUpdateCheckRequired Then
            CSoftwareUpdate.doProgramUpdateCheck(Me, False)
            If CSoftwareUpdate.isProgramUpdateRequested() Then
                handle_programUpdateRequest()
            End If
        End If


    End Sub
    ''' <summary>
    ''' Marks the check as done first, so later triggers skip it. The version file location comes
    ''' from the Update/versionURL setting, with a built-in default; the result arrives in
    ''' mySoftwareUpdater_DownloadVersionInfoCompleted.
    ''' </summary>
    Private Sub searchForUpdatesInBackground()

        ' mark update check as done
        status_checkForProgramUpdates = checkForUpdatesConstants.DONE

        If Not mySettings.isProgramUpdateCheckRequired Then Exit Sub

        mySoftwareUpdateChecker = New CAutoUpdate
        With mySoftwareUpdateChecker
            .RemoteVersionInfoFile = mySettings.read_str("Update", "versionURL", "https://updates.example/SelveRix/SelveRixVersion.txt")

            ' start downloading the latest versioninfo
            .DownloadRemoteVersionInfoAsync()

            ' the result will display in a separate eventhandler
        End With

    End Sub

    ''' <summary>
    ''' Closing the form leads to FormClosing, which starts the updater unless unsaved data cancels
    ''' the close.
    ''' </summary>
    Public Sub handle_programUpdateRequest()

        If CSoftwareUpdate.isProgramUpdateRequested() Then
            Me.Refresh()

            Me.Close()
        End If

    End Sub

#End Region


#Region "check for firmware updates in backgr"

    Private Sub searchForFwUpdatesInBackground()

        ' Started as the last step of Form1_Load.
        myFirmwareList.DownloadNewFirmware()

    End Sub


#End Region

#Region "USB port events"

    ' scan for new serialports if status changed
    Private Sub USBPort_USBDeviceAttached(ByVal sender As System.Object, ByVal e As USBClassLibrary.USBClass.USBDeviceEventArgs) Handles USBPort.USBDeviceAttached
        scanComPorts()
    End Sub

    ' scan for new serialports if status changed and check if device we use is still the same with same port name
    Private Sub USBPort_USBDeviceRemoved(ByVal sender As System.Object, ByVal e As USBClassLibrary.USBClass.USBDeviceEventArgs) Handles USBPort.USBDeviceRemoved

        ' if we lost the port - shut down
        NotAus()

        ' Runs after NotAus, so the port list is rescanned after any disconnect.
        scanComPorts()
    End Sub

#End Region

#Region "manual program update"

    Private Sub MenuItemDownloadUpdate_Click(sender As Object, e As EventArgs) Handles MenuItemDownloadUpdate.Click
        ' Manual check from the menu; it runs synchronously, and an accepted update closes the
        ' form.
        CSoftwareUpdate.doProgramUpdateCheck(Me, False)
        If CSoftwareUpdate.isProgramUpdateRequested() Then
            handle_programUpdateRequest()
        End If
    End Sub

    ''' <summary>
    ''' The last-check time is recorded only when the remote version info was retrieved, so a failed
    ''' download records no check. The checker is released afterwards.
    ''' </summary>
    Private Sub mySoftwareUpdater_DownloadVersionInfoCompleted(e As System.Net.DownloadStringCompletedEventArgs) Handles mySoftwareUpdateChecker.DownloadVersionInfoCompleted
        If mySoftwareUpdateChecker.isRemoteVersionInfoAvailable() Then
            mySettings.SetProgramUpdateLastCheck(Nothing)
        End If

        If mySoftwareUpdateChecker.isNewVersionAvailable() Then
            showButtonUpdateAvailable()
        End If

        mySoftwareUpdateChecker = Nothing
    End Sub

#End Region


#Region "Tooltip for all statusbar items like program update and export filename"

    ' workaround
    ' cause items in statusstrip (statsLabelPort) don't work with tooltip
    Private Sub showStatusBarItemToolTip(item As ToolStripItem, showIt As Boolean)

        ToolTip1.ToolTipIcon = ToolTipIcon.None

        ' The tooltip is shown first with empty text and then with the item text, placed 30 pixels
        ' above the item relative to the owning strip; an item at Left 300, Top 2 gives the point
        ' (300, -28).
        If showIt Then
            ToolTip1.Show("", item.Owner)
            ToolTip1.Show(item.ToolTipText, item.Owner, New Point(item.Bounds.Left, item.Bounds.Top - 30))
        Else
            ToolTip1.Hide(item.Owner)
        End If

    End Sub

    ''' <summary>
    ''' The popup's horizontal centre is placed on the button's right edge, for example form Left
    ''' 100, strip Left 0, button Left 500, width 24, FormInfo width 300 gives x = 474. Its bottom
    ''' edge sits at the status strip top. Both sizes are read from FormInfo, while a new instance
    ''' is shown.
    ''' </summary>
    Private Sub showStatusButtonUpdateToolTip()

        Dim btn As ToolStripItem = StatusButtonUpdateAvailable


        Dim x As Integer = Me.Left + StatusStrip1.Left + _
            btn.Bounds.Left + btn.Width - FormInfo.Width / 2     ' centered horizontally

        Dim y As Integer = Me.Top + Me.Height - StatusStrip1.Height _
            - FormInfo.Height


        Dim fm As New FormInfo
        With fm
            .Left = x
            .Top = y
            .Info = btn.ToolTipText
        End With

        fm.Show(Me)

    End Sub

    Private Sub StatusButtonUpdateAvailable_MouseDown(sender As System.Object, e As MouseEventArgs) Handles StatusButtonUpdateAvailable.MouseDown
        ' A click on the update button hides its tooltip; the hover and leave handlers below show
        ' and hide the tooltips of the other status bar items.
        showStatusBarItemToolTip(sender, False)
    End Sub

    Private Sub StatusButtonUpdateAvailable_MouseHover(sender As Object, e As EventArgs) Handles StatusButtonUpdateAvailable.MouseHover
        showStatusBarItemToolTip(sender, True)
    End Sub

    Private Sub StatusButtonUpdateAvailable_MouseLeave(sender As Object, e As EventArgs) Handles StatusButtonUpdateAvailable.MouseLeave
        showStatusBarItemToolTip(sender, False)
    End Sub

    Private Sub StatusLabelPort_MouseHover(sender As Object, e As EventArgs) Handles StatusLabelPort.MouseHover
        showStatusBarItemToolTip(sender, True)
    End Sub

    Private Sub StatusLabelPort_MouseLeave(sender As Object, e As EventArgs) Handles StatusLabelPort.MouseLeave
        showStatusBarItemToolTip(sender, False)
    End Sub

    Private Sub StatusLabelVersion_MouseHover(sender As Object, e As EventArgs) Handles StatusLabelVersion.MouseHover
        showStatusBarItemToolTip(sender, True)
    End Sub

    Private Sub StatusLabelVersion_MouseLeave(sender As Object, e As EventArgs) Handles StatusLabelVersion.MouseLeave
        showStatusBarItemToolTip(sender, False)
    End Sub

    Private Sub StatusButtonExportFile_MouseHover(sender As Object, e As EventArgs) Handles StatusButtonExportFile.MouseHover
        showStatusBarItemToolTip(sender, True)
    End Sub

    Private Sub StatusButtonExportFile_MouseLeave(sender As Object, e As EventArgs) Handles StatusButtonExportFile.MouseLeave
        showStatusBarItemToolTip(sender, False)
    End Sub

#End Region

    Private Sub Label_iconHome_Click(sender As Object, e As EventArgs) Handles Label_iconHome.Click
        ' The home icon returns to the start page, which also hides the side menu.
        goto_page(MenuID.MID_GOTO_STARTPAGE)
    End Sub
End Class
