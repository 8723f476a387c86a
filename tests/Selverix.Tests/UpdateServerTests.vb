' Program and firmware updates against the stand-in update server stubs/update-server/, served by a small HttpListener on 127.0.0.1.

''' <summary>
''' Serves the files of one folder over HTTP on a free port of 127.0.0.1, 404 for anything else.
''' </summary>
Public NotInheritable Class StaticFileServer
    Implements IDisposable
    ''' <summary>
    ''' The listener is created with the object and started in the constructor; Dispose closes it,
    ''' and the serving thread then ends by itself.
    ''' </summary>
    Private ReadOnly listener As New Net.HttpListener
    Private ReadOnly root As String
    Public ReadOnly Url As String

    Public Sub New(root As String)
        Me.root = root
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Url = "http://127.0.0.1:" & port & "/"
        ' The prefix ends with a slash as HttpListener requires, and the listener is started
        ' before the thread so Serve's first IsListening check is true.
        listener.Prefixes.Add(Url)
        listener.Start()
        ' A background thread never keeps the test process alive, and it handles requests one at a
        ' time.
        Dim t As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Serve()
        While listener.IsListening
            Dim ctx As Net.HttpListenerContext
            Try
                ' GetContext blocks until a request comes; once Dispose closes the listener it
                ' throws, and the thread returns quietly.
                ctx = listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            ' The path loses its leading slash and is unescaped before being joined under root, so
            ' "/firmware/FirmwareList.txt" maps to root's firmware folder; an empty path gives
            ' root itself, a folder, which File.Exists rejects, so a 404 follows.
            Dim file = IO.Path.Combine(root, Uri.UnescapeDataString(ctx.Request.Url.AbsolutePath.TrimStart("/"c)))
            If IO.File.Exists(file) Then
                Dim data = IO.File.ReadAllBytes(file)
                ' The length is set before writing, so the body goes out with a fixed length
                ' instead of chunked.
                ctx.Response.ContentLength64 = data.Length
                ctx.Response.OutputStream.Write(data, 0, data.Length)
            Else
                ctx.Response.StatusCode = 404
            End If
            ' Both branches end here; without Close the client would keep waiting for the
            ' response.
            ctx.Response.Close()
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class

Public Class UpdateServerTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each fact, so each test has its own server port and its own
    ''' work folder.
    ''' </summary>
    Private ReadOnly server As StaticFileServer
    ''' <summary>
    ''' A GUID-named temp folder keeps runs apart; Dispose deletes it.
    ''' </summary>
    Private ReadOnly work As String = IO.Path.Combine(IO.Path.GetTempPath(), "selverix-update-" & Guid.NewGuid().ToString("N"))
    Private oldIni, oldUpdates As String, oldContext As Threading.SynchronizationContext

    Public Shared Function ServerFolder() As String
        Dim d = AppDomain.CurrentDomain.BaseDirectory
        While Not IO.Directory.Exists(IO.Path.Combine(d, "stubs", "update-server"))
            d = IO.Path.GetDirectoryName(d.TrimEnd(IO.Path.DirectorySeparatorChar))
        End While
        Return IO.Path.Combine(d, "stubs", "update-server")
    End Function

    ''' <summary>Each test gets its own settings INI and updates folder, the server, and no sync context on the UI thread (WebClient events then come on pool threads).</summary>
    Public Sub New()
        ' CreateDirectory makes every missing parent too, so the work folder itself comes into
        ' being here.
        IO.Directory.CreateDirectory(IO.Path.Combine(work, "updates"))
        server = New StaticFileServer(ServerFolder())
        ' The settings globals and the sync context are changed on the shared UI thread, because
        ' that is where the code under test reads them.
        OnUi(Sub()
            oldContext = Threading.SynchronizationContext.Current
            ' With no context, WebClient's completion events are not posted back to this thread,
            ' so the waits in checkVersion and downloadPackage can be released while the UI thread
            ' blocks in them.
            Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            ' The old values are kept so Dispose can restore them for the test classes that run
            ' afterwards.
            oldIni = mySettings.IniFileName : oldUpdates = myPath.Path_fwUpdates
            mySettings.IniFileName = IO.Path.Combine(work, "Selverix.ini")
            myPath.Path_fwUpdates = IO.Path.Combine(work, "updates")
            ' Both update URLs point at this instance's port and are written to the fresh INI file
            ' just set.
            INIAccess.INIWrite(mySettings.IniFileName, "Update", "versionURL", server.Url & "SelveRixVersion.txt")
            INIAccess.INIWrite(mySettings.IniFileName, "Update", "FirmwareList", server.Url & "firmware/FirmwareList.txt")
        End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Dispose()
        OnUi(Sub()
            mySettings.IniFileName = oldIni
            myPath.Path_fwUpdates = oldUpdates
            Threading.SynchronizationContext.SetSynchronizationContext(oldContext)
        End Sub)
        ' Any delete failure, such as a file still in use, is swallowed so Dispose never throws.
        Try
            IO.Directory.Delete(work, True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The background check's steps (Form1): the URL from the settings, then the version file.</summary>
    Private Function checkVersion(versionFile As String) As CAutoUpdate
        ' The URL is rewritten on each call, so one test can check several version files in turn;
        ' read_str then reads it back through the settings.
        INIAccess.INIWrite(mySettings.IniFileName, "Update", "versionURL", server.Url & versionFile)
        Dim done As New Threading.ManualResetEventSlim
        ' LocalAutoSetupPath lies in the work folder, so the package unzips there and is deleted
        ' along with it.
        Dim au As New CAutoUpdate With {
            .RemoteVersionInfoFile = mySettings.read_str("Update", "versionURL", "not set"),
            .MyVersion = GetType(CAutoUpdate).Assembly.GetName().Version,
            .LocalAutoSetupPath = IO.Path.Combine(work, "{~setup}")}
        ' The handler is attached before the download starts, so completion cannot be missed.
        AddHandler au.DownloadVersionInfoCompleted, Sub(e) done.Set()
        ' The async start returns Nothing when it starts without error; completion is then awaited
        ' for up to 20 s.
        Assert.Null(au.DownloadRemoteVersionInfoAsync())
        Assert.True(done.Wait(20000), "no version file")
        Assert.Null(au.Exception())
        Return au
    End Function

    ''' <summary>The package download, then FormSoftwareUpdate's checks: PackageID, unzip, installer present.</summary>
    Private Function downloadPackage(au As CAutoUpdate) As Boolean
        Dim done As New Threading.ManualResetEventSlim
        AddHandler au.DownloadSetupPackageCompleted, Sub(e) done.Set()
        Assert.Null(au.DownloadSetupZipAsync())
        Assert.True(done.Wait(20000), "no package")
        Assert.Null(au.Exception())
        ' vCS checks the downloaded zip against the PackageID from the version file; on a mismatch
        ' nothing is unzipped, which the wrong-ID test relies on.
        If Not vCS(au.LocalSetupZipFile, au.PackageID) Then Return False
        Assert.Null(Unzip(au.LocalSetupZipFile, au.LocalAutoSetupPath))
        ' Success means the unzip produced the installer at LocalSetupExeFile.
        Return IO.File.Exists(au.LocalSetupExeFile)
    End Function

    <Fact>
    Public Sub U1_NewerVersionOnTheServerIsOfferedAndTheSameIsNot()
        OnUi(Sub()
        Dim au = checkVersion("SelveRixVersion.txt")
        ' The remote version read from the stub file is compared with MyVersion, the version of
        ' the assembly holding CAutoUpdate.
        Assert.Equal("1.0.1.0", au.RemoteVersionInfo())
        Assert.True(au.isNewVersionAvailable())
        Assert.Contains("installs nothing", au.InfoText())
        Dim same = checkVersion("SelveRixVersion-same.txt")
        Assert.True(same.isRemoteVersionInfoAvailable())
        Assert.False(same.isNewVersionAvailable())
        Assert.True(same.isMyVersionUpToDate())
        End Sub)
    End Sub

    <Fact>
    Public Sub U2_PackageIsCheckedUnzippedAndItsInstallerStartedOnClose()
        OnUi(Sub()
        Dim au = checkVersion("SelveRixVersion.txt")
        Assert.Equal(server.Url & "SelveRixSetup.zip", au.RemoteSetupZipFile())
        Assert.True(downloadPackage(au))
        ' What Form1_FormClosing does with the request that the dialog's OK leaves.
        CSoftwareUpdate.setProgramUpdateRequest(au.LocalSetupExeFile)
        ' Clearing the request in Finally keeps it from reaching a later program close, even when
        ' the updater fails or times out.
        Try
            Using p = Process.Start(CSoftwareUpdate.programUpdater())
                Assert.True(p.WaitForExit(30000))
            End Using
        Finally
            CSoftwareUpdate.clearProgramUpdateRequest()
        End Try
        Assert.Contains("installer stand-in started", IO.File.ReadAllText(IO.Path.Combine(au.LocalAutoSetupPath, "installer-stand-in.log")))
        End Sub)
    End Sub

    <Fact>
    Public Sub U2_WrongPackageIdInstallsNothing()
        OnUi(Sub()
        ' The badid version file carries a PackageID that does not fit the zip, so downloadPackage
        ' stops at the check and no installer exists afterwards.
        Dim au = checkVersion("SelveRixVersion-badid.txt")
        Assert.False(downloadPackage(au))
        Assert.False(IO.File.Exists(au.LocalSetupExeFile))
        End Sub)
    End Sub

    <Fact>
    Public Sub U3_BackgroundFirmwareDownloadKeepsOnlyFilesThatPassTheChecks()
        OnUi(Sub()
        Dim fl As New CFirmwareList
        fl.DownloadNewFirmware()
        ' DownloadNewFirmware works in the background; the private _downloader field is read by
        ' reflection and taken as finished once it is Nothing, polled every 50 ms for up to 30 s.
        Dim field = GetType(CFirmwareList).GetField("_downloader", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim until = Date.Now.AddSeconds(30)
        While field.GetValue(fl) IsNot Nothing AndAlso Date.Now < until
            Threading.Thread.Sleep(50)
        End While
        Assert.Null(field.GetValue(fl))
        ' Six files are listed; four pass the checks and land in the updates folder.
        Assert.Equal(6, fl.FileList().Count)
        Dim landed = IO.Directory.GetFiles(myPath.Path_fwUpdates).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f)
        ' bt53h_V1.25.bin carries another name's signature, wf63_V2.05.bin is under 100 KiB.
        Assert.Equal({"awr300_V2.20.bl", "bt53h_V1.30.bin", "wf43_V2.10.bin", "wf63_V2.10.bin"}, landed.ToArray())
        ' A second run finds them there and fetches only the refused two again.
        Dim again As New CFirmwareList
        ' This second list uses the same folder; files already there are not fetched again, so
        ' only the two refused files remain in its FileList.
        again.DownloadNewFirmware()
        until = Date.Now.AddSeconds(30)
        While field.GetValue(again) IsNot Nothing AndAlso Date.Now < until
            Threading.Thread.Sleep(50)
        End While
        Assert.Equal({"bt53h_V1.25.bin", "wf63_V2.05.bin"}, again.FileList().Select(Function(f) f.Filename).ToArray())
        End Sub)
    End Sub

    <Fact>
    Public Sub U4_UpdateFilesAreChosenFromTheUpdatesFolderAndAnExeUpdaterRuns()
        OnUi(Sub()
        Dim upd = myPath.Path_fwUpdates
        ' The files are copied straight from the stub firmware folder, so this test needs no
        ' download.
        For Each n In {"awr300_V2.20.bl", "bt53h_V1.30.bin", "wf63_V2.10.bin", "wf43_V2.10.bin"}
            IO.File.Copy(IO.Path.Combine(ServerFolder(), "firmware", n), IO.Path.Combine(upd, n))
        Next
        ' The installer stand-in doubles as an .exe firmware updater.
        Using zip = IO.Compression.ZipFile.OpenRead(IO.Path.Combine(ServerFolder(), "SelveRixSetup.zip"))
            ' The zip's first entry is saved under an .exe name; V2.30 is newer than the .bl
            ' file's V2.20, so it sorts first.
            IO.Compression.ZipFileExtensions.ExtractToFile(zip.Entries(0), IO.Path.Combine(upd, "awr300_V2.30.exe"))
        End Using
        ' The model and module settings decide which search patterns apply; the WF63 pattern
        ' returns only the wf63 file, even though the wf43 file is also present.
        myReaderVersion.ReaderModel = ReaderVersion.ReaderModelConstants.AWR300
        myReaderVersion.BluetoothModule = ReaderVersion.BluetoothModuleConstants.BT53
        myReaderVersion.WlanModule = ReaderVersion.WlanModuleConstants.MODULE_WLAN_WF63

        ' The dialog's choices when the reader is on its USB serial port (newest first) ...
        Dim reader = CUpdateFile.getUpdateFiles("awr300*.bl", "awr300*.exe")
        Assert.Equal({"awr300_V2.30.exe", "awr300_V2.20.bl"}, reader.Select(Function(f) f.FileName()).ToArray())
        Assert.Equal("V2.20", reader(1).VersionString())
        Assert.Equal("bt53h_V1.30.bin", CUpdateFile.getUpdateFiles(CUpdateFile.FILE_SEARCH_PATTERN_BT53).Single().FileName())
        Assert.Equal("wf63_V2.10.bin", CUpdateFile.getUpdateFiles(CUpdateFile.FILE_SEARCH_PATTERN_WF63).Single().FileName())
        Assert.Equal("E:\system\update\BT53\", CUpdateFile.makeDestFilepath("E:\", CDleMachine.UpdateTargetConstants.BLUETOOTH))
        Assert.Equal("E:\system\update\WF63\", CUpdateFile.makeDestFilepath("E:\", CDleMachine.UpdateTargetConstants.WLAN))
        ' ... and here, with no USB serial reader, only the .exe updater is offered.
        Assert.NotEqual(0, CMyDevice.checkUsbConnected())
        Assert.Equal({"awr300_V2.30.exe"}, CUpdateFile.getUpdateFiles_reader().Select(Function(f) f.FileName()).ToArray())
        Assert.Empty(CUpdateFile.getUpdateFiles_bluetooth())

        ' startExternalUpdate runs the chosen .exe and reports its end.
        Using dlg As New FormFirmwareUpdate With {.UpdateTarget = CDleMachine.UpdateTargetConstants.READER}
            ' startExternalUpdate is private and is reached through reflection; its returned
            ' string is the end message.
            Dim run = GetType(FormFirmwareUpdate).GetMethod("startExternalUpdate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Assert.Equal("Update finished with success.", run.Invoke(dlg, {IO.Path.Combine(upd, "awr300_V2.30.exe")}))
            Assert.Contains("installer stand-in started", IO.File.ReadAllText(IO.Path.Combine(upd, "installer-stand-in.log")))
        End Using
        End Sub)
    End Sub
End Class

''' <summary>The checks the update jobs rest on; these need neither the server nor the settings.</summary>
Public Class UpdateCheckTests

    <Fact>
    Public Sub VersionComparisonIsByNumberParts()
        ' 1.10 against 1.9 compared by number parts gives 10 > 9, so the remote is newer; as text,
        ' "1.10" sorts below "1.9". The remote field is set by reflection, so no download is
        ' needed.
        Dim au As New CAutoUpdate With {.MyVersion = New Version(1, 9, 0, 0)}
        Dim field = GetType(CAutoUpdate).GetField("m_strRemoteVersion", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        field.SetValue(au, "1.10.0.0")
        Assert.True(au.isNewVersionAvailable())
        field.SetValue(au, "1.9.0.0")
        Assert.True(au.isMyVersionUpToDate())
        Assert.False(au.isNewVersionAvailable())
        ' Text that does not parse as a version makes the remote info count as unavailable.
        field.SetValue(au, "not a version")
        Assert.False(au.isRemoteVersionInfoAvailable())
    End Sub

    <Fact>
    Public Sub PackageIdCarriesTheZipsSha256UnderItsKey()
        Dim zip = IO.Path.Combine(UpdateServerTests.ServerFolder(), "SelveRixSetup.zip")
        Dim text = IO.File.ReadAllText(IO.Path.Combine(UpdateServerTests.ServerFolder(), "SelveRixVersion.txt"))
        Dim id = New CIniText(text).getValue("PackageID")
        ' getCS under the key "SELVERIX" must yield the zip's SHA-256; both sides are compared as
        ' hex so a failure shows readable values.
        Assert.Equal(BytesToHex(GetBytes_checksumSHA256(zip)), BytesToHex(getCS(id, "SELVERIX")))
        Assert.True(vCS(zip, id))
        ' Every second byte of the scrambled part is filler; changing one carried byte breaks it.
        Dim broken = id.Substring(0, id.Length - 1) & If(id.EndsWith("0"), "1", "0")
        Assert.False(vCS(zip, broken))
        ' Characters 24 and 25 are replaced by "FF" and the check still passes, while changing the
        ' first two characters to "XX" makes it fail.
        Assert.True(vCS(zip, id.Substring(0, 24) & "FF" & id.Substring(26)))
        Assert.False(vCS(zip, "XX" & id.Substring(2)))
    End Sub

    <Fact>
    Public Sub FirmwareSignatureIsCrc32OfNameAndDataUnderItsKey()
        Dim list = New CIniText(IO.File.ReadAllText(IO.Path.Combine(UpdateServerTests.ServerFolder(), "firmware", "FirmwareList.txt"))).getSectionLines("Files")
        For Each line In list
            Dim f = CFirmwareFile.newFromTextLine(line)
            Dim data = IO.File.ReadAllBytes(IO.Path.Combine(UpdateServerTests.ServerFolder(), "firmware", f.Filename))
            ' The signature's characters 8 to 23 and its last 8 hex characters are decoded and
            ' passed to ek; gcb runs over the ASCII file name followed by the data, so the same
            ' data under another name does not fit.
            Dim carried = ek(HexToBytes(f.Signature.Substring(8, 16)), HexToBytes(Right(f.Signature, 8)))
            Dim named = Text.Encoding.ASCII.GetBytes(f.Filename).Concat(data).ToArray()
            Dim fits = byteArraysEqual(gcb(named), carried)
            ' Only bt53h_V1.25.bin fails the signature and only wf63_V2.05.bin is 100 KiB or
            ' smaller, the same two files the download refuses.
            Assert.Equal(f.Filename <> "bt53h_V1.25.bin", fits)
            Assert.Equal(f.Filename <> "wf63_V2.05.bin", data.Length > 100 * 1024)
        Next
        ' Both malformed lines give Nothing instead of throwing.
        Assert.Null(CFirmwareFile.newFromTextLine("short.bin,53454C56A5C4A57FA596A5695E1F0A11"))
        Assert.Null(CFirmwareFile.newFromTextLine("awr300_V2.20.bl,53454C56"))
    End Sub
End Class
