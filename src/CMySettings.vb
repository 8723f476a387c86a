' Keeps the program's user settings in memory and moves them to and from an INI file. The
' constructor calls Reload, which reads each entry through typed read helpers into private fields,
' putting in defaults for missing keys and repairing empty separators and item sequences.
' Properties then expose those fields to the rest of the program, some turning stored integers
' into Boolean or enum values. Save writes the fields back with matching write helpers, so each
' key has to be written and read with the same pairing (raw, control-character escaped, or
' brace-wrapped) for its value to round-trip. All file access goes to the path held in
' m_iniFileName.
Option Strict On
Option Explicit On

Public Class CMySettings

    ''' <summary>
    ''' Field initializers run before this body, so m_iniFileName already holds the path from CPath
    ''' when Reload runs. A new instance is therefore fully populated from the file, and any key
    ''' that is absent gets the default passed in Reload.
    ''' </summary>
    Public Sub New()
        Reload()
    End Sub


#Region "INI-file sections and keys"

    ''' <summary>
    ''' These section and key strings are the on-disk layout of the INI file, so changing one makes
    ''' Reload miss entries written earlier. Save and Reload spell most section names as literals
    ''' ("Connection", "Export", "Files" and so on) rather than using these constants, so editing a
    ''' section constant alone does not move those entries.
    ''' </summary>
    Public Const INISECTION_CONNECTION As String = "Connection"
    '     Connection/...
    Public Const INIKEY_CONNECTION_TYPE As String = "connectionType"
    Public Const INIKEY_CONNECTION_BAUDRATE As String = "baudrate"
    Public Const INIKEY_CONNECTION_HOST_IP_ADDRESS As String = "hostIpAddress"
    Public Const INIKEY_CONNECTION_HOST_PORT As String = "hostPort"
    Public Const INIKEY_CONNECTION_COMPORT As String = "comport"

    Public Const INISECTION_LANGUAGE As String = "Language"
    '     Language/...
    Public Const INIKEY_LNG_FILENAME As String = "lngFileName"
    Public Const INIKEY_LNG_SELECTION As String = "lngSelection"

    Public Const INISECTION_EXPORT As String = "Export"
    '     Export/...
    '         ...SEPARATOR_...: no tic surrounding
    Public Const INIKEY_EXPORT_COLUMNHEADERS_ALERTLIST As String = "columnHeadersAlertList"
    Public Const INIKEY_EXPORT_COLUMNHEADERS_LINKLIST As String = "columnHeadersLinkList"
    Public Const INIKEY_EXPORT_COLUMNHEADERS_MEMORY As String = "columnHeadersMemory"
    Public Const INIKEY_EXPORT_COLUMNHEADERS_TASKDATA As String = "columnHeadersTaskData"
    ''' <summary>
    ''' The ITEM_SEQUENCE keys are used in two sections: under "Export" for export sequences and
    ''' under "Display" for display sequences. The same key name therefore stores two independent
    ''' values.
    ''' </summary>
    Public Const INIKEY_ITEM_SEQUENCE_ALERTLIST As String = "itemSequenceAlertList"
    Public Const INIKEY_ITEM_SEQUENCE_LINKLIST As String = "itemSequenceLinkList"
    Public Const INIKEY_ITEM_SEQUENCE_MEMORY As String = "itemSequenceMemory"
    Public Const INIKEY_ITEM_SEQUENCE_TASKDATA As String = "itemSequenceTaskData"
    Public Const INIKEY_EXPORT_SEPARATOR_ALERTLIST As String = "separatorAlertList"
    Public Const INIKEY_EXPORT_SEPARATOR_LINKLIST As String = "separatorLinkList"
    Public Const INIKEY_EXPORT_SEPARATOR_MEMORY As String = "separatorMemory"
    Public Const INIKEY_EXPORT_PREFIX_LINKLIST As String = "prefixLinkList"
    Public Const INIKEY_EXPORT_SUFFIX_LINKLIST As String = "suffixLinkList"
    Public Const INIKEY_EXPORT_PREFIX_MEMORY As String = "prefixMemory"
    Public Const INIKEY_EXPORT_SUFFIX_MEMORY As String = "suffixMemory"
    Public Const INIKEY_EXPORT_SEPARATOR_TASKDATA As String = "separatorTaskData"
    Public Const INIKEY_EXPORT_PREFIX_TASKDATA As String = "prefixTaskData"
    Public Const INIKEY_EXPORT_SUFFIX_TASKDATA As String = "suffixTaskData"
    '         ...LAST_FILE_...: no tic surrounding
    Public Const INIKEY_EXPORT_LAST_FILE_ALERTLIST As String = "lastFileAlertList"
    Public Const INIKEY_EXPORT_LAST_FILE_LINKLIST As String = "lastFileLinkList"
    Public Const INIKEY_EXPORT_LAST_FILE_MEMORY As String = "lastFileMemory"
    '         ...FILENAME...: no tic surrounding
    Public Const INIKEY_EXPORT_FILENAME_ALERTLIST As String = "FileNameAlertList"
    Public Const INIKEY_EXPORT_FILENAME_LINKLIST As String = "FileNameLinkList"
    Public Const INIKEY_EXPORT_FILENAME_MEMORY As String = "FileNameMemory"
    ' no Export/TaskData/... because TaskData cannot be exported

    Public Const INISECTION_IMPORT As String = "Import"
    '     Import/...
    Public Const INIKEY_IMPORT_LINKLIST_COLUMN_NO_EID As String = "linkListColumnNoEID"
    Public Const INIKEY_IMPORT_LINKLIST_COLUMN_NO_VID As String = "linkListColumnNoVID"
    Public Const INIKEY_IMPORT_LINKLIST_FIELD_SEPARATOR As String = "linkListFieldSeparator"
    Public Const INIKEY_IMPORT_LINKLIST_COLUMN_NO_AN As String = "linkListColumnNoAN"
    Public Const INIKEY_IMPORT_LINKLIST_COLUMN_NO_CC As String = "linkListColumnNoCC"
    Public Const INIKEY_IMPORT_LINKLIST_COLUMN_NO_NID As String = "linkListColumnNoNID"
    Public Const INIKEY_IMPORT_LINKLIST_START_ROW As String = "linkListStartRow"

    ''' <summary>
    ''' Save and Reload do not use this constant directly. The literal "Display" section holds the
    ''' display item sequences, stored under the ITEM_SEQUENCE keys declared in the Export group.
    ''' </summary>
    Public Const INISECTION_DISPLAY As String = "Display"
    '     Display/...

    Public Const INISECTION_OPTIONS As String = "Options"
    '     Options/...
    Public Const INIKEY_OPTIONS_AUTOSIZE_LISTVIEWCOLUMNS As String = "autoSizeListViewColumns"
    Public Const INIKEY_OPTIONS_EID_DISPLAY_FORMAT As String = "eidDisplayFormat"
    Public Const INIKEY_OPTIONS_EID_EXPORT_FORMAT As String = "eidExportFormat"
    Public Const INIKEY_OPTIONS_OPTIONS_MENU_IN_LIST_WINDOWS As String = "OmIlW"
    Public Const INIKEY_OPTIONS_PROGRAM_UPDATE_INTERVAL As String = "programUpdateInterval"
    Public Const INIKEY_OPTIONS_PROGRAM_UPDATE_LASTCHECK As String = "programUpdateLastcheck"

    Public Const INISECTION_READER_SETTINGS As String = "ReaderSettings"
    '     ReaderSettings/...
    Public Const INIKEY_READER_SETTINGS_SHOW_ALL As String = "ShowAllSettings"

    Public Const INISECTION_PATH As String = "Files"
    '     Files/...
    Public Const INIKEY_PATH_LAST_FILE_ALERTLIST As String = "lastFileAlerList"
    ''' <summary>
    ''' This has the same text as INIKEY_EXPORT_LAST_FILE_LINKLIST, and lastFileMemory likewise
    ''' matches its Export counterpart. They stay separate entries only because one is written under
    ''' "Files" and the other under "Export".
    ''' </summary>
    Public Const INIKEY_PATH_LAST_FILE_LINKLIST As String = "lastFileLinkList"
    Public Const INIKEY_PATH_LAST_FILE_MEMORY As String = "lastFileMemory"
    Public Const INIKEY_PATH_LAST_FILE_CONFIGURATION As String = "lastFileConfiguration"
    Public Const INIKEY_PATH_LAST_FILE_TASKDATA As String = "lastFileTaskData"
    Public Const INIKEY_PATH_LAST_FILE_TASKDEFINITIONS As String = "lastFileTaskDefinitions"
    Public Const INIKEY_RECENT_FILENAME_TASKDEFINITIONS As String = "RecentFileNameTaskDefinitions"

    Public Const INISECTION_MAIN_WINDOW As String = "MainWindow"
    '     MainWindow/...
    Public Const INIKEY_WINDOW_POS_LEFT As String = "left"
    Public Const INIKEY_WINDOW_POS_TOP As String = "top"
    Public Const INIKEY_WINDOW_SIZE_WIDTH As String = "width"
    Public Const INIKEY_WINDOW_SIZE_HEIGHT As String = "height"
    Public Const INIKEY_WINDOW_STATE As String = "state"

#End Region

#Region "declaration of variables and constants ..."

    ''' <summary>
    ''' Evaluated as a field initializer, so it is set before the constructor calls Reload. If
    ''' IniFileName is changed later, the fields keep their old values until Reload is called again,
    ''' while Save writes to the new path straight away.
    ''' </summary>
    Private m_iniFileName As String = CPath.get_fullFileName_MySettings()
    '       type of connection to device
    Private Const DEFAULT_VALUE_CONNECTION_TYPE As Integer = 0    ' Modem = 0 , Socket = 1
    Private m_connectionType As Integer = 0
    '       baudrate
    Private Const DEFAULT_VALUE_CONNECTION_BAUDRATE As Integer = 115200
    ''' <summary>
    ''' The same constant is the initializer and the fallback Reload passes to read_int, so both
    ''' give 115200 when the key is missing.
    ''' </summary>
    Private m_connectionBaudrate As Integer = DEFAULT_VALUE_CONNECTION_BAUDRATE
    '       socket: TCP/UDP port
    Private Const DEFAULT_VALUE_CONNECTION_HOST_PORT As String = "5000"
    Private m_connectionHostPort As String = ""
    '       socket: Host's (PC's) own IP address
    Private m_connectionHostIpAddress As String = ""
    '       modem: comport
    Private m_connectionComport As String = ""
    '       language files
    Private m_lngFileName As String
    Private m_lngSelection As Integer
    '       export options
    Private m_exportColumnHeaderAlertList As Integer
    Private m_exportColumnHeaderLinkList As Integer
    Private m_exportColumnHeaderMemory As Integer
    Private m_exportColumnHeaderTaskData As Integer
    Private m_exportItemSequenceAlertList As String
    Private m_exportItemSequenceLinkList As String
    Private m_exportItemSequenceMemory As String
    Private m_exportItemSequenceTaskData As String
    ''' <summary>
    ''' Display sequences are kept apart from the export sequences of the same list type. Reload
    ''' validates both kinds the same way, falling back to the sequence class default when parsing
    ''' yields no keys.
    ''' </summary>
    Private m_displayItemSequenceAlertList As String
    Private m_displayItemSequenceLinkList As String
    Private m_displayItemSequenceMemory As String
    Private m_displayItemSequenceTaskData As String
    Private m_exportSeparatorAlertList As String
    Private m_exportSeparatorLinkList As String
    Private m_exportSeparatorMemory As String
    Private m_exportPrefixLinkList As String
    Private m_exportSuffixLinkList As String
    Private m_exportPrefixMemory As String
    Private m_exportSuffixMemory As String
    Private m_exportSeparatorTaskData As String
    Private m_exportPrefixTaskData As String
    Private m_exportSuffixTaskData As String
    Private m_exportLastFileAlertList As String
    Private m_exportLastFileLinkList As String
    Private m_exportLastFileMemory As String
    Private m_exportLastFileTaskData As String
    Private m_exportFileNameAlertList As String
    Private m_exportFileNameLinkList As String
    Private m_exportFileNameMemory As String
    Private m_exportFileNameTaskData As String
    '       import options
    Private m_importLinkListColumnNoEID As Integer
    Private m_importLinkListColumnNoVID As Integer
    Private m_importLinkListFieldSeparator As String
    Private m_importLinkListColumnNoAN As Integer
    Private m_importLinkListColumnNoCC As Integer
    Private m_importLinkListColumnNoNID As Integer
    Private m_importLinkListStartRow As Integer
    '       display options
    Private Const DEFAULT_VALUE_AUTOSIZE_LISTVIEWCOLUMNS As Integer = 1
    ''' <summary>
    ''' These initial values match the DEFAULT_VALUE constants below them, but Reload overwrites
    ''' them from the file on construction.
    ''' </summary>
    Private m_autoSizeListViewColumns As Integer = 1
    Private Const DEFAULT_VALUE_EID_DISPLAY_FORMAT As Integer = 3    ' dec = 0 , hex = 1, hexFD = 2 hexIDIcompact = 3
    Private m_eidDisplayFormat As Integer = 3
    Private Const DEFAULT_VALUE_EID_EXPORT_FORMAT As Integer = 3    ' dec = 0 , hex = 1, hexFD = 2 hexIDIcompact = 3
    Private m_eidExportFormat As Integer = 3
    ''' <summary>
    ''' This is an integer behind the Boolean ReaderSettingsShowAll property. Any nonzero value
    ''' reads as true.
    ''' </summary>
    Private m_readerSettingsShowAll As Integer

    Private Const DEFAULT_VALUE_PROGRAM_UPDATE_INTERVAL As Integer = 3
    ''' <summary>
    ''' The initial value is replaced during construction: Reload passes the stored value through
    ''' the ProgramUpdateInterval setter, which keeps it only if it is one of four enum members.
    ''' </summary>
    Private m_programUpdateInterval As Integer = 3
    Private m_programUpdateLastcheck As Integer = 0

    '       window position/size
    Private m_main_window_pos_left As Integer
    Private m_main_window_pos_top As Integer
    Private m_main_window_size_width As Integer
    Private m_main_window_size_height As Integer
    Private m_main_window_state As Integer
    '       file paths
    Private m_pathAlertList As String
    Private m_pathLinkList As String
    Private m_pathMemory As String
    Private m_pathConfiguration As String
    Private m_pathTaskData As String
    Private m_pathTaskDefinitions As String
    ''' <summary>
    ''' This is the only path field with an initializer; Reload sets it again from "Files", with ""
    ''' as the default.
    ''' </summary>
    Private m_filenameRecentTaskDefinitionsFile As String = ""
#End Region

#Region "Property"

    ''' <summary>
    ''' Changing this only redirects later Save, Reload and read_str calls. It does not reload the
    ''' fields by itself.
    ''' </summary>
    Public Property IniFileName() As String
        Get
            IniFileName = m_iniFileName
        End Get
        Set(ByVal Value As String)
            m_iniFileName = Value
        End Set
    End Property

    ' Properties: paths
    Public Property PathAlertList() As String
        Get
            PathAlertList = m_pathAlertList
        End Get
        Set(ByVal Val As String)
            m_pathAlertList = Val
        End Set
    End Property
    Public Property PathConfiguration() As String
        Get
            PathConfiguration = m_pathConfiguration
        End Get
        Set(ByVal Val As String)
            m_pathConfiguration = Val
        End Set
    End Property
    Public Property PathLinkList() As String
        Get
            PathLinkList = m_pathLinkList
        End Get
        Set(ByVal Val As String)
            m_pathLinkList = Val
        End Set
    End Property
    Public Property PathMemory() As String
        Get
            PathMemory = m_pathMemory
        End Get
        Set(ByVal Val As String)
            m_pathMemory = Val
        End Set
    End Property
    Public Property PathTaskData() As String
        Get
            PathTaskData = m_pathTaskData
        End Get
        Set(ByVal Val As String)
            m_pathTaskData = Val
        End Set
    End Property
    Public Property PathTaskDefinitions() As String
        Get
            PathTaskDefinitions = m_pathTaskDefinitions
        End Get
        Set(ByVal Val As String)
            m_pathTaskDefinitions = Val
        End Set
    End Property

    Public Property RecentTaskDefinitionsFileName() As String
        Get
            RecentTaskDefinitionsFileName = m_filenameRecentTaskDefinitionsFile
        End Get
        Set(ByVal Val As String)
            m_filenameRecentTaskDefinitionsFile = Val
        End Set
    End Property

    ' Properties: Display
    Public Property AutoSizeListViewColumns() As Integer
        Get
            ' This integer is written to "Options" as is, and Reload uses
            ' DEFAULT_VALUE_AUTOSIZE_LISTVIEWCOLUMNS (1) when the key is missing.
            AutoSizeListViewColumns = m_autoSizeListViewColumns
        End Get
        Set(ByVal Val As Integer)
            m_autoSizeListViewColumns = Val
        End Set
    End Property
    Public Property EidDisplayFormat() As Integer
        Get
            EidDisplayFormat = m_eidDisplayFormat
        End Get
        Set(ByVal Val As Integer)
            m_eidDisplayFormat = Val
        End Set
    End Property

    ' Properties: Export
    Public Property EidExportFormat() As Integer
        Get
            ' EidExportFormat and EidDisplayFormat are stored as raw integers with no range check
            ' here. The meaning of each value follows the comments on their DEFAULT_VALUE
            ' constants.
            EidExportFormat = m_eidExportFormat
        End Get
        Set(ByVal Val As Integer)
            m_eidExportFormat = Val
        End Set
    End Property

    ' Properties: Options regarding software update
    Public Property ProgramUpdateInterval() As CConstants.ProgramUpdateInterval
        Get
            ' Casting back is enough because the setter only ever stores one of the four accepted
            ' members or 0.
            ProgramUpdateInterval = CType(m_programUpdateInterval, CConstants.ProgramUpdateInterval)
        End Get
        Set(ByVal Val As CConstants.ProgramUpdateInterval)
            ' Any value outside Never, Always, Weekly and Monthly is stored as 0. Example: a
            ' hand-edited INI value of 7 that reaches this setter through Reload is kept as 0 and
            ' saved as 0 next time.
            Select Case Val
                Case CConstants.ProgramUpdateInterval.Never, CConstants.ProgramUpdateInterval.Always _
                    , CConstants.ProgramUpdateInterval.Weekly, CConstants.ProgramUpdateInterval.Monthly

                    m_programUpdateInterval = CInt(Val)
                Case Else
                    m_programUpdateInterval = 0
                    Return
            End Select
        End Set
    End Property
    ' Actually this property ProgramUpdateIntervaln is of type Int and represents the 
    ' days from 1.1.1970 (or whatever reference date) until the day of last check
    Public Property ProgramUpdateLastcheck() As Integer
        Get
            ProgramUpdateLastcheck = m_programUpdateLastcheck
        End Get
        Set(ByVal Val As Integer)
            m_programUpdateLastcheck = Val
        End Set
    End Property

    ' The property setter. If no parameter is input the current system date will be taken
    Public Sub SetProgramUpdateLastCheck(Optional ByVal dateOfCheck As Date = #12:00:00 AM#)
        ' The optional default is the time-only literal, so calling with no argument, or with that
        ' exact value, stamps the check with the current date and time.
        If dateOfCheck = #12:00:00 AM# Then dateOfCheck = Now()

        ' Only a whole day count is kept, so checks on the same day give the same stored value.
        ' Save writes it under Options/programUpdateLastcheck.
        m_programUpdateLastcheck = CDatum.calcDaysSinceReferenceDate(dateOfCheck)
    End Sub

    ''' <summary>
    ''' Decides whether an update check is due by turning the stored day count back into a date and
    ''' comparing it with the present according to the configured interval.
    ''' </summary>
    Public Function isProgramUpdateCheckRequired() As Boolean
        Dim currentDate As Date = Now()
        ' If no check has ever been stored, m_programUpdateLastcheck is 0 and this yields the
        ' reference date itself. The Monthly and Weekly comparisons then run against that date.
        Dim lastCheckDate As Date = CDatum.getDateFromDaysSinceReferenceDate(Me.m_programUpdateLastcheck)

        ' This reads through the property getter, which casts the stored integer; the setter
        ' guarantees it is one of the four members or 0.
        Select Case Me.ProgramUpdateInterval
            Case CConstants.ProgramUpdateInterval.Always
                Return True
            Case CConstants.ProgramUpdateInterval.Never
                Return False
            Case CConstants.ProgramUpdateInterval.Monthly
                ' The CDatum helpers decide what counts as a new month or week between the two
                ' dates; this method only passes the last-check date and the current date.
                Return CDatum.isNewMonth(lastCheckDate, currentDate)
            Case CConstants.ProgramUpdateInterval.Weekly
                Return CDatum.isNewWeek(lastCheckDate, currentDate)
            ' This branch handles the 0 stored by the setter for unknown intervals, unless 0 is
            ' itself one of the listed members; it reports that no check is needed.
            Case Else
                Return False
        End Select
    End Function

    ' Properties: Window position/size
    Public Property MainWindowPosLeft() As Integer
        Get
            MainWindowPosLeft = m_main_window_pos_left
        End Get
        Set(ByVal Val As Integer)
            m_main_window_pos_left = Val
        End Set
    End Property
    Public Property MainWindowPosTop() As Integer
        Get
            MainWindowPosTop = m_main_window_pos_top
        End Get
        Set(ByVal Val As Integer)
            m_main_window_pos_top = Val
        End Set
    End Property
    Public Property MainWindowSizeWidth() As Integer
        Get
            MainWindowSizeWidth = m_main_window_size_width
        End Get
        Set(ByVal Val As Integer)
            m_main_window_size_width = Val
        End Set
    End Property
    Public Property MainWindowSizeHeight() As Integer
        Get
            MainWindowSizeHeight = m_main_window_size_height
        End Get
        Set(ByVal Val As Integer)
            m_main_window_size_height = Val
        End Set
    End Property
    Public Property MainWindowState() As FormWindowState
        ' The refreshing is solved by the "OnResizeEnd" command in "Public Overrides Sub Reload_MySettings()"
        ' As long as only state can be set everything is ok
        Get
            ' Whatever integer was loaded is cast directly to FormWindowState. Reload's default of
            ' 0 corresponds to FormWindowState.Normal.
            Dim lintTemp As FormWindowState = CType(m_main_window_state, FormWindowState)
            If lintTemp = FormWindowState.Minimized OrElse lintTemp = FormWindowState.Maximized Then
                MainWindowState = CType(m_main_window_state, FormWindowState)
            Else
                MainWindowState = CType(m_main_window_state, FormWindowState)
            End If
        End Get
        Set(ByVal Val As FormWindowState)
            ' The enum's integer value is kept and saved with write_int under MainWindow/state.
            m_main_window_state = CInt(Val)
        End Set
    End Property

    Public Property LngFileName() As String
        Get
            LngFileName = m_lngFileName
        End Get
        Set(ByVal Val As String)
            m_lngFileName = Val
        End Set
    End Property
    Public Property lngSelection() As Integer
        Get
            lngSelection = m_lngSelection
        End Get
        Set(ByVal Val As Integer)
            m_lngSelection = Val
        End Set
    End Property

    ''' <summary>
    ''' ConnectionType is a raw integer. The comment on DEFAULT_VALUE_CONNECTION_TYPE lists the two
    ''' values in use, and no range check is done here.
    ''' </summary>
    Public Property ConnectionType() As Integer
        Get
            ConnectionType = m_connectionType
        End Get
        Set(ByVal Val As Integer)
            m_connectionType = Val
        End Set
    End Property
    Public Property ConnectionBaudrate() As Integer
        Get
            ConnectionBaudrate = m_connectionBaudrate
        End Get
        Set(ByVal Val As Integer)
            m_connectionBaudrate = Val
        End Set
    End Property
    Public Property ConnectionHostIpAddress() As String
        Get
            ConnectionHostIpAddress = m_connectionHostIpAddress
        End Get
        Set(ByVal Val As String)
            m_connectionHostIpAddress = Val
        End Set
    End Property
    Public Property ConnectionHostPort() As String
        Get
            ConnectionHostPort = m_connectionHostPort
        End Get
        Set(ByVal Val As String)
            m_connectionHostPort = Val
        End Set
    End Property
    Public Property ConnectionComport() As String
        Get
            ConnectionComport = m_connectionComport
        End Get
        Set(ByVal Val As String)
            m_connectionComport = Val
        End Set
    End Property

    Public Property ExportColumnHeaderAlertList() As Boolean
        Get
            ' Nonzero means true. For example, a file value of 1 written by Save and a value of -1
            ' left by the setter both read as True.
            ExportColumnHeaderAlertList = (m_exportColumnHeaderAlertList <> 0)
        End Get
        Set(ByVal Val As Boolean)
            ' CInt(True) in Visual Basic is -1, so the field holds -1 or 0 until the next Reload.
            ' Save turns -1 into "1" through write_bool.
            m_exportColumnHeaderAlertList = CInt(Val)
        End Set
    End Property
    Public Property ExportColumnHeaderLinkList() As Boolean
        Get
            ExportColumnHeaderLinkList = (m_exportColumnHeaderLinkList <> 0)
        End Get
        Set(ByVal Val As Boolean)
            m_exportColumnHeaderLinkList = CInt(Val)
        End Set
    End Property
    Public Property ExportColumnHeaderMemory() As Boolean
        Get
            ExportColumnHeaderMemory = (m_exportColumnHeaderMemory <> 0)
        End Get
        Set(ByVal Val As Boolean)
            m_exportColumnHeaderMemory = CInt(Val)
        End Set
    End Property
    Public Property ExportColumnHeaderTaskData() As Boolean
        Get
            ExportColumnHeaderTaskData = (m_exportColumnHeaderTaskData <> 0)
        End Get
        Set(ByVal Val As Boolean)
            m_exportColumnHeaderTaskData = CInt(Val)
        End Set
    End Property

    ''#########################################################################################
    ''########### Export + Display Item Sequences (strings) ###################################
    Public Property ExportItemSequenceAlertList() As String
        Get
            ExportItemSequenceAlertList = m_exportItemSequenceAlertList
        End Get
        Set(ByVal Val As String)
            m_exportItemSequenceAlertList = Val
        End Set
    End Property
    Public Property ExportItemSequenceLinkList() As String
        Get
            ExportItemSequenceLinkList = m_exportItemSequenceLinkList
        End Get
        Set(ByVal Val As String)
            m_exportItemSequenceLinkList = Val
        End Set
    End Property
    Public Property ExportItemSequenceMemory() As String
        Get
            ExportItemSequenceMemory = m_exportItemSequenceMemory
        End Get
        Set(ByVal Val As String)
            m_exportItemSequenceMemory = Val
        End Set
    End Property
    Public Property ExportItemSequenceTaskData() As String
        Get
            ExportItemSequenceTaskData = m_exportItemSequenceTaskData
        End Get
        Set(ByVal Val As String)
            m_exportItemSequenceTaskData = Val
        End Set
    End Property

    Public Property DisplayItemSequenceAlertList() As String
        Get
            DisplayItemSequenceAlertList = m_displayItemSequenceAlertList
        End Get
        Set(ByVal Val As String)
            m_displayItemSequenceAlertList = Val
        End Set
    End Property
    Public Property DisplayItemSequenceLinkList() As String
        Get
            DisplayItemSequenceLinkList = m_displayItemSequenceLinkList
        End Get
        Set(ByVal Val As String)
            m_displayItemSequenceLinkList = Val
        End Set
    End Property
    Public Property DisplayItemSequenceMemory() As String
        Get
            DisplayItemSequenceMemory = m_displayItemSequenceMemory
        End Get
        Set(ByVal Val As String)
            m_displayItemSequenceMemory = Val
        End Set
    End Property
    Public Property DisplayItemSequenceTaskData() As String
        Get
            DisplayItemSequenceTaskData = m_displayItemSequenceTaskData
        End Get
        Set(ByVal Val As String)
            m_displayItemSequenceTaskData = Val
        End Set
    End Property

    Public Property ExportSeparatorAlertList() As String
        Get
            ExportSeparatorAlertList = m_exportSeparatorAlertList
        End Get
        Set(ByVal Val As String)
            m_exportSeparatorAlertList = Val
        End Set
    End Property
    Public Property ExportSeparatorLinkList() As String
        Get
            ExportSeparatorLinkList = m_exportSeparatorLinkList
        End Get
        Set(ByVal Val As String)
            m_exportSeparatorLinkList = Val
        End Set
    End Property
    Public Property ExportSeparatorMemory() As String
        Get
            ExportSeparatorMemory = m_exportSeparatorMemory
        End Get
        Set(ByVal Val As String)
            m_exportSeparatorMemory = Val
        End Set
    End Property
    Public Property ExportSeparatorTaskData() As String
        Get
            ExportSeparatorTaskData = m_exportSeparatorTaskData
        End Get
        Set(ByVal Val As String)
            m_exportSeparatorTaskData = Val
        End Set
    End Property

    Public Property ExportPrefixTaskData() As String
        Get
            ExportPrefixTaskData = m_exportPrefixTaskData
        End Get
        Set(ByVal Val As String)
            m_exportPrefixTaskData = Val
        End Set
    End Property
    Public Property ExportSuffixTaskData() As String
        Get
            ExportSuffixTaskData = m_exportSuffixTaskData
        End Get
        Set(ByVal Val As String)
            m_exportSuffixTaskData = Val
        End Set
    End Property

    Public Property ExportLastFileAlertList() As String
        Get
            ExportLastFileAlertList = m_exportLastFileAlertList
        End Get
        Set(ByVal Val As String)
            m_exportLastFileAlertList = Val
        End Set
    End Property
    Public Property ExportLastFileLinkList() As String
        Get
            ExportLastFileLinkList = m_exportLastFileLinkList
        End Get
        Set(ByVal Val As String)
            m_exportLastFileLinkList = Val
        End Set
    End Property
    Public Property ExportLastFileMemory() As String
        Get
            ExportLastFileMemory = m_exportLastFileMemory
        End Get
        Set(ByVal Val As String)
            m_exportLastFileMemory = Val
        End Set
    End Property
    Public Property ExportLastFileTaskData() As String
        Get
            ExportLastFileTaskData = m_exportLastFileTaskData
        End Get
        Set(ByVal Val As String)
            m_exportLastFileTaskData = Val
        End Set
    End Property

    Public Property ExportFileNameAlertList() As String
        Get
            ExportFileNameAlertList = m_exportFileNameAlertList
        End Get
        Set(ByVal Val As String)
            m_exportFileNameAlertList = Val
        End Set
    End Property
    Public Property ExportFileNameLinkList() As String
        Get
            ExportFileNameLinkList = m_exportFileNameLinkList
        End Get
        Set(ByVal Val As String)
            m_exportFileNameLinkList = Val
        End Set
    End Property
    Public Property ExportFileNameMemory() As String
        Get
            ExportFileNameMemory = m_exportFileNameMemory
        End Get
        Set(ByVal Val As String)
            m_exportFileNameMemory = Val
        End Set
    End Property
    Public Property ExportFileNameTaskData() As String
        Get
            ExportFileNameTaskData = m_exportFileNameTaskData
        End Get
        Set(ByVal Val As String)
            m_exportFileNameTaskData = Val
        End Set
    End Property

    Public Property ReaderSettingsShowAll() As Boolean
        Get
            ' Example: an INI value of -1 or 1 gives True, and 0 or a non-numeric entry gives
            ' False, because read_int returns 0 when conversion fails.
            ReaderSettingsShowAll = (m_readerSettingsShowAll <> 0)
        End Get
        Set(ByVal Val As Boolean)
            ' The setter stores -1 for True. Save writes this field with CStr, so the file holds
            ' "-1", and Reload reads it back as -1 (True).
            m_readerSettingsShowAll = CInt(Val)
        End Set
    End Property

    ''' <summary>
    ''' Import column numbers and start row default to 0 in Reload; they are stored as plain
    ''' integers with no range check here.
    ''' </summary>
    Public Property ImportLinkListColumnNoEID() As Integer
        Get
            ImportLinkListColumnNoEID = m_importLinkListColumnNoEID
        End Get
        Set(ByVal Val As Integer)
            m_importLinkListColumnNoEID = Val
        End Set
    End Property
    Public Property ImportLinkListColumnNoNID() As Integer
        Get
            ImportLinkListColumnNoNID = m_importLinkListColumnNoNID
        End Get
        Set(ByVal Val As Integer)
            m_importLinkListColumnNoNID = Val
        End Set
    End Property
    Public Property ImportLinkListColumnNoVID() As Integer
        Get
            ImportLinkListColumnNoVID = m_importLinkListColumnNoVID
        End Get
        Set(ByVal Val As Integer)
            m_importLinkListColumnNoVID = Val
        End Set
    End Property
    Public Property ImportLinkListColumnNoAN() As Integer
        Get
            ImportLinkListColumnNoAN = m_importLinkListColumnNoAN
        End Get
        Set(ByVal Val As Integer)
            m_importLinkListColumnNoAN = Val
        End Set
    End Property
    Public Property ImportLinkListColumnNoCC() As Integer
        Get
            ImportLinkListColumnNoCC = m_importLinkListColumnNoCC
        End Get
        Set(ByVal Val As Integer)
            m_importLinkListColumnNoCC = Val
        End Set
    End Property
    ''' <summary>
    ''' The import field separator is read and written with the control-character escaping of
    ''' read_str and write_str, unlike the brace-wrapped export separators.
    ''' </summary>
    Public Property ImportLinkListFieldSeparator() As String
        Get
            ImportLinkListFieldSeparator = m_importLinkListFieldSeparator
        End Get
        Set(ByVal Val As String)
            m_importLinkListFieldSeparator = Val
        End Set
    End Property
    Public Property ImportLinkListStartRow() As Integer
        Get
            ImportLinkListStartRow = m_importLinkListStartRow
        End Get
        Set(ByVal Val As Integer)
            m_importLinkListStartRow = Val
        End Set
    End Property

    ''' <summary>
    ''' These constants sit among the properties but follow the same rule as the others: Save and
    ''' Reload use these names, so the section is "GeneratedVids" on disk.
    ''' </summary>
    Public Const INISECTION_GENERATED_VIDS As String = "GeneratedVids"
    '     GeneratedVids/...
    Public Const INIKEY_GENERATED_VIDS_PREFIX As String = "prefix"
    Public Const INIKEY_GENERATED_VIDS_NUMDIGITS As String = "numDigits"
    Private m_generatedVidsPrefix As String
    ''' <summary>
    ''' Reload defaults this to 5 when the key is missing.
    ''' </summary>
    Private m_generatedVidsNumDigits As Integer

    Public Property GeneratedVidsPrefix() As String
        Get
            GeneratedVidsPrefix = m_generatedVidsPrefix
        End Get
        Set(ByVal Val As String)
            m_generatedVidsPrefix = Val
        End Set
    End Property
    Public Property GeneratedVidsNumDigits() As Integer
        Get
            GeneratedVidsNumDigits = m_generatedVidsNumDigits
        End Get
        Set(ByVal Val As Integer)
            m_generatedVidsNumDigits = Val
        End Set
    End Property

    Public Property ExportPrefixLinkList() As String
        Get
            ExportPrefixLinkList = m_exportPrefixLinkList
        End Get
        Set(ByVal Val As String)
            m_exportPrefixLinkList = Val
        End Set
    End Property

    Public Property ExportSuffixLinkList() As String
        Get
            ExportSuffixLinkList = m_exportSuffixLinkList
        End Get
        Set(ByVal Val As String)
            m_exportSuffixLinkList = Val
        End Set
    End Property

    Public Property ExportPrefixMemory() As String
        Get
            ExportPrefixMemory = m_exportPrefixMemory
        End Get
        Set(ByVal Val As String)
            m_exportPrefixMemory = Val
        End Set
    End Property

    Public Property ExportSuffixMemory() As String
        Get
            ExportSuffixMemory = m_exportSuffixMemory
        End Get
        Set(ByVal Val As String)
            m_exportSuffixMemory = Val
        End Set
    End Property

    ''' <summary>
    ''' Writes every persisted field back to the INI file one key at a time through the write
    ''' helpers. Each key must use the helper whose reader is used in Reload (write_X_str_X with
    ''' read_X_str_X, write_str with read_str, write with read, write_int or write_bool with
    ''' read_int), or values will not round-trip.
    ''' </summary>
    Public Sub Save()

        write_int("Language", INIKEY_LNG_SELECTION, m_lngSelection)
        write_str("Language", INIKEY_LNG_FILENAME, m_lngFileName)

        write_int("Connection", INIKEY_CONNECTION_TYPE, m_connectionType)
        write_int("Connection", INIKEY_CONNECTION_BAUDRATE, m_connectionBaudrate)
        write_str("Connection", INIKEY_CONNECTION_HOST_IP_ADDRESS, m_connectionHostIpAddress)
        write_str("Connection", INIKEY_CONNECTION_HOST_PORT, m_connectionHostPort)
        write_str("Connection", INIKEY_CONNECTION_COMPORT, m_connectionComport)

        ' The flags are normalized here with <>0, so a -1 left in memory by a property setter is
        ' stored as "1".
        write_bool("Export", INIKEY_EXPORT_COLUMNHEADERS_ALERTLIST, (m_exportColumnHeaderAlertList <> 0))
        write_bool("Export", INIKEY_EXPORT_COLUMNHEADERS_LINKLIST, (m_exportColumnHeaderLinkList <> 0))
        write_bool("Export", INIKEY_EXPORT_COLUMNHEADERS_MEMORY, (m_exportColumnHeaderMemory <> 0))
        write_bool("Export", INIKEY_EXPORT_COLUMNHEADERS_TASKDATA, (m_exportColumnHeaderTaskData <> 0))
        ' Separators, prefixes and suffixes are brace-wrapped, for example ";" is stored as "{;}".
        ' Reload must read these keys with read_X_str_X to strip the braces again.
        write_X_str_X("Export", INIKEY_EXPORT_SEPARATOR_ALERTLIST, m_exportSeparatorAlertList)
        write_X_str_X("Export", INIKEY_EXPORT_SEPARATOR_LINKLIST, m_exportSeparatorLinkList)
        write_X_str_X("Export", INIKEY_EXPORT_SEPARATOR_MEMORY, m_exportSeparatorMemory)
        write_X_str_X("Export", INIKEY_EXPORT_PREFIX_LINKLIST, m_exportPrefixLinkList)
        write_X_str_X("Export", INIKEY_EXPORT_SUFFIX_LINKLIST, m_exportSuffixLinkList)
        write_X_str_X("Export", INIKEY_EXPORT_PREFIX_MEMORY, m_exportPrefixMemory)
        write_X_str_X("Export", INIKEY_EXPORT_SUFFIX_MEMORY, m_exportSuffixMemory)
        write_X_str_X("Export", INIKEY_EXPORT_SEPARATOR_TASKDATA, m_exportSeparatorTaskData)
        write_X_str_X("Export", INIKEY_EXPORT_PREFIX_TASKDATA, m_exportPrefixTaskData)
        write_X_str_X("Export", INIKEY_EXPORT_SUFFIX_TASKDATA, m_exportSuffixTaskData)

        ' Item sequences are stored with control-character escaping. The Export and Display
        ' sections reuse the same key names, so each line group writes to a different section.
        write_str("Export", INIKEY_ITEM_SEQUENCE_ALERTLIST, m_exportItemSequenceAlertList)
        write_str("Export", INIKEY_ITEM_SEQUENCE_LINKLIST, m_exportItemSequenceLinkList)
        write_str("Export", INIKEY_ITEM_SEQUENCE_MEMORY, m_exportItemSequenceMemory)
        write_str("Export", INIKEY_ITEM_SEQUENCE_TASKDATA, m_exportItemSequenceTaskData)
        write_str("Display", INIKEY_ITEM_SEQUENCE_ALERTLIST, m_displayItemSequenceAlertList)
        write_str("Display", INIKEY_ITEM_SEQUENCE_LINKLIST, m_displayItemSequenceLinkList)
        write_str("Display", INIKEY_ITEM_SEQUENCE_MEMORY, m_displayItemSequenceMemory)
        write_str("Display", INIKEY_ITEM_SEQUENCE_TASKDATA, m_displayItemSequenceTaskData)

        ' These values are escaped by write_str here, while Reload reads them back with read,
        ' which does not restore control characters.
        write_str("Export", INIKEY_EXPORT_LAST_FILE_ALERTLIST, m_exportLastFileAlertList)
        write_str("Export", INIKEY_EXPORT_LAST_FILE_LINKLIST, m_exportLastFileLinkList)
        write_str("Export", INIKEY_EXPORT_LAST_FILE_MEMORY, m_exportLastFileMemory)

        write_str("Export", INIKEY_EXPORT_FILENAME_ALERTLIST, m_exportFileNameAlertList)
        write_str("Export", INIKEY_EXPORT_FILENAME_LINKLIST, m_exportFileNameLinkList)
        write_str("Export", INIKEY_EXPORT_FILENAME_MEMORY, m_exportFileNameMemory)

        write_int("Options", INIKEY_OPTIONS_AUTOSIZE_LISTVIEWCOLUMNS, m_autoSizeListViewColumns)
        write_int("Options", INIKEY_OPTIONS_EID_DISPLAY_FORMAT, m_eidDisplayFormat)
        write_int("Options", INIKEY_OPTIONS_EID_EXPORT_FORMAT, m_eidExportFormat)
        ' The interval is written as its integer, which is always one of the four accepted members
        ' or 0 because it was stored through the property setter.
        write_int("Options", INIKEY_OPTIONS_PROGRAM_UPDATE_INTERVAL, m_programUpdateInterval)
        write_int("Options", INIKEY_OPTIONS_PROGRAM_UPDATE_LASTCHECK, m_programUpdateLastcheck)

        ' Paths are written raw, without control-character escaping, matching Reload's use of read
        ' for the "Files" section.
        write("Files", INIKEY_PATH_LAST_FILE_ALERTLIST, m_pathAlertList)
        write("Files", INIKEY_PATH_LAST_FILE_LINKLIST, m_pathLinkList)
        write("Files", INIKEY_PATH_LAST_FILE_MEMORY, m_pathMemory)
        write("Files", INIKEY_PATH_LAST_FILE_CONFIGURATION, m_pathConfiguration)
        If (modGlobal.myAppSettings.todo_enableFeatureTaskData) Then
            write("Files", INIKEY_PATH_LAST_FILE_TASKDATA, m_pathTaskData)
        End If
        If (modGlobal.myAppSettings.todo_enableFeatureTaskData) Then
            write("Files", INIKEY_PATH_LAST_FILE_TASKDEFINITIONS, m_pathTaskDefinitions)
        End If

        ' The recent task-definitions file name is written regardless of the feature flag.
        write("Files", INIKEY_RECENT_FILENAME_TASKDEFINITIONS, m_filenameRecentTaskDefinitionsFile)

        write_int("MainWindow", INIKEY_WINDOW_POS_LEFT, m_main_window_pos_left)
        write_int("MainWindow", INIKEY_WINDOW_POS_TOP, m_main_window_pos_top)
        write_int("MainWindow", INIKEY_WINDOW_SIZE_WIDTH, m_main_window_size_width)
        write_int("MainWindow", INIKEY_WINDOW_SIZE_HEIGHT, m_main_window_size_height)
        write_int("MainWindow", INIKEY_WINDOW_STATE, m_main_window_state)

        ' Written as the text of the integer, so True set through the property becomes "-1".
        ' read_int in Reload turns that back into -1.
        write_str(INISECTION_READER_SETTINGS, INIKEY_READER_SETTINGS_SHOW_ALL, CStr(m_readerSettingsShowAll))

        write_int("Import", INIKEY_IMPORT_LINKLIST_COLUMN_NO_EID, m_importLinkListColumnNoEID)
        write_int("Import", INIKEY_IMPORT_LINKLIST_COLUMN_NO_VID, m_importLinkListColumnNoVID)
        write_str("Import", INIKEY_IMPORT_LINKLIST_FIELD_SEPARATOR, m_importLinkListFieldSeparator)
        write_int("Import", INIKEY_IMPORT_LINKLIST_COLUMN_NO_AN, m_importLinkListColumnNoAN)
        write_int("Import", INIKEY_IMPORT_LINKLIST_COLUMN_NO_CC, m_importLinkListColumnNoCC)
        write_int("Import", INIKEY_IMPORT_LINKLIST_COLUMN_NO_NID, m_importLinkListColumnNoNID)
        write_int("Import", INIKEY_IMPORT_LINKLIST_START_ROW, m_importLinkListStartRow)

        ' Generated-VID settings are written last; key order within the file is not relied on by
        ' Reload.
        write_int(INISECTION_GENERATED_VIDS, INIKEY_GENERATED_VIDS_NUMDIGITS, m_generatedVidsNumDigits)
        write_str(INISECTION_GENERATED_VIDS, INIKEY_GENERATED_VIDS_PREFIX, m_generatedVidsPrefix)
    End Sub

    ''' <summary>
    ''' Refreshes every field from the INI file, replacing any value held in memory. A missing key
    ''' yields the default passed to the read helper, and a non-numeric integer entry yields 0.
    ''' Empty separators and item sequences that parse to no keys are then replaced with fallback
    ''' values.
    ''' </summary>
    Public Sub Reload()
        ' *****************************************************************************************
        '             special values first
        ' *****************************************************************************************
        ' Language
        m_lngSelection = read_int("Language", INIKEY_LNG_SELECTION, 0)
        m_lngFileName = read_str("Language", INIKEY_LNG_FILENAME, "")

        ' *****************************************************************************************
        '             read values
        ' *****************************************************************************************
        ' Connection
        m_connectionType = read_int("Connection", INIKEY_CONNECTION_TYPE, 0)
        ' If the key is absent, the fallback is 115200.
        m_connectionBaudrate = read_int("Connection", INIKEY_CONNECTION_BAUDRATE, DEFAULT_VALUE_CONNECTION_BAUDRATE)
        ' This literal address is used only when the key is missing; an empty value in the file is
        ' kept as read.
        m_connectionHostIpAddress = read_str("Connection", INIKEY_CONNECTION_HOST_IP_ADDRESS, "192.168.11.100")
        m_connectionHostPort = read_str("Connection", INIKEY_CONNECTION_HOST_PORT, DEFAULT_VALUE_CONNECTION_HOST_PORT)
        m_connectionComport = read_str("Connection", INIKEY_CONNECTION_COMPORT, "")

        ' Export
        m_exportColumnHeaderAlertList = read_int("Export", INIKEY_EXPORT_COLUMNHEADERS_ALERTLIST, 1)
        m_exportColumnHeaderLinkList = read_int("Export", INIKEY_EXPORT_COLUMNHEADERS_LINKLIST, 1)
        m_exportColumnHeaderMemory = read_int("Export", INIKEY_EXPORT_COLUMNHEADERS_MEMORY, 1)
        m_exportColumnHeaderTaskData = read_int("Export", INIKEY_EXPORT_COLUMNHEADERS_TASKDATA, 1)
        ' read_X_str_X strips the braces Save added, so "{}" in the file gives "". The next line
        ' turns that into ",". Example: "{;}" gives ";" and is kept.
        m_exportSeparatorAlertList = read_X_str_X("Export", INIKEY_EXPORT_SEPARATOR_ALERTLIST, ",")
        If m_exportSeparatorAlertList = "" Then m_exportSeparatorAlertList = ","
        m_exportSeparatorLinkList = read_X_str_X("Export", INIKEY_EXPORT_SEPARATOR_LINKLIST, ",")
        If m_exportSeparatorLinkList = "" Then m_exportSeparatorLinkList = ","
        m_exportSeparatorMemory = read_X_str_X("Export", INIKEY_EXPORT_SEPARATOR_MEMORY, ",")
        If m_exportSeparatorMemory = "" Then m_exportSeparatorMemory = ","

        ' Unlike separators, prefixes and suffixes may stay empty; "{}" in the file gives "".
        m_exportPrefixLinkList = read_X_str_X("Export", INIKEY_EXPORT_PREFIX_LINKLIST, "")
        m_exportSuffixLinkList = read_X_str_X("Export", INIKEY_EXPORT_SUFFIX_LINKLIST, "")

        m_exportPrefixMemory = read_X_str_X("Export", INIKEY_EXPORT_PREFIX_MEMORY, "")
        m_exportSuffixMemory = read_X_str_X("Export", INIKEY_EXPORT_SUFFIX_MEMORY, "")

        m_exportSeparatorTaskData = read_X_str_X("Export", INIKEY_EXPORT_SEPARATOR_TASKDATA, ",")
        If m_exportSeparatorTaskData = "" Then m_exportSeparatorTaskData = ","
        m_exportPrefixTaskData = read_X_str_X("Export", INIKEY_EXPORT_PREFIX_TASKDATA, "")
        m_exportSuffixTaskData = read_X_str_X("Export", INIKEY_EXPORT_SUFFIX_TASKDATA, "")

        ''#########################################################################################
        ''########### Export Item Sequences (strings) #############################################
        '############################# Alert List ################################################
        m_exportItemSequenceAlertList = read_str("Export", INIKEY_ITEM_SEQUENCE_ALERTLIST, "")
        ' The stored string is parsed by its sequence class. If it yields no item keys (an empty
        ' entry, for example), the class's DefaultSequenceString replaces it, so the field never
        ' stays empty after Reload.
        Dim tmpItemSeq As CItemSequence = New CItemSequenceAlertListExport(m_exportItemSequenceAlertList)
        If tmpItemSeq.getAllItemKeys().Length < 1 Then
            m_exportItemSequenceAlertList = tmpItemSeq.DefaultSequenceString
        End If
        '############################# Link List ################################################
        m_exportItemSequenceLinkList = read_str("Export", INIKEY_ITEM_SEQUENCE_LINKLIST, "123")
        tmpItemSeq = New CItemSequenceLinkListExport(m_exportItemSequenceLinkList)
        If tmpItemSeq.getAllItemKeys().Length < 1 Then
            m_exportItemSequenceLinkList = tmpItemSeq.DefaultSequenceString
        End If
        '############################# Memory ################################################
        m_exportItemSequenceMemory = read_str("Export", INIKEY_ITEM_SEQUENCE_MEMORY, "")
        ' The memory sequence classes are held in their own typed variables because their fallback
        ' comes from DefaultIniString() rather than DefaultSequenceString.
        Dim tmpExportItemSeqMemory As New CItemSequenceMemoryExport(m_exportItemSequenceMemory)
        If tmpExportItemSeqMemory.getAllItemKeys().Length < 1 Then
            m_exportItemSequenceMemory = CStr(tmpExportItemSeqMemory.DefaultIniString())
        End If
        '############################# TaskData ################################################
        m_exportItemSequenceTaskData = read_str("Export", INIKEY_ITEM_SEQUENCE_TASKDATA, "")
        tmpItemSeq = New CItemSequenceTaskDataExport(m_exportItemSequenceTaskData)
        If tmpItemSeq.getAllItemKeys().Length < 1 Then
            m_exportItemSequenceTaskData = tmpItemSeq.DefaultSequenceString
        End If

        ''#########################################################################################
        ''########### Display Item Sequences (strings) ############################################
        '############################# Alert List ################################################
        m_displayItemSequenceAlertList = read_str("Display", INIKEY_ITEM_SEQUENCE_ALERTLIST, "")
        tmpItemSeq = New CItemSequenceAlertListDisplay(m_displayItemSequenceAlertList)
        If tmpItemSeq.getAllItemKeys().Length < 1 Then
            m_displayItemSequenceAlertList = tmpItemSeq.DefaultSequenceString
        End If
        '############################# Link List ################################################
        m_displayItemSequenceLinkList = read_str("Display", INIKEY_ITEM_SEQUENCE_LINKLIST, "")
        tmpItemSeq = New CItemSequenceLinkListDisplay(m_displayItemSequenceLinkList)
        If tmpItemSeq.getAllItemKeys().Length < 1 Then
            m_displayItemSequenceLinkList = tmpItemSeq.DefaultSequenceString
        End If
        '############################# Memory ################################################
        m_displayItemSequenceMemory = read_str("Display", INIKEY_ITEM_SEQUENCE_MEMORY, "")
        ' The display memory sequence follows the same pattern, taking its fallback from
        ' DefaultIniString().
        Dim tmpDisplayItemSeqMemory As New CItemSequenceMemoryDisplay(m_displayItemSequenceMemory)
        If tmpDisplayItemSeqMemory.getAllItemKeys().Length < 1 Then
            m_displayItemSequenceMemory = tmpDisplayItemSeqMemory.DefaultIniString()
        End If
        '############################# TaskData ################################################
        m_displayItemSequenceTaskData = read_str("Display", INIKEY_ITEM_SEQUENCE_TASKDATA, "")
        tmpItemSeq = New CItemSequenceTaskDataDisplay(m_displayItemSequenceTaskData)
        If tmpItemSeq.getAllItemKeys().Length < 1 Then
            m_displayItemSequenceTaskData = tmpItemSeq.DefaultSequenceString
        End If

        ' These use read, which does not restore control-character representations.
        m_exportLastFileAlertList = read(INISECTION_EXPORT, INIKEY_EXPORT_LAST_FILE_ALERTLIST, "")
        m_exportLastFileLinkList = read(INISECTION_EXPORT, INIKEY_EXPORT_LAST_FILE_LINKLIST, "")
        m_exportLastFileMemory = read(INISECTION_EXPORT, INIKEY_EXPORT_LAST_FILE_MEMORY, "")


        ' Options
        m_autoSizeListViewColumns = read_int("Options", INIKEY_OPTIONS_AUTOSIZE_LISTVIEWCOLUMNS, DEFAULT_VALUE_AUTOSIZE_LISTVIEWCOLUMNS)
        m_eidDisplayFormat = read_int("Options", INIKEY_OPTIONS_EID_DISPLAY_FORMAT, DEFAULT_VALUE_EID_DISPLAY_FORMAT)
        m_eidExportFormat = read_int("Options", INIKEY_OPTIONS_EID_EXPORT_FORMAT, DEFAULT_VALUE_EID_EXPORT_FORMAT)
        ' This goes through the property setter rather than the field, so a stored value outside
        ' the four accepted members is reduced to 0.
        ProgramUpdateInterval = CType(read_int("Options", INIKEY_OPTIONS_PROGRAM_UPDATE_INTERVAL, DEFAULT_VALUE_PROGRAM_UPDATE_INTERVAL), CConstants.ProgramUpdateInterval)
        ' A missing entry gives 0, which CDatum converts to the reference date itself when
        ' isProgramUpdateCheckRequired runs.
        m_programUpdateLastcheck = read_int("Options", INIKEY_OPTIONS_PROGRAM_UPDATE_LASTCHECK, 0)

        ' Files
        m_pathAlertList = read("Files", INIKEY_PATH_LAST_FILE_ALERTLIST, "")
        m_pathLinkList = read("Files", INIKEY_PATH_LAST_FILE_LINKLIST, "")
        m_pathMemory = read("Files", INIKEY_PATH_LAST_FILE_MEMORY, "")
        m_pathConfiguration = read("Files", INIKEY_PATH_LAST_FILE_CONFIGURATION, "")
        ' Task-data paths are read even when the feature flag kept Save from writing them, so they
        ' hold whatever the file last had.
        m_pathTaskData = read("Files", INIKEY_PATH_LAST_FILE_TASKDATA, "")
        m_pathTaskDefinitions = read("Files", INIKEY_PATH_LAST_FILE_TASKDEFINITIONS, "")
        m_filenameRecentTaskDefinitionsFile = read("Files", INIKEY_RECENT_FILENAME_TASKDEFINITIONS, "")

        ' Exports
        m_exportFileNameAlertList = read_str("Export", INIKEY_EXPORT_FILENAME_ALERTLIST, "")
        m_exportFileNameLinkList = read_str("Export", INIKEY_EXPORT_FILENAME_LINKLIST, "")
        m_exportFileNameMemory = read_str("Export", INIKEY_EXPORT_FILENAME_MEMORY, "")

        ' Window position/size
        m_main_window_pos_left = read_int("MainWindow", INIKEY_WINDOW_POS_LEFT, -1)
        m_main_window_pos_top = read_int("MainWindow", INIKEY_WINDOW_POS_TOP, -1)
        m_main_window_size_width = read_int("MainWindow", INIKEY_WINDOW_SIZE_WIDTH, -1)
        m_main_window_size_height = read_int("MainWindow", INIKEY_WINDOW_SIZE_HEIGHT, -1)
        m_main_window_state = read_int("MainWindow", INIKEY_WINDOW_STATE, 0)

        ' Read as an integer even though Save writes it with write_str. A value of "-1" or "1"
        ' both become true through the property's <>0 test.
        m_readerSettingsShowAll = read_int(INISECTION_READER_SETTINGS, INIKEY_READER_SETTINGS_SHOW_ALL, 0)
        m_importLinkListColumnNoEID = read_int("Import", INIKEY_IMPORT_LINKLIST_COLUMN_NO_EID, 0)
        m_importLinkListColumnNoVID = read_int("Import", INIKEY_IMPORT_LINKLIST_COLUMN_NO_VID, 0)
        ' This default uses read_str, so a missing key gives "," after the (no-op)
        ' control-character restoration.
        m_importLinkListFieldSeparator = read_str("Import", INIKEY_IMPORT_LINKLIST_FIELD_SEPARATOR, ",")
        m_importLinkListColumnNoAN = read_int("Import", INIKEY_IMPORT_LINKLIST_COLUMN_NO_AN, 0)
        m_importLinkListColumnNoCC = read_int("Import", INIKEY_IMPORT_LINKLIST_COLUMN_NO_CC, 0)
        m_importLinkListColumnNoNID = read_int("Import", INIKEY_IMPORT_LINKLIST_COLUMN_NO_NID, 0)
        m_importLinkListStartRow = read_int("Import", INIKEY_IMPORT_LINKLIST_START_ROW, 0)

        ' If the key is missing, numDigits falls back to 5 and prefix to "".
        m_generatedVidsNumDigits = read_int(CMySettings.INISECTION_GENERATED_VIDS, CMySettings.INIKEY_GENERATED_VIDS_NUMDIGITS, 5)
        m_generatedVidsPrefix = read_str(CMySettings.INISECTION_GENERATED_VIDS, CMySettings.INIKEY_GENERATED_VIDS_PREFIX, "")

    End Sub

#End Region

#Region "Read and write to INI file"

    ''' <summary>
    ''' The lowest-level writer, used directly for paths; every other writer ends at
    ''' INIAccess.INIWrite with the current m_iniFileName.
    ''' </summary>
    Private Sub write(ByVal strSection As String, ByVal strKey As String, ByVal value As String)
        INIAccess.INIWrite(m_iniFileName, strSection, strKey, value)
    End Sub

    ''' <summary>
    ''' Pairs with read_str. Together they let values containing line breaks or other control
    ''' characters survive a single-line INI entry.
    ''' </summary>
    Private Sub write_str(ByVal strSection As String, ByVal strKey As String, ByVal value As String)
        ' replace linefeed etc. by their string representation first, then save Text in INI-file in value category
        write(strSection, strKey, modUtl.replaceControlCharacters(value))
    End Sub
    ''' <summary>
    ''' The integer is stored as decimal text, for example 115200 becomes "115200". read_int
    ''' converts it back with CInt.
    ''' </summary>
    Private Sub write_int(ByVal strSection As String, ByVal strKey As String, ByVal value As Integer)
        ' save Integer value in ini-file
        INIAccess.INIWrite(m_iniFileName, strSection, strKey, CStr(value))
    End Sub
    ''' <summary>
    ''' Only "1" or "0" is written. read_int turns them back into 1 or 0, and read_bool into True or
    ''' False.
    ''' </summary>
    Private Sub write_bool(ByVal strSection As String, ByVal strKey As String, ByVal value As Boolean)
        ' save Boolean value in ini-file
        INIAccess.INIWrite(m_iniFileName, strSection, strKey, If(value = True, "1", "0"))
    End Sub
    ''' <summary>
    ''' The point is stored as X and Y joined by a semicolon, for example Point(10, 20) becomes
    ''' "10;20".
    ''' </summary>
    Private Sub write_point(ByVal strSection As String, ByVal strKey As String, ByVal value As Point)
        Dim strValue As String = String.Format("{0};{1}", value.X, value.Y)
        INIAccess.INIWrite(m_iniFileName, strSection, strKey, strValue)
    End Sub

    ''' <summary>
    ''' Example: a separator ";" is stored as "{;}". With the braces in place, even a single space
    ''' or tab value gives a visible, non-blank entry in the file.
    ''' </summary>
    Private Sub write_X_str_X(ByVal strSection As String, ByVal strKey As String, ByVal value As String)
        ' replace linefeed etc. by their string representation first, then surround text by {}. Save finally Text in INI-file
        write(strSection, strKey, "{" & modUtl.replaceControlCharacters(value) & "}")
    End Sub

    ''' <summary>
    ''' Returns the entry text unchanged, or strDefault when INIAccess does not find it; nothing is
    ''' escaped or restored.
    ''' </summary>
    Private Function read(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        read = INIAccess.INIRead(m_iniFileName, strSection, strKey, strDefault)
    End Function
    ''' <summary>
    ''' This is the only public reader, so code outside the class can fetch any section and key with
    ''' control characters restored. The default also goes through the restore step.
    ''' </summary>
    Public Function read_str(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        ' replace string representation of control characters by the characters, (e.g. replaces "$0D$0A" by x0D&x0A), finally the sting is returned
        read_str = modUtl.restoreControlCharacters(read(strSection, strKey, strDefault))
    End Function
    ''' <summary>
    ''' The default travels as text to INIAccess and is converted back. If the stored text does not
    ''' convert, for example "fast", the exception is swallowed and 0 is returned, not iDefault.
    ''' CInt rounds fractional text to the nearest even number on a tie, so "2.5" becomes 2.
    ''' </summary>
    Private Function read_int(ByVal strSection As String, ByVal strKey As String, ByVal iDefault As Integer) As Integer
        Dim tmpTemp As Integer = 0
        Try
            tmpTemp = CInt(INIAccess.INIRead(m_iniFileName, strSection, strKey, CStr(iDefault)))
        Catch ex As Exception
        End Try
        Return tmpTemp
    End Function

    ''' <summary>
    ''' Works like read_int but reports nonzero as True. Unconvertible text therefore gives False,
    ''' not the default.
    ''' </summary>
    Private Function read_bool(ByVal strSection As String, ByVal strKey As String, ByVal iDefault As Integer) As Boolean
        Dim tmpTemp As Integer = 0
        Try
            tmpTemp = CInt(INIAccess.INIRead(m_iniFileName, strSection, strKey, CStr(iDefault)))
        Catch ex As Exception
        End Try
        Return tmpTemp <> 0
    End Function

    Private Function read_X_str_X(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        ' Control characters are restored first, then every leading "{" and trailing "}" is
        ' trimmed. Example: "{;}" gives ";". An unwrapped hand-edited value such as ";" passes
        ' unchanged. A stored "{{}" gives "", which Reload replaces with "," for separators.
        Return modUtl.restoreControlCharacters(read(strSection, strKey, strDefault)).TrimStart("{"c).TrimEnd("}"c)
    End Function

#End Region

End Class 'cMySettings
