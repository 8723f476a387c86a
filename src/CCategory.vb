''' <summary>
''' Describes one settings category: its RCAT number, a text key, and whether it is shown in
''' settings. The constructor's visibility value is also stored separately as a default, so later
''' changes to ShowInSettings do not affect it. The ckey_ constants supply key texts; ckey_joinData
''' holds the same text as ckey_outputFormat.
''' </summary>
Public Class CCategory

#Region "declarations"
    ''' <summary>
    ''' Numbering starts at 1 and counts up, so 0 is not a member.
    ''' </summary>
    Public Enum RCAT
        ReaderSettings = 1
        Display
        catInterface
        Scale
        Printer
        PrinterFormat
        PrinterHeaders
        Bluetooth
        Wlan
        Qmenu
        OutputFormat
        JoinData
    End Enum

    Public Const ckey_readerSettings As String = "ReaderSettings"
    Public Const ckey_display As String = "Display"
    Public Const ckey_interface As String = "Interface"
    Public Const ckey_scale As String = "Scale"
    Public Const ckey_printer As String = "Printer"
    Public Const ckey_printerFormat As String = "PrinterFormat"
    Public Const ckey_printerHeaders As String = "PrinterHeaders"
    Public Const ckey_bluetooth As String = "Bluetooth"
    Public Const ckey_wlan As String = "Wlan"
    Public Const ckey_qmenu As String = "Qmenu"
    Public Const ckey_outputFormat As String = "OutputFormat"
    Public Const ckey_joinData As String = "OutputFormat"

#End Region 'declarations

#Region "properties"
    Private m_category As RCAT
    Public Property Category() As RCAT
        Get
            Return m_category
        End Get
        Set(ByVal value As RCAT)
            Me.m_category = value
        End Set
    End Property

    Private m_key As String
    Public Property Key() As String
        Get
            Return m_key
        End Get
        Set(ByVal value As String)
            Me.m_key = value
        End Set
    End Property


    Private m_bShowInSettings As Boolean = True
    Public Property ShowInSettings() As Boolean
        Get
            Return m_bShowInSettings
        End Get
        Set(ByVal value As Boolean)
            m_bShowInSettings = value
        End Set
    End Property

    Private m_bShowInSettingsDefault As Boolean = True
    Public Property ShowInSettingsDefault() As Boolean
        Get
            Return m_bShowInSettingsDefault
        End Get
        Set(ByVal value As Boolean)
            m_bShowInSettingsDefault = value
        End Set
    End Property


#End Region 'properties

    ''' <summary>
    ''' The category arrives as an Integer and is converted implicitly, so a value with no RCAT
    ''' member, such as 99, is stored unchanged.
    ''' </summary>
    Sub New(ByVal newCategory As Integer, ByVal newKey As String, ByVal newShowInSettings As Boolean)
        Me.m_category = newCategory
        Me.m_key = newKey
        Me.m_bShowInSettings = newShowInSettings
        Me.m_bShowInSettingsDefault = newShowInSettings
    End Sub

    ''' <summary>
    ''' Controls that show objects through ToString display, for example, "---Scale---" for the key
    ''' "Scale".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "---" & Key & "---"
    End Function
End Class
