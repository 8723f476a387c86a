''' <summary>
''' Works out the folders and file names the application uses for alert lists, link lists,
''' downloaded memory data, configuration, language files, logs, task data, task definitions and
''' firmware updates. The constructor fills m_filePathes once. For each category it takes a stored
''' path from mySettings when that path is longer than one character, and otherwise uses a default
''' folder. Every default folder sits under the personal documents folder, then the company name,
''' then the application title, and buildDefaultPath creates it on disk. Most property getters check
''' again that the stored folder exists and fall back to the default if it does not, and some
''' setters also write the new value back to mySettings. The file-name helpers return bare names
''' made from a prefix and a timestamp, or from a reader's model name and serial number.
''' </summary>
Public Class CPath
    ''' <summary>
    ''' Path.ChangeExtension adds the dot itself, so each extension is written without one.
    ''' </summary>
    Public Const FILEEXTENSION_LINKLIST As String = "alLink"
    Public Const FILEEXTENSION_ALERTLIST As String = "alAlert"
    Public Const FILEEXTENSION_READERSETTINGS As String = "alSettings"
    Public Const FILEEXTENSION_RECORDEDDATA As String = "alRecords"
    Public Const FILEEXTENSION_TASKDEFINITIONS As String = "apr"
    Public Const FILEEXTENSION_LANGUAGE As String = "lng"
    Public Const FILEEXTENSION_MYSETTINGS As String = "ini"

    ''' <summary>
    ''' Folder names that buildDefaultPath appends to the documents, company and title base; the
    ''' memory folder name contains a space.
    ''' </summary>
    Private Const FOLDERNAME_ALERTLIST As String = "alertlist"
    Private Const FOLDERNAME_LINKLIST As String = "linklist"
    Private Const FOLDERNAME_MEMORY As String = "download data"
    Private Const FOLDERNAME_CONFIGURATION As String = "configuration"
    Private Const FOLDERNAME_LANGUAGE As String = "lng"
    Private Const FOLDERNAME_LOG As String = "log"
    Private Const FOLDERNAME_TASKDATA As String = "taskdata"
    Private Const FOLDERNAME_TASKDEFINITIONS As String = "tasks"
    Private Const FOLDERNAME_FW_UPDATES As String = "updates"

    ''' <summary>
    ''' Each prefix is joined to a timestamp by an underscore in the getNewFileName functions.
    ''' </summary>
    Private Const PREFIX_FILENAME_ALERTLIST As String = "alertlist"
    Private Const PREFIX_FILENAME_LINKLIST As String = "linklist"
    Private Const PREFIX_FILENAME_MEMORY As String = "memory"
    Private Const PREFIX_FILENAME_READERSETTINGS As String = "readersettings"

    Private Const FILENAME_SHOWIN_READERSETTINGS As String = "showInSettings.cfg"
    Private Const FILENAME_MY_SETTINGS As String = "settings.cfg"

    ''' <summary>
    ''' Holds one folder string per data category. The constructor fills it, and afterwards it
    ''' changes only through the matching property setters.
    ''' </summary>
    Private Structure filePathStruct
        Dim path_linkList As String
        Dim path_alertList As String
        Dim path_memory As String
        Dim path_configuration As String
        Dim path_language As String
        Dim path_log As String
        Dim path_taskdata As String
        Dim path_taskDefinitions As String
        Dim path_fwUpdates As String
    End Structure
    ''' <summary>
    ''' Holds the pathes for linklists, alertlists and settings
    ''' </summary>
    Private m_filePathes As filePathStruct

    ''' <summary>
    ''' Returns a file name without a folder, so callers must combine it with Path_alertList. The
    ''' result looks like "alertlist_YYYY-MM-DD_hh-mm-ss.alAlert". The timestamp contains no dot, so
    ''' ChangeExtension appends the extension rather than replacing anything.
    ''' </summary>
    Public Function getNewFileName_alertList() As String
        Return System.IO.Path.ChangeExtension(String.Format("{0}_{1}", PREFIX_FILENAME_ALERTLIST, getTimestamp), CPath.FILEEXTENSION_ALERTLIST)
    End Function

    Public Function getNewFileName_linkList() As String
        Return System.IO.Path.ChangeExtension(String.Format("{0}_{1}", PREFIX_FILENAME_LINKLIST, getTimestamp), CPath.FILEEXTENSION_LINKLIST)
    End Function

    ''' <summary>
    ''' The caller chooses the extension, which makes this one prefix usable for different export
    ''' formats.
    ''' </summary>
    Public Function getNewFileName_memory(extension As String) As String
        Return System.IO.Path.ChangeExtension(String.Format("{0}_{1}", CPath.PREFIX_FILENAME_MEMORY, getTimestamp), extension)
    End Function

    ''' <summary>
    ''' Has no timestamp and no extension, so the same reader always gets the same name.
    ''' </summary>
    Public Function getNewFileName_readerSettings(rv As ReaderVersion) As String
        Return String.Format("Settings_{0}_{1}", rv.ReaderModelName, rv.SerialNumber(False))
    End Function

    ''' <summary>
    ''' D4 and D2 pad with zeros, so hour 9, minute 5, second 3 gives "09-05-03". Hyphens and an
    ''' underscore stand in for colons and spaces so the result is valid inside a file name. Hour
    ''' runs from 0 to 23, and two calls within the same second give identical text.
    ''' </summary>
    Private Function getTimestamp(d As DateTime) As String
        Return String.Format("{0:D4}-{1:D2}-{2:D2}_{3:D2}-{4:D2}-{5:D2}", d.Year, d.Month, d.Day, d.Hour, d.Minute, d.Second)
    End Function
    ''' <summary>
    ''' Uses local time from Now, so two files created in the same second get the same name.
    ''' </summary>
    Private Function getTimestamp() As String
        Return getTimestamp(Now())
    End Function

    ''' <summary>
    ''' Uses the group's creation time rather than the current time, so repeated exports of one
    ''' group produce the same file name. mg.Name is inserted exactly as it is.
    ''' </summary>
    Public Function getNewFileName_memoryGroup(mg As CMemoryGroup, extension As String) As String
        Return System.IO.Path.ChangeExtension(String.Format("{0}_{1}_{2}", CPath.PREFIX_FILENAME_MEMORY, mg.Name, getTimestamp(mg.CreationTimeStamp)), extension)
    End Function

    ''' <summary>
    ''' Reads mySettings, so the settings must already be loaded before a CPath is created. Each
    ''' default is built before the stored value is checked, so every default folder named here is
    ''' created on disk even when a stored path replaces it.
    ''' </summary>
    Public Sub New()
        'set pathes defaults
        Me.m_filePathes.path_alertList = Me.buildDefaultPath_alertList
        ' A stored path is adopted without checking that the folder exists; for the categories
        ' that have one, the property getters do that check on each read.
        If mySettings.PathAlertList.Length > 1 Then Me.m_filePathes.path_alertList = mySettings.PathAlertList
        Me.m_filePathes.path_linkList = CPath.buildDefaultPath_linkList
        If mySettings.PathLinkList.Length > 1 Then Me.m_filePathes.path_linkList = mySettings.PathLinkList
        Me.m_filePathes.path_memory = CPath.buildDefaultPath(CPath.FOLDERNAME_MEMORY)
        If mySettings.PathMemory.Length > 1 Then Me.m_filePathes.path_memory = mySettings.PathMemory
        Me.m_filePathes.path_configuration = CPath.buildDefaultPath(CPath.FOLDERNAME_CONFIGURATION)
        If mySettings.PathConfiguration.Length > 1 Then Me.m_filePathes.path_configuration = mySettings.PathConfiguration

        ' Language, log and firmware-update folders have no stored setting here, so changes made
        ' through their setters last only for this instance.
        Me.m_filePathes.path_language = CPath.buildDefaultPath_language

        Me.m_filePathes.path_log = CPath.buildDefaultPath_log

        Me.m_filePathes.path_taskdata = CPath.buildDefaultPath(CPath.FOLDERNAME_TASKDATA)
        If mySettings.PathTaskData.Length > 1 Then Me.m_filePathes.path_taskdata = mySettings.PathTaskData

        Me.m_filePathes.path_taskDefinitions = CPath.buildDefaultPath(CPath.FOLDERNAME_TASKDEFINITIONS)
        If mySettings.PathTaskDefinitions.Length > 1 Then Me.m_filePathes.path_taskDefinitions = mySettings.PathTaskDefinitions

        Me.m_filePathes.path_fwUpdates = CPath.buildDefaultPath(CPath.FOLDERNAME_FW_UPDATES)

    End Sub
    ''' <summary>
    ''' if no custom path setting is stored in mySettings, the "alertList" folder within the application folder of your MyDocuments folder is selected as the default path.
    ''' </summary>
    Private Function buildDefaultPath_alertList() As String
        Return CPath.buildDefaultPath(CPath.FOLDERNAME_ALERTLIST)
    End Function
    ''' <summary>
    ''' if no custom path setting is stored in mySettings, the "linklist" folder within the application folder of your MyDocuments folder is selected as the default path.
    ''' </summary>
    Private Shared Function buildDefaultPath_linkList() As String
        Return CPath.buildDefaultPath(CPath.FOLDERNAME_LINKLIST)
    End Function
    ''' <summary>
    ''' if no custom path setting is stored in mySettings, the "download data" folder within the application folder of your MyDocuments folder is selected as the default path.
    ''' </summary>
    Private Shared Function buildDefaultPath_memory() As String
        Return CPath.buildDefaultPath(CPath.FOLDERNAME_MEMORY)
    End Function
    ''' <summary>
    ''' if no custom path setting is stored in mySettings, the "configuration" folder within the application folder of your MyDocuments folder is selected as the default path.
    ''' </summary>
    Private Shared Function buildDefaultPath_configuration() As String
        Return CPath.buildDefaultPath(CPath.FOLDERNAME_CONFIGURATION)
    End Function

    Private Shared Function buildDefaultPath_language() As String
        Return CPath.buildDefaultPath(CPath.FOLDERNAME_LANGUAGE)
    End Function

    Private Shared Function buildDefaultPath_log() As String
        Return CPath.buildDefaultPath(CPath.FOLDERNAME_LOG)
    End Function

    Private Shared Function buildDefaultPath_taskDefinitions() As String
        Return CPath.buildDefaultPath(CPath.FOLDERNAME_TASKDEFINITIONS)
    End Function

    Private Shared Function buildDefaultPath_fwUpdates() As String
        Return CPath.buildDefaultPath(CPath.FOLDERNAME_FW_UPDATES)
    End Function

    ''' <summary>
    ''' Combines the same documents, company and title base as buildDefaultPath but adds no
    ''' subfolder and does not create anything on disk.
    ''' </summary>
    Public Shared Function getSelverixDataPath() As String
        Return System.IO.Path.Combine(System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal), System.Windows.Forms.Application.CompanyName), My.Application.Info.Title)
    End Function

    ''' <summary>
    ''' Directory.CreateDirectory does nothing if the folder already exists and creates any missing
    ''' parent folders. Every call therefore touches the disk, including each getter fallback and
    ''' the configuration file-name helpers. Errors from CreateDirectory, such as denied access,
    ''' propagate to the caller.
    ''' </summary>
    Private Shared Function buildDefaultPath(lastPath As String) As String
        'C:\Users\Name\Documents
        Dim documentsPath As String = System.IO.Path.Combine(System.IO.Path.Combine(System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal), System.Windows.Forms.Application.CompanyName), My.Application.Info.Title), lastPath)
        'create the directory if it doesn't exist already
        System.IO.Directory.CreateDirectory(documentsPath)
        Return documentsPath
    End Function

    ''' <summary>
    ''' Each read checks again that the stored folder exists. If it has been removed, the default
    ''' folder is created and returned, but m_filePathes keeps the stored value. As a result, the
    ''' stored folder becomes active again as soon as it reappears.
    ''' </summary>
    Public Property Path_alertList() As String
        ''' <summary>
        ''' a directory for the alert list is returned. It is created if it's neccessary.
        ''' </summary>
        Get
            Dim activePath As String
            If System.IO.Directory.Exists(Me.m_filePathes.path_alertList) = True Then
                activePath = Me.m_filePathes.path_alertList
            Else
                activePath = Me.buildDefaultPath_alertList
            End If
            Return activePath
        End Get
        Set(ByVal value As String)
            ' The value is taken without validation and saved to mySettings, so a bad path
            ' persists; the getter's existence check is what keeps callers on a usable folder.
            Me.m_filePathes.path_alertList = value
            mySettings.PathAlertList = value
        End Set
    End Property

    Public Property Path_linkList() As String
        ''' <summary>
        ''' a directory for the linklist is returned. It is created if it's neccessary.
        ''' </summary>
        Get
            Dim activePath As String
            If System.IO.Directory.Exists(Me.m_filePathes.path_linkList) = True Then
                activePath = Me.m_filePathes.path_linkList
            Else
                activePath = CPath.buildDefaultPath_linkList
            End If
            Return activePath
        End Get
        Set(ByVal value As String)
            Me.m_filePathes.path_linkList = value
            mySettings.PathLinkList = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike most of the other properties, this returns the stored value with no existence check
    ''' and no fallback to the default, and the setter does not save to mySettings.
    ''' </summary>
    Public Property Path_memory() As String
        ''' <summary>
        ''' a directory for the "download data" is returned.
        ''' </summary>
        Get
            Return Me.m_filePathes.path_memory
        End Get
        Set(ByVal value As String)
            Me.m_filePathes.path_memory = value
        End Set
    End Property

    ''' <summary>
    ''' Behaves like Path_memory: no existence check, no fallback, and the setter only changes this
    ''' instance.
    ''' </summary>
    Public Property Path_taskdata() As String
        ''' <summary>
        ''' a directory for the task data is returned.
        ''' </summary>
        Get
            Return Me.m_filePathes.path_taskdata
        End Get
        Set(ByVal value As String)
            Me.m_filePathes.path_taskdata = value
        End Set
    End Property

    ''' <summary>
    ''' Same existence check and fallback as Path_alertList, and the setter also saves the new value
    ''' to mySettings.
    ''' </summary>
    Public Property Path_configuration() As String
        ''' <summary>
        ''' a directory for the configuration is returned. It is created if it's neccessary.
        ''' </summary>
        Get
            Dim activePath As String
            If System.IO.Directory.Exists(Me.m_filePathes.path_configuration) = True Then
                activePath = Me.m_filePathes.path_configuration
            Else
                activePath = CPath.buildDefaultPath_configuration()
            End If
            Return activePath
        End Get
        Set(ByVal value As String)
            Me.m_filePathes.path_configuration = value
            mySettings.PathConfiguration = value
        End Set
    End Property

    ''' <summary>
    ''' The setter does not save to mySettings, so a changed language folder holds only for this
    ''' instance.
    ''' </summary>
    Public Property Path_language() As String
        ''' <summary>
        ''' a directory for the language files is returned. It is created if it's neccessary.
        ''' </summary>
        Get
            Dim activePath As String
            If System.IO.Directory.Exists(Me.m_filePathes.path_language) = True Then
                activePath = Me.m_filePathes.path_language
            Else
                activePath = CPath.buildDefaultPath_language()
            End If
            Return activePath
        End Get
        Set(ByVal value As String)
            Me.m_filePathes.path_language = value
        End Set
    End Property

    Public Property Path_log() As String
        ''' <summary>
        ''' a directory for the log files is returned. It is created if it's neccessary.
        ''' </summary>
        Get
            Dim activePath As String
            If System.IO.Directory.Exists(Me.m_filePathes.path_log) = True Then
                activePath = Me.m_filePathes.path_log
            Else
                activePath = CPath.buildDefaultPath_log()
            End If
            Return activePath
        End Get
        Set(ByVal value As String)
            Me.m_filePathes.path_log = value
        End Set
    End Property


    ''' <summary>
    ''' Same existence check and fallback as Path_alertList, and the setter also saves the new value
    ''' to mySettings.
    ''' </summary>
    Public Property Path_taskDefinitions() As String
        ''' <summary>
        ''' a directory for the task definitions is returned. It is created if it's neccessary.
        ''' </summary>
        Get
            Dim activePath As String
            If System.IO.Directory.Exists(Me.m_filePathes.path_taskDefinitions) = True Then
                activePath = Me.m_filePathes.path_taskDefinitions
            Else
                activePath = CPath.buildDefaultPath_taskDefinitions()
            End If
            Return activePath
        End Get
        Set(ByVal value As String)
            Me.m_filePathes.path_taskDefinitions = value
            mySettings.PathTaskDefinitions = value
        End Set
    End Property

    ''' <summary>
    ''' The fallback creates the default updates folder whenever the stored one is missing, and the
    ''' setter only changes this instance.
    ''' </summary>
    Public Property Path_fwUpdates() As String
        ''' <summary>
        ''' a directory for the firmware updates is returned. It is created if it's neccessary.
        ''' </summary>
        Get
            Dim activePath As String
            If System.IO.Directory.Exists(Me.m_filePathes.path_fwUpdates) = True Then
                activePath = Me.m_filePathes.path_fwUpdates
            Else
                activePath = CPath.buildDefaultPath_fwUpdates()
            End If
            Return activePath
        End Get
        Set(ByVal value As String)
            Me.m_filePathes.path_fwUpdates = value
        End Set
    End Property

    ''' <summary>
    ''' Always uses the default configuration folder rather than Path_configuration, so a custom
    ''' configuration path does not move this file.
    ''' </summary>
    Public Function get_fullFileName_showInSettings() As String
        Return System.IO.Path.Combine(CPath.buildDefaultPath_configuration(), CPath.FILENAME_SHOWIN_READERSETTINGS)
    End Function

    ''' <summary>
    ''' Returns the bare name only, for callers that supply their own folder.
    ''' </summary>
    Public Function get_fileName_showInSettings() As String
        Return CPath.FILENAME_SHOWIN_READERSETTINGS
    End Function

    ''' <summary>
    ''' Shared so it can be called before any CPath instance exists. The name comes from the
    ''' assembly name with the ini extension; for example, an assembly named "App" gives "App.ini"
    ''' in the default configuration folder. Any custom configuration path is ignored.
    ''' </summary>
    Public Shared Function get_fullFileName_MySettings() As String
        Dim settingsFileName As String = System.IO.Path.ChangeExtension(My.Application.Info.AssemblyName, CPath.FILEEXTENSION_MYSETTINGS)
        Return System.IO.Path.Combine(CPath.buildDefaultPath_configuration(), settingsFileName)
    End Function

    ''' <summary>
    ''' Path_language may return the default language folder when the custom one is missing, so the
    ''' same file name can resolve to different folders.
    ''' </summary>
    Public Function get_fullFileName_lngfile(lngFileName As String) As String
        Return System.IO.Path.Combine(Me.Path_language, lngFileName)
    End Function

    ''' <summary>
    ''' Uses the global myPath instance rather than Me. Falls back to the default language file when
    ''' the stored name is empty or the file is missing.
    ''' </summary>
    Public Function getFullFileName_current_lngFile() As String
        Dim lngFileName As String = mySettings.LngFileName
        If lngFileName <> "" Then
            lngFileName = myPath.get_fullFileName_lngfile(lngFileName)
            If System.IO.File.Exists(lngFileName) = True Then
                Return lngFileName
            End If
        End If
        Return getFullFileName_default_lngFile()
    End Function

    Public Function getFullFileName_default_lngFile() As String
        ' The default language file name is the assembly name with the lng extension. Whether that
        ' file exists is not checked here.
        Dim lngFileName As String = System.IO.Path.ChangeExtension(My.Application.Info.AssemblyName, CPath.FILEEXTENSION_LANGUAGE)
        Return myPath.get_fullFileName_lngfile(lngFileName)
    End Function

    ''' <summary>
    ''' Compares case-insensitively against the settings file path. On a match it shows the error
    ''' box and reaches End Function without a Return, so the function returns False.
    ''' </summary>
    Public Shared Function is_fileName_allowed(strFullFileName As String) As Boolean
        If StrComp(strFullFileName, CPath.get_fullFileName_MySettings, CompareMethod.Text) <> 0 Then
            Return True
        Else
            CGuiHelper.MsgBoxError("forbidden!", 0)
        End If
    End Function

    Public Shared Function suggest_filename_export_memory() As String
        Return formatStringReplaceDateTime_now(_SID(SID.FILENAME_export_memory))
    End Function

    ''' <summary>
    ''' The "/e," switch opens Explorer with the folder view. The quotes keep paths with spaces
    ''' together as one argument. A null or empty path does nothing, and errors from starting the
    ''' process are shown in a message box instead of being thrown.
    ''' </summary>
    Public Shared Sub OpenPathInExplorer(path As String)
        If String.IsNullOrEmpty(path) = False Then
            Try
                Dim myArguments As String = "/e," & """" & path & """"
                System.Diagnostics.Process.Start("explorer.exe", myArguments)
            Catch ex As Exception
                CGuiHelper.MsgBoxError(ex.Message, 0)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Has no As clause, so the result is typed as Object. With no arguments it returns the
    ''' documents folder itself, and no folder is created. If an argument is a rooted path,
    ''' Path.Combine drops everything combined before it.
    ''' </summary>
    Public Shared Function combinePaths(ParamArray foldersInMyDocuments() As String)
        Dim docPath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        For Each myFolder As String In foldersInMyDocuments
            docPath = System.IO.Path.Combine(docPath, myFolder)
        Next
        Return docPath
    End Function

End Class
