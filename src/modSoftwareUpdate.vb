Imports System.Security.Cryptography
Imports System.IO

Module modSoftwareUpdate

    Public Const PATH_REMOTEVERSIONINFOFILE As String = "https://updates.example/updates/SelveRix/SelveRixVersion.txt"
    Private Const ID_PREFIX = "SELVERIX"
    Private Const CHECKSUMLEN As Int32 = 32
    Private Const KEYLEN As Int32 = 8
    Public Function vCS(ByVal path As String, ByVal id As String) As Boolean
        ' returns comparing checksum of id with path
        ' verifies link between software version key and checksum

        Dim s1 As String = BytesToHex(GetBytes_checksumSHA256(path)) ' no string conversion -> bytes directely

        Return BytesToHex(getCS(id, ID_PREFIX)) = s1

    End Function

    Public Function getCS(ByVal id As String, ByVal prefix As String) As Byte()
        ' idstring = prefix + 16 chars key + 128 chars cs
        ' returns decrypted checksum
        If Not id.StartsWith(prefix) Then
            Return Nothing
        End If

        Dim key As Byte()
        Dim scrambled As Byte()

        Try
            key = HexToBytes(id.Substring(prefix.Length, KEYLEN * 2))
            scrambled = HexToBytes(id.Substring(prefix.Length + KEYLEN * 2, CHECKSUMLEN * 4))
        Catch ex As Exception
            Return Nothing
        End Try

        Return ek(scrambled, key)

    End Function

    Public Function ek(ba As Byte(), ka As Byte()) As Byte()
        ' xor byte array ba with key array k
        Dim tx As Boolean = False
        Dim ii As Int32 = 0
        Dim baX As New Generic.List(Of Byte)

        For Each b In ba
            If tx Then
                baX.Add(b Xor ka(ii))
                ii += 1
                If ii >= ka.Length Then ii = 0
            End If
            tx = Not tx
        Next

        Return baX.ToArray
    End Function

    Function GetBytes_checksumSHA256(ByVal file As String) As Byte()
        Dim SHA256Managed1 As SHA256Managed = New SHA256Managed()
        Dim checksum() As Byte = Nothing

        Try
            Using fs As FileStream = New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.Read, 8192)
                checksum = SHA256Managed1.ComputeHash(fs)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return checksum
    End Function

    ''' <summary>
    ''' Extracts the zip file into targetDir, replacing the files that are there. Returns Nothing on
    ''' success, else the exception.
    ''' </summary>
    Function Unzip(ByVal zipFile As String, ByVal targetDir As String) As Exception
        Try
            Using archive As Compression.ZipArchive = Compression.ZipFile.OpenRead(zipFile)
                For Each entry As Compression.ZipArchiveEntry In archive.Entries
                    Dim target As String = Path.Combine(targetDir, entry.FullName)
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    If entry.Name <> "" Then Compression.ZipFileExtensions.ExtractToFile(entry, target, True)
                Next
            End Using
        Catch ex As Exception
            Return ex
        End Try
        Return Nothing
    End Function

End Module
