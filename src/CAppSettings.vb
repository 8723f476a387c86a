' Holds application-wide settings and feature switches. The constructor reads the command-line
' arguments once, compares each in lower case and sets the matching private flag, ignoring
' arguments it does not know. Some properties only convert between enums and the integers kept in
' mySettings. Others keep toolbar appearance values in memory. getCodpage supplies the text
' encoding that CAlertList uses to save, load and export files.
Imports System.Text

Public Class CAppSettings

    Public Const LINKLIST_MAXTAGS As Integer = 10000


    Public todo_enableFeatureTaskData As Boolean 'testfeature / experimental. Add module to transfer tasklist to serial port devices (fwUpdate)

    Private m_bOptionsMenuInListWindowsEnabled As Boolean = False 'hidden feature - more functions in the popup menu of the list windows
    Private m_bMyTestFunctionsEnabled As Boolean  'testfeatures / experimental
    Private m_bFeatureTasksEnabled As Boolean 'Add option to include tasklist in XR7 xml file
    Private m_bFeatureCheckForProgramUpdate As Boolean = True
    Private m_bFeatureNulltags As Boolean = False 'Allow to read and write null tags (high legth, gaps in list)
    Private m_bLngAutoConvert As Boolean = False 'By default, try not to auto convert. User has to switch when reading data from a ww3. If set to true, behaviour is non intuitive
    Private m_bFwUpdateDowngradeAllowed As Boolean = False 'By default, don't allow to downgrade via fw update

    Public Enum enumConnectionType
        ctSerial
        ctTcp
    End Enum

    Public Enum enumConnectionMode
        cmAuto
        cmManual
    End Enum
    ''' <summary>
    ''' Member values are 0 to 4 in declaration order, not the code page numbers in their names;
    ''' getCodpage maps each to its Windows code page.
    ''' </summary>
    Public Enum AwrCodePages
        WIN_CP_1252
        WIN_CP_1253
        WIN_CP_1251
        WIN_CP_1254
        WIN_CP_1256
    End Enum

    Public Enum enumEidFormats
        ISO_long
        ShortASCII15
        ShortASCII16
        NLIS
        ISO24631
        Hex
        ' The reader's own EID download format; appended, since the values are stored.
        In_reader
    End Enum

    Public Property EidDisplayFormat As enumEidFormats
        Get
            ' CType does not check the stored integer, so a value outside the enum comes back as
            ' an undefined member instead of failing.
            Return CType(mySettings.EidDisplayFormat, enumEidFormats)
        End Get
        Set(value As enumEidFormats)
            mySettings.EidDisplayFormat = CInt(value)
        End Set
    End Property

    Public Property ConnectionType As enumConnectionType
        Get
            ' Stored in mySettings as an integer, so the order of the enumConnectionType members
            ' decides what saved values mean.
            Return CType(mySettings.ConnectionType, enumConnectionType)
        End Get
        Set(value As enumConnectionType)
            mySettings.ConnectionType = CInt(value)
        End Set
    End Property

    Public Property ConnectionMode() As enumConnectionMode
        Get
            Return m_connectionMode
        End Get
        Set(ByVal value As enumConnectionMode)
            m_connectionMode = value
        End Set
    End Property
    ''' <summary>
    ''' Kept only in this object, unlike ConnectionType, so it starts as cmAuto each time a
    ''' CAppSettings is created.
    ''' </summary>
    Private m_connectionMode As enumConnectionMode = enumConnectionMode.cmAuto

    Public Property ToolStripItemDisplayStyle() As ToolStripItemDisplayStyle
        Get
            Return myToolStripItemDisplayStyle
        End Get
        Set(ByVal Value As ToolStripItemDisplayStyle)
            myToolStripItemDisplayStyle = Value
        End Set
    End Property
    Private myToolStripItemDisplayStyle As ToolStripItemDisplayStyle = ToolStripItemDisplayStyle.ImageAndText

    Public Property ToolStripGripStyle() As ToolStripGripStyle
        Get
            Return myToolStripGripStyle
        End Get
        Set(ByVal Value As ToolStripGripStyle)
            myToolStripGripStyle = Value
        End Set
    End Property
    Private myToolStripGripStyle As ToolStripGripStyle = ToolStripGripStyle.Hidden

    Public Property TextImageRelation() As TextImageRelation
        Get
            Return myTextImageRelation
        End Get
        Set(ByVal Value As TextImageRelation)
            myTextImageRelation = Value
        End Set
    End Property
    Private myTextImageRelation As TextImageRelation = TextImageRelation.ImageAboveText

    Private myTagPageBorderStyle As BorderStyle = BorderStyle.FixedSingle

    ''' <summary>
    ''' -1 matches no AwrCodePages member, so while it holds that value getCodpage takes the Case
    ''' Else branch.
    ''' </summary>
    Private todoCodePage As AwrCodePages = CType(-1, AwrCodePages)

    Public Function getCodpage() As Encoding

        Select Case todoCodePage

            Case AwrCodePages.WIN_CP_1251
                Return Encoding.GetEncoding(1251)
            Case AwrCodePages.WIN_CP_1252
                Return Encoding.GetEncoding(1252)
            Case AwrCodePages.WIN_CP_1253
                Return Encoding.GetEncoding(1253)
            Case AwrCodePages.WIN_CP_1254
                Return Encoding.GetEncoding(1254)
            Case AwrCodePages.WIN_CP_1256
                Return Encoding.GetEncoding(1256)

            Case Else
                ' Code page 0 asks the framework for its default encoding.
                Return Encoding.GetEncoding(0)

        End Select
    End Function

    Public ReadOnly Property OptionsMenuInListWindowsEnabled() As Boolean
        Get
            ' Always True; m_bOptionsMenuInListWindowsEnabled is not read here.
            Return True
        End Get
    End Property

    Public ReadOnly Property myTestFunctionsEnabled() As Boolean
        Get
            Return m_bMyTestFunctionsEnabled
        End Get

    End Property

    Public Property FeatureTasksEnabled() As Boolean
        Get
            Return m_bFeatureTasksEnabled
        End Get
        Set(ByVal value As Boolean)
            m_bFeatureTasksEnabled = value
            If m_bFeatureTasksEnabled Then
                'enabling the real featureTasks makes the tasks temporary feature invalid
                todo_enableFeatureTaskData = False
            End If
        End Set
    End Property

    Public Property TestFeatureTaskDataEnabled As Boolean
        Get
            Return todo_enableFeatureTaskData
        End Get
        Set(value As Boolean)
            todo_enableFeatureTaskData = value
        End Set
    End Property

    Public ReadOnly Property hasFeatureCheckForProgramUpdate() As Boolean
        Get
            Return m_bFeatureCheckForProgramUpdate
        End Get
    End Property

    Public ReadOnly Property hasFeatureNulltags() As Boolean
        Get
            ' Always True; m_bFeatureNulltags is not read here.
            Return True
        End Get
    End Property

    Public ReadOnly Property hasFeatureJoinedData() As Boolean
        Get
            ' Always True; no field backs it.
            Return True
        End Get
    End Property

    Public Property lngAutoConvert As Boolean
        Get
            Return m_bLngAutoConvert
        End Get
        Set(value As Boolean)
            m_bLngAutoConvert = value
        End Set
    End Property

    Public Property FwUpdateDowngradeAllowed As Boolean
        Get
            Return m_bFwUpdateDowngradeAllowed
        End Get
        Set(value As Boolean)
            m_bFwUpdateDowngradeAllowed = value
        End Set
    End Property

    Public Sub New()

        Dim s As String
        ' Matching uses the lowercased argument, so -TD and -td act alike, and a repeated argument
        ' just sets the same flag again.
        For Each s In My.Application.CommandLineArgs
            Select Case s.ToLower
                Case ("-transtool")
                    translationToolActive = True
                Case ("-td")
                    todo_enableFeatureTaskData = True
                Case ("-lwom")
                    '"Listwin Option Menu"
                    m_bOptionsMenuInListWindowsEnabled = True
                Case ("-mytest")
                    m_bMyTestFunctionsEnabled = True
                Case ("-tdd")
                    m_bFeatureTasksEnabled = True
                Case ("-update")
                    m_bFeatureCheckForProgramUpdate = True
                Case ("-nulltags")
                    m_bFeatureNulltags = True
                Case ("-lngauto")
                    m_bLngAutoConvert = True
                Case ("-fwupdateall")
                    m_bFwUpdateDowngradeAllowed = True
            End Select
        Next

    End Sub

End Class
