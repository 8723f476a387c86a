' Finds firmware update files for the reader and for its Bluetooth and WLAN modules in the update
' folder, and counts the ones worth offering. Each instance wraps one file path and, whenever that
' path is assigned, splits the file name at underscores into a device name and a version string.
' The shared lookups pick wildcard patterns from the shared myReaderVersion state and from
' CMyDevice.checkUsbConnected, scan one folder through getUpdateFilesInPath, and return lists
' sorted highest version first. The counting routines depend on that order, because
' countUpdateFiles_newer compares only the first entry of each list with the version on the
' reader.
Imports System.IO
Public Class CUpdateFile
    ''' <summary>
    ''' Patterns are matched with the Like operator after both sides are lowercased, so "*" stands
    ''' for any run of characters and case is ignored; "wf63-c_1.bin" does not match the WF63
    ''' pattern because "-" follows "wf63".
    ''' </summary>
    Public Const FILE_SEARCH_PATTERN_BT53 As String = "bt53h_*.bin"
    Public Const FILE_SEARCH_PATTERN_BT43 As String = "bt43h_*.bin"
    Public Const FILE_SEARCH_PATTERN_WF43 As String = "wf43_*.bin"
    Public Const FILE_SEARCH_PATTERN_WF63 As String = "wf63_*.bin"
    Public Const FILE_SEARCH_PATTERN_WF63_C As String = "wf63-C_*.bin"
    Public Const FILE_SEARCH_PATTERN_WGM110 As String = "WGM110_V*.bin"

    Private m_fullFileName As String
    Private m_fileName As String
    Private m_deviceName As String
    Private m_versionString As String
    Private m_fileType As String

    ''' <summary>
    ''' Runs on every FullFilename assignment. Only the text before the first underscore becomes the
    ''' device name, and only the text between the first and second underscore becomes the version.
    ''' So "wf63_2.1.bin" gives "wf63" and "2.1", "awr300_1_2.exe" gives "awr300" and "1", and a
    ''' name without an underscore leaves both empty.
    ''' </summary>
    Private Sub analyzeFilname()
        Dim fileNameParts() As String

        m_fileName = ""
        m_deviceName = ""
        m_versionString = ""

        ' If a Path call throws, the message is shown to the user and the fields cleared above
        ' stay empty, so the error does not reach the caller.
        Try
            m_fileName = Path.GetFileName(m_fullFileName)
            m_fileType = Path.GetExtension(m_fullFileName)
            fileNameParts = Path.GetFileNameWithoutExtension(m_fullFileName).Split("_"c)
            If fileNameParts.Length > 1 Then
                m_deviceName = fileNameParts(0)
                m_versionString = fileNameParts(1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub


    ''' <summary>
    ''' Setting this is the only way the parsed fields are refreshed; the getters below return
    ''' whatever analyzeFilname stored.
    ''' </summary>
    Public Property FullFilename() As String
        Get
            Return m_fullFileName
        End Get
        Set(ByVal Value As String)
            m_fullFileName = Value
            analyzeFilname()
        End Set
    End Property

    Public Function FileName() As String
        Return m_fileName
    End Function


    Public Function DeviceName() As String
        Return m_deviceName
    End Function


    Public Function VersionString() As String
        Return m_versionString
    End Function


    Public Function FileType() As String
        Return m_fileType
    End Function

    ''' <summary>
    ''' Returns True at the first pattern that matches the bare file name, not the full path. With
    ''' no patterns it returns False.
    ''' </summary>
    Public Function FilenameIsLike(ByVal ParamArray patterns As String()) As Boolean
        For Each fileNamePattern As String In patterns
            If m_fileName.ToLower Like fileNamePattern.ToLower Then
                Return True
            End If
        Next

        Return False
    End Function


    ''' <summary>
    ''' Looks only at files directly in filePath, without subfolders, keeps those that match any
    ''' pattern, and sorts them so index 0 holds the highest version. GetFiles has no handler here,
    ''' so a failure while listing the folder reaches the caller.
    ''' </summary>
    Private Shared Function getUpdateFilesInPath(ByVal filePath As String, ByVal ParamArray fileNamePatterns As String()) As List(Of CUpdateFile)

        Dim dirInfo As New IO.DirectoryInfo(filePath)
        Dim fileInfos As IO.FileInfo()
        Dim updFiles As New List(Of CUpdateFile)
        Dim updFile As CUpdateFile

        fileInfos = dirInfo.GetFiles()
        For Each updFileInfo As IO.FileInfo In fileInfos
            updFile = New CUpdateFile(updFileInfo.FullName)
            If updFile.FilenameIsLike(fileNamePatterns) Then
                updFiles.Add(updFile)
            End If
        Next

        updFiles.Sort(New CCompareVersionNumbers())

        Return updFiles
    End Function


    Private Class CCompareVersionNumbers
        Implements IComparer(Of CUpdateFile)

        Public Function Compare(ByVal uf1 As CUpdateFile, ByVal uf2 As CUpdateFile) As Integer Implements IComparer(Of CUpdateFile).Compare
            ' The arguments are swapped to give a descending order. Versions compare part by
            ' part, numeric parts as numbers, so "1.10" sorts ahead of "1.9".
            Dim result As Integer = CUpdateFile.compareVersionStrings(uf2.VersionString, uf1.VersionString)
            If result = 0 Then
                ' Equal versions fall back to the extension in ordinal order, so "awr300_1.2.bl"
                ' comes before "awr300_1.2.exe".
                result = StrComp(IO.Path.GetExtension(uf1.FileName), IO.Path.GetExtension(uf2.FileName), CompareMethod.Binary)
            End If
            Return result
        End Function
    End Class


    ''' <summary>
    ''' Every shared lookup below ends here, so all searches use the one update folder from myPath.
    ''' </summary>
    Public Shared Function getUpdateFiles(ByVal ParamArray patterns As String()) As List(Of CUpdateFile)
        Return getUpdateFilesInPath(myPath.Path_fwUpdates, patterns)
    End Function

    Public Shared Function makeDestFilepath(ByVal driveLetter As String, ByVal target As CDleMachine.UpdateTargetConstants) As String
        Dim destDeviceName As String = ""
        Select Case target
            Case CDleMachine.UpdateTargetConstants.BLUETOOTH
                Select Case myReaderVersion.BluetoothModule
                    Case ReaderVersion.BluetoothModuleConstants.BT53
                        destDeviceName = "BT53"
                    Case Else
                        destDeviceName = "BT43H"
                End Select
            Case CDleMachine.UpdateTargetConstants.WLAN
                Select Case myReaderVersion.WlanModule
                    Case ReaderVersion.WlanModuleConstants.MODULE_WLAN_WF63
                        destDeviceName = "WF63"
                    Case ReaderVersion.WlanModuleConstants.MODULE_WLAN_WF63_C
                        destDeviceName = "WGM110"
                    Case Else
                        destDeviceName = "WF43"
                End Select

            Case CDleMachine.UpdateTargetConstants.READER
                Select Case myReaderVersion.ReaderModel
                    Case ReaderVersion.ReaderModelConstants.AWL200
                        destDeviceName = "AWL200"
                    Case ReaderVersion.ReaderModelConstants.AWR300
                        destDeviceName = "AWR300"
                    Case ReaderVersion.ReaderModelConstants.AWR250
                        destDeviceName = "AWR250"

                    Case ReaderVersion.ReaderModelConstants.APR150, _
                        ReaderVersion.ReaderModelConstants.APR250, ReaderVersion.ReaderModelConstants.APR450, _
                        ReaderVersion.ReaderModelConstants.APR600, ReaderVersion.ReaderModelConstants.APR650, ReaderVersion.ReaderModelConstants.APR800
                        destDeviceName = "APR"

                End Select
        End Select

        If destDeviceName <> "" Then
            Return driveLetter.Substring(0, 1) & ":\system\update\" & destDeviceName & "\"
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Dispatches on the reader model. A model with no branch, such as APR500, gets an empty list
    ''' without a scan.
    ''' </summary>
    Public Shared Function getUpdateFiles_reader() As List(Of CUpdateFile)
        Select Case myReaderVersion.ReaderModel
            Case ReaderVersion.ReaderModelConstants.AWR300
                Return getUpdateFiles_firmware_awr300()
            Case ReaderVersion.ReaderModelConstants.AWL200
                Return getUpdateFiles_firmware_awl200()
            Case ReaderVersion.ReaderModelConstants.AWR250
                Return getUpdateFiles_firmware_awr250()
            Case ReaderVersion.ReaderModelConstants.APR150, _
                ReaderVersion.ReaderModelConstants.APR250, ReaderVersion.ReaderModelConstants.APR450, _
                ReaderVersion.ReaderModelConstants.APR600, ReaderVersion.ReaderModelConstants.APR650, ReaderVersion.ReaderModelConstants.APR800
                Return getUpdateFiles_firmware_aprxxx()
        End Select

        Return New List(Of CUpdateFile)()
    End Function

    ''' <summary>
    ''' readerName6 is used as a file name prefix. When checkUsbConnected returns nonzero only
    ''' ".exe" files are searched; otherwise ".bl" files are searched as well.
    ''' </summary>
    Public Shared Function getUpdateFiles_firmware_reader(ByVal readerName6 As String) As List(Of CUpdateFile)
        If CMyDevice.checkUsbConnected() <> 0 Then
            Return getUpdateFiles(readerName6 & "*.exe")
        Else
            Return getUpdateFiles(readerName6 & "*.bl", readerName6 & "*.exe")
        End If
    End Function


    ''' <summary>
    ''' The zero branch goes through getUpdateFiles_firmware_reader, which calls checkUsbConnected
    ''' again before it chooses its patterns.
    ''' </summary>
    Public Shared Function getUpdateFiles_firmware_awr250() As List(Of CUpdateFile)
        If CMyDevice.checkUsbConnected() <> 0 Then
            Return getUpdateFiles("awr250*.exe")
        Else
            Return getUpdateFiles_firmware_reader("awr250")
        End If
    End Function

    Public Shared Function getUpdateFiles_firmware_awr300() As List(Of CUpdateFile)
        If CMyDevice.checkUsbConnected() <> 0 Then
            Return getUpdateFiles("awr300*.exe")
        Else
            Return getUpdateFiles("awr300*.bl", "awr300*.exe")
        End If
    End Function

    ''' <summary>
    ''' In the zero branch the list also offers awr250 files, which are sorted by version together
    ''' with the awl200 ones.
    ''' </summary>
    Public Shared Function getUpdateFiles_firmware_awl200() As List(Of CUpdateFile)
        If CMyDevice.checkUsbConnected() <> 0 Then
            Return getUpdateFiles("awl200*.exe")
        Else
            Return getUpdateFiles("awl200*.bl", "awl200*.exe", "awr250*.bl", "awr250*.exe")
        End If
    End Function


    Public Shared Function getUpdateFiles_firmware_aprxxx() As List(Of CUpdateFile)
        If CMyDevice.checkUsbConnected() <> 0 Then
            Return getUpdateFiles("aprxxx*.exe")
        Else
            Return getUpdateFiles("aprxxx*.bl", "aprxxx*.exe")
        End If
    End Function


    ''' <summary>
    ''' Returns an empty list before any folder scan when checkUsbConnected is nonzero or no
    ''' Bluetooth module is recorded. AWR250 uses the same lookup as AWL200.
    ''' </summary>
    Public Shared Function getUpdateFiles_bluetooth() As List(Of CUpdateFile)
        If CMyDevice.checkUsbConnected() <> 0 OrElse myReaderVersion.BluetoothModule = ReaderVersion.BluetoothModuleConstants.none Then
            Return New List(Of CUpdateFile)()
        End If

        Select Case myReaderVersion.ReaderModel
            Case ReaderVersion.ReaderModelConstants.AWL200, ReaderVersion.ReaderModelConstants.AWR250
                Return getUpdateFiles_bluetooth_awl200()

            Case ReaderVersion.ReaderModelConstants.AWR300
                Return getUpdateFiles_bluetooth_awr300()

            Case ReaderVersion.ReaderModelConstants.APR150, ReaderVersion.ReaderModelConstants.APR250, ReaderVersion.ReaderModelConstants.APR450, _
                ReaderVersion.ReaderModelConstants.APR600, ReaderVersion.ReaderModelConstants.APR650, ReaderVersion.ReaderModelConstants.APR800
                Return getUpdateFiles_bluetooth_apr600()
        End Select

        Return New List(Of CUpdateFile)()
    End Function


    ''' <summary>
    ''' Only a BT53 module gets files; any other module gets an empty list without a scan.
    ''' </summary>
    Public Shared Function getUpdateFiles_bluetooth_apr600() As List(Of CUpdateFile)
        Select Case myReaderVersion.BluetoothModule
            Case ReaderVersion.BluetoothModuleConstants.BT53
                Return getUpdateFiles(FILE_SEARCH_PATTERN_BT53)
            Case Else
                'BT43
                Return New List(Of CUpdateFile)()
        End Select
    End Function

    Public Shared Function getUpdateFiles_bluetooth_awl200() As List(Of CUpdateFile)
        Select Case myReaderVersion.BluetoothModule
            Case ReaderVersion.BluetoothModuleConstants.BT53
                Return getUpdateFiles(FILE_SEARCH_PATTERN_BT53)
            Case Else
                Return getUpdateFiles(FILE_SEARCH_PATTERN_BT43)
        End Select
    End Function

    Public Shared Function getUpdateFiles_bluetooth_awr300() As List(Of CUpdateFile)
        Select Case myReaderVersion.BluetoothModule
            Case ReaderVersion.BluetoothModuleConstants.BT53
                Return getUpdateFiles(FILE_SEARCH_PATTERN_BT53)
            Case Else
                Return getUpdateFiles(FILE_SEARCH_PATTERN_BT43)
        End Select
    End Function


    ''' <summary>
    ''' As with Bluetooth, returns an empty list when checkUsbConnected is nonzero or no WLAN module
    ''' is recorded. APR150, APR250 and APR450 fall through to the empty list at the end.
    ''' </summary>
    Public Shared Function getUpdateFiles_wlan() As List(Of CUpdateFile)
        If CMyDevice.checkUsbConnected() <> 0 OrElse myReaderVersion.WlanModule = ReaderVersion.WlanModuleConstants.MODULE_WLAN_NONE Then
            Return New List(Of CUpdateFile)()
        End If

        If myReaderVersion.ReaderModel = ReaderVersion.ReaderModelConstants.AWR300 Then
            Select Case myReaderVersion.WlanModule
                Case ReaderVersion.WlanModuleConstants.MODULE_WLAN_WF63, ReaderVersion.WlanModuleConstants.MODULE_WLAN_NONE, _
                    ReaderVersion.WlanModuleConstants.MODULE_WLAN_WF63_C
                    'ok
                Case Else
                    ' This writes to the shared myReaderVersion. For an AWR300 whose module is
                    ' outside the list above, every later call, including the counting routines,
                    ' sees MODULE_WLAN_NONE and returns an empty list at the first check.
                    myReaderVersion.WlanModule = ReaderVersion.WlanModuleConstants.MODULE_WLAN_NONE
                    Return New List(Of CUpdateFile)()
            End Select
        End If


        Select Case myReaderVersion.ReaderModel
            Case ReaderVersion.ReaderModelConstants.AWL200
                Return getUpdateFiles_wlan_awl200()
            Case ReaderVersion.ReaderModelConstants.AWR300
                Return getUpdateFiles_wlan_awr300()
            Case ReaderVersion.ReaderModelConstants.APR650, ReaderVersion.ReaderModelConstants.APR600
                Return getUpdateFiles_wlan_apr600()
            Case ReaderVersion.ReaderModelConstants.APR800
                Return getUpdateFiles_wlan_apr800()
        End Select

        Return New List(Of CUpdateFile)()
    End Function

    Public Shared Function getUpdateFiles_wlan_awl200() As List(Of CUpdateFile)
        Select Case myReaderVersion.WlanModule
            Case ReaderVersion.WlanModuleConstants.MODULE_WLAN_WF63
                Return getUpdateFiles(FILE_SEARCH_PATTERN_WF63)

            Case Else 'MODULE_WLAN_WF43
                Return getUpdateFiles(FILE_SEARCH_PATTERN_WF43)
        End Select
    End Function

    ''' <summary>
    ''' WF63_C files have their own pattern, which the plain WF63 pattern does not match.
    ''' </summary>
    Public Shared Function getUpdateFiles_wlan_awr300() As List(Of CUpdateFile)
        Select Case myReaderVersion.WlanModule
            Case ReaderVersion.WlanModuleConstants.MODULE_WLAN_WF63
                Return getUpdateFiles(FILE_SEARCH_PATTERN_WF63)
            Case ReaderVersion.WlanModuleConstants.MODULE_WLAN_WF63_C
                Return getUpdateFiles(FILE_SEARCH_PATTERN_WF63_C)
            Case Else 'MODULE_WLAN_WF43
                Return getUpdateFiles(FILE_SEARCH_PATTERN_WF43)
        End Select
    End Function

    ''' <summary>
    ''' APR600 and APR650 share this lookup, which uses the WGM110 pattern whatever WLAN module is
    ''' recorded.
    ''' </summary>
    Public Shared Function getUpdateFiles_wlan_apr600() As List(Of CUpdateFile)
        Return getUpdateFiles(FILE_SEARCH_PATTERN_WGM110)
    End Function

    Public Shared Function getUpdateFiles_wlan_apr800() As List(Of CUpdateFile)
        Return getUpdateFiles(FILE_SEARCH_PATTERN_WGM110)
    End Function


    ''' <summary>
    ''' Only AWL200 and AWR300 readers can return True, and the WLAN folder is scanned only when no
    ''' Bluetooth file was found. Other models return False without scanning.
    ''' </summary>
    Public Shared Function updateFilesBtOrWlanAvailable() As Boolean
        Select Case myReaderVersion.ReaderModel
            Case ReaderVersion.ReaderModelConstants.AWL200, ReaderVersion.ReaderModelConstants.AWR300
                If getUpdateFiles_bluetooth().Count > 0 Then Return True
                If getUpdateFiles_wlan().Count > 0 Then Return True


        End Select

        Return False
    End Function

    ''' <summary>
    ''' Fills the counts only for AWR300 and AWL200 and counts every matching file regardless of
    ''' version.
    ''' </summary>
    Public Shared Sub countUpdateFiles_vor_1_5(ByRef reader As Integer, ByRef bluetooth As Integer, ByRef wlan As Integer)
        reader = 0
        bluetooth = 0
        wlan = 0

        Select Case myReaderVersion.ReaderModel
            Case ReaderVersion.ReaderModelConstants.AWR300, ReaderVersion.ReaderModelConstants.AWL200
                reader = getUpdateFiles_reader().Count
                bluetooth = getUpdateFiles_bluetooth().Count
                wlan = getUpdateFiles_wlan().Count
        End Select

    End Sub

    ''' <summary>
    ''' Counts every matching file regardless of the version on the reader. APR150, APR250 and
    ''' APR450 leave the WLAN count at zero; APR500, APR500E and models with no branch leave all
    ''' three counts at zero.
    ''' </summary>
    Public Shared Sub countUpdateFiles_all(ByRef reader As Integer, ByRef bluetooth As Integer, ByRef wlan As Integer)
        reader = 0
        bluetooth = 0
        wlan = 0

        Select Case myReaderVersion.ReaderModel
            Case ReaderVersion.ReaderModelConstants.AWR300, ReaderVersion.ReaderModelConstants.AWL200, ReaderVersion.ReaderModelConstants.AWR250
                reader = getUpdateFiles_reader().Count
                bluetooth = getUpdateFiles_bluetooth().Count
                wlan = getUpdateFiles_wlan().Count

            Case ReaderVersion.ReaderModelConstants.APR150, ReaderVersion.ReaderModelConstants.APR250, ReaderVersion.ReaderModelConstants.APR450
                reader = getUpdateFiles_reader().Count
                bluetooth = getUpdateFiles_bluetooth().Count

            Case ReaderVersion.ReaderModelConstants.APR600, ReaderVersion.ReaderModelConstants.APR800, ReaderVersion.ReaderModelConstants.APR650
                reader = getUpdateFiles_reader().Count
                bluetooth = getUpdateFiles_bluetooth().Count
                wlan = getUpdateFiles_wlan().Count

            Case ReaderVersion.ReaderModelConstants.APR500, ReaderVersion.ReaderModelConstants.APR500E
        End Select

    End Sub

    ''' <summary>
    ''' Each count is either the size of the whole list or zero, and it is the size only when the
    ''' first, highest-version file is newer than what the reader reports. Files "2.10" and "2.9"
    ''' against reader firmware "2.9" sort "2.10" first; that file is newer, so the count is 2.
    ''' Against "2.10" the count is 0.
    ''' </summary>
    Public Shared Sub countUpdateFiles_newer(ByRef reader_count As Integer, ByRef bluetooth_count As Integer, ByRef wlan_count As Integer)
        reader_count = 0
        bluetooth_count = 0
        wlan_count = 0
        Dim readerFiles = getUpdateFiles_reader()
        Dim bluetoothFiles = getUpdateFiles_bluetooth()
        Dim wlanFiles = getUpdateFiles_wlan()

        ' A nonzero Count converts to True, so an empty list never reaches the index access.
        If readerFiles.Count AndAlso isUpdateFileNewer(readerFiles(0).VersionString(), myReaderVersion.FirmwareVersion(True)) Then
            reader_count = readerFiles.Count
        End If
        If bluetoothFiles.Count AndAlso isUpdateFileNewer(bluetoothFiles(0).VersionString(), myReaderVersion.BluetoothVersion) Then
            bluetooth_count = bluetoothFiles.Count
        End If
        If wlanFiles.Count AndAlso isUpdateFileNewer(wlanFiles(0).VersionString(), myReaderVersion.WlanVersion) Then
            wlan_count = wlanFiles.Count
        End If
    End Sub

    ''' <summary>
    ''' With downgrades allowed every file is counted; otherwise a list is counted only when its
    ''' newest file beats the installed version.
    ''' </summary>
    Public Shared Sub countUpdateFiles(ByRef reader As Integer, ByRef bluetooth As Integer, ByRef wlan As Integer)
        If myAppSettings.FwUpdateDowngradeAllowed Then countUpdateFiles_all(reader, bluetooth, wlan) Else countUpdateFiles_newer(reader, bluetooth, wlan)
    End Sub


	''' <summary>
	''' An empty update version is never newer, and an empty reader version makes any nonempty
	''' update version newer. Both strings pass through remove_leading_v_from_string before they are
	''' compared.
	''' </summary>
	Private Shared Function isUpdateFileNewer(ByVal updateVersion As String, ByVal readerVersionString As String) As Boolean
		Dim result As Boolean

		If String.IsNullOrEmpty(updateVersion) Then
			result = False
		ElseIf String.IsNullOrEmpty(readerVersionString) Then
			result = True
		Else
			updateVersion = remove_leading_v_from_string(updateVersion)
			readerVersionString = remove_leading_v_from_string(readerVersionString)
			' Versions compare part by part like the sort. "1.3" beats "1.2",
			' equal versions are not newer, and "2.10" is newer than "2.9".
			result = compareVersionStrings(updateVersion, readerVersionString) > 0
		End If

		Return result

	End Function

	''' <summary>
	''' Returns a negative number, zero or a positive number. Null inputs count as "", and a part
	''' missing on one side counts as "". Two parts that both parse as integers compare as numbers;
	''' any other pair compares as case-insensitive text. For example, "1.2" against "1.2.0" reaches
	''' "" against "0", which is not numeric on both sides, so the text comparison ranks "1.2"
	''' lower.
	''' </summary>
	Friend Shared Function compareVersionStrings(ByVal v1 As String, ByVal v2 As String) As Integer
		Dim parts1() As String = If(v1, "").Split("."c)
		Dim parts2() As String = If(v2, "").Split("."c)
		For i As Integer = 0 To Math.Max(parts1.Length, parts2.Length) - 1
			Dim p1 As String = If(i < parts1.Length, parts1(i), "")
			Dim p2 As String = If(i < parts2.Length, parts2(i), "")
			Dim n1 As Integer
			Dim n2 As Integer
			Dim r As Integer
			If Integer.TryParse(p1, n1) AndAlso Integer.TryParse(p2, n2) Then
				r = n1.CompareTo(n2)
			Else
				r = StrComp(p1, p2, CompareMethod.Text)
			End If
			If r <> 0 Then Return r
		Next
		Return 0
	End Function

	''' <summary>
	''' Assigning through the property rather than the field runs analyzeFilname, so a blank
	''' instance starts with an empty file name that FilenameIsLike can test.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Me.FullFilename = ""
	End Sub

    Public Sub New(ByVal newFullFileName As String)
        MyBase.New()
        Me.FullFilename = newFullFileName
    End Sub


    ''' <summary>
    ''' Puts the version first, giving for example "2.1  (wf63_2.1.bin)".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return String.Format("{0}  ({1})", VersionString, FileName)
    End Function

End Class
