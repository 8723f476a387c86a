Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Threading

''' <summary>
''' Typical order: set RemoteVersionInfoFile and LocalAutoSetupPath, call
''' DownloadRemoteVersionInfoAsync, and in DownloadVersionInfoCompleted check Exception() and
''' isNewVersionAvailable. Then call DownloadSetupZipAsync and wait for
''' DownloadSetupPackageCompleted. One WebClient serves both downloads, so only one can run at a
''' time; starting a second while one is busy throws, and the Download method returns that
''' exception.
''' </summary>
Public Class CAutoUpdate

    Public Sub New()
        myWebClient = New WebClient()
        Me.m_strLocalAutoSetupPath = ""
        ' Defaults to the running application's version; the MyVersion setter can replace it so
        ' the comparison uses another local version.
        Me.m_myVersion = My.Application.Info.Version
    End Sub

    Public Event ProgressChanged(ByVal e As System.Net.DownloadProgressChangedEventArgs)
    Public Event DownloadSetupPackageCompleted(ByVal e As AsyncCompletedEventArgs)
    Public Event DownloadVersionInfoCompleted(ByVal e As DownloadStringCompletedEventArgs)
    Public Event DownloadFwListCompleted(ByVal e As DownloadStringCompletedEventArgs)

    ''' <summary>
    ''' compareAppVersion returns only the four compare_ members, as an Integer.
    ''' </summary>
    Public Enum RETVALS
        unused
        compare_LOCAL_VERSION_IS_UPTODATE
        compare_LOCAL_VERSION_IS_NEWER
        compare_SERVER_VERSION_IS_NEWER
        compare_SERVER_VERSION_NOT_AVAILABLE

        user_PLEASE_DOWNLOAD_AND_UPDATE
        user_ABORT

        error_failed_to_download_versionInfoFile
        error_failed_to_download_setupZipFile
    End Enum


    ''' <summary>
    ''' WithEvents binds the Handles clauses below. WebClient raises its completion events through
    ''' the caller's synchronization context, so in a Windows Forms caller the handlers run on the
    ''' UI thread.
    ''' </summary>
    Private WithEvents myWebClient As WebClient

    Public Property MyVersion As Version
        Get
            Return m_myVersion
        End Get
        Set(ByVal value As Version)
            m_myVersion = value
        End Set
    End Property

    Public Property RemoteVersionInfoFile As String
        Get
            Return m_remoteVersionInfoFile
        End Get
        Set(ByVal value As String)
            m_remoteVersionInfoFile = value
        End Set
    End Property

    ''' <summary>
    ''' Empty until DownloadRemoteVersionInfoAsync clears it; it is set by DownloadSetupZipAsync
    ''' through initLocalSetupPath.
    ''' </summary>
    Public Function LocalSetupZipFile() As String
        Return m_strLocalSetupZipFile
    End Function

    ''' <summary>
    ''' After a successful parse this holds the installer name from the version file, combined with
    ''' LocalAutoSetupPath.
    ''' </summary>
    Public Function LocalSetupExeFile() As String
        Return m_strLocalSetupExeFile
    End Function


    ''' <summary>
    ''' DownloadSetupZipAsync deletes this folder with all its contents and recreates it, so it must
    ''' not point at anything that needs to be kept.
    ''' </summary>
    Public Property LocalAutoSetupPath As String
        Get
            Return m_strLocalAutoSetupPath
        End Get
        Set(ByVal value As String)
            m_strLocalAutoSetupPath = value
        End Set
    End Property

    Public Function RemoteVersionInfo() As String
        Return m_strRemoteVersion
    End Function

    Public Function RemoteSetupZipFile() As String
        Return m_strRemoteSetupZipFile
    End Function

    Public Function PackageID() As String
        Return m_strPackageID
    End Function

#Region "declaration"
    Private m_remoteVersionInfoFile As String
    Private m_strLocalAutoSetupPath As String
    Private m_strLocalSetupZipFile As String
    Private m_strLocalSetupExeFile As String
    Private m_strRemoteSetupZipFile As String
    Private m_strRemoteVersion As String
    Private m_strInfoText As String
    Private m_strPackageID As String

    ''' <summary>
    ''' readVersionInfo looks values up by key name with "=" as separator; the section constants are
    ''' not passed to those lookups.
    ''' </summary>
    Const INISECTIONNAME_VERSION As String = "Version"
    Const INIKEYNAME_APPVERSION As String = "AppVersion"
    Const INISECTIONNAME_SETUP As String = "Setup"
    Const INIKEYNAME_SETUPEXEFILE As String = "Installer"
    Const INIKEYNAME_SETUP_PACKAGE As String = "Package"
    Const INIKEYNAME_SETUP_PACKAGE_ID As String = "PackageID"

    Public Enum downloadType
        VERSIONINFO
        SETUPPACKAGE
    End Enum
#End Region

    ''' <summary>
    ''' A cancelled download still raises its completion event with e.Cancelled set.
    ''' </summary>
    Public Sub Cancel()
        If Me.myWebClient IsNot Nothing Then
            Me.myWebClient.CancelAsync()
        End If
    End Sub

    Private m_exception As Exception
    Private m_myVersion As Version

    ''' <summary>
    ''' Last error stored by a completion handler; for the version download it can also be a parse
    ''' error from readVersionInfo, and it is Nothing after success.
    ''' </summary>
    Public Function Exception() As Exception
        Return Me.m_exception

    End Function


    Public Function InfoText() As String
        Return Me.m_strInfoText
    End Function

#Region "private"

    ''' <summary>
    ''' Retries the delete once after two seconds, for cases such as files that are still locked. A
    ''' second failure propagates, and DownloadSetupZipAsync returns it.
    ''' </summary>
    Private Sub deleteLocalSetupPath()
        If (Directory.Exists(LocalAutoSetupPath)) Then
            Try
                Directory.Delete(LocalAutoSetupPath, True)
            Catch ex As Exception
                Thread.Sleep(2000)
                Directory.Delete(LocalAutoSetupPath, True)
            End Try
        End If
    End Sub

    Private Sub initLocalSetupPath()
        deleteLocalSetupPath()
        Directory.CreateDirectory(LocalAutoSetupPath)

        ' ToLower lets ".ZIP" match. A package URL ending in pkg_12.zip is saved as pkg_12.zip,
        ' while one ending in pkg.exe is saved as setup.zip.
        If (Path.GetExtension(m_strRemoteSetupZipFile).ToLower <> ".zip") Then
            Me.m_strLocalSetupZipFile = Path.Combine(LocalAutoSetupPath, "setup.zip")
        Else
            Dim fileTitle = Path.GetFileName(m_strRemoteSetupZipFile)
            Me.m_strLocalSetupZipFile = Path.Combine(LocalAutoSetupPath, fileTitle)
        End If
    End Sub

    Private Sub make_strRemoteSetupZipPath()
        If (Me.RemoteSetupZipFile() IsNot Nothing AndAlso _
            Me.RemoteSetupZipFile() <> String.Empty AndAlso _
            String.IsNullOrEmpty(getDirectoryName(RemoteSetupZipFile()))) Then
            Dim strPath As String = getDirectoryName(Me.RemoteVersionInfoFile)
            If (Not String.IsNullOrEmpty(strPath)) Then
                Me.m_strRemoteSetupZipFile = Path.Combine(strPath, RemoteSetupZipFile())
            End If
        End If
    End Sub

    Private Sub make_strLocalSetupZipPath()
        Dim fileTitle = Path.GetFileName(m_strRemoteSetupZipFile)
        Me.m_strLocalSetupZipFile = Path.Combine(Me.m_strLocalAutoSetupPath, fileTitle)
    End Sub

    Private Sub make_strLocalSetupExePath()
        ' Uses the folder as it is when the version file is parsed, so LocalAutoSetupPath must be
        ' set before the version download completes.
        m_strLocalSetupExeFile = Path.Combine(m_strLocalAutoSetupPath, m_strLocalSetupExeFile)
    End Sub

    ''' <summary>
    ''' Returns a problem as an Exception instead of throwing it. Fields are assigned as parsing
    ''' proceeds, so values read before a failed check stay set.
    ''' </summary>
    Private Function readVersionInfo(ByVal strVersionInfo As String) As Exception
        Dim iniText As New CIniText(strVersionInfo)
        ' The header check runs only when the text has at least one line; for empty text it is
        ' skipped and the AppVersion check fails instead.
        If (iniText.TextLines.Length > 0) Then
            If (StrComp(iniText.TextLines(0).Trim, "SelveRixUpdate", vbTextCompare) <> 0) Then
                Return New Exception("failed to determine version on server" & vbNewLine & "'SelveRixUpdate' missing")
            End If
        End If

        m_strRemoteVersion = iniText.getValue(INIKEYNAME_APPVERSION, "=")
        If (m_strRemoteVersion.Length < 1) Then
            Return New Exception("failed to determine version on server" & vbNewLine & "'AppVersion' missing or invalid")
        End If


        m_strRemoteSetupZipFile = iniText.getValue(INIKEYNAME_SETUP_PACKAGE, "=")
        make_strRemoteSetupZipPath()

        ' The length checks here and below reject values shorter than five characters: "a.zip"
        ' passes, "x.z" fails.
        If (m_strRemoteSetupZipFile.Length < 5) Then
            Return New Exception("failed to determine update package name on server" & vbNewLine & "'Package' missing or invalid")
        End If

        m_strLocalSetupExeFile = iniText.getValue(INIKEYNAME_SETUPEXEFILE, "=")
        If (m_strLocalSetupExeFile.Length < 5) Then
            Return New Exception("failed to determine installer name" & vbNewLine & "'Installer' missing or invalid")
        End If

        m_strPackageID = iniText.getValue(INIKEYNAME_SETUP_PACKAGE_ID, "=")
        If (m_strPackageID.Length < 5) Then
            Return New Exception("failed to read package id" & vbNewLine & "'PackageID' missing or invalid")
        End If

        make_strLocalSetupExePath()

        ' The Info section text is kept for display through InfoText.
        m_strInfoText = iniText.getSectionText("Info")
        Return Nothing

    End Function

    ''' <summary>
    ''' Each of these three checks runs the comparison again. Before version info is loaded, the
    ''' remote version is empty, the Version constructor throws, and the result is
    ''' compare_SERVER_VERSION_NOT_AVAILABLE.
    ''' </summary>
    Public Function isNewVersionAvailable() As Boolean
        Return compareAppVersion() = RETVALS.compare_SERVER_VERSION_IS_NEWER
    End Function


    ''' <summary>
    ''' A local version newer than the server's also counts as up to date; an unreadable server
    ''' version gives False.
    ''' </summary>
    Public Function isMyVersionUpToDate() As Boolean
        Dim rv = compareAppVersion()
        Select Case rv
            Case RETVALS.compare_LOCAL_VERSION_IS_UPTODATE, _
                  RETVALS.compare_LOCAL_VERSION_IS_NEWER
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Function isRemoteVersionInfoAvailable() As Boolean
        Return ((compareAppVersion() <> CAutoUpdate.RETVALS.compare_SERVER_VERSION_NOT_AVAILABLE))
    End Function

    Private Function compareAppVersion() As Integer
        Dim serverVersion As Version
        Dim localVersion As Version
        Try
            serverVersion = New Version(RemoteVersionInfo())
        Catch ex As Exception
            Return CAutoUpdate.RETVALS.compare_SERVER_VERSION_NOT_AVAILABLE
        End Try

        localVersion = m_myVersion
        Try
            Select Case True
                Case localVersion < serverVersion
                    Return CAutoUpdate.RETVALS.compare_SERVER_VERSION_IS_NEWER
                Case localVersion > serverVersion
                    Return CAutoUpdate.RETVALS.compare_LOCAL_VERSION_IS_NEWER
                Case localVersion = serverVersion
                    Return CAutoUpdate.RETVALS.compare_LOCAL_VERSION_IS_UPTODATE
            End Select

        Catch ex As Exception
            Return CAutoUpdate.RETVALS.compare_SERVER_VERSION_NOT_AVAILABLE
        End Try
        Return CAutoUpdate.RETVALS.compare_SERVER_VERSION_NOT_AVAILABLE
    End Function

#End Region


#Region "public"
    ''' <summary>
    ''' Works only for absolute URIs and returns the parent folder as a URI string. Relative paths
    ''' and bare file names make the Uri constructor throw, and the method returns an empty string;
    ''' make_strRemoteSetupZipPath uses that empty result to detect a bare name.
    ''' </summary>
    Public Shared Function getDirectoryName(ByVal strPath As String) As String
        Try
            Dim uri As New Uri(strPath)
            Dim uriParent As New Uri(uri, Path.GetDirectoryName(uri.AbsolutePath))
            Return uriParent.ToString
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    Public Function DownloadRemoteVersionInfoAsync() As Exception
        ' Clears earlier results so that a failed or cancelled run leaves no stale package or
        ' installer names.
        Me.m_strRemoteVersion = String.Empty
        Me.m_strRemoteSetupZipFile = String.Empty
        Me.m_strLocalSetupZipFile = String.Empty
        Me.m_strLocalSetupExeFile = String.Empty
        Try
            ' Only synchronous failures, such as an invalid URI or a busy client, are returned
            ' here. Network and parse errors arrive later through Exception() once the completion
            ' event fires.
            Me.myWebClient.DownloadStringAsync(New Uri(Me.RemoteVersionInfoFile), downloadType.VERSIONINFO)
        Catch ex As Exception
            Return ex
        End Try
        Return Nothing
    End Function

    Public Function DownloadSetupZipAsync() As Exception
        Try
            ' Requires a successful version-info parse first, because the folder setup and the
            ' download both use RemoteSetupZipFile.
            initLocalSetupPath()
            Me.myWebClient.DownloadFileAsync(New Uri(Me.RemoteSetupZipFile()), _
                                            m_strLocalSetupZipFile, _
                                            downloadType.SETUPPACKAGE)
        Catch ex As Exception
            Return ex
        End Try
        Return Nothing
    End Function

#Region "webclient events"
    Private Sub myWebClient_DownloadFileCompleted(ByVal sender As Object, _
         ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles myWebClient.DownloadFileCompleted
        ' The error is stored before the event is raised, so handlers can already read it through
        ' Exception().
        Me.m_exception = e.Error
        RaiseEvent DownloadSetupPackageCompleted(e)
    End Sub

    Private Sub myWebClient_DownloadProgressChanged(ByVal sender As Object, _
            ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles myWebClient.DownloadProgressChanged
        RaiseEvent ProgressChanged(e)
    End Sub


    Private Sub myWebClient_DownloadStringCompleted(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs) Handles myWebClient.DownloadStringCompleted
        Me.m_exception = e.Error
        ' On cancellation or a download error nothing is parsed, and the previously cleared fields
        ' stay empty.
        If (e.Cancelled Or Not (e.Error Is Nothing)) Then
        Else
            ' Replies longer than 102400 characters are rejected as corrupted without being
            ' parsed.
            If (e.Result.Length > (100 * 1024)) Then
                Me.m_exception = New Exception("version file is corrupted")
            Else
                Me.m_exception = readVersionInfo(e.Result)
            End If
        End If

        ' Raised in every case, including cancellation, so handlers must check e.Cancelled as well
        ' as Exception().
        RaiseEvent DownloadVersionInfoCompleted(e)
    End Sub

#End Region

#End Region 'public

End Class
