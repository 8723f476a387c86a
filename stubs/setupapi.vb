' Managed stand-in for the Windows DLL setupapi (the device list of the Ports class), for running under Mono.
'
' COM names: Mono opens a serial port by its name as a file path, so port "COM7" is the file COM7 in
' the program's working directory. Therefore:
'  - every symbolic link COM<n> (upper case, digits only) in the working directory whose target
'    exists is port COM<n>; e.g. "socat pty,raw,echo=0,link=COM7 tcp:127.0.0.1:5000" started in the
'    working directory gives port COM7 (a link to /dev/pts/N);
'  - a serial device without such a link gets one, made here with "ln -s" when the name is free:
'    /dev/ttyS<k> -> COM<k+1> (only ports the kernel found, /sys/class/tty/ttyS<k>/type not 0),
'    /dev/ttyUSB<k> -> COM<101+k>, /dev/ttyACM<k> -> COM<201+k>.
' Each port answers: hardware id "USB\VID_xxxx&PID_yyyy" (REG_SZ) when sysfs shows the USB ids of
' the device the link points to, otherwise "<device path> (COM<n>)"; friendly name "<description>
' (COM<n>)"; and a device key (see advapi32) whose value PortName is "COM<n>". Both device classes
' the program asks for (Ports and the COM port interface) list these ports; other classes are empty.
' Errors are reported through the last-error value (Err.LastDllError) as setupapi does.
Friend Module setupapi

    Private Class SerialDevice
        Public PortName As String
        Public DevicePath As String
        Public HardwareId As String
        Public Description As String
    End Class

    Private ReadOnly deviceSets As New Dictionary(Of Long, List(Of SerialDevice))
    Private ReadOnly setGuids As New Dictionary(Of Long, Guid)
    Private nextSet As Long = &H3000

    Private Sub setLastError(code As Integer)
        Try
            GetType(Runtime.InteropServices.Marshal).GetMethod("SetLastWin32Error",
                Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(Nothing, New Object() {code})
        Catch ex As Exception
        End Try
    End Sub

    ' Runs a program and returns its output lines (none when it cannot run).
    Private Function run(program As String, args As String) As String()
        Try
            Dim psi As New ProcessStartInfo(program, args)
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            psi.CreateNoWindow = True
            Using p As Process = Process.Start(psi)
                Dim output As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Return New String() {}
                Return output.Split(New Char() {ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
            End Using
        Catch ex As Exception
            Return New String() {}
        End Try
    End Function

    ' The files the paths lead to after all links ("readlink -f"), in the same order.
    Private Function resolve(paths As List(Of String)) As String()
        If paths.Count = 0 Then Return New String() {}
        Dim args As String = ""
        For Each p As String In paths
            args &= " """ & p & """"
        Next
        Dim lines() As String = run("readlink", "-f" & args)
        If lines.Length <> paths.Count Then Return paths.ToArray()
        Return lines
    End Function

    Private Function readText(path As String) As String
        Try
            If IO.File.Exists(path) Then Return IO.File.ReadAllText(path).Trim()
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Private Function serialDevices() As List(Of SerialDevice)
        Dim result As New List(Of SerialDevice)
        Dim cwd As String = IO.Directory.GetCurrentDirectory()

        ' Serial devices of this machine and the COM names they get when they have no link.
        Dim devices As New Dictionary(Of String, String)
        For Each kind As String() In New String()() {New String() {"ttyS", "1"}, New String() {"ttyUSB", "101"}, New String() {"ttyACM", "201"}}
            For Each dev As String In IO.Directory.GetFiles("/dev", kind(0) & "*")
                Dim number As String = IO.Path.GetFileName(dev).Substring(kind(0).Length)
                If number = "" OrElse Not IsNumeric(number) Then Continue For
                If kind(0) = "ttyS" AndAlso readText("/sys/class/tty/" & IO.Path.GetFileName(dev) & "/type") = "0" Then Continue For
                If kind(0) = "ttyS" AndAlso Not IO.File.Exists("/sys/class/tty/" & IO.Path.GetFileName(dev) & "/type") Then Continue For
                devices(dev) = "COM" & (CInt(number) + CInt(kind(1)))
            Next
        Next

        ' COM links of the working directory and their targets.
        Dim links As New List(Of String)
        For Each entry As String In IO.Directory.GetFileSystemEntries(cwd, "COM*")
            Dim name As String = IO.Path.GetFileName(entry)
            If name.Length > 3 AndAlso name.StartsWith("COM") AndAlso name.Substring(3).Trim("0123456789".ToCharArray()) = "" _
                AndAlso (IO.File.GetAttributes(entry) And IO.FileAttributes.ReparsePoint) <> 0 Then links.Add(entry)
        Next
        Dim targets() As String = resolve(links)
        Dim linked As New Dictionary(Of String, String) ' COM name -> device
        For i As Integer = 0 To links.Count - 1
            If IO.File.Exists(targets(i)) Then linked(IO.Path.GetFileName(links(i))) = targets(i)
        Next
        For Each dev As KeyValuePair(Of String, String) In devices
            If linked.ContainsValue(dev.Key) Then Continue For
            Dim link As String = IO.Path.Combine(cwd, dev.Value)
            If IO.File.Exists(link) OrElse IO.Directory.Exists(link) Then Continue For
            run("ln", "-sn """ & dev.Key & """ """ & link & """")
            If IO.File.Exists(link) Then linked(dev.Value) = dev.Key
        Next

        ' USB ids from sysfs: the first folder above the tty's device that has idVendor.
        Dim sysPaths As New List(Of String)
        For Each port As KeyValuePair(Of String, String) In linked
            sysPaths.Add("/sys/class/tty/" & IO.Path.GetFileName(port.Value) & "/device")
        Next
        Dim sysDirs() As String = resolve(sysPaths)
        Dim n As Integer = 0
        For Each port As KeyValuePair(Of String, String) In linked
            Dim d As New SerialDevice
            d.PortName = port.Key
            d.DevicePath = port.Value
            d.HardwareId = port.Value & " (" & port.Key & ")"
            d.Description = If(port.Value.StartsWith("/dev/pts/"), "Pseudo terminal ", "Serial port ") & port.Value
            Dim dir As String = sysDirs(n)
            For level As Integer = 0 To 4
                If dir Is Nothing OrElse Not dir.StartsWith("/sys/devices/") Then Exit For
                Dim vid As String = readText(dir & "/idVendor")
                Dim pid As String = readText(dir & "/idProduct")
                If vid <> "" AndAlso pid <> "" Then
                    d.HardwareId = "USB\VID_" & vid.ToUpper() & "&PID_" & pid.ToUpper()
                    Dim product As String = readText(dir & "/product")
                    d.Description = If(product <> "", product, "USB serial device")
                    Exit For
                End If
                dir = IO.Path.GetDirectoryName(dir)
            Next
            result.Add(d)
            n += 1
        Next
        Return result
    End Function

    Private Function deviceOf(DeviceInfoSet As IntPtr, ByRef DeviceInfoData As SP_DEVINFO_DATA) As SerialDevice
        Dim list As List(Of SerialDevice) = Nothing
        SyncLock deviceSets
            If Not deviceSets.TryGetValue(DeviceInfoSet.ToInt64(), list) Then Return Nothing
        End SyncLock
        Dim index As Long = DeviceInfoData.Reserved.ToInt64() - 1
        If index < 0 OrElse index >= list.Count Then Return Nothing
        Return list(CInt(index))
    End Function

    Public Function SetupDiGetClassDevs(ByRef ClassGuid As System.Guid, ByVal Enumerator As String, ByVal hwndParent As IntPtr, ByVal flags As UInt32) As IntPtr
        Dim list As New List(Of SerialDevice)
        If ClassGuid = New Guid("4d36e978-e325-11ce-bfc1-08002be10318") OrElse ClassGuid = New Guid("86E0D1E0-8089-11D0-9CE4-08003E301F73") Then
            Try
                list = serialDevices()
            Catch ex As Exception
            End Try
        End If
        SyncLock deviceSets
            nextSet += 1
            deviceSets(nextSet) = list
            setGuids(nextSet) = ClassGuid
            Return New IntPtr(nextSet)
        End SyncLock
    End Function

    Public Function SetupDiDestroyDeviceInfoList(ByVal DeviceInfoSet As Integer) As Integer
        SyncLock deviceSets
            setGuids.Remove(DeviceInfoSet)
            Return If(deviceSets.Remove(DeviceInfoSet), 1, 0)
        End SyncLock
    End Function

    Public Function SetupDiEnumDeviceInfo(ByVal DeviceInfoSet As IntPtr, ByVal MemberIndex As Integer, ByRef DeviceInfoData As SP_DEVINFO_DATA) As Boolean
        Dim list As List(Of SerialDevice) = Nothing
        SyncLock deviceSets
            If Not deviceSets.TryGetValue(DeviceInfoSet.ToInt64(), list) Then setLastError(6) : Return False ' ERROR_INVALID_HANDLE
            If MemberIndex < 0 OrElse MemberIndex >= list.Count Then setLastError(259) : Return False ' ERROR_NO_MORE_ITEMS
            DeviceInfoData.ClassGuid = setGuids(DeviceInfoSet.ToInt64())
            DeviceInfoData.Flags = 0
            DeviceInfoData.Reserved = New IntPtr(MemberIndex + 1)
        End SyncLock
        Return True
    End Function

    ''' <summary>
    ''' Hardware id (1), device description (0) and friendly name (12), as REG_SZ; other properties
    ''' fail with ERROR_INVALID_DATA. A buffer that is missing or too small fails with
    ''' ERROR_INSUFFICIENT_BUFFER and RequiredSize tells the size, terminating NUL included.
    ''' </summary>
    Public Function SetupDiGetDeviceRegistryProperty(ByVal DeviceInfoSet As IntPtr, ByRef DeviceInfoData As SP_DEVINFO_DATA, ByVal aProperty As UInt32, ByRef PropertyRegDataType As Integer, ByRef PropertyBuffer As String, ByVal PropertyBufferSize As UInt32, ByRef RequiredSize As UInt32) As Boolean
        Dim d As SerialDevice = deviceOf(DeviceInfoSet, DeviceInfoData)
        If d Is Nothing Then setLastError(13) : Return False ' ERROR_INVALID_DATA
        Dim value As String
        Select Case aProperty
            Case 0UI : value = d.Description
            Case 1UI : value = d.HardwareId
            Case 12UI : value = d.Description & " (" & d.PortName & ")"
            Case Else
                setLastError(13)
                Return False
        End Select
        value &= ChrW(0)
        PropertyRegDataType = 1 ' REG_SZ
        RequiredSize = CUInt(value.Length)
        If PropertyBuffer Is Nothing OrElse PropertyBufferSize < value.Length OrElse PropertyBuffer.Length < value.Length Then
            setLastError(122) ' ERROR_INSUFFICIENT_BUFFER
            Return False
        End If
        PropertyBuffer = value & PropertyBuffer.Substring(value.Length)
        Return True
    End Function

    ''' <summary>The device key: a registry key handle (see advapi32) with the value PortName.</summary>
    Public Function SetupDiOpenDevRegKey(ByVal DeviceInfoSet As IntPtr, ByRef DeviceInfoData As SP_DEVINFO_DATA, ByVal Scope As UInt32, ByVal HwProfile As UInt32, ByVal KeyType As UInt32, ByVal samDesired As Integer) As IntPtr
        Dim d As SerialDevice = deviceOf(DeviceInfoSet, DeviceInfoData)
        If d Is Nothing Then setLastError(13) : Return New IntPtr(-1)
        Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        values("PortName") = d.PortName
        Return advapi32.openKey(values)
    End Function

End Module
