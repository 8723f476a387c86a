' Managed stand-in for the Windows DLL kernel32 (INI profile strings, volume eject), for running under Mono.
'
' INI files: sections "[name]" and lines "key=value"; section and key lookups ignore case; lines
' starting with ; or # are comments. Values lose surrounding blanks and one pair of matching quotes,
' as kernel32 does. Backslashes in file names are taken as folder separators. A file is read as
' UTF-16/UTF-8 when it starts with a byte order mark, else as UTF-8 when it is valid UTF-8, else in
' the Windows ANSI code page 1252; it is written back in the encoding it was read with (new files:
' UTF-8 without mark, CRLF line ends). All other lines of the file are kept as they are.
'
' The string buffers are ByRef here: a Declare passes a ByVal String so that the DLL can fill it in
' place and the caller sees the change; a managed function can only do that through ByRef. The
' callers pass a String variable, so they read the filled buffer exactly as before.
'
' Eject: CreateFile("\\.\X:") opens the mounted removable volume. X can only be a drive letter or,
' under Linux, "/" (the caller passes the first character of the mount folder), so the volume is
' the one removable medium mounted now (a /dev/sd* disk with /sys/block/sdX/removable = 1, or any
' mount below /media or /run/media); when there is none or more than one, CreateFile fails.
' DeviceIoControl(IOCTL_STORAGE_EJECT_MEDIA) then tries "eject <folder>", "udisksctl unmount -b
' <device>" and "umount <folder>" in that order until one succeeds.
Friend Module kernel32

#Region "INI files"

    Private ReadOnly iniLock As New Object

    Private Class IniFile
        Public Lines As New List(Of String)
        Public Enc As System.Text.Encoding = New System.Text.UTF8Encoding(False)
        Public NewLine As String = vbCrLf
    End Class

    Private Function localPath(fileName As String) As String
        If IO.Path.DirectorySeparatorChar = "/"c Then Return fileName.Replace("\"c, "/"c)
        Return fileName
    End Function

    Private Function loadIni(fileName As String) As IniFile
        Dim ini As New IniFile
        If Not IO.File.Exists(fileName) Then Return ini
        Dim bytes() As Byte = IO.File.ReadAllBytes(fileName)
        Dim text As String
        Dim skip As Integer = 0
        If bytes.Length >= 3 AndAlso bytes(0) = &HEF AndAlso bytes(1) = &HBB AndAlso bytes(2) = &HBF Then
            ini.Enc = New System.Text.UTF8Encoding(True) : skip = 3
        ElseIf bytes.Length >= 2 AndAlso bytes(0) = &HFF AndAlso bytes(1) = &HFE Then
            ini.Enc = New System.Text.UnicodeEncoding(False, True) : skip = 2
        ElseIf bytes.Length >= 2 AndAlso bytes(0) = &HFE AndAlso bytes(1) = &HFF Then
            ini.Enc = New System.Text.UnicodeEncoding(True, True) : skip = 2
        Else
            Try
                Dim strictUtf8 As New System.Text.UTF8Encoding(False, True)
                strictUtf8.GetString(bytes)
            Catch ex As System.Text.DecoderFallbackException
                Try
                    ini.Enc = System.Text.Encoding.GetEncoding(1252)
                Catch ex2 As Exception
                    ini.Enc = System.Text.Encoding.GetEncoding(28591)
                End Try
            End Try
        End If
        text = ini.Enc.GetString(bytes, skip, bytes.Length - skip)
        If text.Contains(vbCrLf) Then ini.NewLine = vbCrLf Else If text.Contains(vbLf) Then ini.NewLine = vbLf
        ini.Lines.AddRange(text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10)))
        ' The last line break leaves an empty entry behind it.
        If ini.Lines.Count > 0 AndAlso ini.Lines(ini.Lines.Count - 1) = "" Then ini.Lines.RemoveAt(ini.Lines.Count - 1)
        Return ini
    End Function

    Private Sub saveIni(fileName As String, ini As IniFile)
        Dim text As String = String.Join(ini.NewLine, ini.Lines.ToArray())
        If ini.Lines.Count > 0 Then text &= ini.NewLine
        IO.File.WriteAllText(fileName, text, ini.Enc)
    End Sub

    ' Section name of a "[name]" line, or Nothing for any other line.
    Private Function sectionOf(line As String) As String
        Dim t As String = line.Trim()
        If t.StartsWith("[") AndAlso t.IndexOf("]"c) > 0 Then Return t.Substring(1, t.IndexOf("]"c) - 1).Trim()
        Return Nothing
    End Function

    ' Key name of a "key=value" line, or Nothing for any other line.
    Private Function keyOf(line As String) As String
        Dim t As String = line.Trim()
        If t = "" OrElse t.StartsWith(";") OrElse t.StartsWith("#") OrElse t.StartsWith("[") Then Return Nothing
        Dim i As Integer = t.IndexOf("="c)
        If i < 0 Then Return Nothing
        Return t.Substring(0, i).Trim()
    End Function

    Private Function valueOf(line As String) As String
        Dim v As String = line.Substring(line.IndexOf("="c) + 1).Trim()
        If v.Length >= 2 AndAlso (v(0) = """"c OrElse v(0) = "'"c) AndAlso v(v.Length - 1) = v(0) Then v = v.Substring(1, v.Length - 2)
        Return v
    End Function

    Private Function sameName(a As String, b As String) As Boolean
        Return String.Equals(a, b, StringComparison.OrdinalIgnoreCase)
    End Function

    ' Index of the section header line, or -1.
    Private Function findSection(ini As IniFile, section As String) As Integer
        For i As Integer = 0 To ini.Lines.Count - 1
            If sameName(sectionOf(ini.Lines(i)), section) Then Return i
        Next
        Return -1
    End Function

    ' Index of the line after the last line of the section that starts at header.
    Private Function sectionEnd(ini As IniFile, header As Integer) As Integer
        Dim i As Integer = header + 1
        Do While i < ini.Lines.Count AndAlso sectionOf(ini.Lines(i)) Is Nothing
            i += 1
        Loop
        Return i
    End Function

    Private Function findKey(ini As IniFile, header As Integer, key As String) As Integer
        For i As Integer = header + 1 To sectionEnd(ini, header) - 1
            If sameName(keyOf(ini.Lines(i)), key) Then Return i
        Next
        Return -1
    End Function

    ' Copies text and a NUL into the buffer (at most nSize characters in all), keeping the rest of
    ' the buffer as it was.
    Private Sub fillBuffer(ByRef buffer As String, text As String, nSize As Integer)
        Dim chars() As Char
        If buffer Is Nothing Then chars = New Char(Math.Max(nSize, 0) - 1) {} Else chars = buffer.ToCharArray()
        Dim n As Integer = Math.Min(Math.Min(text.Length, nSize), chars.Length)
        text.CopyTo(0, chars, 0, n)
        If n < chars.Length Then chars(n) = ChrW(0)
        buffer = New String(chars)
    End Sub

    Private Function getProfileString(section As String, key As String, defaultValue As String, ByRef returned As String, nSize As Integer, fileName As String) As Integer
        If nSize <= 0 Then Return 0
        Dim ini As IniFile
        SyncLock iniLock
            Try
                ini = loadIni(localPath(fileName))
            Catch ex As Exception
                ini = New IniFile
            End Try
        End SyncLock
        If section Is Nothing OrElse key Is Nothing Then
            ' All section names, or all key names of the section, each ended by a NUL, plus a NUL.
            Dim names As New System.Text.StringBuilder
            If section Is Nothing Then
                For Each line As String In ini.Lines
                    If sectionOf(line) IsNot Nothing Then names.Append(sectionOf(line)).Append(ChrW(0))
                Next
            Else
                Dim header As Integer = findSection(ini, section)
                If header >= 0 Then
                    For i As Integer = header + 1 To sectionEnd(ini, header) - 1
                        If keyOf(ini.Lines(i)) IsNot Nothing Then names.Append(keyOf(ini.Lines(i))).Append(ChrW(0))
                    Next
                End If
            End If
            Dim list As String = names.ToString()
            If list.Length + 1 > nSize Then
                ' Cut off: the list ends with two NULs within the buffer and nSize - 2 is returned.
                If nSize < 2 Then fillBuffer(returned, "", nSize) : Return 0
                fillBuffer(returned, list.Substring(0, nSize - 2) & ChrW(0), nSize)
                Return nSize - 2
            End If
            fillBuffer(returned, list & ChrW(0), nSize)
            Return list.Length
        End If
        Dim value As String = Nothing
        Dim sec As Integer = findSection(ini, section)
        If sec >= 0 Then
            Dim k As Integer = findKey(ini, sec, key)
            If k >= 0 Then value = valueOf(ini.Lines(k))
        End If
        If value Is Nothing Then value = If(defaultValue, "").TrimEnd(" "c)
        If value.Length > nSize - 1 Then value = value.Substring(0, nSize - 1)
        fillBuffer(returned, value, nSize)
        Return value.Length
    End Function

    Private Function writeProfileString(section As String, key As String, value As String, fileName As String) As Integer
        If section Is Nothing OrElse fileName Is Nothing Then Return 0
        Dim path As String = localPath(fileName)
        SyncLock iniLock
            Try
                Dim ini As IniFile = loadIni(path)
                Dim header As Integer = findSection(ini, section)
                If key Is Nothing Then
                    ' Removes the section with all its lines.
                    If header >= 0 Then ini.Lines.RemoveRange(header, sectionEnd(ini, header) - header)
                ElseIf value Is Nothing Then
                    If header >= 0 Then
                        Dim k As Integer = findKey(ini, header, key)
                        If k >= 0 Then ini.Lines.RemoveAt(k)
                    End If
                ElseIf header < 0 Then
                    ini.Lines.Add("[" & section & "]")
                    ini.Lines.Add(key & "=" & value)
                Else
                    Dim k As Integer = findKey(ini, header, key)
                    If k >= 0 Then
                        ini.Lines(k) = keyOf(ini.Lines(k)) & "=" & value
                    Else
                        ' After the last non-blank line of the section.
                        Dim at As Integer = sectionEnd(ini, header)
                        Do While at > header + 1 AndAlso ini.Lines(at - 1).Trim() = ""
                            at -= 1
                        Loop
                        ini.Lines.Insert(at, key & "=" & value)
                    End If
                End If
                saveIni(path, ini)
                Return 1
            Catch ex As Exception
                Return 0
            End Try
        End SyncLock
    End Function

    Public Function uWritePrivateProfileString(ByVal lpApplicationName As String,
    ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Return writeProfileString(lpApplicationName, lpKeyName, lpString, lpFileName)
    End Function

    Public Function uGetPrivateProfileString(ByVal lpApplicationName As String,
    ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String,
    ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Return getProfileString(lpApplicationName, lpKeyName, lpDefault, lpReturnedString, nSize, lpFileName)
    End Function

    Public Function WritePrivateProfileString(ByVal lpApplicationName As String,
    ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Return writeProfileString(lpApplicationName, lpKeyName, lpString, lpFileName)
    End Function

    Public Function GetPrivateProfileString(ByVal lpApplicationName As String,
    ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String,
    ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Return getProfileString(lpApplicationName, lpKeyName, lpDefault, lpReturnedString, nSize, lpFileName)
    End Function

#End Region

#Region "Volume eject"

    ' Open volume handles: handle -> {mount folder, device}.
    Private ReadOnly volumes As New Dictionary(Of Long, String())
    Private nextVolume As Long = &H2000

    Public Function CreateFile(ByVal lpFileName As String,
                               ByVal dwDesiredAccess As Integer,
                               ByVal dwShareMode As Integer,
                               ByVal lpSecurityAttributes As IntPtr,
                               ByVal dwCreationDisposition As Integer,
                               ByVal dwFlagsAndAttributes As Integer,
                               ByVal hTemplateFile As IntPtr) As IntPtr
        Try
            Dim found As New List(Of String())
            For Each line As String In IO.File.ReadAllLines("/proc/mounts")
                Dim f() As String = line.Split(" "c)
                If f.Length < 2 OrElse Not f(0).StartsWith("/dev/") Then Continue For
                Dim folder As String = f(1).Replace("\040", " ")
                Dim disk As String = IO.Path.GetFileName(f(0)).TrimEnd("0123456789".ToCharArray())
                Dim removable As Boolean = folder.StartsWith("/media/") OrElse folder.StartsWith("/run/media/")
                If disk.StartsWith("sd") AndAlso IO.File.Exists("/sys/block/" & disk & "/removable") Then
                    removable = removable OrElse IO.File.ReadAllText("/sys/block/" & disk & "/removable").Trim() = "1"
                End If
                If removable Then found.Add(New String() {folder, f(0)})
            Next
            If found.Count <> 1 Then Return New IntPtr(-1)
            SyncLock volumes
                nextVolume += 1
                volumes(nextVolume) = found(0)
                Return New IntPtr(nextVolume)
            End SyncLock
        Catch ex As Exception
            Return New IntPtr(-1)
        End Try
    End Function

    Private Function run(program As String, args As String) As Boolean
        Try
            Dim psi As New ProcessStartInfo(program, args)
            psi.UseShellExecute = False
            psi.CreateNoWindow = True
            Using p As Process = Process.Start(psi)
                If Not p.WaitForExit(30000) Then Return False
                Return p.ExitCode = 0
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function DeviceIoControl(ByVal hDevice As IntPtr,
             ByVal dwIoControlCode As Integer,
             ByVal lpInBuffer As IntPtr,
             ByVal nInBufferSize As Integer,
             ByVal lpOutBuffer As IntPtr,
             ByVal nOutBufferSize As Integer,
             ByRef lpBytesReturned As Integer,
             ByVal lpOverlapped As IntPtr) As Integer
        Dim volume() As String = Nothing
        lpBytesReturned = 0
        SyncLock volumes
            If Not volumes.TryGetValue(hDevice.ToInt64(), volume) Then Return 0
        End SyncLock
        If dwIoControlCode <> &H2D4808 Then Return 0 ' IOCTL_STORAGE_EJECT_MEDIA only
        Dim q As String = """" & volume(0) & """"
        If run("eject", q) OrElse run("udisksctl", "unmount -b """ & volume(1) & """") OrElse run("umount", q) Then Return 1
        Return 0
    End Function

    Public Function CloseHandle(ByVal hObject As IntPtr) As Integer
        SyncLock volumes
            Return If(volumes.Remove(hObject.ToInt64()), 1, 0)
        End SyncLock
    End Function

#End Region

End Module
