' Enumerates the present devices of a setup class and reads each device's hardware id and its
' PortName registry value. Devices whose port name begins with COM become Comport entries,
' optionally sorted by CCompareComportStrings. GetSetupRegSetting wraps the size-then-read
' property query. getFriendlyNameFromHardwareId turns ids that match the known USB masks into a
' model label plus the port in parentheses. The search helpers run the whole enumeration again on
' every call.
Imports System.Runtime.InteropServices

Module modPortList

    ''' <summary>
    ''' Each mask is a Like pattern tested against the upper-cased hardware id, where '?' accepts
    ''' the single separator after the vendor part and '*' accepts any trailing text, so
    ''' USB\VID_1D0E&amp;PID_20E7&amp;REV_0100 matches this first mask. The four-character product
    ''' codes all differ, so at most one mask matches a given id.
    ''' </summary>
    Private Const hardwareId_mask_APR500 As String = "USB\VID_1D0E?PID_20E7*"
    Private Const friendlyName_APR500 As String = "Priretra APR500"
    Private Const hardwareId_mask_AWR300 As String = "USB\VID_1D0E?PID_224D*"
    Private Const friendlyName_AWR300 As String = "Priretra AWR300"
    Private Const hardwareId_mask_AWL200 As String = "USB\VID_1D0E?PID_227B*"
    Private Const friendlyName_AWL200 As String = "Priretra AWL200"
    Private Const hardwareId_mask_APR600 As String = "USB\VID_1D0E?PID_A203*"
    Private Const friendlyName_APR600 As String = "Priretra APR600"
    Private Const hardwareId_mask_APR250 As String = "USB\VID_1D0E?PID_A205*"
    Private Const friendlyName_APR250 As String = "Priretra APR250"
    Private Const hardwareId_mask_APR800 As String = "USB\VID_1D0E?PID_A207*"
    Private Const friendlyName_APR800 As String = "Priretra APR800"
    Private Const hardwareId_mask_AWR250 As String = "USB\VID_1D0E?PID_A20C*"
    Private Const friendlyName_AWR250 As String = "Priretra AWR250"
    Private Const hardwareId_mask_APR650 As String = "USB\VID_1D0E?PID_A20F*"
    Private Const friendlyName_APR650 As String = "Priretra APR650"
    Private Const hardwareId_mask_APR450 As String = "USB\VID_1D0E?PID_3006*"
    Private Const friendlyName_APR450 As String = "Priretra APR450"
    Private Const hardwareId_mask_APR150 As String = "USB\VID_1D0E?PID_3008*"
    Private Const friendlyName_APR150 As String = "Priretra APR150"

    Public Const INVALID_HANDLE_VALUE As Long = -1
    Public Const DICS_FLAG_GLOBAL As Long = &H1
    Public Const DIREG_DEV As Long = &H1

    Private Const READ_CONTROL As Integer = &H20000
    Private Const KEY_QUERY_VALUE As Integer = &H1
    Private Const KEY_SET_VALUE As Integer = &H2
    Private Const KEY_CREATE_SUB_KEY As Integer = &H4
    Private Const KEY_ENUMERATE_SUB_KEYS As Integer = &H8
    Private Const KEY_NOTIFY As Integer = &H10
    Private Const KEY_CREATE_LINK As Integer = &H20
    ''' <summary>
    ''' Read-only access made of the query, enumerate, notify and read-control rights; the set-value
    ''' and create rights are not included.
    ''' </summary>
    Public Const KEY_READ As Integer = ((READ_CONTROL Or KEY_QUERY_VALUE Or KEY_ENUMERATE_SUB_KEYS Or KEY_NOTIFY))


    ''' <summary>
    ''' Marshalled field by field in declared order; MySize must hold the marshalled size of this
    ''' structure before enumeration.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure SP_DEVINFO_DATA
        Dim MySize As Integer
        Dim ClassGuid As System.Guid
        Dim Flags As Integer
        Dim Reserved As IntPtr
    End Structure

    Public Enum DEVICEFLAGS
        DIGCF_PRESENT = &H2
        DIGCF_ALLCLASSES = &H4
        DIGCF_PROFILE = &H8
        DIGCF_DEVICEINTERFACE = &H10
    End Enum

    ''' <summary>
    ''' GetSetupRegSetting uses these data type codes to choose how to read a value; REG_DWORD and
    ''' REG_DWORD_LITTLE_ENDIAN share the value 4.
    ''' </summary>
    Public Enum REGPROPERTYTYPES As Integer
        REG_SZ = (1)
        REG_EXPAND_SZ = (2)
        REG_BINARY = (3)
        REG_DWORD = (4)
        REG_DWORD_LITTLE_ENDIAN = (4)
        REG_DWORD_BIG_ENDIAN = (5)
        REG_MULTI_SZ = (7)
    End Enum

    Public Enum DEVICEPROPERTYINDEX
        SPDRP_DEVICEDESC = (0)          ' DeviceDesc (R/W)
        SPDRP_HARDWAREID = (1)          ' HardwareID (R/W)
        SPDRP_COMPATIBLEIDS = (2)       ' CompatibleIDs (R/W)
        SPDRP_SERVICE = (4)             ' Service (R/W)
        SPDRP_CLASS = (7)               ' Class (R--tied to ClassGUID)
        SPDRP_CLASSGUID = (8)           ' ClassGUID (R/W)
        SPDRP_DRIVER = (9)              ' Driver (R/W)
        SPDRP_CONFIGFLAGS = (10)        ' ConfigFlags (R/W)
        SPDRP_MFG = (11)                ' Mfg (R/W)
        SPDRP_FRIENDLYNAME = (12)       ' FriendlyName (R/W)
        SPDRP_LOCATION_INFORMATION = (13) ' LocationInformation (R/W)
        SPDRP_PHYSICAL_DEVICE_OBJECT_NAME = (14) ' PhysicalDeviceObjectName (R)
        SPDRP_CAPABILITIES = (15)       ' Capabilities (R)
        SPDRP_UI_NUMBER = (16)          ' UiNumber (R)
        SPDRP_UPPERFILTERS = (17)       ' UpperFilters (R/W)
        SPDRP_LOWERFILTERS = (18)       ' LowerFilters (R/W)
        SPDRP_BUSTYPEGUID = (19)        ' BusTypeGUID (R)
        SPDRP_LEGACYBUSTYPE = (20)      ' LegacyBusType (R)
        SPDRP_BUSNUMBER = (21)          ' BusNumber (R)
        SPDRP_ENUMERATOR_NAME = (22)    ' Enumerator Name (R)
        SPDRP_SECURITY = (23)           ' Security (R/W, binary form)
        SPDRP_SECURITY_SDS = (24)       ' Security (W, SDS form)
        SPDRP_DEVTYPE = (25)            ' Device Type (R/W)
        SPDRP_EXCLUSIVE = (26)          ' Device is exclusive-access (R/W)
        SPDRP_CHARACTERISTICS = (27)    ' Device Characteristics (R/W)
        SPDRP_ADDRESS = (28)            ' Device Address (R)
    End Enum

    Public Enum SetupErrors As Integer
        ERROR_INSUFFICIENT_BUFFER = 122
        ERROR_INVALID_DATA = 13
        ERROR_NO_MORE_ITEMS = 259
    End Enum


    ' Interface Setup- und Registry-functions from public DLL
    '


    Private Function GetSetupRegSetting(hDevInfo As IntPtr, DID As SP_DEVINFO_DATA, RegSetting As Integer) As String
        ' Reads one device registry property as text in two calls. The first call passes no buffer
        ' and a size of 0; it is expected to fail with ERROR_INSUFFICIENT_BUFFER while reporting
        ' the data type and the required size. The second call fills a buffer of that size. The
        ' result is empty on ERROR_INVALID_DATA or when the first call succeeds, and any other
        ' error throws.
        Dim lret As Boolean
        Dim buffersize As Integer, cnt As Integer
        Dim buf1 As String, datatype As Integer
        Dim setuperror As SetupErrors
        Dim RetStr As String


        buf1 = ""
        RetStr = ""

        lret = SetupDiGetDeviceRegistryProperty(hDevInfo, DID, RegSetting, datatype, vbNullString, 0, buffersize)

        If lret = False Then
            ' Err.LastDllError holds the code of the preceding DLL call, so it is read right after
            ' that call.
            setuperror = Err.LastDllError
            If setuperror = SetupErrors.ERROR_INSUFFICIENT_BUFFER Then
                Select Case datatype
                    Case REGPROPERTYTYPES.REG_SZ, REGPROPERTYTYPES.REG_EXPAND_SZ, REGPROPERTYTYPES.REG_BINARY, REGPROPERTYTYPES.REG_MULTI_SZ
                        ' The string is pre-filled with buffersize null characters so the second
                        ' call has room for the whole value.
                        buf1 = StrDup(buffersize, Chr(0))
                        Try
                            lret = SetupDiGetDeviceRegistryProperty(hDevInfo, DID, RegSetting, datatype, buf1, Len(buf1), buffersize)
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    Case REGPROPERTYTYPES.REG_DWORD, REGPROPERTYTYPES.REG_DWORD_BIG_ENDIAN
                        buf1 = StrDup(buffersize, Chr(0))
                        lret = SetupDiGetDeviceRegistryProperty(hDevInfo, DID, RegSetting, datatype, buf1, Len(cnt), buffersize)
                        buf1 = cnt
                        cnt = cnt + 1
                End Select
                If lret Then
                    ' The final character is the terminating null and is cut off, e.g. a reported
                    ' size of 22 keeps the first 21 characters.
                    RetStr = Left(buf1, buffersize - 1)
                Else
                    Throw New Exception("Error while getting Registryproperty")
                End If
            ElseIf setuperror = SetupErrors.ERROR_INVALID_DATA Then
            Else
                ' ERROR_INVALID_DATA falls through with an empty result, which getSerialPortlist
                ' treats as an unusable device.
                Throw New Exception("Error, can't get Registryproperty")
            End If
        End If
        Return RetStr

    End Function
    Public Function getSerialPortlist(guid As System.Guid, Optional ByVal sort As Boolean = True) As ArrayList
        Dim cnt As Integer
        Dim hDevInfo As IntPtr

        Dim RegPortName, strPortName As String
        Dim DID As SP_DEVINFO_DATA
        Dim RetList As New ArrayList

        ' Serielle Ports über das Setup finden und dann die am System angemeldeten Ports prüfen.
        ' 
        On Error GoTo EH

        DID = New SP_DEVINFO_DATA
        ' SetupDiEnumDeviceInfo fails unless the size field equals the marshalled structure size.
        DID.MySize = Marshal.SizeOf(GetType(SP_DEVINFO_DATA))

        Dim enumeration As String = Nothing
        hDevInfo = SetupDiGetClassDevs(guid, enumeration, IntPtr.Zero, DEVICEFLAGS.DIGCF_PRESENT)
        If hDevInfo = INVALID_HANDLE_VALUE Then
            Return RetList
        End If

        ' cnt starts at 0 and advances for every device, kept or not; each call fills DID for that
        ' index until it returns 0 past the last device.
        Do While SetupDiEnumDeviceInfo(hDevInfo, cnt, DID) <> 0
            ' Both names are reset for each device so values from the previous device cannot carry
            ' into the COM check.
            RegPortName = ""
            strPortName = ""

            ' Hardware-Id und Port-Nummer innerhalb der Registry holen
            RegPortName = GetSetupRegSetting(hDevInfo, DID, DEVICEPROPERTYINDEX.SPDRP_HARDWAREID)
            '
            '   Gültige und zugeordnete Comports finden
            '
            Dim hKey As Long = SetupDiOpenDevRegKey(hDevInfo, DID, DICS_FLAG_GLOBAL, 0, DIREG_DEV, KEY_READ)
            ' If the key cannot be opened, strPortName stays empty and the device is skipped
            ' below.
            If hKey <> INVALID_HANDLE_VALUE Then

                Dim ret, lPort As Long, lType As Long

                ' lPort is in/out: on entry it holds the buffer capacity, and on success it holds
                ' the size written.
                Dim lpPort As String = StrDup(1024, Chr(0))
                lPort = 1024
                ' alternativen Portnamen und Zuordnung zur Registry holen
                ret = RegQueryValueEx(hKey, "PortName", 0, lType, lpPort, lPort)
                If ret = 0 Then
                    ' A trailing null is dropped: COM4 plus its terminator gives lPort 5, the
                    ' fifth character is Chr(0), and Left keeps COM4.
                    If Asc(Mid(lpPort, lPort, 1)) = 0 Then
                        lpPort = Left(lpPort, lPort - 1)
                    Else
                        lpPort = Left(lpPort, lPort)
                    End If
                    strPortName = lpPort
                End If

                ' The key is closed whether or not the PortName query succeeded.
                RegCloseKey(hKey)

            End If


            ' sind Comport und Port-Informationen der Registry gültig?
            If RegPortName <> "" And strPortName <> "" Then
                ' A device is kept only when it has both a hardware id and a port name, and only
                ' if the trimmed port name starts with COM in any letter case, so com7 passes and
                ' LPT1 is dropped.
                If StrComp(Left(Trim(strPortName), 3), "COM", vbTextCompare) = 0 Then

                    'Registry-Infos in Liste eintragen
                    If Not RegPortName Like "*Priretra*" Then
                        ' evtl. in friendly name umsetzen
                        RegPortName = getFriendlyNameFromHardwareId(hDevInfo, DID, RegPortName, strPortName)
                    End If

                    ' The name is either a hardware id already containing Priretra, a model label
                    ' such as "Priretra APR500 (COM4)", or the raw hardware id when no mask
                    ' matches.
                    RetList.Add(New Comport(strPortName, RegPortName))


                End If
            End If

            cnt = cnt + 1
        Loop

        SetupDiDestroyDeviceInfoList(hDevInfo)

        If sort Then
            Call RetList.Sort(New CCompareComportStrings)
        End If

        Return RetList

EH:
        ' Target of On Error: any runtime error after setup returns the entries added before it,
        ' so this function does not throw.
        Return RetList


    End Function

    Private Function getFriendlyNameFromHardwareId(hDevInfo As IntPtr, DID As SP_DEVINFO_DATA, strDefault As String, portName As String) As String
        ' The hardware id is read again here; strDefault is returned unchanged when no mask
        ' matches.
        Dim myInfo As String
        Dim hwId As String = GetSetupRegSetting(hDevInfo, DID, DEVICEPROPERTYINDEX.SPDRP_HARDWAREID)
        Dim com As String = String.Format(" ({0})", portName)
        ' Select Case True runs the first Case whose Like test is True; for id
        ' usb\vid_1d0e&pid_224d on COM3, the upper-cased id matches the AWR300 mask and gives that
        ' label followed by " (COM3)".
        Select Case True
            Case hwId.ToUpper Like hardwareId_mask_APR500
                myInfo = friendlyName_APR500 & com
            Case hwId.ToUpper Like hardwareId_mask_AWR300
                myInfo = friendlyName_AWR300 & com
            Case hwId.ToUpper Like hardwareId_mask_AWL200
                myInfo = friendlyName_AWL200 & com
            Case hwId.ToUpper Like hardwareId_mask_APR600
                myInfo = friendlyName_APR600 & com
            Case hwId.ToUpper Like hardwareId_mask_APR250
                myInfo = friendlyName_APR250 & com
            Case hwId.ToUpper Like hardwareId_mask_APR800
                myInfo = friendlyName_APR800 & com
            Case hwId.ToUpper Like hardwareId_mask_AWR250
                myInfo = friendlyName_AWR250 & com
            Case hwId.ToUpper Like hardwareId_mask_APR650
                myInfo = friendlyName_APR650 & com
            Case hwId.ToUpper Like hardwareId_mask_APR450
                myInfo = friendlyName_APR450 & com
            Case hwId.ToUpper Like hardwareId_mask_APR150
                myInfo = friendlyName_APR150 & com
            Case Else
                myInfo = strDefault
        End Select
        Return myInfo
    End Function

    ' use this one on Windows XP, Vista and above, except for Windows Server 2000:
    Public Function getSerialPortlist(Optional ByVal sort As Boolean = True) As ArrayList
        ' Uses the fixed class GUID below and passes on the sort flag.
        Return getSerialPortlist(New Guid("4d36e978-e325-11ce-bfc1-08002be10318"), sort)
    End Function
    ' this one sometimes works on Windows Server 2000
    Public Function getSerialPortlist_alt() As ArrayList
        Return getSerialPortlist(New Guid("86E0D1E0-8089-11D0-9CE4-08003E301F73"), True)
    End Function


    Public Function searchComPort(portName As String)
        ' A match needs cp.Portname to equal portName under =, so " COM3" with a leading space
        ' does not match COM3.
        For Each cp As Comport In getSerialPortlist()
            If cp.Portname = portName Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns the first port in sorted order whose friendly name contains Priretra, or Nothing
    ''' when none does.
    ''' </summary>
    Public Function findPriretraPort() As Comport
        For Each cp As Comport In getSerialPortlist()
            If cp.FriendlyName Like "*Priretra*" Then
                Return cp
            End If
        Next
        Return Nothing
    End Function

    Public Function getPortNamesFromPortList(portList As ArrayList) As String()
        ' An empty list gives an upper bound of -1, so the array is empty and the loop never runs;
        ' elements are read late-bound through portname.
        Dim portNames(portList.Count - 1) As String
        For i As Integer = 0 To portList.Count - 1
            portNames(i) = portList(i).portname
        Next
        Return portNames
    End Function

    Public Function portNameListsIdentical(portNames1() As String, portNames2() As String) As Boolean
        ' Order is ignored: the lists match when their lengths agree and each name of the first is
        ' found in the second by Array.IndexOf's ordinal equality. Duplicates are not counted, so
        ' {COM1, COM1} against {COM1, COM2} returns True.
        If portNames1.Length <> portNames2.Length Then
            Return False
        End If
        For Each portName As String In portNames1
            If Array.IndexOf(portNames2, portName) < 0 Then
                Return False
            End If
        Next
        Return True
    End Function

End Module
