' Downloads a firmware list from a configured URL, then each listed file not yet in the local
' update folder, one after another on a single WebClient. DownloadNewFirmware starts the list
' download; its completion handler parses the list into m_fileList. Each data completion checks
' and writes one file, then starts the next. indexInDownloadList and the filename fields describe
' the file being downloaded, and downloader is set to Nothing when the chain ends or the list
' download fails.
Imports System.Net

Public Class CFirmwareList

#Region "Declarations"
    Private Const kennung As String = "PriretraReadersFirmware"
    Private Const sectionname As String = "Files"

    Private m_fileList As New List(Of CFirmwareFile)
    Private indexInDownloadList As Integer
    Private m_urlFirmwareInfo As String
    Private m_urlFirmwarePath As String

    Private WithEvents downloader As WebClient

#End Region

#Region "New"
    Public Sub New()
        Dim encClipper = "C2OJEmb+FmImGGirkeLgXmSxBSpwkL+/kfBEaQ7fk+Fott/mMlaJ+p+wPFKWYBQKU31CYQIgRCsF64askL/BpNGLC3u3NFCq/J2d7ppFkfSShvWi0v0rzKqLKl1nbkH6fz5UXjnBD31wexKMVzO7TyrQwqwr2695VAZPsteepscbdxO/u969TT8ZN0RfgccpUySpCyW1WS1ym+OMIlZi"
        encClipper = com_option(encClipper)
        m_urlFirmwareInfo = mySettings.read_str("Update", "FirmwareList", encClipper)
        ' The folder part of the list URL; makeFilenames later combines each listed file name with
        ' it.
        m_urlFirmwarePath = CAutoUpdate.getDirectoryName(m_urlFirmwareInfo)
    End Sub
#End Region

#Region "Check whether url to server based list of firmware files for download is os required form"
    ''' <summary>
    ''' Only checks that System.Uri can parse the text as an absolute URI; relative or malformed
    ''' text gives False.
    ''' </summary>
    Private Function isUrlValid(ByVal strUrl As String) As Boolean
        Try
            Dim url As Uri = New Uri(strUrl)
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function
#End Region

#Region "Download new Firmware Files"
    Public Sub DownloadNewFirmware()
        If isUrlValid(m_urlFirmwareInfo) Then
            downloader = New WebClient
            If downloader IsNot Nothing Then DownloadFirmwareListAsync()
        End If
    End Sub

    ''' <summary>
    ''' Fewer than 3 lines, or a first line that does not match kennung case-insensitively, leaves
    ''' m_fileList empty and returns without starting any file download. Accepted entries must
    ''' parse, resolve inside Path_fwUpdates and end in .bin or .bl.
    ''' </summary>
    Private Sub initFromString(ByVal fileText As String)
        m_fileList = New List(Of CFirmwareFile)

        Dim inifile As New CIniText(fileText)
        If inifile.TextLines.Length < 3 Then Exit Sub

        With inifile
            If StrComp(.TextLines(0).Trim, kennung, CompareMethod.Text) <> 0 Then Exit Sub
        End With

        Dim lstFiles As New List(Of CFirmwareFile)
        For Each filename As String In inifile.getSectionLines(sectionname)
            Dim fwf As CFirmwareFile = CFirmwareFile.newFromTextLine(filename)
            If fwf IsNot Nothing AndAlso isInsideFolder(myPath.Path_fwUpdates, fwf.Filename) Then
                Select Case System.IO.Path.GetExtension(fwf.Filename).ToLower
                    Case ".bin", ".bl"
                        lstFiles.Add(fwf)
                End Select
            End If
        Next

        If lstFiles.Count() < 1 Then Exit Sub

        'check for existing file
        Dim lstLocalFiles() As String = IO.Directory.GetFiles(myPath.Path_fwUpdates)

        For Each fwf As CFirmwareFile In lstFiles
            Dim p As String = IO.Path.Combine(myPath.Path_fwUpdates, fwf.Filename)
            ' Array.IndexOf compares exact strings, so a local file counts as present only if its
            ' path text matches Combine's result, case included.
            Dim i As Integer = Array.IndexOf(lstLocalFiles, p)
            If i < 0 Then
                m_fileList.Add(fwf)
            End If
        Next

        downloadNewFirmwareFiles()

    End Sub

    Private Shared Function isInsideFolder(ByVal folder As String, ByVal fileName As String) As Boolean
        Try
            ' Both sides become full paths, and the base is given exactly one trailing separator.
            ' For folder C:\fw, "..\fw2\a.bin" resolves to C:\fw2\a.bin, which does not start with
            ' C:\fw\ and is rejected; any path error also gives False.
            Dim baseDir As String = IO.Path.GetFullPath(If(String.IsNullOrEmpty(folder), ".", folder)).TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar)
            Dim fullName As String = IO.Path.GetFullPath(IO.Path.Combine(folder, fileName))
            Return fullName.StartsWith(baseDir & IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Const userToken_firmwareInfo As String = "FirmwareInfo"
    Private Sub DownloadFirmwareListAsync()
        If downloader IsNot Nothing Then
            Try
                ' Completion is handled by downloader_DownloadStringCompleted; a failure to start
                ' is swallowed and leaves downloader set.
                downloader.DownloadStringAsync(New System.Uri(m_urlFirmwareInfo), userToken_firmwareInfo)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub downloader_DownloadStringCompleted(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs) Handles downloader.DownloadStringCompleted
        If e.Cancelled OrElse (e.Error IsNot Nothing) Then
            showError(e.Error)
            downloader = Nothing
        Else
            initFromString(e.Result)
        End If
    End Sub

    Private Sub downloadNewFirmwareFiles()
        If downloader IsNot Nothing Then
            ' Starts the chain at index 0; with nothing to fetch, the WebClient is released.
            If m_fileList.Count() < 1 Then
                downloader = Nothing
            Else
                indexInDownloadList = 0
                DownloadFirmwareFileAsync()
            End If
        End If
    End Sub

    Private Sub DownloadFirmwareFileAsync()
        makeFilenames()
        downloader.DownloadDataAsync(urlRemoteFilename, indexInDownloadList)
    End Sub

    ''' <summary>
    ''' Minimum filesize of new fw-file.
    ''' BL217.bl for demo is about 117k.
    ''' Available example from the web is about 300k.
    ''' </summary>
    Const MIN_FILE_SIZE = 100 * 1024

    ''' <summary>
    ''' Runs once per file, on the same WebClient, so the downloads happen strictly one at a time.
    ''' Whether a file is skipped, rejected or written, the index advances and the next download
    ''' starts until the list is exhausted.
    ''' </summary>
    Private Sub downloader_DownloadDataCompleted(ByVal sender As Object, ByVal e As System.Net.DownloadDataCompletedEventArgs) Handles downloader.DownloadDataCompleted
        Dim bDownloadOk As Boolean = False
        Dim ex As System.Exception = e.Error
        If ex IsNot Nothing Then
            showError(e.Error)
            myLogFile.Log_ex(e.Error)
            myLogFile.Log_error(String.Format("Failed to download firmware update file {0}", strFwFileName))
        Else
            ' Only results larger than MIN_FILE_SIZE (102400 bytes) go on to the signature check;
            ' a file of exactly 100 KiB is skipped.
            bDownloadOk = (e.Result.Length > MIN_FILE_SIZE)
        End If
        If bDownloadOk Then
            If isDownloadOk(e.Result) Then
                writeLocalFile(e.Result)
            Else
                myLogFile.Log_error(String.Format("invalid signature for firmware update file {0}", strFwFileName))
            End If
        End If
        indexInDownloadList += 1
        If indexInDownloadList >= m_fileList.Count() Then
            downloader = Nothing
        Else
            DownloadFirmwareFileAsync()
        End If
    End Sub

    ''' <summary>
    ''' The signature must be 32 characters long. Characters 8 to 23 and the last 8 go through
    ''' modUtl.HexToBytes and then to ek. gcb gets the ASCII file name followed by the file bytes,
    ''' and the file passes only if gcb's result equals ek's.
    ''' </summary>
    Private Function isDownloadOk(ByVal bf() As Byte) As Boolean
        Dim signature As String = m_fileList(indexInDownloadList).Signature
        If signature.Length() <> 32 Then Return False

        'calc signature
        Dim b64 As Byte() = modUtl.HexToBytes(signature.Substring(8, 16))
        Dim b8 As Byte() = modUtl.HexToBytes(Right(signature, 8))
        Dim pwd As Byte() = ek(b64, b8)

        'get filename 
        Dim strFilename As String = m_fileList(indexInDownloadList).Filename

        'convert filename to byte array
        Dim bfFilename() As Byte = System.Text.Encoding.ASCII.GetBytes(strFilename)

        'merge filename and file data into bytes
        Dim byteData(bfFilename.Length + bf.Length - 1) As Byte
        bfFilename.CopyTo(byteData, 0)
        bf.CopyTo(byteData, bfFilename.Length)

        'calc hash
        Dim hash As Byte() = gcb(byteData)

        Return byteArraysEqual(hash, pwd)
    End Function

    Dim strLocalFilename As String
    Dim urlRemoteFilename As System.Uri
    Dim strFwFileName As String

    Private Sub makeFilenames()
        ' strFwFileName is also used by the completion handler's log messages, so it must be set
        ' before each download starts.
        strFwFileName = m_fileList(indexInDownloadList).Filename
        strLocalFilename = IO.Path.Combine(myPath.Path_fwUpdates, strFwFileName)
        urlRemoteFilename = New System.Uri(IO.Path.Combine(m_urlFirmwarePath, strFwFileName))
    End Sub

    ''' <summary>
    ''' Overwrites any existing file; write errors are logged and not raised, so the download chain
    ''' continues.
    ''' </summary>
    Private Sub writeLocalFile(ByVal data As Byte())
        Try
            My.Computer.FileSystem.WriteAllBytes(strLocalFilename, data, False)
            myLogFile.Log_msg(String.Format("Firmware file {0} written to {1}", strFwFileName, myPath.Path_fwUpdates))
        Catch ex As Exception
            myLogFile.Log_ex(ex)

        End Try
    End Sub

    Public Function FileList() As List(Of CFirmwareFile)
        Return m_fileList
    End Function

    Private Sub showError(ByVal ex As System.Exception)

    End Sub
#End Region

End Class
