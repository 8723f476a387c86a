' Managed stand-in for the Windows DLL advapi32 (reading the device keys that setupapi opens), for running under Mono.
'
' The only registry keys are the device keys setupapi.SetupDiOpenDevRegKey hands out; each holds
' string values (PortName = "COM<n>"). The data buffer is ByRef: a Declare passes a ByVal String so
' that the DLL fills it in place, which a managed function can only do through ByRef.
Friend Module advapi32

    Private ReadOnly keys As New Dictionary(Of Long, Dictionary(Of String, String))
    Private nextKey As Long = &H4000

    ''' <summary>Registers an open key with these values and returns its handle.</summary>
    Friend Function openKey(values As Dictionary(Of String, String)) As IntPtr
        SyncLock keys
            nextKey += 1
            keys(nextKey) = values
            Return New IntPtr(nextKey)
        End SyncLock
    End Function

    ''' <summary>
    ''' Reads a string value (REG_SZ): lpcbData gives the buffer size on entry and the size of the
    ''' value with its terminating NUL on return. 0 = done, 2 = no such value, 6 = no such key,
    ''' 234 = buffer too small.
    ''' </summary>
    Public Function RegQueryValueEx(ByVal hKey As IntPtr, ByVal lpValueName As String, ByVal lpReserved As IntPtr, ByRef lpType As IntPtr, ByRef lpData As String, ByRef lpcbData As IntPtr) As Integer
        Dim values As Dictionary(Of String, String) = Nothing
        Dim value As String = Nothing
        SyncLock keys
            If Not keys.TryGetValue(hKey.ToInt64(), values) Then Return 6 ' ERROR_INVALID_HANDLE
        End SyncLock
        If Not values.TryGetValue(If(lpValueName, ""), value) Then Return 2 ' ERROR_FILE_NOT_FOUND
        value &= ChrW(0)
        Dim room As Long = lpcbData.ToInt64()
        lpType = New IntPtr(1) ' REG_SZ
        lpcbData = New IntPtr(value.Length)
        If lpData Is Nothing Then Return 0
        If room < value.Length OrElse lpData.Length < value.Length Then Return 234 ' ERROR_MORE_DATA
        lpData = value & lpData.Substring(value.Length)
        Return 0
    End Function

    Public Function RegCloseKey(ByVal hKey As IntPtr) As Integer
        SyncLock keys
            Return If(keys.Remove(hKey.ToInt64()), 0, 6)
        End SyncLock
    End Function

End Module
