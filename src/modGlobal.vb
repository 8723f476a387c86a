''' <summary>
''' Holds the application-wide state: the forms, settings, reader connection, data lists, logging
''' and progress objects, kept in module fields that the other modules read directly. It also
''' provides helpers that close or enable the main form, map menu IDs to forms, and put the main
''' form into and out of a waiting state. Most helpers use myForm1, so it must be assigned before
''' they are called.
''' </summary>
Module modGlobal

    Public myStateIndicator As ToolStripLabel

    Public Enum FormID
        FID_FORM1 = 1
        FID_MEMORY = 2
        FID_LINKLIST = 3
        FID_ALERTLIST = 4
        FID_CONNECTION = 5
        FID_READERSETTINGS = 6
        FID_APPSETTINGS = 7
        FID_STARTPAGE = 8
        FID_MENU = 10
        FID_EDIT_TAG = 11
        FID_EDIT_ALERT = 12
        FID_TASKDATA = 13
        FID_TASKDEFS = 14
        FID_OPTIONS = 16
        FID_EDIT_LIST_OPTION = 17
        FID_FIRMWAREUPDATES = 18
        FID_IMPORT_LINKLIST_DOUBLES = 19
        FID_IMPORT_LINKLIST_ASSISTANT = 20
        FID_SOFTWARE_UPDATE = 21
        FID_EDIT_NULLTAG = 22
        FID_EDIT_VID = 23
        FID_TESTPAGE = 999
    End Enum

    ''' <summary>
    ''' Each menu value equals the matching FormID value, so the two enums can be cast to each
    ''' other.
    ''' </summary>
    Public Enum MenuID
        MID_GOTO_MEMORY = FormID.FID_MEMORY
        MID_GOTO_LINKLIST = FormID.FID_LINKLIST
        MID_GOTO_ALERTLIST = FormID.FID_ALERTLIST
        MID_GOTO_CONNECTION = FormID.FID_CONNECTION
        MID_GOTO_READERSETTINGS = FormID.FID_READERSETTINGS
        MID_GOTO_APPSETTINGS = FormID.FID_APPSETTINGS
        MID_GOTO_STARTPAGE = FormID.FID_STARTPAGE
        MID_TESTONLY = FormID.FID_TESTPAGE
        MID_GOTO_TASKDATA = FormID.FID_TASKDATA
        MID_GOTO_TASKS = FormID.FID_TASKDEFS
    End Enum

    'the Application settings
    Public myAppSettings As New CAppSettings

    Public Const MAX_ALERTID As Integer = 250
    Public Const MIN_ALERTID As Integer = 0

    Public myImageList16 As ImageList
    Public myImageList48 As ImageList
    Public myImageList128 As ImageList

    'the mainForm of the application
    Public myForm1 As Form1
    Public myFormStartPage As FormStartPage
    Public myFormMemory As FormMemory
    Public myFormLinkList As FormLinkList
    Public myFormAlertList As FormAlertList
    Public myFormConnection As FormConnection
    Public myFormAppSettings As FormAppSettings
    Public myFormReaderSettings As FormReaderSettings
    Public myFormTestOnly As FormTestOnly
    Public myFormTranslationTool As FormTranslationTool
    Public myFormTaskdefs As FormTaskDefs
    Public myFormFirmwareUpdate As FormFirmwareUpdate

    Public myStatusBar As CStatusBar


    Public mySettings As New CMySettings
    Public myPath As New CPath
    Public myConnection As New Connection 'the reader connection
    Public myRxMachine As New RxMachine
    Public myReaderVersion As New ReaderVersion

    Public bDleProt As Boolean = False
    Public myDleMachine As New CDleMachine
    Public myBroadCaster As New CBroadCaster

    Public myAlertList As New CAlertList
    Public myLinkList As New CLinkList
    Public myMemory As New CMemoryList
    Public myQuickMenuConfig As New CQuickMenuConfig
    Public myMemoryGroupsList As New CMemoryGroupsList
    Public myReaderSettings As New CReaderSettings

    Public myLogFile As New CLogFile
    ''' <summary>
    ''' Log is set from myLogFile when the module initialises. Assigning a new value to either field
    ''' later does not change the other.
    ''' </summary>
    Public Log As CLogFile = myLogFile

    Public myTaskProject As New CTaskProject

    Public myExportFile As New CExportFile
    Public mySerialMonitor As New CSerialMonitor

    Public MyConnectionSettings As New CConnectionSettings

    Public myProgress As New CProgress 'windows progressbar + logfile

    Public bDisable_serialPort_auto As Boolean = False

    ''' <summary>
    ''' Records the time when this module's fields are first initialised.
    ''' </summary>
    Public myStartDate As Date = Now()
    Public myFirmwareList As New CFirmwareList

    Public bI_am_a_test_version As Boolean

    Public colorPriretra As System.Drawing.Color = System.Drawing.Color.FromArgb(50, 68, 150)

    Public Sub exit_app()
        myForm1.Close()
    End Sub

    Public Sub EnableAppWindow(ByVal enable As Boolean)
        myForm1.enableMe(enable)
    End Sub

    Public Sub comingSoon()
        CGuiHelper.MsgBoxInfo("coming soon...")
    End Sub

    ''' <summary>
    ''' The first case casts FID_FORM1 (1) to MenuID so that value maps to the main form.
    ''' MID_TESTONLY, MID_GOTO_TASKDATA, MID_GOTO_TASKS and any other value return Nothing, so
    ''' callers must handle that.
    ''' </summary>
    Public Function getFormFromId(ByVal m As MenuID) As Form
        Select Case m
            Case CType(FormID.FID_FORM1, MenuID)
                getFormFromId = myForm1
            Case MenuID.MID_GOTO_MEMORY
                getFormFromId = myFormMemory
            Case MenuID.MID_GOTO_LINKLIST
                getFormFromId = myFormLinkList
            Case MenuID.MID_GOTO_ALERTLIST
                getFormFromId = myFormAlertList
            Case MenuID.MID_GOTO_CONNECTION
                getFormFromId = myFormConnection
            Case MenuID.MID_GOTO_READERSETTINGS
                getFormFromId = myFormReaderSettings
            Case MenuID.MID_GOTO_APPSETTINGS
                getFormFromId = myFormAppSettings
            Case MenuID.MID_GOTO_STARTPAGE
                getFormFromId = myFormStartPage
            Case Else
                getFormFromId = Nothing
        End Select
    End Function

    ''' <summary>
    ''' Disables the main form, starts progress and shows the wait cursor. Call pleaseWait_close
    ''' afterwards, or the main form stays disabled.
    ''' </summary>
    Public Sub pleaseWait_open(ByVal progressMaximum As Integer)
        myForm1.enableMe(False)
        ' A positive maximum shows progress with that maximum. Zero or a negative value calls
        ' Start(0) instead.
        If (progressMaximum > 0) Then
            myProgress.Show(progressMaximum, True)
        Else
            myProgress.Start(0)
        End If
        myForm1.Cursor = Cursors.WaitCursor
    End Sub

    Public Sub pleaseWait_open()
        pleaseWait_open(0)
    End Sub

    ''' <summary>
    ''' Undoes pleaseWait_open: it restores the cursor, closes the progress display and enables the
    ''' main form again.
    ''' </summary>
    Public Sub pleaseWait_close()
        myForm1.Cursor = Cursors.Default
        myProgress.Close()
        myForm1.enableMe(True)
    End Sub
End Module
