''' <summary>
''' Holds the reader's configurable parameters as a list of CParameter objects grouped into
''' CCategory entries, and moves their values between the connected reader, the settings controls
''' and INI-style files. initSettings rebuilds both lists, choosing entries by reader family and by
''' the firmware features reported through myReaderVersion. It then either shows every parameter or
''' applies the visibility config file. requestAllReaderSettings reads values from the reader,
''' setChangedReaderSettings and setAllReaderSettings write them back, and saveToFile and
''' loadFromFile exchange them with a settings file that is checked for file type and reader model.
''' Lookups scan Items in order and compare keys without regard to case.
''' </summary>
Public Class CReaderSettings
    ''' <summary>
    ''' Each pkey_ constant is the Key of one CParameter. FindParameterFromKey, loadFromFile and the
    ''' visibility config file all match on this text without regard to case, so changing a value
    ''' stops saved files that hold the old text from matching. The code below also writes these
    ''' names in capitals, such as PKEY_READMODE, which Visual Basic resolves to the same constants
    ''' because identifiers ignore case.
    ''' </summary>
    Public Const pkey_audioVolume As String = "AudioVolume" ' APR300
    Public Const pkey_vibMotor As String = "VibMotor" ' APR300
    Public Const pkey_switchOffTime As String = "SwitchOffTime" ' APR200/APR300/AWR300
    Public Const pkey_showTagTime As String = "ShowTagTime" ' APR200/APR300/AWR300
    Public Const pkey_eidDisplayFormat As String = "EidDisplayFormat" ' APR200/APR300/AWR300
    Public Const pkey_noAnimalTagWarning As String = "NoAnimalTagWarning" ' APR200/APR300/AWR300
    Public Const pkey_transponderTypes As String = "TransponderTypes" ' APR200/APR300/AWR300
    Public Const pkey_wirelessSync As String = "WirelessSync" ' APR200/APR300/AWR300
    Public Const pkey_readMode As String = "ReadMode" ' APR200/APR300/AWR300 (APR300)
    Public Const pkey_singleReadTime As String = "SingleReadTime" ' APR200/APR300/AWR300
    Public Const pkey_continuousReadTime As String = "ContinuousReadTime" ' APR200/APR300/AWR300
    Public Const pkey_doubleReads As String = "DoubleReads" ' APR200/APR300/AWR300
    Public Const pkey_noneStorageMode As String = "NoneStorageMode" ' APR200/APR300/AWR300
    Public Const pkey_language As String = "DisplayLanguage" 'APR200/APR300/AWR300
    Public Const pkey_codePage As String = "DisplayCodePage" 'APR200/APR300/AWR300
    Public Const pkey_timeFormat As String = "TimeFormat" 'APR200/APR300/AWR300
    Public Const pkey_dateFormat As String = "DateFormat" 'APR200/APR300/AWR300
    Public Const pkey_displayColors As String = "DisplayColors" 'APR200
    Public Const pkey_onlineMode As String = "OnlineMode" 'APR200/APR300/AWR300
    Public Const pkey_outputFormat As String = "OutputFormat" 'APR200/APR300/AWR300
    Public Const pkey_rs232BaudRate As String = "RS232BaudRate" ' APR300/AWR300
    Public Const pkey_bluetoothMode As String = "BluetoothMode" ' APR200/300/AWR300
    Public Const pkey_bluetoothBaudrate As String = "BluetoothBaudrate" ' APR300/AWR300
    Public Const pkey_bluetoothPasskey As String = "BluetoothPasskey" ' APR200/300/AWR300
    Public Const pkey_bluetoothProfile As String = "BluetoothProfile" ' APR200/300/AWR300
    Public Const pkey_bluetoothPeerAddress As String = "BluetoothPeerAddress" '(strange) APR200/APR300/AWR300
    Public Const pkey_scaleType As String = "ScaleType" ' APR200/APR300/AWR300
    Public Const pkey_scaleInterface As String = "ScaleInterface" ' APR200/APR300/AWR300
    Public Const pkey_scaleBaudrate As String = "ScaleBaudrate" ' APR300/AWR300
    Public Const pkey_eidDownloadFormat As String = "EidDownloadFormat" ' APR200
    Public Const pkey_printerType As String = "PrinterType" ' APR200/APR300/AWR300
    Public Const pkey_printerInterface As String = "PrinterInterface" ' APR300/AWR300
    Public Const pkey_printerBaudrate As String = "PrinterBaudrate" ' APR300/AWR300
    Public Const pkey_printerFormatFlags As String = "PrinterFormatFlags" ' APR200/APR300/AWR300
    Public Const pkey_printerSeparatorCharacter As String = "PrinterSeparatorCharacter" ' APR200/APR300/AWR300
    Public Const pkey_printerLineStartCharacter As String = "PrinterLineStartCharacter" ' APR200/APR300/AWR300
    Public Const pkey_printerTearOffLine As String = "PrinterTearOffLine" ' APR200/APR300/AWR300
    Public Const pkey_printerIndentation As String = "PrinterIndentation" ' APR200/APR300/AWR300
    Public Const pkey_printerFontSize As String = "PrinterFontSize" ' APR200
    Public Const pkey_printerCharactersPerLine As String = "PrinterCharactersPerLine" ' APR200
    Public Const pkey_printerHeader1 As String = "PrinterHeader1" ' APR200/APR300/AWR300
    Public Const pkey_printerHeader2 As String = "PrinterHeader2" ' APR200/APR300/AWR300
    Public Const pkey_printerHeader3 As String = "PrinterHeader3" ' APR200/APR300/AWR300
    Public Const pkey_printerHeader4 As String = "PrinterHeader4" ' APR200/APR300/AWR300
    Public Const pkey_printerHeader5 As String = "PrinterHeader5" ' APR200/APR300/AWR300
    Public Const pkey_printerHeader6 As String = "PrinterHeader6" ' APR200/APR300/AWR300
    Public Const pkey_printerFooter1 As String = "PrinterFooter1" ' APR200/APR300/AWR300
    Public Const pkey_printerFooter2 As String = "PrinterFooter2" ' APR200/APR300/AWR300
    Public Const pkey_printerBluetoothAddress As String = "PrinterBluetoothAddress" '(strange) APR200/APR300/AWR300
    Public Const pkey_wlanAuthentication As String = "WlanAuthentication" ' APR200/AWR300
    Public Const pkey_wlanProtocol As String = "WlanProtocol" ' APR200/AWR300
    Public Const pkey_wlanBaudrate As String = "WlanBaudrate" ' APR200/AWR300
    Public Const pkey_wlanSSID As String = "WlanSSID" ' APR200/AWR300
    Public Const pkey_wlanPassphrase As String = "WlanPassphrase" ' APR200/AWR300
    Public Const pkey_wlanMode As String = "WlanMode" ' APR200/AWR300
    Public Const pkey_wlanLocalPort As String = "WlanLocalPort" ' APR200/AWR300
    Public Const pkey_wlanLocalIp As String = "WlanLocalIp" '(strange) APR200/AWR300
    Public Const pkey_wlanHostPort As String = "WlanHostPort" ' APR200/AWR300
    Public Const pkey_wlanHostIp As String = "WlanHostIp" '(strange) APR200/AWR300
    Public Const pkey_wlanGateway As String = "WlanGateway" '(strange) APR200/AWR300
    Public Const pkey_wlanNetmask As String = "WlanNetmask" '(strange) APR200/AWR300
    Public Const pkey_wlanDhcpMode As String = "WlanDhcpMode" ' AWR300
    ''' <summary>
    ''' initParameters gives the quick menu entries the keys "QMenu0" to "QMenu10", not this
    ''' constant. A lookup with this exact text therefore matches none of the items built in this
    ''' class.
    ''' </summary>
    Public Const pkey_qMenuX As String = "QMenu" ' APR200/APR300/AWR300
    Public Const pkey_sendCondition As String = "SendCondition" 'APR200 Kenya
    Public Const pkey_thermoChipEnable As String = "ThermoChipEnable" 'AWR300/APR300
    Public Const pkey_thermoChipUnit As String = "ThermoChipUnit" 'AWR300/APR300
    Public Const pkey_thermoChipOutputFormat As String = "ThermoChipOutputFormat" 'AWR300/APR300
    Public Const pkey_joinDataBarcodeOptions As String = "JoinDataBarcodeOptions" 'APR200/APR300/AWR300
    Public Const pkey_wlanVersion As String = "WlanVersion" ' APR200/AWR300
    Public Const pkey_wlanMacAddress As String = "WlanMacAddress" '(strange) APR200/AWR300
    Public Const pkey_bluetoothVersion As String = "BluetoothVersion" ' APR200/AWR300
    Public Const pkey_bluetoothAddress As String = "BluetoothAddress" ' APR200/AWR300
    Public Const pkey_customFormat As String = "CustomFormat" '(strange) APR200/AWR300
    Public Const pkey_iso24631Start As String = "Iso24631Start" '(strange, documented with bytes) APR200/AWR300
    Public Const pkey_vidDisplayBig As String = "DisplayVidBig" ' APR200/AWR300
    Public Const pkey_btHidSuffix As String = "BtHidSuffix" ' APR200
    Public Const pkey_userDeviceName As String = "UserDeviceName" ' APR300/AWR300
    Public Const pkey_userDeviceNameOptions As String = "UserDeviceNameOptions" ' APR300/AWR300

    ''' <summary>
    ''' Many members share a number, for example 0 for animal_flag_ignore, wireless_sync_off and
    ''' vibrator_off. initParameters often borrows members of one group only for their value, such
    ''' as PV.codepage_1251_cyrillic for 2 or PV.readmode_single_read for 3, when building list
    ''' choices for unrelated parameters.
    ''' </summary>
    Public Enum PV As Integer ' allowed PV values
        readmode_single_read = 3
        readmode_continuous_read = 4
        readmode_auto = 5
        animal_flag_ignore = 0
        animal_flag_show_warning = 1
        wireless_sync_off = 0
        wireless_sync_on = 1
        onlinemode_off = 0
        onlinemode_on = 1
        non_storage_mode_disable = 0
        non_storage_mode_enable = 1
        vibrator_off = 0
        vibrator_on = 1
        display_colors_black = 0
        display_colors_white = 1
        codepage_1252_latin = 0
        codepage_1253_greek = 1
        codepage_1251_cyrillic = 2
        codepage_1254_turkish = 3
        codepage_1250_latin2 = 4
        device_name_options_off = 0
        device_name_options_on = 1
        time_format_am_pm = 0
        time_format_24h = 1
        date_format_mmddyy = 0
        date_format_ddmmyy = 1
        eid_download_format_iso_long = 0
        eid_download_format_short_ascii_15 = 1
        eid_download_format_short_ascii_16 = 2
        eid_download_format_nlis = 3
        eid_download_format_iso_24631 = 4
        eid_download_format_hex = 5
        bluetooth_mode_off = 0
        bluetooth_mode_master = 1
        bluetooth_mode_slave = 2
        bluetooth_profile_spp = 0
        bluetooth_profile_iap = 1
        bluetooth_profile_hid = 2
        bluetooth_profile_ble = 3
        bluetooth_profile_hid_smart = 4
        wlan_dhcp_disable = 0
        wlan_dhcp_enable = 1
        wlan_protocol_udp = 0
        wlan_protocol_server = 1
        wlan_protocol_client = 2
        outputformat_ascii = 1
        outputformat_byte_structure = 2
        outputformat_compact_coding = 3
        outputformat_iso24631 = 4
        outputformat_raw_data = 6
        outputformat_short_ascii_15 = 7
        outputformat_nlis = 8
        outputformat_custom_format = 9
        outputformat_short_ascii_16 = 23
        outputformat_short_scp = 33
        vid_display_big_off = 0
        vid_display_big_on = 1
        send_no_repeats = 1
        send_repeats = 2
        send_upon_reread = 3

        bthidsuffix_none = 0
        bthidsuffix_cr = 1
        bthidsuffix_tab = 2
        bthidsuffix_crlf = 3

        thermochip_disable = 0
        thermochip_enable = 1

        thermochip_unit_c = 1
        thermochip_unit_f = 2

        thermochip_outputformat_no_unit = 1
        thermochip_outputformat_unit = 2
        thermochip_outputformat_c_f_unit = 3

        join_data_barcode_option_confirm_all = 0
        join_data_barcode_option_read_auto = 1
        join_data_barcode_option_save_auto = 2
        join_data_barcode_option_read_auto_save_auto = 3

    End Enum
    ''' <summary>
    ''' Bit flags and multi-bit fields packed into one Integer. Members ending in MASK, or spanning
    ''' several bits, must be isolated with And before comparing them with the single values of the
    ''' same field.
    ''' </summary>
    Public Enum CUSTOMFORMATFLAGS As Integer
        CUSTOMFORMAT_ID_FORMAT = &H1
        CUSTOMFORMAT_NUMBER_FORMAT = &H2
        ''' <summary>
        ''' The tag type is a two-bit field under &amp;HC. For example, flags &amp;H0009 And &amp;HC
        ''' gives &amp;H8, which matches CUSTOMFORMAT_TAGTYPE_TIRIS, while a result of 0 matches
        ''' CUSTOMFORMAT_TAGTYPE_NONE.
        ''' </summary>
        CUSTOMFORMAT_TAGTYPE_MASK = &HC
        CUSTOMFORMAT_TAGTYPE_NONE = &H0
        CUSTOMFORMAT_TAGTYPE_ALLFLEX_STYLE = &H4
        CUSTOMFORMAT_TAGTYPE_TIRIS = &H8
        CUSTOMFORMAT_ADD_RESERVED_FIELD = &H10
        CUSTOMFORMAT_ADD_RETAGGING_CNT = &H20
        CUSTOMFORMAT_ADD_USER_CODE = &H40
        CUSTOMFORMAT_ADD_DATABLOCK_FLAG = &H80
        CUSTOMFORMAT_ADD_EXTENDED_CODE = &H100
        CUSTOMFORMAT_COUNTRY_CODE = &H200
        CUSTOMFORMAT_ADD_LEADING_ZEROS = &H400
        CUSTOMFORMAT_ADD_PROMPT = &H800
        CUSTOMFORMAT_ADD_ANIMAL_FLAG = &H1000
        ''' <summary>
        ''' The delimiter is a three-bit field under &amp;HE000, holding the values &amp;H2000,
        ''' &amp;H4000, &amp;H6000 or &amp;H8000. For example, &amp;H4405 And &amp;HE000 gives
        ''' &amp;H4000, which selects the semicolon. Testing a single delimiter bit alone would
        ''' misread the comma value &amp;H6000.
        ''' </summary>
        CUSTOMFORMAT_ADD_DELIMITER = &HE000
        CUSTOMFORMAT_ADD_DELIMITER_TAB = &H2000
        CUSTOMFORMAT_ADD_DELIMITER_SEMICOLON = &H4000
        CUSTOMFORMAT_ADD_DELIMITER_COMMA = &H6000
        CUSTOMFORMAT_ADD_DELIMITER_SPACE = &H8000
        ''' <summary>
        ''' This mask covers bits 16 to 22, seven bits. A character code is therefore stored shifted
        ''' left by 16: code &amp;H41 becomes &amp;H410000, and it is read back as (flags And
        ''' &amp;H7F0000) &gt;&gt; 16.
        ''' </summary>
        CUSTOMFORMAT_INITIAL_CHARACTER = &H7F0000
        CUSTOMFORMAT_ADD_ANTENNA_NR = &H800000
        CUSTOMFORMAT_ADD_TIME_MASK = &H1000000
        CUSTOMFORMAT_ADD_DATE_MASK = &H2000000
        CUSTOMFORMAT_CC_ASCII_3_2_MASK = &H4000000
    End Enum

    ''' <summary>
    ''' Seventeen single-bit flags from &amp;H1 to &amp;H10000. Together they make &amp;H1FFFF
    ''' (131071), which is the upper bound given to the PrinterFormatFlags parameter in
    ''' initParameters.
    ''' </summary>
    Public Enum PRINTERFORMATFLAGS As Integer
        PRINT_TAGCOUNTER = &H1
        PRINT_HEXFORMAT = &H2
        PRINT_COUNTRYCODE = &H4
        PRINT_ANIMALFLAG = &H8
        PRINT_TAGTYPE = &H10
        PRINT_TIME = &H20
        PRINT_DATE = &H40
        PRINT_ADDSPACE = &H80
        PRINT_INDENTATION = &H100
        PRINT_AUTOTEAROFF = &H200
        PRINT_SEPARATOR = &H400
        PRINT_STARTCHARACTER = &H800
        PRINT_TEAROFFLINE = &H1000
        PRINT_RIGHTALIGN = &H2000
        PRINT_HEADERS = &H4000
        PRINT_FOOTERS = &H8000
        PRINT_CCALPHANUMERIC = &H10000
    End Enum

    ''' <summary>
    ''' makeFileTypeString_readersettings joins an application name with these two constants. The
    ''' result is "&lt;app&gt; Readersettings File, File Version 1.00", and loadFromFile compares
    ''' against exactly this form.
    ''' </summary>
    Private Const FILE_TYPE As String = "Readersettings File"
    Private Const FILE_VERSION As String = "File Version 1.00"

    Private Const INISECTIONNAME_READERSETTINGS As String = "Readersettings"
    ''' <summary>
    ''' Header line of the section that saveToFile writes and loadFromFile reads by section name.
    ''' The name and the bracketed line must stay in step.
    ''' </summary>
    Private Const INISECTIONLINE_READERSETTINGS As String = "[" & INISECTIONNAME_READERSETTINGS & "]"


    ''' <summary>
    ''' Identifies the visibility config file handled by save_showInSettings and
    ''' load_showInSettings. It is kept apart from the settings file type, so neither file can be
    ''' loaded as the other.
    ''' </summary>
    Private Const FILE_TYPE_CONFIG As String = "Readersettings Config File"
    Private Const FILE_VERSION_CONFIG As String = "File Version 1.00"

    ''' <summary>
    ''' The config file has a Category section (one 0/1 line per category key), a Settings section
    ''' (one 0/1 line per parameter key) and an Options section read for AllowShowAll.
    ''' </summary>
    Private Const INISECTIONNAME_CATEGORY_KEYS As String = "Category"
    Private Const INISECTIONLINE_CATEGORY_KEYS As String = "[" & INISECTIONNAME_CATEGORY_KEYS & "]"
    Private Const INISECTIONNAME_SETTINGS_KEYS As String = "Settings"
    Private Const INISECTIONLINE_SETTINGS_KEYS As String = "[" & INISECTIONNAME_SETTINGS_KEYS & "]"
    Private Const INISECTIONNAME_OPTIONS As String = "Options"
    Private Const INIKEY_ALLOW_SHOW_ALL As String = "AllowShowAll"

    ''' <summary>
    ''' The order of this list decides display order and the order of requests and sends.
    ''' initParameters clears it and rebuilds it on every initSettings call.
    ''' </summary>
    Private m_items As New List(Of CParameter)
    Private m_categories As New List(Of CCategory)
    ''' <summary>
    ''' The next four fields are filled by the request methods near the end of the class, not by the
    ''' parameter loop. They start empty, so a reader without Bluetooth or WLAN leaves them empty.
    ''' </summary>
    Private m_wlanVersion As String = ""
    Private m_wlanMacAddress As String = ""
    Private m_bluetoothVersion As String = ""
    Private m_bluetoothAddress As String = ""
    ''' <summary>
    ''' Stays True unless load_showInSettings finds the Options key set to "0" in a config file
    ''' whose header matches.
    ''' </summary>
    Private m_allowShowAllParametersInSettings As Boolean = True ' disabled in config file

    ''' <summary>
    ''' Backed by mySettings rather than a field, so the value outlives this object and is shared
    ''' with anything else using mySettings. initSettings reads it to choose between showing
    ''' everything and loading the config file.
    ''' </summary>
    Public Property ShowAllParametersInSettings() As Boolean
        Get
            Return mySettings.ReaderSettingsShowAll
        End Get
        Set(ByVal value As Boolean)
            mySettings.ReaderSettingsShowAll = value
        End Set
    End Property

    Public Property AllowShowAllParameterSettings() As Boolean
        Get
            Return m_allowShowAllParametersInSettings
        End Get
        Set(ByVal value As Boolean)
            m_allowShowAllParametersInSettings = value
        End Set
    End Property

    Public Property WlanVersion() As String
        Get
            Return m_wlanVersion
        End Get
        Set(ByVal value As String)
            m_wlanVersion = value
        End Set
    End Property

    Public Property WlanMAcAddress() As String
        Get
            Return m_wlanMacAddress
        End Get
        Set(ByVal value As String)
            m_wlanMacAddress = value
        End Set
    End Property


    Public Property BluetoothVersion() As String
        Get
            Return m_bluetoothVersion
        End Get
        Set(ByVal value As String)
            m_bluetoothVersion = value
        End Set
    End Property

    Public Property BluetoothAddress() As String
        Get
            Return m_bluetoothAddress
        End Get
        Set(ByVal value As String)
            m_bluetoothAddress = value
        End Set
    End Property

    ''' <summary>
    ''' Replacing the list through the setter redirects every later lookup, send and save to the new
    ''' list. initParameters also clears and fills whatever list m_items refers to at that moment.
    ''' </summary>
    Public Property Items() As List(Of CParameter)
        Get
            Return m_items
        End Get
        Set(ByVal value As List(Of CParameter))
            m_items = value
        End Set
    End Property

    Public Property Categories() As List(Of CCategory)
        Get
            Return m_categories
        End Get
        Set(ByVal value As List(Of CCategory))
            m_categories = value
        End Set
    End Property

    ''' <summary>
    ''' Linear scan with vbTextCompare, so "readmode" finds the item keyed "ReadMode". The first
    ''' match wins, and Nothing is returned when no key matches.
    ''' </summary>
    Public Function FindParameterFromKey(ByVal key As String) As CParameter
        For Each p As CParameter In Items
            If StrComp(p.Key, key, vbTextCompare) = 0 Then
                Return p
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns 0 both for a missing key and for an empty value, so 0 cannot tell "unset" from a
    ''' real 0. CUInt converts the stored text, for example "300" becomes 300. Negative or
    ''' non-numeric text raises a conversion exception instead of returning 0.
    ''' </summary>
    Public Function getParameterValueFromKey(ByVal parameterKey As String) As UInteger
        Dim value As UInteger = 0
        Dim p As CParameter = FindParameterFromKey(parameterKey)
        If Not p Is Nothing AndAlso p.Value <> "" Then
            value = CUInt(p.Value)
        End If
        Return value
    End Function

    ''' <summary>
    ''' Unlike the unsigned variant, missing keys and empty values give -1 here, so a stored 0 stays
    ''' distinguishable. Non-numeric text still raises a conversion exception from CInt.
    ''' </summary>
    Public Function getParameterIntValueFromKey(ByVal parameterKey As String) As Integer
        Dim value As Integer = -1
        Dim p As CParameter = FindParameterFromKey(parameterKey)
        If Not p Is Nothing AndAlso p.Value <> "" Then
            value = CInt(p.Value)
        End If
        Return value
    End Function

    ''' <summary>
    ''' Case-insensitive scan of m_categories that returns the first match. For "OutputFormat" that
    ''' is the RCAT.OutputFormat entry, because initCategories adds it before RCAT.JoinData.
    ''' </summary>
    Public Function FindCategoryFromKey(ByVal key As String) As CCategory
        For Each c As CCategory In m_categories
            If StrComp(c.Key, key, vbTextCompare) = 0 Then
                Return c
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Matches on the RCAT number rather than the key, so it also reaches RCAT.JoinData, whose key
    ''' repeats that of RCAT.OutputFormat.
    ''' </summary>
    Public Function FindCategoryFromId(ByVal id As Integer) As CCategory
        ' Returns Nothing when no category carries that number; get_categoryShowInSettings_FromId
        ' turns that into False.
        For Each c As CCategory In m_categories
            If c.Category = id Then
                Return c
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Kept as a separate entry point; it only forwards to initSettings.
    ''' </summary>
    Public Sub init()
        initSettings()
    End Sub

    ''' <summary>
    ''' Categories and parameters must exist before visibility is applied, because
    ''' load_showInSettings and enableAllParametersShowInSettings only change entries already in the
    ''' lists. Each call rebuilds the lists, so any values read earlier and any visibility changes
    ''' not saved to the config file are lost.
    ''' </summary>
    Public Sub initSettings()
        initCategories()
        initParameters()
        ' When showing all, the config file is not read at all, so the AllowShowAll option keeps
        ' its current value.
        If ShowAllParametersInSettings Then
            enableAllParametersShowInSettings()
        Else
            load_showInSettings()
        End If
    End Sub

    ''' <summary>
    ''' Clearing first makes repeated calls idempotent. The add order matters: FindCategoryFromKey
    ''' returns the first key match, and save_showInSettings writes categories in this order.
    ''' </summary>
    Public Sub initCategories()
        With m_categories
            .Clear()
            .Add(New CCategory(CCategory.RCAT.ReaderSettings, "ReaderSettings", True))
            .Add(New CCategory(CCategory.RCAT.Display, "Display", True))
            .Add(New CCategory(CCategory.RCAT.catInterface, "Interface", True))
            .Add(New CCategory(CCategory.RCAT.Scale, "Scale", True))
            .Add(New CCategory(CCategory.RCAT.Printer, "Printer", True))
            .Add(New CCategory(CCategory.RCAT.PrinterFormat, "PrinterFormat", False))
            .Add(New CCategory(CCategory.RCAT.PrinterHeaders, "PrinterHeaders", True))
            .Add(New CCategory(CCategory.RCAT.Bluetooth, "Bluetooth", True))
            .Add(New CCategory(CCategory.RCAT.Wlan, "Wlan", False))
            .Add(New CCategory(CCategory.RCAT.Qmenu, "Qmenu", True))
            .Add(New CCategory(CCategory.RCAT.OutputFormat, PKEY_OUTPUTFORMAT, True))
            ' This category reuses PKEY_OUTPUTFORMAT as its key, the same as RCAT.OutputFormat.
            ' FindCategoryFromKey returns the first match, so lookups by key reach only the custom
            ' format entry. Use FindCategoryFromId to reach this one.
            .Add(New CCategory(CCategory.RCAT.JoinData, PKEY_OUTPUTFORMAT, True))
        End With
    End Sub
    'remark: the appearance of the settings in the gui will basically be determined by the order 
    '        of these items in the settings_items collection.
    Public Sub initParameters()
        ' Starts empty on every call. Parameter objects are created anew, so values, Changed flags
        ' and controls bound to earlier objects no longer belong to Items.
        m_items.Clear()
        ' l, c and p are reused across blocks; each block assigns them before use, so a value left
        ' from an earlier block is never added twice.
        Dim l As ListItem()
        Dim c As CIntKey()
        Dim p As CParameter
        '****************************************not available in apr500
        If Not myReaderVersion.IsApr500Family() Then
            p = New CParList(5, 16, PKEY_READMODE, "6.100.0")
            ' Choices 3, 4 and 5, the readmode_ values.
            p.StringIds = CIntKey.buildIntKeyList(PV.readmode_single_read, "6.100.2", PV.readmode_continuous_read, "6.100.3", PV.readmode_auto, "6.100.4")
            p.Category = CCategory.RCAT.ReaderSettings
            m_items.Add(p)
        End If
        '******************************************
        Dim p1 As CParameter = New CParNum(5, 1, PKEY_SINGLEREADTIME, 1, 255, 10)
        p1.ListItems = buildListItems_readTime()
        ' The builder is stored alongside the built list so the choices can be rebuilt later;
        ' update_parameterListItems asks every parameter to update its list items.
        p1.func_update_listItems = AddressOf buildListItems_readTime
        p1.captionKey = "6.110.0"
        p1.Category = CCategory.RCAT.ReaderSettings
        m_items.Add(p1)
        '****************************************not available in apr500
        If Not myReaderVersion.IsApr500Family() Then
            Dim p4 As CParameter = New CParNum(5, 17, PKEY_CONTINUOUSREADTIME, 1, 255, 60)
            p4.ListItems = buildListItems_readTime()
            p4.func_update_listItems = AddressOf buildListItems_readTime
            p4.captionKey = "6.120.0"
            p4.Category = CCategory.RCAT.ReaderSettings
            m_items.Add(p4)
        End If
        '************************************************************************
        If Not myReaderVersion.IsApr500Family() Then
            ' IsText is set on this numeric parameter, as on the WLAN port numbers below.
            Dim p2 As CParameter = New CParNum(5, 19, PKEY_DOUBLEREADS, 1, 10000, 100)
            p2.captionKey = "6.130.0"
            p2.Category = CCategory.RCAT.ReaderSettings
            p2.IsText = True
            m_items.Add(p2)
        End If
        '****************************************************************************************
        If Not myReaderVersion.IsApr500Family() Then
            ' Seven choices with the even values 2 to 14.
            c = CIntKey.buildIntKeyList(2, "6.140.2", 4, "6.140.3", 6, "6.140.4", 8, "6.140.5", 10, "6.140.6", 12, "6.140.7", 14, "6.140.8")
            p = New CParList(5, 18, PKEY_TRANSPONDERTYPES, "6.140.0")
            p.StringIds = c
            p.Category = CCategory.RCAT.ReaderSettings
            ' Both the current and the default visibility are False. Such entries stay hidden
            ' unless the config file or enableAllParametersShowInSettings turns them on.
            p.ShowInSettings = False
            p.ShowInSettingsDefault = False
            m_items.Add(p)
        End If
        '*********************************************************************
        Dim p6 As CParameter = New CParList(5, 3, PKEY_WIRELESSSYNC, "6.150.0")
        ' The two PV members stand only for 0 and 1, the same numbers as wireless_sync_off and
        ' wireless_sync_on. Value 0 takes id "6.150.3" and value 1 takes "6.150.2".
        p6.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.150.3", PV.animal_flag_show_warning, "6.150.2")
        p6.Category = CCategory.RCAT.ReaderSettings
        p6.ShowInSettings = False
        p6.ShowInSettingsDefault = False
        m_items.Add(p6)
        '***************************************not available in apr500
        If Not myReaderVersion.IsApr500Family() Then
            ' The caption key is set through the property because this constructor call passes
            ' none, unlike CParList calls that take a fourth argument.
            Dim p7 As CParameter = New CParList(6, 20, PKEY_ONLINEMODE)
            p7.captionKey = "6.160.0"
            p7.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.160.3", PV.animal_flag_show_warning, "6.160.2")
            p7.Category = CCategory.RCAT.ReaderSettings
            p7.ShowInSettings = False
            p7.ShowInSettingsDefault = False
            m_items.Add(p7)
        End If
        '*********************************************************************
        If Not myReaderVersion.IsApr500Family() Then
            Dim p8 As CParameter = New CParList(6, 19, PKEY_OUTPUTFORMAT, "6.170.0")
            ' The values are 1, 2, 3, 4, 6, 7, 8, 9, 23 and 33. The first four come from other PV
            ' groups but equal outputformat_ascii through outputformat_iso24631, and the rest use
            ' outputformat_ members directly.
            p8.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_show_warning, "6.170.2", PV.codepage_1251_cyrillic, "6.170.3", PV.readmode_single_read, "6.170.4", PV.readmode_continuous_read, "6.170.6", PV.outputformat_raw_data, "6.170.8", PV.outputformat_short_ascii_15, "6.170.9", PV.outputformat_nlis, "6.170.7", PV.outputformat_custom_format, "6.170.5", PV.outputformat_short_ascii_16, "6.170.10", PV.outputformat_short_scp, "6.170.11")
            p8.Category = CCategory.RCAT.OutputFormat
            m_items.Add(p8)
        End If
        '**********************************not available in apr500
        If Not myReaderVersion.IsApr500Family() Then
            Dim p11 As CParameter = New CParList(7, 69, PKEY_NONESTORAGEMODE, "6.180.0")
            ' Values 0 and 1, matching non_storage_mode_disable and non_storage_mode_enable.
            p11.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.180.3", PV.animal_flag_show_warning, "6.180.2")
            p11.Category = CCategory.RCAT.ReaderSettings
            p11.ShowInSettings = False
            p11.ShowInSettingsDefault = False
            m_items.Add(p11)
        End If
        '*****************************************not available in apr500
        If Not myReaderVersion.IsApr500Family() Then
            Dim p18 As CParameter = New CParList(7, 68, PKEY_VIBMOTOR, "6.190.0")
            ' Values 0 and 1, matching vibrator_off and vibrator_on.
            p18.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.190.3", PV.animal_flag_show_warning, "6.190.2")
            p18.Category = CCategory.RCAT.ReaderSettings
            m_items.Add(p18)
        End If
        '*********************************
        If Not myReaderVersion.IsApr500Family() Then
            Dim p20 As CParameter = New CParList(7, 20, PKEY_AUDIOVOLUME, "6.200.0")
            ' Six choices in steps of 20, from 0 to 100.
            p20.StringIds = CIntKey.buildIntKeyList(0, "6.200.2", 20, "6.200.3", 40, "6.200.4", 60, "6.200.5", 80, "6.200.6", 100, "6.200.7")
            p20.Category = CCategory.RCAT.ReaderSettings
            m_items.Add(p20)
        End If
        '***************************
        Dim p21 As CParameter = New CParNum(7, 5, PKEY_SWITCHOFFTIME, 5, 3600, 60)
        p21.ListItems = buildListItems_switchOffTime()
        p21.func_update_listItems = AddressOf buildListItems_switchOffTime
        p21.captionKey = "6.210"
        p21.Category = CCategory.RCAT.Display
        m_items.Add(p21)
        '**********************************
        If Not myReaderVersion.IsApr500Family() Then
            Dim p22 As CParameter = New CParNum(7, 67, PKEY_SHOWTAGTIME, 1, 255, 5)
            p22.ListItems = buildListItems_showTagTime()
            p22.func_update_listItems = AddressOf buildListItems_showTagTime
            p22.captionKey = "6.211"
            p22.Category = CCategory.RCAT.Display
            p22.ShowInSettings = False
            p22.ShowInSettingsDefault = False
            m_items.Add(p22)
        End If
        '************************************
        c = CIntKey.buildIntKeyList(0, "6.220.2", 16, "6.220.3", 32, "6.220.4")
        p = New CParList(7, 14, PKEY_EIDDISPLAYFORMAT)
        p.captionKey = "6.220.0"
        p.StringIds = c
        p.Category = CCategory.RCAT.Display
        m_items.Add(p)
        '****************************************
        Dim p24 As CParameter = New CParList(7, 13, PKEY_NOANIMALTAGWARNING)
        p24.captionKey = "6.230.0"
        ' Values 0 and 1; as elsewhere, the higher id suffix belongs to 0.
        p24.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.230.3", PV.animal_flag_show_warning, "6.230.2")
        p24.Category = CCategory.RCAT.Display
        p24.ShowInSettings = False
        p24.ShowInSettingsDefault = False
        m_items.Add(p24)
        '****************************************
        Dim p25 As CParameter = New CParList(7, 10, PKEY_TIMEFORMAT)
        p25.captionKey = "6.240.0"
        ' 0 and 1 match time_format_am_pm and time_format_24h.
        p25.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.240.3", PV.animal_flag_show_warning, "6.240.2")
        p25.Category = CCategory.RCAT.Display
        m_items.Add(p25)
        '****************************************
        Dim p26 As CParameter = New CParList(7, 11, PKEY_DATEFORMAT)
        p26.captionKey = "6.250.0"
        ' 0 and 1 match date_format_mmddyy and date_format_ddmmyy; here the ids run in ascending
        ' order, unlike the time format above.
        p26.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.250.2", PV.animal_flag_show_warning, "6.250.3")
        p26.Category = CCategory.RCAT.Display
        m_items.Add(p26)
        '********************************
        If Not myReaderVersion.IsApr500Family() Then
            Dim p27 As CParameter = New CParList(7, 64, PKEY_DISPLAYCOLORS)
            p27.captionKey = "6.260.0"
            ' 0 and 1 match display_colors_black and display_colors_white.
            p27.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.260.2", PV.animal_flag_show_warning, "6.260.3")
            p27.Category = CCategory.RCAT.Display
            m_items.Add(p27)
        End If
        '******************************************** not available on apr500
        If Not myReaderVersion.IsApr500Family() Then
            Dim p27b As CParameter = New CParList(1, 11, PKEY_CODEPAGE)
            p27b.captionKey = "6.270.0"
            ' With code page 1250 support the choices are 0 to 4; without it 4 is left out. The
            ' borrowed PV members stand for 0 to 4, the codepage_ values.
            If getEnable(myReaderVersion.Supports_codepage1250()) Then
                p27b.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.270.2", PV.animal_flag_show_warning, "6.270.3", PV.codepage_1251_cyrillic, "6.270.4", PV.readmode_single_read, "6.270.5", PV.readmode_continuous_read, "6.270.6")
            Else
                p27b.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.270.2", PV.animal_flag_show_warning, "6.270.3", PV.codepage_1251_cyrillic, "6.270.4", PV.readmode_single_read, "6.270.5")
            End If
            p27b.Category = CCategory.RCAT.Display
            p27b.ShowInSettings = False
            p27b.ShowInSettingsDefault = False
            m_items.Add(p27b)
        End If
        ' Called here so the device name entries fall after the display entries in Items, and so
        ' in display order.
        initPar_devicename()

        '********************************


        If myReaderVersion.IsAwr300() Then
            Dim q As CParameter = New CParList(6, 17, PKEY_RS232BAUDRATE)
            q.ListItems = buildListItems_rs232_baudrate()
            q.captionKey = "6.280.0"
            q.Category = CCategory.RCAT.catInterface
            q.ShowInSettings = False
            q.ShowInSettingsDefault = False
            m_items.Add(q)
        End If

        '******************************************
        Dim p27c As CParameter = New CParList(49, 64, PKEY_EIDDOWNLOADFORMAT, "6.290.0")
        ' Values 0 to 5, the same numbers as the eid_download_format_ members. Added for every
        ' family.
        p27c.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.290.2", PV.animal_flag_show_warning, "6.290.3", PV.codepage_1251_cyrillic, "6.290.4", PV.readmode_single_read, "6.290.5", PV.readmode_continuous_read, "6.290.6", PV.readmode_auto, "6.290.7")
        p27c.Category = CCategory.RCAT.catInterface
        p27c.ShowInSettings = False
        p27c.ShowInSettingsDefault = False
        m_items.Add(p27c)


        '******************************************not available in apr500
        If Not myReaderVersion.IsApr500Family() Then
            Dim p28 As CParameter = New CParList(32, 1, PKEY_BLUETOOTHMODE, "6.301.0")
            ' Values 0, 1 and 2, the bluetooth_mode_ numbers.
            p28.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.301.2", PV.animal_flag_show_warning, "6.301.3", PV.codepage_1251_cyrillic, "6.301.4")
            p28.Category = CCategory.RCAT.Bluetooth
            m_items.Add(p28)
        End If
        '****************************************** not available in apr500
        If Not myReaderVersion.IsApr500Family() Then
            Dim p29 As CParameter = New CParList(32, 21, PKEY_BLUETOOTHPROFILE)
            p29.captionKey = "6.330.0"
            ' With the feature, the values are 0 to 4. Without it, 1 (bluetooth_profile_iap) is
            ' dropped, leaving 0, 2, 3 and 4 so the remaining numbers keep their meaning.
            If getEnable(myReaderVersion.Supports_bluetooth_profile_iap()) Then
                p29.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.330.2", PV.animal_flag_show_warning, "6.330.5", PV.codepage_1251_cyrillic, "6.330.3", PV.readmode_single_read, "6.330.4", PV.readmode_continuous_read, "6.330.6")
            Else
                p29.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.330.2", PV.codepage_1251_cyrillic, "6.330.3", PV.readmode_single_read, "6.330.4", PV.readmode_continuous_read, "6.330.6")

            End If
            p29.Category = CCategory.RCAT.Bluetooth
            m_items.Add(p29)
        End If
        '************************************************************************
        If Not myReaderVersion.IsApr500Family() Then
            Dim p30 As CParameter = New CParText(32, 20, PKEY_BLUETOOTHPASSKEY, 8, "1234")
            p30.captionKey = "6.320"
            p30.Category = CCategory.RCAT.Bluetooth
            m_items.Add(p30)
        End If
        '************************************************************************
        If Not myReaderVersion.IsApr500Family() Then
            Dim p31 As CParameter = New CParText(32, 22, PKEY_BLUETOOTHPEERADDRESS, 12)
            p31.captionKey = "6.321"
            p31.Category = CCategory.RCAT.Bluetooth
            m_items.Add(p31)
        End If
        '***************************************************
        If Not myReaderVersion.IsApr500Family() Then
            Dim p32 As CParameter = New CParList(32, 3, PKEY_BLUETOOTHBAUDRATE, "6.310.0")
            ' Choices come from ListItems rather than StringIds, so the display text is looked up
            ' through getValueStringForListParameter.
            p32.ListItems = buildListItems_bluetooth_baudrate()
            p32.Category = CCategory.RCAT.Bluetooth
            p32.ShowInSettings = False
            p32.ShowInSettingsDefault = False
            m_items.Add(p32)
        End If
        '******************************************
        If Not myReaderVersion.IsApr500Family() AndAlso getEnable(myReaderVersion.Supports_bthidsuffix()) Then
            Dim p40 As CParameter = New CParList(6, 24, PKEY_BTHIDSUFFIX, "6.171.0")
            ' With the tab feature, value 2 (bthidsuffix_tab) is added to 0 and 1.
            If getEnable(myReaderVersion.Supports_bthidsuffixtab()) Then
                p40.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.171.2", PV.animal_flag_show_warning, "6.171.3", PV.codepage_1251_cyrillic, "6.171.4")
            Else
                p40.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.171.2", PV.animal_flag_show_warning, "6.171.3")
            End If
            p40.Category = CCategory.RCAT.Bluetooth
            m_items.Add(p40)
        End If
        '****************************************************
        If Not myReaderVersion.IsApr500Family() Then
            ' Base choices 0 to 6. Higher numbers are appended only for supported scales, in the
            ' order 7, 8, 9, 10. For example, support for only the first and last of the four
            ' checks gives 0 to 7 and then 10.
            Dim sCyList As CIntKey() = CIntKey.buildIntKeyList(0, "6.400.2", 1, "6.400.3", 2, "6.400.4", 3, "6.400.5", 4, "6.400.6", 5, "6.400.7", 6, "6.400.8")
            If myReaderVersion.Supports_s3_scale Then CIntKey.appendIntKeyToList(sCyList, 7, "6.400.9")
            If myReaderVersion.Supports_rhewa_scale Then CIntKey.appendIntKeyToList(sCyList, 8, "6.400.11")
            If myReaderVersion.Supports_w0_scale Then CIntKey.appendIntKeyToList(sCyList, 9, "6.400.10")
            If myReaderVersion.Supports_cima_ptm_scale Then CIntKey.appendIntKeyToList(sCyList, 10, "6.400.12")
            Dim p33 As CParameter = New CParList(33, 1, PKEY_SCALETYPE)
            p33.captionKey = "6.400.0"
            p33.StringIds = sCyList
            p33.Category = CCategory.RCAT.Scale
            m_items.Add(p33)
        End If
        '*********************************************************
        If Not myReaderVersion.IsApr500Family() AndAlso myReaderVersion.hasRS232() Then ' not for apr500 and awl200
            Dim sCyList As CIntKey() = CIntKey.buildIntKeyList(0, "6.401.2", 1, "6.401.3")
            Dim p34 As CParameter = New CParList(33, 2, PKEY_SCALEINTERFACE)
            p34.captionKey = "6.401.0"
            p34.StringIds = sCyList
            p34.Category = CCategory.RCAT.Scale
            m_items.Add(p34)
        End If
        '*********************************************************
        If Not myReaderVersion.IsApr500Family() AndAlso myReaderVersion.hasRS232() Then ' not for apr500 and awl200
            Dim p35 As CParameter = New CParList(33, 3, PKEY_SCALEBAUDRATE)
            p35.ListItems = buildListItems_scale_baudrate()
            p35.captionKey = "6.402.0"
            p35.Category = CCategory.RCAT.Scale
            m_items.Add(p35)

        End If
        '**************************************************
        If myReaderVersion.IsApr500Family() Then
            c = CIntKey.buildIntKeyList(0, "6.500.2", 1, "6.500.3", 2, "6.500.4", 3, "6.500.5", 4, "6.500.6", 5, "6.500.7", 6, "6.500.8", 7, "6.500.9")
        Else
            c = CIntKey.buildIntKeyList(0, "6.500.2", 1, "6.500.3", 2, "6.500.4", 3, "6.500.5", 4, "6.500.6", 5, "6.500.7", 6, "6.500.8", 7, "6.500.9", 8, "6.500.10", 9, "6.500.11", 10, "6.500.12", 11, "6.500.13")
            If myReaderVersion.Supports_printer_MTP_3() Then
                CIntKey.appendIntKeyToList(c, 12, "6.500.14")
            End If
        End If
        ' Added for every family, so only the list of choices differs between readers.
        p = New CParList(50, 128, PKEY_PRINTERTYPE, "6.500.0")
        p.StringIds = c
        p.Category = CCategory.RCAT.Printer
        m_items.Add(p)
        '**************************************************************************
        If myReaderVersion.IsAwr300() OrElse myReaderVersion.IsApr500() Then ' for awr300 and apr500
            c = CIntKey.buildIntKeyList(0, "6.501.2", 1, "6.501.3")
            p = New CParList(50, 129, PKEY_PRINTERINTERFACE)
            p.captionKey = "6.501.0"
            p.StringIds = c
            p.Category = CCategory.RCAT.Printer
            m_items.Add(p)
        End If
        '*********************************************
        If myReaderVersion.IsAwr300() OrElse myReaderVersion.IsApr500() Then ' for awr300 and apr500
            ' ItemData is an index from 0 to 10 and Name holds the rate, so a stored value of "5"
            ' is shown as "9600".
            l = ListItem.buildListItems(0, "300", 1, "600", 2, "1200", 3, "2400", 4, "4800", 5, "9600", 6, "19200", 7, "28800", 8, "38400", 9, "57600", 10, "115200")
            p = New CParList(50, 130, PKEY_PRINTERBAUDRATE)
            p.captionKey = "6.502.0"
            p.ListItems = l
            p.Category = CCategory.RCAT.Printer
            m_items.Add(p)
        End If
        '******************************************** not in apr500
        If Not myReaderVersion.IsApr500Family() Then
            p = New CParText(50, 159, PKEY_PRINTERBLUETOOTHADDRESS, 12)
            p.captionKey = "6.503.0"
            p.Category = CCategory.RCAT.Printer
            m_items.Add(p)
        End If
        '******************************************** not in apr500
        If Not myReaderVersion.IsApr500Family() Then
            ' The WLAN entries are added together here, except WlanVersion, which is added further
            ' down under a separate family test.
            c = CIntKey.buildIntKeyList(0, "6.820.2", 1, "6.820.3", 2, "6.820.4")
            p = New CParList(48, 128, PKEY_WLANMODE)
            p.captionKey = "6.820.0"
            p.StringIds = c
            p.Category = CCategory.RCAT.Wlan
            m_items.Add(p)
            '******************************************** not in apr500
            c = CIntKey.buildIntKeyList(0, "6.802.2", 1, "6.802.4", 2, "6.802.3")
            p = New CParList(48, 3, PKEY_WLANPROTOCOL)
            p.captionKey = "6.802.0"
            p.StringIds = c
            p.Category = CCategory.RCAT.Wlan
            m_items.Add(p)
            '******************************************** not in apr500
            c = CIntKey.buildIntKeyList(0, "6.801.2", 3, "6.801.3")
            p = New CParList(48, 2, pkey_wlanAuthentication)
            p.captionKey = "6.801.0"
            p.StringIds = c
            p.Category = CCategory.RCAT.Wlan
            m_items.Add(p)
            '******************************************** not in apr500
            p = New CParText(48, 21, PKEY_WLANSSID, 32)
            p.captionKey = "6.804"
            p.Category = CCategory.RCAT.Wlan
            m_items.Add(p)
            '******************************************** not in apr500
            p = New CParText(48, 22, PKEY_WLANPASSPHRASE, 63)
            p.captionKey = "6.805"
            p.Category = CCategory.RCAT.Wlan
            m_items.Add(p)
            '******************************************** not in apr500
            p = New CParText(48, 132, PKEY_WLANHOSTIP, 15)
            p.captionKey = "6.809"
            p.Category = CCategory.RCAT.Wlan
            m_items.Add(p)
            '******************************************** not in apr500
            p = New CParNum(48, 131, PKEY_WLANHOSTPORT, 0, 65535, 2015)
            p.IsText = True
            p.captionKey = "6.808"
            p.Category = CCategory.RCAT.Wlan
            m_items.Add(p)
            '*********************************************
            c = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.821.3", PV.animal_flag_show_warning, "6.821.2")
            p = New CParList(48, 138, PKEY_WLANDHCPMODE)
            p.captionKey = "6.821.0"
            p.StringIds = c
            p.Category = CCategory.RCAT.Wlan
            m_items.Add(p)
            '******************************************** not in apr500
            p = New CParText(48, 130, PKEY_WLANLOCALIP, 15)
            p.captionKey = "6.807"
            p.Category = CCategory.RCAT.Wlan
            m_items.Add(p)
            '******************************************** not in apr500
            p = New CParNum(48, 129, PKEY_WLANLOCALPORT, 0, 65535, 2010)
            p.IsText = True
            p.captionKey = "6.806"
            p.Category = CCategory.RCAT.Wlan
            m_items.Add(p)
            '******************************************** not in apr500
            p = New CParText(48, 133, PKEY_WLANGATEWAY, 15)
            p.captionKey = "6.810"
            p.Category = CCategory.RCAT.Wlan
            m_items.Add(p)
            '******************************************** not in apr500
            p = New CParText(48, 135, PKEY_WLANNETMASK, 15)
            p.captionKey = "6.812"
            p.Category = CCategory.RCAT.Wlan
            m_items.Add(p)
            '*********************************************
            l = ListItem.buildListItems(9600, "9600", 19200, "19200", 38400, "38400", 57600, "57600", 115200, "115200")
            p = New CParList(48, 4, PKEY_WLANBAUDRATE)
            p.captionKey = "6.803.0"
            p.ListItems = l
            p.Category = CCategory.RCAT.Wlan
            m_items.Add(p)
        End If
        '************************************************
        If Not myReaderVersion.IsApr500Family() Then
            ' Eleven entries, QMenu0 to QMenu10, each given its index 0 to 10 and caption keys
            ' "6.700.0" to "6.710.0". requestQmenuSettings and sendQmenuSettings pick them out by
            ' type.
            Dim p60 As CParameter = New CParQMenu("QMenu0", 0)
            p60.captionKey = "6.700.0"
            p60.Category = CCategory.RCAT.Qmenu
            m_items.Add(p60)

            Dim p61 As CParameter = New CParQMenu("QMenu1", 1)
            p61.captionKey = "6.701.0"
            p61.Category = CCategory.RCAT.Qmenu
            m_items.Add(p61)

            Dim p62 As CParameter = New CParQMenu("QMenu2", 2)
            p62.captionKey = "6.702.0"
            p62.Category = CCategory.RCAT.Qmenu
            m_items.Add(p62)

            Dim p63 As CParameter = New CParQMenu("QMenu3", 3)
            p63.captionKey = "6.703.0"
            p63.Category = CCategory.RCAT.Qmenu
            m_items.Add(p63)

            Dim p64 As CParameter = New CParQMenu("QMenu4", 4)
            p64.captionKey = "6.704.0"
            p64.Category = CCategory.RCAT.Qmenu
            m_items.Add(p64)

            Dim p65 As CParameter = New CParQMenu("QMenu5", 5)
            p65.captionKey = "6.705.0"
            p65.Category = CCategory.RCAT.Qmenu
            m_items.Add(p65)

            Dim p66 As CParameter = New CParQMenu("QMenu6", 6)
            p66.captionKey = "6.706.0"
            p66.Category = CCategory.RCAT.Qmenu
            m_items.Add(p66)

            Dim p67 As CParameter = New CParQMenu("QMenu7", 7)
            p67.captionKey = "6.707.0"
            p67.Category = CCategory.RCAT.Qmenu
            m_items.Add(p67)

            Dim p68 As CParameter = New CParQMenu("QMenu8", 8)
            p68.captionKey = "6.708.0"
            p68.Category = CCategory.RCAT.Qmenu
            m_items.Add(p68)

            Dim p69 As CParameter = New CParQMenu("QMenu9", 9)
            p69.captionKey = "6.709.0"
            p69.Category = CCategory.RCAT.Qmenu
            m_items.Add(p69)

            Dim p70 As CParameter = New CParQMenu("QMenu10", 10)
            p70.captionKey = "6.710.0"
            p70.Category = CCategory.RCAT.Qmenu
            m_items.Add(p70)

        End If
        '**************************************************
        Dim p36 As CParameter = New CParNum(50, 132, PKEY_PRINTERFORMATFLAGS, 0, &H1FFFF, 0)
        p36.Category = CCategory.RCAT.PrinterFormat
        m_items.Add(p36)

        Dim p37 As CParameter = New CParNum(50, 133, PKEY_PRINTERSEPARATORCHARACTER, 0, 255, 0)
        p37.Category = CCategory.RCAT.PrinterFormat
        m_items.Add(p37)

        Dim p38 As CParameter = New CParNum(50, 134, PKEY_PRINTERLINESTARTCHARACTER, 0, 255, 0)
        p38.Category = CCategory.RCAT.PrinterFormat
        m_items.Add(p38)

        Dim p39 As CParameter = New CParNum(50, 135, PKEY_PRINTERTEAROFFLINE, 0, 75, 0)
        ' Unlike the read and switch-off times, no rebuild function is stored, so
        ' update_parameterListItems has no builder to call for this list.
        p39.ListItems = buildListItems_printerTearOff()
        p39.Category = CCategory.RCAT.PrinterFormat
        m_items.Add(p39)

        Dim p41 As CParameter = New CParNum(50, 136, PKEY_PRINTERINDENTATION, 0, 10, 3)
        p41.Category = CCategory.RCAT.PrinterFormat
        m_items.Add(p41)

        Dim p42 As CParameter = New CParNum(50, 138, PKEY_PRINTERCHARACTERSPERLINE, 0, 80, 32)
        p42.Category = CCategory.RCAT.PrinterFormat
        m_items.Add(p42)
        '***************************************
        c = CIntKey.buildIntKeyList(0, "6.551.2", 1, "6.552.3", 2, "6.552.4", 3, "6.552.5")
        p = New CParList(50, 137, PKEY_PRINTERFONTSIZE)
        p.StringIds = c
        p.Category = CCategory.RCAT.PrinterFormat
        m_items.Add(p)
        '********************************************
        If Not myReaderVersion.IsApr500Family() Then
            Dim p43 As CParameter = New CParText(50, 144, PKEY_PRINTERHEADER1, 32)
            p43.Category = CCategory.RCAT.PrinterHeaders
            m_items.Add(p43)

            Dim p44 As CParameter = New CParText(50, 145, PKEY_PRINTERHEADER2, 32)
            p44.Category = CCategory.RCAT.PrinterHeaders
            m_items.Add(p44)

            Dim p45 As CParameter = New CParText(50, 146, PKEY_PRINTERHEADER3, 32)
            p45.Category = CCategory.RCAT.PrinterHeaders
            m_items.Add(p45)

            Dim p46 As CParameter = New CParText(50, 147, PKEY_PRINTERHEADER4, 32)
            p46.Category = CCategory.RCAT.PrinterHeaders
            m_items.Add(p46)

            Dim p47 As CParameter = New CParText(50, 148, PKEY_PRINTERHEADER5, 32)
            p47.Category = CCategory.RCAT.PrinterHeaders
            m_items.Add(p47)

            Dim p48 As CParameter = New CParText(50, 149, PKEY_PRINTERHEADER6, 32)
            p48.Category = CCategory.RCAT.PrinterHeaders
            m_items.Add(p48)

            Dim p49 As CParameter = New CParText(50, 150, PKEY_PRINTERFOOTER1, 32)
            p49.Category = CCategory.RCAT.PrinterHeaders
            m_items.Add(p49)

            Dim p50 As CParameter = New CParText(50, 151, PKEY_PRINTERFOOTER2, 32)
            p50.Category = CCategory.RCAT.PrinterHeaders
            m_items.Add(p50)
        End If

        '************************************************************************************
        If Not myReaderVersion.IsApr500Family() Then
            ' Uses the same command string "XGBTVER" as requestBluetoothVersion, which fills
            ' m_bluetoothVersion separately.
            Dim p51 As CParameter = New CParInfo(PKEY_BLUETOOTHVERSION, "XGBTVER")
            p51.captionKey = "6.300.0"
            p51.Category = CCategory.RCAT.Bluetooth
            m_items.Add(p51)
        End If
        '**************************************************
        If Not myReaderVersion.IsApr500Family() Then
            Dim p52 As CParameter = New CParInfo(PKEY_WLANVERSION, "XGWVER")
            p52.captionKey = "6.800.0"
            p52.Category = CCategory.RCAT.Wlan
            m_items.Add(p52)
        End If
        '**************************************************************************
        If Not myReaderVersion.IsApr500Family() Then
            ' Shares the OutputFormat category with the output format list.
            Dim p55 As CParameter = New CParNum(6, 21, PKEY_CUSTOMFORMAT, 0, -1, 0)
            p55.Category = CCategory.RCAT.OutputFormat
            m_items.Add(p55)
        End If
        '************************************************************
        If Not myReaderVersion.IsApr500Family() Then
            Dim p56 As CParameter = New CParNum(6, 11, PKEY_ISO24631START, 0, 255, 2)
            p56.Category = CCategory.RCAT.OutputFormat
            m_items.Add(p56)
        End If
        '**************************************************************************
        ' 6.221.0	Display Vid in big characters
        ' 0	disabled (default)
        ' 1	enabled
        Dim p57 As CParameter = New CParList(7, 7, PKEY_VIDDISPLAYBIG)
        p57.captionKey = "6.221.0"
        p57.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.221.3", PV.animal_flag_show_warning, "6.221.2")
        p57.Category = CCategory.RCAT.Display
        p57.ShowInSettings = True
        p57.ShowInSettingsDefault = True
        m_items.Add(p57)
        '************************************************************
        If Not myReaderVersion.IsApr500Family() Then
            ' 6.162.0	Send Condition Kenya
            Dim p58 As CParameter = New CParList(6, 23, PKEY_SENDCONDITION)
            p58.captionKey = "6.162.0"
            ' Values 1, 2 and 3 from the send_ members.
            p58.StringIds = CIntKey.buildIntKeyList(PV.send_no_repeats, "6.162.2", PV.send_repeats, "6.162.3", PV.send_upon_reread, "6.162.4")
            p58.Category = CCategory.RCAT.ReaderSettings
            p58.ShowInSettings = False
            p58.ShowInSettingsDefault = False
            m_items.Add(p58)
            '*********************************************************************
        End If
        ' The three thermochip entries share this condition, so a reader either gets all three or
        ' none.
        If Not myReaderVersion.IsApr500Family() AndAlso getEnable(myReaderVersion.Supports_thermochip_output_format()) Then
            'AWR300: ENABLE (0,1) (default preset)
            Dim p145 As CParameter = New CParList(5, 33, PKEY_THERMOCHIPENABLE)
            p145.captionKey = "6.172.0"
            ' Values 0 and 1 match thermochip_disable and thermochip_enable.
            p145.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.172.2", PV.animal_flag_show_warning, "6.172.3")
            p145.Category = CCategory.RCAT.ReaderSettings
            p145.ShowInSettings = False
            p145.ShowInSettingsDefault = False
            m_items.Add(p145)
        End If
        '*********************************************************************
        If Not myReaderVersion.IsApr500Family() AndAlso getEnable(myReaderVersion.Supports_thermochip_output_format()) Then
            'AWR300: UNIT (1,2)
            Dim p146 As CParameter = New CParList(5, 34, PKEY_THERMOCHIPUNIT)
            p146.captionKey = "6.173.0"
            ' Values 1 and 2 match thermochip_unit_c and thermochip_unit_f.
            p146.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_show_warning, "6.173.2", PV.codepage_1251_cyrillic, "6.173.3")
            p146.Category = CCategory.RCAT.ReaderSettings
            p146.ShowInSettings = False
            p146.ShowInSettingsDefault = False
            m_items.Add(p146)
        End If
        '*********************************************************************
        If Not myReaderVersion.IsApr500Family() AndAlso getEnable(myReaderVersion.Supports_thermochip_output_format()) Then
            Dim p147 As CParameter = New CParList(5, 35, PKEY_THERMOCHIPOUTPUTFORMAT)
            p147.captionKey = "6.174.0"
            ' Values 1 to 3 match the thermochip_outputformat_ members. The category is
            ' OutputFormat, not ReaderSettings.
            p147.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_show_warning, "6.174.2", PV.codepage_1251_cyrillic, "6.174.3", PV.readmode_single_read, "6.174.4")
            p147.Category = CCategory.RCAT.OutputFormat
            p147.ShowInSettings = False
            p147.ShowInSettingsDefault = False
            m_items.Add(p147)
        End If
        '*********************************************************************      
        If Not myReaderVersion.IsApr500Family() AndAlso getEnable(myReaderVersion.Supports_join_data_barcode_options()) Then
            'JoinDataBarcode options
            Dim p148 As CParameter = New CParList(7, 34, PKEY_JOINDATABARCODEOPTIONS)
            p148.captionKey = "6.600.0"
            ' Values 0 to 3 match the join_data_barcode_option_ members. Its category
            ' RCAT.JoinData shares its key with OutputFormat, so only lookups by id reach it.
            p148.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.600.2", PV.animal_flag_show_warning, "6.600.3", PV.codepage_1251_cyrillic, "6.600.4", PV.readmode_single_read, "6.600.5")
            p148.Category = CCategory.RCAT.JoinData
            p148.ShowInSettings = False
            p148.ShowInSettingsDefault = False
            m_items.Add(p148)
        End If
    End Sub
    Private Sub initPar_devicename()
        ' Equivalent to "not that family and the feature is supported"; otherwise neither device
        ' name entry is added.
        If Not (myReaderVersion.IsApr500Family() OrElse Not getEnable(myReaderVersion.Supports_user_device_name())) Then
            ' The object initializer sets caption and category inline, instead of the property
            ' assignments used in initParameters.
            m_items.Add(New CParText(1, 34, PKEY_USERDEVICENAME, 31, "") With {.captionKey = "6.273", .Category = CCategory.RCAT.Display})
            m_items.Add(New CParList(1, 35, PKEY_USERDEVICENAMEOPTIONS, "6.274.0") With
                        {.StringIds = CIntKey.buildIntKeyList(PV.animal_flag_ignore, "6.274.2", PV.animal_flag_show_warning, "6.274.3"),
                        .Category = CCategory.RCAT.Display})
        End If
    End Sub
    ''' <summary>
    ''' Reads every available parameter, then the Bluetooth, WLAN and quick menu data, and pushes
    ''' the module info into myReaderVersion. A lost connection during the parameter loop returns
    ''' False at once.
    ''' </summary>
    Public Function requestAllReaderSettings(ByVal breakOnerror As Boolean) As Boolean
        Dim success As Boolean = True
        If Not myReaderVersion.IsApr500Family() Then
            ' Firmware features are fetched before initSettings because initParameters consults
            ' the Supports_ methods to decide which items and choices to build.
            myReaderVersion.getReaderFirmwareFeatures()
        End If
        ' Rebuilds Items, so every value is requested again into fresh parameter objects.
        initSettings()
        '***************************
        For Each parameter As CParameter In Items
            ' Checked before each parameter; parameters after the break are left unrequested.
            If myConnection.Connected = False Then
                Return False
            End If
            If parameter.Available Then
                success = parameter.requestParameterFromReader()
            End If
        Next
        ' The parameter loop's result is not carried forward; from here on, only the extra
        ' requests below decide the return value.
        success = True
        If Not myReaderVersion.IsApr500Family() Then 'request more settings
            myReaderVersion.getReaderFirmwareFeatures()
            ' Each request runs only while every earlier one succeeded, so one failure skips the
            ' rest of the chain.
            If success Then success = requestBluetoothVersion()
            If success Then success = requestBluetoothAddress()
            Dim btModuleConstant As Integer = ReaderVersion.BluetoothModuleConstants.none
            ' The module model is queried only when a Bluetooth address was read. Otherwise the
            ' constant stays BluetoothModuleConstants.none.
            If success AndAlso (Not String.IsNullOrEmpty(BluetoothAddress)) Then
                ' When the query returns 14, a reported 2 becomes BT53, and a reported 1 becomes
                ' BT43H for the listed models; any other reported value is kept. Any other return
                ' value uses Default_BtModule instead.
                Select Case myDleMachine.send_getBtModel(btModuleConstant)
                    Case 14
                        Select Case btModuleConstant
                            Case 2
                                btModuleConstant = ReaderVersion.BluetoothModuleConstants.BT53
                            Case 1
                                Select Case myReaderVersion.ReaderModel
                                    Case ReaderVersion.ReaderModelConstants.AWR300, ReaderVersion.ReaderModelConstants.AWL200, ReaderVersion.ReaderModelConstants.AWR250
                                        btModuleConstant = ReaderVersion.BluetoothModuleConstants.BT43H
                                    Case ReaderVersion.ReaderModelConstants.APR250, ReaderVersion.ReaderModelConstants.APR600, ReaderVersion.ReaderModelConstants.APR800, ReaderVersion.ReaderModelConstants.APR650, ReaderVersion.ReaderModelConstants.APR450, ReaderVersion.ReaderModelConstants.APR150
                                        btModuleConstant = ReaderVersion.BluetoothModuleConstants.BT43H
                                End Select
                        End Select
                    Case Else
                        btModuleConstant = myReaderVersion.Default_BtModule()
                End Select
                If String.IsNullOrEmpty(BluetoothAddress) = True Then
                    btModuleConstant = ReaderVersion.BluetoothModuleConstants.unspecified
                End If
            End If
            ' Skipped when any earlier request failed, so myReaderVersion then keeps its previous
            ' Bluetooth info.
            If success Then myReaderVersion.setBluetoothInfo(BluetoothVersion, CType(btModuleConstant, ReaderVersion.BluetoothModuleConstants))
            If success Then success = requestWlanMacAddress()
            If success Then success = requestWlanVersion()
            Dim wlanModuleConstant As Integer = ReaderVersion.WlanModuleConstants.MODULE_WLAN_NONE
            ' An empty address, or twelve F characters in either case (for example
            ' "ffffffffffff"), means no module and skips the model query. If the query returns 14,
            ' the constant it left is kept; any other return resets it to none.
            Select Case True
                Case String.IsNullOrEmpty(WlanMAcAddress), WlanMAcAddress.ToUpper() = "FFFFFFFFFFFF"
                    wlanModuleConstant = ReaderVersion.WlanModuleConstants.MODULE_WLAN_NONE
                Case (myDleMachine.send_getWlanModel(wlanModuleConstant) = 14)
                Case Else
                    wlanModuleConstant = ReaderVersion.WlanModuleConstants.MODULE_WLAN_NONE
            End Select
            ' Unlike the Bluetooth info, this runs whatever success holds.
            myReaderVersion.setWlanInfo(WlanVersion, CType(wlanModuleConstant, ReaderVersion.WlanModuleConstants))

            If success Then success = Quickmenu_downloadAvailableMenus()
        End If
        Return success
    End Function
    ''' <summary>
    ''' setChangedReaderSettings and setAllReaderSettings skip empty values unless this returns
    ''' True. That holds for group 50 with numbers 144 to 152 inclusive, and for group 1 number 34.
    ''' For example, GN 50 PN 150 with an empty value is sent, while GN 48 PN 21 is not.
    ''' </summary>
    Private Function is_empty_parameter_value_allowed(ByVal p As CParameter) As Boolean
        If p.GN = 50 AndAlso 144 <= p.PN AndAlso p.PN <= 152 Then
            Return True
        End If
        'user reader name may be set to ""
        If (p.GN = 1 AndAlso p.PN = 34) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Despite its name, this sends every available parameter, not only those flagged as changed. A
    ''' successful send clears Changed; a failed one leaves it set.
    ''' </summary>
    Public Function setChangedReaderSettings(ByVal breakOnerror As Boolean) As Boolean
        Dim result As Boolean
        For Each parameter As CParameter In Items
            If parameter.Available Then
                ' Empty values are skipped without touching result, so they neither count as
                ' failures nor reset Changed.
                If parameter.Value = "" AndAlso (Not is_empty_parameter_value_allowed(parameter)) Then Continue For
                result = parameter.sendParameterToReader()
                If result Then
                    parameter.Changed = False
                Else
                    If breakOnerror = True Then
                        Exit For
                    End If
                End If
            End If
        Next
        ' Reports only the last send attempted, or False when nothing was sent. With breakOnerror
        ' False, an early failure followed by a success returns True.
        Return result
    End Function
    ''' <summary>
    ''' Unlike setChangedReaderSettings, this ignores Available and never clears Changed. The return
    ''' value follows the same last-attempt rule.
    ''' </summary>
    Public Function setAllReaderSettings(ByVal breakOnerror As Boolean) As Boolean
        Dim result As Boolean
        For Each parameter As CParameter In Items
            If parameter.Value = "" AndAlso (Not is_empty_parameter_value_allowed(parameter)) Then Continue For
            result = parameter.sendParameterToReader()
            If result = False Then
                If breakOnerror = True Then
                    Exit For
                End If
            End If
        Next
        Return result
    End Function
    ''' <summary>
    ''' Each parameter refreshes its own bound control; the tab control argument is not consulted.
    ''' </summary>
    Public Sub ItemsToControls(ByVal tc As TabControl)
        For Each parameter As CParameter In Items
            parameter.updateControl()
        Next
    End Sub
#Region "quickmenu"
    ''' <summary>
    ''' Only quick menu parameters that already have a control are requested. result starts False,
    ''' so with no such parameters, for example when that family built none, the method returns
    ''' False.
    ''' </summary>
    Public Function requestQmenuSettings(ByVal breakOnerror As Boolean) As Boolean
        Dim result As Boolean
        For Each p As CParameter In Items
            If p.Control IsNot Nothing Then
                If TypeOf p Is CParQMenu Then
                    result = p.requestParameterFromReader()
                    If result = False Then
                        If breakOnerror = True Then
                            Exit For
                        End If
                    End If
                End If
            End If
        Next
        Return result
    End Function
    ''' <summary>
    ''' result starts True here, so finding nothing to send returns True.
    ''' </summary>
    Public Function sendQmenuSettings(ByVal breakOnerror As Boolean) As Boolean
        Dim result As Boolean = True
        For Each p As CParameter In Items
            If p.Control IsNot Nothing Then
                If TypeOf p Is CParQMenu Then
                    ' When a parameter is not ready to send, result keeps the previous parameter's
                    ' outcome, so an earlier failure can still trigger the break check on this
                    ' one.
                    If p.isOkToSendToReader Then result = p.sendParameterToReader()
                    If result = False Then
                        If breakOnerror = True Then
                            Exit For
                        End If
                    End If
                End If
            End If
        Next
        Return result
    End Function
    ''' <summary>
    ''' Same filter as the two quick menu methods above: control present and of type CParQMenu.
    ''' </summary>
    Public Sub ItemsQmenusToControls(ByVal tc As TabControl)
        For Each p As CParameter In Items
            If p.Control IsNot Nothing Then
                If TypeOf p Is CParQMenu Then
                    p.updateControl()
                End If
            End If
        Next
    End Sub

#End Region ' quickmenu
    ''' <summary>
    ''' The backing field is handed to the shared CParameter helper together with the command string
    ''' and key. The last argument is True for the two version requests and False for the two
    ''' address requests.
    ''' </summary>
    Public Function requestWlanVersion() As Boolean
        Dim result As Boolean
        result = CParameter.requestParameterFromReader(Me.m_wlanVersion, "XGWVER", PKEY_WLANVERSION, True)
        Return result
    End Function

    Public Function requestWlanMacAddress() As Boolean
        Dim result As Boolean
        result = CParameter.requestParameterFromReader(Me.m_wlanMacAddress, "XGWADR", PKEY_WLANMACADDRESS, False)
        Return result
    End Function

    Public Function requestBluetoothVersion() As Boolean
        Dim result As Boolean
        result = CParameter.requestParameterFromReader(Me.m_bluetoothVersion, "XGBTVER", PKEY_BLUETOOTHVERSION, True)
        Return result
    End Function

    Public Function requestBluetoothAddress() As Boolean
        Dim result As Boolean
        result = CParameter.requestParameterFromReader(Me.m_bluetoothAddress, "XGBTADR", PKEY_BLUETOOTHADDRESS, False)
        Return result
    End Function


    ''' <summary>
    ''' Settings files carrying either of the two application names from CApp are accepted, compared
    ''' without regard to case, so files saved under either name load here.
    ''' </summary>
    Private Function isOk_FileTypeString_readersettings(ByVal fileType As String) As Boolean
        If StrComp(fileType, makeFileTypeString_readersettings(CStr(CApp.getAppName_selverix())), vbTextCompare) = 0 Then Return True
        If StrComp(fileType, makeFileTypeString_readersettings(CStr(CApp.getAppName_senselink())), vbTextCompare) = 0 Then Return True
        Return False
    End Function


    ''' <summary>
    ''' Builds the same text as the shared overload but for a given application name, which
    ''' isOk_FileTypeString_readersettings needs to test both accepted names.
    ''' </summary>
    Private Function makeFileTypeString_readersettings(ByVal appName As String) As String
        Return (appName & " " & FILE_TYPE & ", " & FILE_VERSION)
    End Function

    ''' <summary>
    ''' Uses the running application's name. saveToFile writes with this, so a saved file passes
    ''' isOk_FileTypeString_readersettings only when that name is one of the two accepted ones.
    ''' </summary>
    Public Shared Function makeFileTypeString_readersettings() As String
        Return (CApp.getAppName & " " & FILE_TYPE & ", " & FILE_VERSION)
    End Function

    Public Shared Function makeFileTypeString_readersettings_config() As String
        Return (CApp.getAppName & " " & FILE_TYPE_CONFIG & ", " & FILE_VERSION_CONFIG)
    End Function

    ''' <summary>
    ''' Writes the section header and then one line per available parameter, in Items order.
    ''' Unavailable parameters are left out, and loadFromFile then leaves their values untouched.
    ''' </summary>
    Private Function ItemsToStringsInFile() As String
        Dim sb As New Text.StringBuilder
        sb.AppendLine(INISECTIONLINE_READERSETTINGS)

        For Each p As CParameter In Items
            If p.Available Then
                sb.AppendLine(p.ToStringInFile())
            End If
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Writes the header, the reader info and the parameter section in that order; loadFromFile
    ''' reads them back in the same order. The whole text is built before the file is opened, so an
    ''' error while building leaves any existing file as it was.
    ''' </summary>
    Public Sub saveToFile(ByVal path As String)
        ' create file content as StringBuilder
        Dim sb As New Text.StringBuilder
        Try
            ' file header
            sb.AppendLine(CFile.makeFileHeader(makeFileTypeString_readersettings()))

            'reader info
            sb.AppendLine(CFile.makeReaderInfo(myReaderVersion))

            ' parameters
            sb.Append(ItemsToStringsInFile())
            ' False overwrites any existing file. The encoding comes from myAppSettings, and the
            ' INI reads in loadFromFile must see the same text.
            Using sw As New IO.StreamWriter(path, False, myAppSettings.getCodpage())
                sw.Write(sb.ToString)
            End Using

        Catch ex As Exception
            ' Errors are shown to the user and swallowed, so callers cannot tell whether the save
            ' succeeded.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' Only the first parameter whose key matches, ignoring case, receives the value. Unknown keys
    ''' are silently ignored.
    ''' </summary>
    Private Sub setParameterValueByKeyFromFileString(ByVal key As String, ByVal value As String)
        For Each p As CParameter In Items
            If StrComp(p.Key, key, vbTextCompare) = 0 Then
                p.setValueFromFileString(value)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stops with a message if the file type does not match or the stored reader model differs from
    ''' the connected one. Otherwise each key in the settings section is applied by name, and
    ''' parameters missing from the file keep their current values.
    ''' </summary>
    Public Sub loadFromFile(ByVal path As String)
        Dim dbFile As New CFile(path)

        ' Read file header and reader version
        dbFile.ReadFileHeader()
        If isOk_FileTypeString_readersettings(dbFile.FileType) = False Then
            CGuiHelper.MsgBoxError_wrong_file_type()
            Exit Sub
        End If
        dbFile.ReadReaderInfo()
        ' The model name must equal myReaderVersion.ReaderModelName exactly, so a file from a
        ' different model is rejected even when the keys overlap.
        If (dbFile.ReaderModel <> myReaderVersion.ReaderModelName) Then
            CGuiHelper.MsgBoxError_wrong_reader_model(dbFile.ReaderModel)
            Exit Sub
        End If

        Dim strValue As String
        ' Values are applied in the file's key order, and Available is not checked, so a file can
        ' set values on parameters this reader marks unavailable.
        Dim keys() As String = INIAccess.INIReadKeyNames(path, INISECTIONNAME_READERSETTINGS)
        For Each key As String In keys
            strValue = INIAccess.INIRead(path, INISECTIONNAME_READERSETTINGS, key, "")
            setParameterValueByKeyFromFileString(key, strValue)
        Next

    End Sub

    ''' <summary>
    ''' Maps a stored list value to its display name through ListItems. For example, a printer baud
    ''' rate value "5" returns "9600". When no item matches, the raw value is returned. CDbl raises
    ''' an exception for an empty or non-numeric Value when ListItems is present.
    ''' </summary>
    Private Shared Function getValueStringForListParameter(ByVal p As CParList) As String
        ' Lists without ListItems return the stored value as it is.
        If p.ListItems Is Nothing Then
            Return p.Value
        End If
        Dim str As String = p.Value
        For Each li As ListItem In p.ListItems
            If li.ItemData = CDbl(p.Value) Then
                str = li.Name
                Exit For
            End If
        Next
        Return str
    End Function

    ''' <summary>
    ''' Only CParList values are translated; every other parameter type shows its stored text
    ''' unchanged.
    ''' </summary>
    Public Shared Function getDisplayStringForParameterValue(ByVal p As CParameter) As String
        If (TypeOf (p) Is CParList) Then
            Return getValueStringForListParameter(DirectCast(p, CParList))
        End If
        ' default
        Return p.Value
    End Function

    ' ####### SHOW_IN_SETTINGS ##############################################################

    Private Sub set_showInSettings_FromKey(ByVal key As String, ByVal showInSettings As Boolean)
        ' Unknown keys are ignored, so a config file naming parameters this reader does not build
        ' has no effect.
        Dim p As CParameter = FindParameterFromKey(key)
        If p IsNot Nothing Then
            p.ShowInSettings = showInSettings
        End If
    End Sub

    ''' <summary>
    ''' Goes through FindCategoryFromKey, so for "OutputFormat" only the first of the two categories
    ''' sharing that key is changed.
    ''' </summary>
    Public Sub set_categoryShowInSettings_FromKey(ByVal key As String, ByVal showInSettings As Boolean)
        Dim p As CCategory = FindCategoryFromKey(key)
        If p IsNot Nothing Then
            p.ShowInSettings = showInSettings
        End If
    End Sub

    ''' <summary>
    ''' Returns False for an unknown key, the same as for a hidden category.
    ''' </summary>
    Public Function get_categoryShowInSettings_FromKey(ByVal key As String) As Boolean
        Dim p As CCategory = FindCategoryFromKey(key)
        If p Is Nothing Then
            Return False
        End If
        Return p.ShowInSettings
    End Function

    ''' <summary>
    ''' The only way to query the RCAT.JoinData category, since its key is shared.
    ''' </summary>
    Public Function get_categoryShowInSettings_FromId(ByVal id As Integer) As Boolean
        Dim p As CCategory = FindCategoryFromId(id)
        If p Is Nothing Then
            Return False
        End If
        Return p.ShowInSettings
    End Function


    ''' <summary>
    ''' Reads the visibility config file and applies 0/1 flags to categories and parameters by key.
    ''' A file whose header does not match exactly is ignored completely, leaving the visibility
    ''' defaults from initParameters and AllowShowAll unchanged.
    ''' </summary>
    Public Sub load_showInSettings()
        Dim strValue As String
        Dim path As String = myPath.get_fullFileName_showInSettings()
        Dim dbFile As New CFile(path)
        dbFile.ReadFileHeader()
        ' Compared case-sensitively, unlike the settings file check, which ignores case.
        If (StrComp(dbFile.FileType, makeFileTypeString_readersettings_config(), vbBinaryCompare) = 0) Then

            Dim keys() As String = INIAccess.INIReadKeyNames(path, INISECTIONNAME_CATEGORY_KEYS)
            For Each key As String In keys
                strValue = INIAccess.INIRead(path, INISECTIONNAME_CATEGORY_KEYS, key, "")
                If strValue.Length > 0 Then
                    Dim s As String = strValue.Trim()
                    ' Only "0" and "1" after trimming are applied; any other value leaves the
                    ' entry's visibility unchanged.
                    If StrComp(s, "0", vbBinaryCompare) = 0 OrElse StrComp(s, "1", vbBinaryCompare) = 0 Then
                        set_categoryShowInSettings_FromKey(key, StrComp(strValue, "0", vbBinaryCompare) <> 0)
                    Else
                        'logical error in categoy key-value pair.
                    End If
                End If
            Next

            ' Reuses keys for the Settings section; the same 0/1 rule applies per parameter.
            keys = INIAccess.INIReadKeyNames(path, INISECTIONNAME_SETTINGS_KEYS)
            For Each key As String In keys
                strValue = INIAccess.INIRead(path, INISECTIONNAME_SETTINGS_KEYS, key, "")
                If strValue.Length > 0 Then
                    Dim s As String = strValue.Trim()
                    If StrComp(s, "0", vbBinaryCompare) = 0 OrElse StrComp(s, "1", vbBinaryCompare) = 0 Then
                        set_showInSettings_FromKey(key, StrComp(strValue, "0", vbBinaryCompare) <> 0)
                    Else
                        'logical error in parameter key-value pair.
                    End If
                End If
            Next
            ' Read with "1" as default. Any non-empty value other than "0" allows showing all.
            strValue = INIAccess.INIRead(path, INISECTIONNAME_OPTIONS, INIKEY_ALLOW_SHOW_ALL, "1")
            If strValue.Length > 0 Then m_allowShowAllParametersInSettings = (StrComp(strValue, "0", vbBinaryCompare) <> 0)

        End If
    End Sub

    ''' <summary>
    ''' Writes every category and every parameter, available or not, with their current visibility.
    ''' No Options section is written here, so AllowShowAll is only read, never saved, by this
    ''' class.
    ''' </summary>
    Public Sub save_showInSettings()
        Dim path As String = myPath.get_fullFileName_showInSettings()
        Dim sb As New Text.StringBuilder
        Try
            ' file header
            sb.AppendLine(CFile.makeFileHeader(makeFileTypeString_readersettings_config()))

            sb.AppendLine(INISECTIONLINE_CATEGORY_KEYS)
            For Each c As CCategory In m_categories
                ' Both OutputFormat-keyed categories produce a line with the same key. On loading,
                ' set_categoryShowInSettings_FromKey only reaches the first of them.
                sb.AppendLine(String.Format("{0}={1}", c.Key, If(c.ShowInSettings, "1", "0")))
            Next
            sb.AppendLine()
            sb.AppendLine(INISECTIONLINE_SETTINGS_KEYS)
            For Each p As CParameter In Items
                sb.AppendLine(String.Format("{0}={1}", p.Key, If(p.ShowInSettings, "1", "0")))
            Next
            ' Overwrites the config file. Errors are shown in a message box and swallowed, as in
            ' saveToFile.
            Using sw As New IO.StreamWriter(path, False, myAppSettings.getCodpage())
                sw.Write(sb.ToString)
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Unknown keys are ignored.
    ''' </summary>
    Public Sub markParameterChanged(ByVal key As String, ByVal changed As Boolean)
        Dim p As CParameter = FindParameterFromKey(key)
        If p IsNot Nothing Then
            p.Changed = changed
        End If
    End Sub

    ''' <summary>
    ''' Covers every item, available or not.
    ''' </summary>
    Public Sub markAllParametersChanged(ByVal changed As Boolean)
        For Each p As CParameter In Items
            p.Changed = changed
        Next
    End Sub

    ''' <summary>
    ''' Unknown keys are ignored. Availability decides whether requestAllReaderSettings,
    ''' setChangedReaderSettings and ItemsToStringsInFile handle the parameter.
    ''' </summary>
    Public Sub setParameterAvailable(ByVal key As String, ByVal available As Boolean)
        Dim p As CParameter = FindParameterFromKey(key)
        If p IsNot Nothing Then
            p.Available = available
        End If
    End Sub

    ''' <summary>
    ''' Matches on each parameter's Category number. For example, passing RCAT.Wlan with False makes
    ''' countAvailableParametersInCategory return 0 for that category afterwards.
    ''' </summary>
    Public Sub setAllCategoryParametersAvailable(ByVal category As CCategory.RCAT, ByVal available As Boolean)
        For Each p As CParameter In Items
            If p.Category = category Then
                p.Available = available
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sets the current visibility flags of all categories and parameters. ShowInSettingsDefault is
    ''' left as initParameters set it.
    ''' </summary>
    Public Sub enableAllParametersShowInSettings()
        For Each c As CCategory In Categories
            c.ShowInSettings = True
        Next
        For Each p As CParameter In Items
            p.ShowInSettings = True
        Next

    End Sub
    ''' <summary>
    ''' Counts parameters that are both in the category and available. For a category with no built
    ''' items, such as Wlan on the family that skips them, the result is 0.
    ''' </summary>
    Public Function countAvailableParametersInCategory(ByVal category As CCategory.RCAT) As Integer
        Dim count As Integer = 0
        For Each p As CParameter In Items
            If p.Category = category AndAlso p.Available Then
                count = count + 1
            End If
        Next
        Return count
    End Function

    ''' <summary>
    ''' Each parameter updates its own list items, through the builder stored in
    ''' func_update_listItems where one was given.
    ''' </summary>
    Public Sub update_parameterListItems()
        For Each p As CParameter In Items
            p.update_listItems()
        Next
    End Sub

    '
    Private Function Quickmenu_downloadAvailableMenus() As Boolean
        ' The request result is an Integer code, not a Boolean.
        Dim success As Integer = CQuickMenuConfig.sendGetAvailableQuickMenus()

        ' Select takes the first matching case: 0, 1 and 2 clear the available items, so "Is > 0"
        ' only handles 3 and above, which load the received sub-items and rebuild the quick menu
        ' controls. For example, 1 clears and returns True, 5 loads and returns True, and -1 does
        ' nothing and returns False.
        Select Case success
            Case 0, 1, 2
                myQuickMenuConfig.ClearAvailableMenuItems()
            Case Is > 0
                myQuickMenuConfig.SetAvailableMenuItems(myRxMachine.SubItemsList)
                myFormReaderSettings.initQuickMenuControls()
        End Select
        Return success >= 0 'positive values or zero are ok.
    End Function
    '
    '****************************************************************************************************

End Class
