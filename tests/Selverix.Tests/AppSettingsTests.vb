' Program settings page: languages (.lng files), translation tool, options written by FormOptions,
' the checks of the files dropped on the main window, the log file.
<Collection("appsettings")>
Public Class AppSettingsTests

    ''' <summary>
    ''' xUnit builds a new instance of this class for every test, so each test runs only after the
    ''' main window exists on the UI thread.
    ''' </summary>
    Public Sub New()
        OnUi(Sub() MainWindow()) ' its Form1.initStringsAndCaptions starts the caption table
    End Sub

    ''' <summary>
    ''' Writes a minimal language file into the program's language folder: a [FileType] section
    ''' holding the given type text, then a [Strings] section with one key=value entry per line, all
    ''' joined by CRLF. It overwrites any file of the same name and returns the full path.
    ''' </summary>
    Private Shared Function writeLng(name As String, fileType As String, ParamArray lines() As String) As String
        Dim f = IO.Path.Combine(myPath.Path_language, name)
        IO.File.WriteAllText(f, "[FileType]" & vbCrLf & "FileType=" & fileType & vbCrLf & "[Strings]" & vbCrLf &
                             String.Join(vbCrLf, lines) & vbCrLf)
        Return f
    End Function

    <Fact>
    Public Sub LngHeaderNeedsTheLanguageFileTypeOfEitherAppName()
        OnUi(Sub()
        ' The lower-case file type passes just as the other app name's form does on the next line;
        ' a settings-file type is refused, and a missing file gives False rather than an
        ' exception.
        Assert.True(is_lng_file_header_ok(writeLng("Selverix.t1.lng", "selverix language file, File Version 1.00")))
        Assert.True(is_lng_file_header_ok(writeLng("Selverix.t2.lng", CApp.getAppName_senselink() & " Language File, File Version 1.00")))
        Assert.False(is_lng_file_header_ok(writeLng("Selverix.t3.lng", "SelveRix Settings File, File Version 1.00")))
        Assert.False(is_lng_file_header_ok(IO.Path.Combine(myPath.Path_language, "missing.lng")))
        End Sub)
    End Sub

    <Fact>
    Public Sub CaptionLookupGivesNothingForAMissingKeyAndTheTextOtherwise()
        OnUi(Sub()
        ' The tests share mySettings and may run in any order, so each caption test sets the
        ' selection itself before registering or reading.
        mySettings.lngSelection = enumLngSelection.Lng
        registerCaption("97.1.0", "Text")
        Assert.Equal("Text", getCaption("97.1.0"))
        ' An unregistered key and a Nothing key both give Nothing, not an empty string.
        Assert.Null(getCaption("97.2.0"))
        Assert.Null(getCaption(Nothing))
        End Sub)
    End Sub

    <Fact>
    Public Sub P1_LanguageFileTakesOverOnlyRegisteredKeys()
        OnUi(Sub()
        mySettings.lngSelection = enumLngSelection.Lng
        registerCaption("97.3.0", "Settings")
        ' The file holds one registered and one unregistered key. After loading, only 97.3.0
        ' changes, and 97.4.0 is still absent, so loading never adds keys to the table.
        Dim f = writeLng("Selverix.de.lng", makeFileTypeString_language(), "97.3.0=Einstellungen", "97.4.0=Unbekannt")
        load_strings_from_lngFile(f, False)
        Assert.Equal("Einstellungen", getCaption("97.3.0"))
        Assert.Null(getCaption("97.4.0"))
        End Sub)
    End Sub

    <Fact>
    Public Sub P4_SavedCaptionTableIsALanguageFileThatLoadsBack()
        OnUi(Sub()
        mySettings.lngSelection = enumLngSelection.Lng
        ' With no language file name set, the current file is the default one, as checked just
        ' below.
        mySettings.LngFileName = ""
        registerCaption("97.5.0", "Edited caption")
        Assert.True(saveCaptionTable())
        Dim f = myPath.getFullFileName_current_lngFile()
        Assert.Equal(myPath.getFullFileName_default_lngFile(), f)
        Assert.True(is_lng_file_header_ok(f))
        ' The caption is changed after saving, so the reload must bring back the saved "Edited
        ' caption" for the assertion to pass.
        registerCaption("97.5.0", "changed")
        load_strings_from_lngFile(f, False)
        Assert.Equal("Edited caption", getCaption("97.5.0"))
        End Sub)
    End Sub

    <Fact>
    Public Sub P4_RestoreGivesBackTheEnglishTextOfAnEmptiedTranslation()
        OnUi(Sub()
        Dim shown As New List(Of String)
        Using t = CloseNextMessage(shown), tool As New FormTranslationTool
            tool.Show()
            ' Takes the first row whose key has English text, because restoring a key without
            ' English text would prove nothing.
            Dim row = tool.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) readCaptionFromDictionary(CStr(r.Cells(0).Value), captionTable_english) <> "")
            row.Cells(1).Value = DBNull.Value ' the user empties the cell
            ' Clearing the selection first leaves only the emptied cell selected, so the restore
            ' acts on that cell alone.
            tool.DataGridView1.ClearSelection()
            row.Cells(1).Selected = True
            tool.ButtonRestore.PerformClick()
            Assert.Equal(Of Object)(readCaptionFromDictionary(CStr(row.Cells(0).Value), captionTable_english), row.Cells(1).Value)
            ' Restoring shows no message box.
            Assert.Empty(shown)
            tool.Close() ' its unsaved-changes question is closed unanswered
        End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub P2_ColumnOrderWrittenByOptionsReachesTheListKeys()
        OnUi(Sub()
        ' FormOptions stores the display order as a key string; the alert list reorders its columns by it.
        mySettings.DisplayItemSequenceAlertList = "AT,AN,sn,XX"
        Assert.Equal({"AT", "AN", "sn"}, New CItemSequenceAlertListDisplay().getAllItemKeys())
        Assert.Equal({"AT", "AN"}, New CItemSequenceAlertListDisplay().getActiveItemKeys())
        ' The receivers accept the broadcast when its parameter is their own MenuID (their form ID).
        Assert.Equal(CInt(FormID.FID_ALERTLIST), CInt(MenuID.MID_GOTO_ALERTLIST))
        Assert.Equal(CInt(FormID.FID_MEMORY), CInt(MenuID.MID_GOTO_MEMORY))
        End Sub)
    End Sub

    <Fact>
    Public Sub P3_UpdateIntervalDecidesTheCheck()
        OnUi(Sub()
        ' With the Never interval the check is never required, whatever the last check time.
        mySettings.ProgramUpdateInterval = CConstants.ProgramUpdateInterval.Never
        Assert.False(mySettings.isProgramUpdateCheckRequired())
        mySettings.ProgramUpdateInterval = CConstants.ProgramUpdateInterval.Weekly
        ' A last check 30 days back is older than a week, so a check is due. Resetting it to now
        ' makes it not due.
        mySettings.SetProgramUpdateLastCheck(Now.AddDays(-30))
        Assert.True(mySettings.isProgramUpdateCheckRequired())
        mySettings.SetProgramUpdateLastCheck()
        Assert.False(mySettings.isProgramUpdateCheckRequired())
        End Sub)
    End Sub

    <Fact>
    Public Sub M4_DroppedFilesAreCheckedByTheirHeaders()
        OnUi(Sub()
        ' A fixed temp folder is reused between runs, so each file is written before it is
        ' checked.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "appset-drop")
        IO.Directory.CreateDirectory(dir)
        Dim apr = IO.Path.Combine(dir, "p.apr")
        IO.File.WriteAllText(apr, "[Project]" & vbCrLf & "FileType=0" & vbCrLf)
        ' Traced results: a present file with FileType=0 gives 3, a missing file gives 2, and
        ' FileType 20562 with FileVersion=1 gives 0.
        Assert.Equal(3, CTaskProject.check_fileHeader_taskProject(apr))
        Assert.Equal(2, CTaskProject.check_fileHeader_taskProject(IO.Path.Combine(dir, "none.apr")))
        IO.File.WriteAllText(apr, "[Project]" & vbCrLf & "FileType=20562" & vbCrLf & "FileVersion=1" & vbCrLf)
        Assert.Equal(0, CTaskProject.check_fileHeader_taskProject(apr))
        Dim lng = IO.Path.Combine(dir, "Selverix.fr.lng")
        IO.File.WriteAllText(lng, "[FileType]" & vbCrLf & "FileType=something else" & vbCrLf)
        Assert.False(is_lng_file_header_ok(lng))
        Assert.Equal("showInSettings.cfg", myPath.get_fileName_showInSettings())
        Assert.Equal(IO.Path.GetDirectoryName(CPath.get_fullFileName_MySettings()), IO.Path.GetDirectoryName(myPath.get_fullFileName_showInSettings()))
        End Sub)
    End Sub

    <Fact>
    Public Sub M4_DroppedFilesAreInstalledInTheDataFolder()
        OnUi(Sub()
        ' A fresh folder per run keeps files from earlier runs out of the drop.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "appset-drop-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim lng = IO.Path.Combine(dir, "Selverix.m4.lng"), apr = IO.Path.Combine(dir, "m4herd.apr")
        Dim cfg = IO.Path.Combine(dir, "showInSettings.cfg"), other = IO.Path.Combine(dir, "other.cfg")
        IO.File.WriteAllText(lng, "[FileType]" & vbCrLf & "FileType=" & makeFileTypeString_language() & vbCrLf)
        IO.File.WriteAllText(apr, "[Project]" & vbCrLf & "FileType=20562" & vbCrLf & "FileVersion=1" & vbCrLf)
        Dim installedCfg = myPath.get_fullFileName_showInSettings()
        ' The dropped cfg is the installed one plus "; m4", so the equality check further down
        ' proves the dropped copy replaced it.
        IO.File.WriteAllText(cfg, If(IO.File.Exists(installedCfg), IO.File.ReadAllText(installedCfg), "") & "; m4" & vbCrLf)
        IO.File.WriteAllText(other, "")
        Dim shown As New List(Of String)
        Dim closer = CloseNextMessage(shown)
        Try
            For Each f In {lng, apr, cfg, other}
                ' as the window raises its DragDrop event for a file drop
                GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(
                    MainWindow(), {New DragEventArgs(New DataObject(DataFormats.FileDrop, {f}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
                Pump(300)
            Next
            Assert.True(IO.File.Exists(IO.Path.Combine(myPath.Path_language, "Selverix.m4.lng")))
            Assert.True(IO.File.Exists(IO.Path.Combine(myPath.Path_taskDefinitions, "m4herd.apr")))
            Assert.Equal(IO.File.ReadAllText(cfg), IO.File.ReadAllText(installedCfg))
            Assert.Single(shown) ' "Wrong file type!" for other.cfg, which is not copied
            Assert.False(IO.File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(installedCfg), "other.cfg")))
            ' A side-menu item takes a dropped file as its image; a file that is no image is passed over.
            GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(
                MainWindow().CheckBoxLinklist, {New DragEventArgs(New DataObject(DataFormats.FileDrop, {apr}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
        Finally
            ' Stops the message closer even when an assertion fails, and removes the installed
            ' project file so it does not stay in the task definitions folder.
            closer.Stop()
            IO.File.Delete(IO.Path.Combine(myPath.Path_taskDefinitions, "m4herd.apr"))
        End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub M5_LogFileRecordsTheMessages()
        OnUi(Sub()
        myLogFile.Log_msg("appset log line")
        ' The line is read back from the log file straight after writing, so Log_msg must have
        ' written it to disk by the time it returns.
        Assert.Contains("appset log line", IO.File.ReadAllText(myLogFile.Filename()))
        Assert.Equal(".log", IO.Path.GetExtension(myLogFile.Filename()))
        End Sub)
    End Sub
End Class
