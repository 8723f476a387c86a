' Writes and reads INI-style header sections for the application's files. Shared helpers build a
' FileType section with type, timestamp, generator name and version, and a Device section from a
' ReaderVersion. An instance bound to one file name reads the same keys back through INIAccess
' into its fields. The section and key constants therefore must stay identical on both sides.
Imports System.Text

Public Class CFile
    Public Const INISECTIONNAME_FILETYPE As String = "FileType"
    Public Const INIKEYNAME_FILETYPE As String = "FileType"
    Public Const INIKEY_NAME_GENERATOR As String = "Generator"
    Public Const INIKEY_NAME_GENERATORVERSION As String = "GeneratorVersion"
    Public Const INIKEY_NAME_TIMESTAMP As String = "Date"

    Public Const INISECTIONNAME_DEVICE As String = "Device"
    Public Const INIKEY_DEVICEMODEL As String = "Model"
    Public Const INIKEY_DEVICEVERSION As String = "Version"
    Public Const INIKEY_DEVICESERNR As String = "SerNo"

    Private m_fileName As String
    Private m_fileType As String
    Private m_generator As String
    Private m_generatorVersion As String
    Private m_timestamp As String
    Private m_readerModel As String
    Private m_readerVersionNumber As String
    Private m_readerSerialNumber As String

    ''' <summary>
    ''' Values are written unescaped, so ("SerNo", "123") gives SerNo=123, and a value containing a
    ''' line break would split into separate lines.
    ''' </summary>
    Public Shared Function makeIniKeyLine(ByVal key As String, ByVal value As String) As String
        Return key & "=" & value
    End Function

    Public Shared Function makeIniSectionLine(ByVal sectionName As String) As String
        Return String.Format("[{0}]", sectionName)
    End Function

    ''' <summary>
    ''' Each line ends with AppendLine's newline; the timestamp is Now converted by CStr, so its
    ''' text follows the current culture's date format.
    ''' </summary>
    Public Shared Function makeFileHeader(ByVal strFileType As String) As String
        Dim sb As New StringBuilder
        sb.AppendLine(modUtl.inSquareBrackets(INISECTIONNAME_FILETYPE))
        sb.AppendLine(makeIniKeyLine(INIKEYNAME_FILETYPE, strFileType))
        sb.AppendLine(makeIniKeyLine(INIKEY_NAME_TIMESTAMP, CStr(Now)))
        sb.AppendLine(makeIniKeyLine(INIKEY_NAME_GENERATOR, CStr(CApp.getAppName())))
        sb.AppendLine(makeIniKeyLine(INIKEY_NAME_GENERATORVERSION, CApp.getAppVersion()))
        Return sb.ToString
    End Function

    ''' <summary>
    ''' A Nothing ReaderVersion yields an empty string, so no Device section is written and
    ''' ReadReaderInfo later finds its keys empty.
    ''' </summary>
    Public Shared Function makeReaderInfo(ByVal rv As ReaderVersion) As String
        If rv Is Nothing Then
            Return ""
        Else
            Dim sb As New StringBuilder
            sb.AppendLine(makeIniSectionLine(INISECTIONNAME_DEVICE))
            sb.AppendLine(makeIniKeyLine(INIKEY_DEVICEMODEL, rv.ReaderModelName()))
            sb.AppendLine(makeIniKeyLine(INIKEY_DEVICEVERSION, rv.FirmwareVersion(True)))
            sb.AppendLine(makeIniKeyLine(INIKEY_DEVICESERNR, rv.SerialNumber(False)))
            Return sb.ToString
        End If
    End Function

    Public Sub New(ByVal fileName As String)
        m_fileName = fileName
    End Sub

    Public Property FileType() As String
        Get
            Return m_fileType
        End Get
        Set(ByVal value As String)
            m_fileType = value
        End Set
    End Property

    ''' <summary>
    ''' Returns what the single-argument INIRead gives for the file, while filling the type,
    ''' generator, generator version and timestamp fields, each empty when the key is missing.
    ''' </summary>
    Public Function ReadFileHeader() As String
        Dim strContent As String = INIAccess.INIRead(m_fileName)
        m_fileType = INIAccess.INIRead(m_fileName, INISECTIONNAME_FILETYPE, INIKEYNAME_FILETYPE, "")
        m_generator = INIAccess.INIRead(m_fileName, INISECTIONNAME_FILETYPE, INIKEY_NAME_GENERATOR, "")
        m_generatorVersion = INIAccess.INIRead(m_fileName, INISECTIONNAME_FILETYPE, INIKEY_NAME_GENERATORVERSION, "")
        m_timestamp = INIAccess.INIRead(m_fileName, INISECTIONNAME_FILETYPE, INIKEY_NAME_TIMESTAMP, "")
        Return strContent
    End Function

    Public Property ReaderModel() As String
        Get
            Return m_readerModel
        End Get
        Set(ByVal value As String)
            m_readerModel = value
        End Set
    End Property

    Public Property ReaderVersionNumber() As String
        Get
            Return m_readerVersionNumber
        End Get
        Set(ByVal value As String)
            m_readerVersionNumber = value
        End Set
    End Property

    Public Property ReaderSerialNumber() As String
        Get
            Return m_readerSerialNumber
        End Get
        Set(ByVal value As String)
            m_readerSerialNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Fills model, version and serial number from the Device section, each empty when absent, and
    ''' returns the model.
    ''' </summary>
    Public Function ReadReaderInfo() As String
        m_readerModel = INIAccess.INIRead(m_fileName, INISECTIONNAME_DEVICE, INIKEY_DEVICEMODEL, "")
        m_readerVersionNumber = INIAccess.INIRead(m_fileName, INISECTIONNAME_DEVICE, INIKEY_DEVICEVERSION, "")
        m_readerSerialNumber = INIAccess.INIRead(m_fileName, INISECTIONNAME_DEVICE, INIKEY_DEVICESERNR, "")
        Return m_readerModel
    End Function

End Class
