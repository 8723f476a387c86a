' Caches what a connected reader reports about itself: the version string from CSV, the serial
' from CSS, a model taken from the version prefix, a task-mode version number, and a bit set of
' firmware features. GetVersion must succeed before the model, serial and version helpers return
' anything meaningful, and getReaderFirmwareFeatures must succeed before any Supports_ check can
' return True. Bluetooth and WLAN details are not queried here; callers store them through the
' setters, while Default_BtModule and Default_WlanModule pick modules from the parsed model.
Option Explicit On
Public Class ReaderVersion

    ''' <summary>
    ''' Set only by GetVersion from the version prefix or through the ReaderModel setter; unknown is
    ''' what Clear and an unmatched prefix leave behind.
    ''' </summary>
    Public Enum ReaderModelConstants As Integer
        unknown = 0
        AWR300 = 1
        AWL200 = 2
        APR500 = 3
        APR500E = 4
        APR250 = 5
        APR600 = 6
        APR800 = 7
        AWR250 = 8
        APR650 = 9
        APR450 = 10
        APR150 = 11
    End Enum

    Public Enum WlanModuleConstants As Integer
        MODULE_WLAN_NONE = 9999
        MODULE_WLAN_WF43 = 1
        MODULE_WLAN_WF63 = 2
        MODULE_WLAN_WF63_C = 3
        MODULE_WGM110 = 3
    End Enum
    Public Enum BluetoothModuleConstants As Integer
        none = 9999
        unspecified = 10000
        BT43H = 1
        BT53 = 2
    End Enum
    ''' <summary>
    ''' Each member is a single bit, so several combine in the integer read by
    ''' getReaderFirmwareFeatures and are tested with And; a value of 6, for example, has
    ''' XGTASK_SUPPORTED and FEATURE_DISCARD_COUNTRY_CODE_FUNCTION set.
    ''' </summary>
    Public Enum enumReaderFirmwareOptions As Integer
        XSH_SUPPORTS_TASK_INDEX = 1
        XGTASK_SUPPORTED = 2
        FEATURE_DISCARD_COUNTRY_CODE_FUNCTION = 4
        SUPPORT_PRINTER_MTP_3 = 8
        FEATURE_TASKMODE_SKIP_INFO = 16
        SUPPORT_BLUETOOTH_PROFILE_IAP = 32
        SUPPORT_BT_HID_SUFFIX = 128
        SUPPORT_PRINT_CC_ALPHANUMERIC = 256
        SUPPORT_JOIN_DATA = 1024
        SUPPORT_BT_HID_SUFFIX_TAB = 2048
        SUPPORT_THERMOCHIP_UNIT = 4096
        SUPPORT_THERMOCHIP_OUTPUT_FORMAT = 8192
        SUPPORT_JOIN_DATA_BARCODE_OPTIONS = 16384
        SUPPORT_CODEPAGE1250 = 32768
        SUPPORT_S3_SCALE = 65536
        SUPPORT_RHEWA_SCALE = 131072
        SUPPORT_W0_SCALE = 262144
        SUPPORT_CC_ALPHA_2 = 524288
        SUPPORT_USER_DEVICE_NAME = 1048576
        SUPPORT_CIMA_PTM_SCALE = 2097152
    End Enum
    ''' <summary>
    ''' Becomes True only after a CSV reply with exactly one field has been stored; Clear resets it.
    ''' </summary>
    Private m_bVersionReceived As Boolean = False
    Private m_strVersion As String = ""
    Private m_strSerialNo As String = ""
    Private m_readerModel As ReaderModelConstants
    ''' <summary>
    ''' Task-mode version as 100 * major + minor, rebuilt from m_strVersion on each successful
    ''' GetVersion; 0 when no version could be parsed.
    ''' </summary>
    Private m_taskModeVersionNumber As Integer
    Private m_bluetoothModel As BluetoothModuleConstants
    Private m_wlanModel As WlanModuleConstants
    Private m_bluetoothVersion As String
    Private m_wlanVersion As String
    ''' <summary>
    ''' -1 marks the feature set as unknown, which makes every Supports_ check return False.
    ''' </summary>
    Private m_readerFirmwareFeatures As Integer = -1
    ''' <summary>
    ''' Returns the identity fields to their empty defaults; the feature flags and the task-mode
    ''' number are left as they are and keep their values until they are read again.
    ''' </summary>
    Sub Clear()
        m_bVersionReceived = False
        m_strVersion = ""
        m_strSerialNo = ""
        m_readerModel = ReaderModelConstants.unknown
        m_bluetoothModel = BluetoothModuleConstants.none
        m_wlanModel = WlanModuleConstants.MODULE_WLAN_NONE
        m_bluetoothVersion = ""
        m_wlanVersion = ""
    End Sub
    Function VersionReceived() As Boolean
        Return m_bVersionReceived
    End Function
    Function VersionString() As String
        Return m_strVersion
    End Function
    ''' <summary>
    ''' With includeReaderName False, walks back from the end and keeps the run of trailing
    ''' characters IsNumeric accepts, stopping at the first it rejects; a stored serial of AB-0457
    ''' gives 0457, and one ending in a letter gives an empty string.
    ''' </summary>
    Function SerialNumber(Optional ByVal includeReaderName As Boolean = True) As String
        If includeReaderName Then
            Return m_strSerialNo
        End If
        Dim serial As String = ""
        For ii As Integer = m_strSerialNo.Length - 1 To 0 Step -1
            Dim s1 As String = m_strSerialNo.Substring(ii, 1)
            If Not IsNumeric(s1) Then
                Exit For
            End If
            serial = s1 & serial
        Next
        Return serial
    End Function
    Property ReaderModel() As ReaderModelConstants
        Get
            Return m_readerModel
        End Get
        Set(ByVal value As ReaderModelConstants)
            m_readerModel = value
        End Set
    End Property
    Function ReaderModelName() As String
        Return m_readerModel.ToString()
    End Function
    ''' <summary>
    ''' Looks at the text from the first slash on; when it matches /##.##.## the second and third
    ''' digit pairs become major and minor. For example ABC/01.02.07 yields V2.07 with numberOnly,
    ''' otherwise the result of getFirstWordFromString on the version followed by - V2.07; any other
    ''' shape returns the stored version unchanged.
    ''' </summary>
    Function FirmwareVersion(Optional ByVal numberOnly As Boolean = False) As String
        Dim strFirmwareVersion As String = m_strVersion
        Dim idx As Integer = m_strVersion.IndexOf("/")
        If idx >= 0 Then
            Dim strFirmware As String
            strFirmware = m_strVersion.Substring(idx)
            If strFirmware Like "/##.##.##*" Then
                Dim major As Integer = Val(strFirmware.Substring(4, 2))
                Dim minor As Integer = Val(strFirmware.Substring(7, 2))
                If numberOnly Then
                    strFirmwareVersion = String.Format("V{0}.{1:D2}", major, minor)
                Else
                    strFirmwareVersion = String.Format("{0} - V{1}.{2:D2}", getFirstWordFromString(m_strVersion), major, minor)
                End If
            End If
        End If
        Return strFirmwareVersion
    End Function
    ''' <summary>
    ''' Parses what follows the first capital V, which needs at least four more characters, into V
    ''' major.minor with a two-digit minor. The two-digit patterns are tested first because .12.34
    ''' also matches .##.#* and would otherwise read minor 3. Example: a version containing V.1.23
    ''' gives V1.23; when no pattern matches the result is V0.00.
    ''' </summary>
    Function taskmodeVersion() As String
        Dim idx As Integer = m_strVersion.IndexOf("V")
        If idx < 0 Then
            Return ""
        End If
        If m_strVersion.Length - idx < 5 Then
            Return ""
        End If
        Dim major As Integer = 0
        Dim minor As Integer = 0
        Dim version As String = m_strVersion.Substring(idx + 1)
        If version Like ".##.##*" Then
            major = Val(version.Substring(1, 2))
            minor = Val(version.Substring(4, 2))
        ElseIf version Like ".##.#*" Then
            major = Val(version.Substring(1, 2))
            minor = Val(version.Substring(4, 1))
        ElseIf version Like ".#.##*" Then
            major = Val(version.Substring(1, 1))
            minor = Val(version.Substring(3, 2))
        ElseIf version Like ".#.#*" Then
            major = Val(version.Substring(1, 1))
            minor = Val(version.Substring(3, 1))
        End If
        Return String.Format("V{0}.{1:D2}", major, minor)
    End Function
    Function taskmodeVersionNumber() As Integer
        Return m_taskModeVersionNumber
    End Function
    ''' <summary>
    ''' Same parse as taskmodeVersion but stores 100 * major + minor, so V.1.23 becomes 123 and
    ''' V.12.3 becomes 1203; the field is reset first, so every early exit leaves 0.
    ''' </summary>
    Private Sub makeTaskmodeVersionNumber()
        m_taskModeVersionNumber = 0
        Dim idx As Integer = m_strVersion.IndexOf("V")
        If idx < 0 Then
            Return
        End If
        If m_strVersion.Length - idx < 5 Then
            Return
        End If
        Dim major As Integer = 0
        Dim minor As Integer = 0
        Dim version As String = m_strVersion.Substring(idx + 1)
        If version Like ".##.##*" Then
            major = Val(version.Substring(1, 2))
            minor = Val(version.Substring(4, 2))
        ElseIf version Like ".##.#*" Then
            major = Val(version.Substring(1, 2))
            minor = Val(version.Substring(4, 1))
        ElseIf version Like ".#.##*" Then
            major = Val(version.Substring(1, 1))
            minor = Val(version.Substring(3, 2))
        ElseIf version Like ".#.#*" Then
            major = Val(version.Substring(1, 1))
            minor = Val(version.Substring(3, 1))
        End If
        m_taskModeVersionNumber = 100 * major + minor
    End Sub

    ''' <summary>
    ''' Queries CSV and then CSS, filling version, model, serial and task-mode number, then
    ''' broadcasts MSG_READER_VERSION_RECEIVED. Returns -1 with stored values untouched when CSV
    ''' fails or its reply does not hold exactly one field; a failed CSS only leaves the serial
    ''' empty and still returns 0.
    ''' </summary>
    Function GetVersion() As Integer
        Dim result As enumCommandResult = sendCommand("CSV")
        If result <> enumCommandResult.OK Then
            Return -1
        End If
        ' Fields of received item 1, split at pipe characters with brackets removed; only a single
        ' field is accepted as the version.
        Dim args() As String = myRxMachine.SubItems(1)
        If args.Length <> 1 Then
            Return -1
        End If
        m_strVersion = args(0)
        m_bVersionReceived = True
        m_readerModel = ReaderModelConstants.unknown
        ' Select Case True takes the first matching prefix, so APR500-E must stay ahead of APR500,
        ' which it also starts with; matching ignores case.
        Select Case True
            Case m_strVersion.StartsWith("AWR300", StringComparison.OrdinalIgnoreCase)
                m_readerModel = ReaderModelConstants.AWR300
            Case m_strVersion.StartsWith("AWL200", StringComparison.OrdinalIgnoreCase)
                m_readerModel = ReaderModelConstants.AWL200
            Case m_strVersion.StartsWith("APR500-E", StringComparison.OrdinalIgnoreCase)
                m_readerModel = ReaderModelConstants.APR500E
            Case m_strVersion.StartsWith("APR500", StringComparison.OrdinalIgnoreCase)
                m_readerModel = ReaderModelConstants.APR500
            Case m_strVersion.StartsWith("APR250", StringComparison.OrdinalIgnoreCase)
                m_readerModel = ReaderModelConstants.APR250
            Case m_strVersion.StartsWith("APR600", StringComparison.OrdinalIgnoreCase)
                m_readerModel = ReaderModelConstants.APR600
            Case m_strVersion.StartsWith("APR800", StringComparison.OrdinalIgnoreCase)
                m_readerModel = ReaderModelConstants.APR800
            Case m_strVersion.StartsWith("AWR250", StringComparison.OrdinalIgnoreCase)
                m_readerModel = ReaderModelConstants.AWR250
            Case m_strVersion.StartsWith("APR650", StringComparison.OrdinalIgnoreCase)
                m_readerModel = ReaderModelConstants.APR650
            Case m_strVersion.StartsWith("APR450", StringComparison.OrdinalIgnoreCase)
                m_readerModel = ReaderModelConstants.APR450
            Case m_strVersion.StartsWith("APR150", StringComparison.OrdinalIgnoreCase)
                m_readerModel = ReaderModelConstants.APR150
        End Select
        ' Cleared before asking so a failed or malformed CSS reply cannot leave an earlier serial
        ' in place.
        m_strSerialNo = ""
        result = sendCommand("CSS")
        If result = enumCommandResult.OK Then
            args = myRxMachine.SubItems(1)
            If args.Length = 1 Then
                m_strSerialNo = args(0)
            End If
        End If
        ' Runs after m_strVersion is set because it parses that string; the broadcast comes last
        ' so listeners find every field filled.
        makeTaskmodeVersionNumber()
        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_READER_VERSION_RECEIVED)
        Return 0
    End Function
    ''' <summary>
    ''' Covers both APR500 variants, while IsApr500 and IsApr500E each match only one of them.
    ''' </summary>
    Function IsApr500Family() As Boolean
        Select Case m_readerModel
            Case ReaderModelConstants.APR500
                Return True
            Case ReaderModelConstants.APR500E
                Return True
            Case Else
                Return False
        End Select
    End Function
    Function IsApr500() As Boolean
        Return (m_readerModel = ReaderModelConstants.APR500)
    End Function
    Function IsApr500E() As Boolean
        Return (m_readerModel = ReaderModelConstants.APR500E)
    End Function
    Function IsAwl200() As Boolean
        Return (m_readerModel = ReaderModelConstants.AWL200)
    End Function
    Function IsAwr300() As Boolean
        Return (m_readerModel = ReaderModelConstants.AWR300)
    End Function
    ''' <summary>
    ''' True for AWR300, APR500 and APR500E; unknown and every other model give False.
    ''' </summary>
    Function hasRS232() As Boolean
        Select Case ReaderModel()
            Case ReaderModelConstants.AWR300
                Return True
            Case ReaderModelConstants.APR500, ReaderModelConstants.APR500E
                Return True
            Case Else
                Return False
        End Select
    End Function
    Sub New()
        Clear()
    End Sub
    Property BluetoothModule() As BluetoothModuleConstants
        Get
            Return m_bluetoothModel
        End Get
        Set(ByVal value As BluetoothModuleConstants)
            m_bluetoothModel = value
        End Set
    End Property
    Property WlanModule() As WlanModuleConstants
        Get
            Return m_wlanModel
        End Get
        Set(ByVal value As WlanModuleConstants)
            m_wlanModel = value
        End Set
    End Property
    Property BluetoothVersion() As String
        Get
            Return m_bluetoothVersion
        End Get
        Set(ByVal value As String)
            m_bluetoothVersion = value
        End Set
    End Property
    Property WlanVersion() As String
        Get
            Return m_wlanVersion
        End Get
        Set(ByVal value As String)
            m_wlanVersion = value
        End Set
    End Property
    Sub setBluetoothInfo(ByVal strVersion As String, ByVal bluetoothModel As BluetoothModuleConstants)
        m_bluetoothVersion = strVersion
        m_bluetoothModel = bluetoothModel
    End Sub
    Sub setWlanInfo(ByVal strVersion As String, ByVal wlanModel As WlanModuleConstants)
        m_wlanVersion = strVersion
        m_wlanModel = wlanModel
    End Sub
    ''' <summary>
    ''' Resets the flags to unknown before reading, so a failed read of -1 also discards flags from
    ''' an earlier read; the raw value is returned either way, letting callers tell failure apart
    ''' from a feature set of 0.
    ''' </summary>
    Function getReaderFirmwareFeatures() As Integer
        m_readerFirmwareFeatures = -1
        Dim nFeatures As Integer = CReaderCommands.get_parameter_value(0, 1)
        If nFeatures <> -1 Then
            m_readerFirmwareFeatures = nFeatures
        End If
        Return nFeatures
    End Function
    ''' <summary>
    ''' Each Supports_ check below has this form: False while the flags are unknown, otherwise True
    ''' when its one bit is set in the stored value.
    ''' </summary>
    Function Supports_XGTASK() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.XGTASK_SUPPORTED) <> 0
    End Function
    Function Supports_XSH_taskIndex() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.XSH_SUPPORTS_TASK_INDEX) <> 0
    End Function
    Function Supports_printer_MTP_3() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_PRINTER_MTP_3) <> 0
    End Function
    Function Supports_bluetooth_profile_iap() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_BLUETOOTH_PROFILE_IAP) <> 0
    End Function
    Function Supports_bthidsuffix() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_BT_HID_SUFFIX) <> 0
    End Function
    Function Supports_bthidsuffixtab() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_BT_HID_SUFFIX_TAB) <> 0
    End Function
    Function Supports_print_cc_alphanumeric() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_PRINT_CC_ALPHANUMERIC) <> 0
    End Function
    Function Supports_join_data() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_JOIN_DATA) <> 0
    End Function
    Function Supports_thermochip_output_format() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_THERMOCHIP_OUTPUT_FORMAT) <> 0
    End Function
    Function Supports_join_data_barcode_options() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_JOIN_DATA_BARCODE_OPTIONS) <> 0
    End Function
    Function Supports_codepage1250() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_CODEPAGE1250) <> 0
    End Function
    Function Supports_s3_scale() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_S3_SCALE) <> 0
    End Function
    Function Supports_w0_scale() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_W0_SCALE) <> 0
    End Function
    Function Supports_rhewa_scale() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_RHEWA_SCALE) <> 0
    End Function
    Function Supports_cima_ptm_scale() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_CIMA_PTM_SCALE) <> 0
    End Function
    Function Supports_countryCode_alpha2() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_CC_ALPHA_2) <> 0
    End Function
    Function Supports_user_device_name() As Boolean
        If m_readerFirmwareFeatures < 0 Then
            Return False
        End If
        Return (m_readerFirmwareFeatures And enumReaderFirmwareOptions.SUPPORT_USER_DEVICE_NAME) <> 0
    End Function
    ''' <summary>
    ''' BT53 for APR250, APR600, APR800, APR650, APR450, APR150 and AWR250; every other model,
    ''' unknown included, gets BT43H.
    ''' </summary>
    Function Default_BtModule() As BluetoothModuleConstants
        Select Case m_readerModel
            Case ReaderModelConstants.APR250, ReaderModelConstants.APR600, ReaderModelConstants.APR800, ReaderModelConstants.APR650, ReaderModelConstants.APR450, ReaderModelConstants.APR150
                Return BluetoothModuleConstants.BT53
            Case ReaderModelConstants.AWR250
                Return BluetoothModuleConstants.BT53
            Case Else
                Return BluetoothModuleConstants.BT43H
        End Select
    End Function
    ''' <summary>
    ''' Only AWR300 and AWL200 get a WLAN module by default; all others, unknown included, get
    ''' MODULE_WLAN_NONE.
    ''' </summary>
    Function Default_WlanModule() As WlanModuleConstants
        Select Case m_readerModel
            Case ReaderModelConstants.AWR300, ReaderModelConstants.AWL200
                Return WlanModuleConstants.MODULE_WLAN_WF43
            Case Else
                Return WlanModuleConstants.MODULE_WLAN_NONE
        End Select
    End Function

End Class
