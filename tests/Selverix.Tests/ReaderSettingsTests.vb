' The reader settings page's jobs (R1-R6) through the program's own classes against the reader stand-in.
Public Class ReaderSettingsTests

    ''' <summary>
    ''' Shared by every test in the class: the reader is created and started on the first Connect
    ''' and then reused, so reader.State (Params, QuickMenu, Received, BarcodeConfig) keeps what
    ''' earlier tests left in it, whatever order the tests run in.
    ''' </summary>
    Private Shared reader As ReaderStandIn.Reader

    ''' <summary>One stand-in for the class, connected on the main window's connection page.</summary>
    Private Shared Sub Connect()
        If reader Is Nothing Then
            reader = New ReaderStandIn.Reader("AWR300")
            reader.Start(0)
        End If
        ' Runs on every call, even when the reader already exists, so each test begins connected
        ' no matter how an earlier test ended.
        TestProgram.Connect(reader)
    End Sub

    ''' <summary>
    ''' First throws when no parameter matches, so a test fails at once instead of working on
    ''' Nothing; for example, Par(Of CParNum)(Function(p) True) gives the first available number
    ''' parameter in Items order.
    ''' </summary>
    Private Shared Function Par(Of T As CParameter)(pick As Func(Of T, Boolean)) As T
        Return myReaderSettings.Items.OfType(Of T).First(Function(p) p.Available AndAlso pick(p))
    End Function

    <Fact>
    Public Sub R1_ReadAllShowsEveryParameterQuickMenuAndModules()
        OnUi(Sub()
        Connect()
        ' The key is group and number joined by "|", the same GN & "|" & PN form the loop below
        ' uses; this gives the loop at least one known value to find in the parameter afterwards.
        reader.State.Params("2|1") = "1"
        Assert.True(myReaderSettings.requestAllReaderSettings(True))
        ' This is a lower bound: at least one read line for each available parameter with a group
        ' number above 0; quick-menu slots are left out of the count and are checked through the
        ' [XLQMENU line instead.
        Dim asked = reader.State.Received.Where(Function(l) l.StartsWith("[XGPARV|")).Count()
        Assert.True(asked >= myReaderSettings.Items.OfType(Of CParameter).Count(Function(p) p.Available AndAlso Not TypeOf p Is CParQMenu AndAlso p.GN > 0))
        ' Only parameters that the reader holds a value for are compared; the others have no entry
        ' in Params and are skipped.
        For Each p In myReaderSettings.Items.OfType(Of CParameter).Where(Function(x) x.Available AndAlso reader.State.Params.ContainsKey(x.GN & "|" & x.PN))
            Assert.Equal(reader.State.Params(p.GN & "|" & p.PN), p.Value)
        Next
        Assert.Contains(reader.State.Received, Function(l) l.StartsWith("[XLQMENU"))
        Assert.Equal(reader.State.BtAddress, myReaderSettings.BluetoothAddress)
        Assert.Equal(reader.State.WlanVersion, myReaderSettings.WlanVersion)
        Assert.Contains(reader.State.Received, Function(l) l.StartsWith("DLE ") AndAlso l.Contains("9F-07"))
        Dim q = myReaderSettings.Items.OfType(Of CParQMenu).First(Function(x) x.Index = 1)
        ' The slot's id is stored on the reader as text (for example "43"), so CInt turns it into
        ' the number that MenuId should hold.
        Assert.Equal(CInt(reader.State.QuickMenu(1)(0)), q.MenuId)
        End Sub)
    End Sub

    <Fact>
    Public Sub R2_UploadSendsValuesAndRewritesTheQuickMenu()
        OnUi(Sub()
        Connect()
        ' Reads everything first, so Items holds the reader's values and Par can find a number
        ' parameter that the reader also stores.
        myReaderSettings.requestAllReaderSettings(True)
        Dim n = Par(Of CParNum)(Function(p) reader.State.Params.ContainsKey(p.GN & "|" & p.PN))
        n.Value = "99999"   ' out of range: sent as the code sends it
        Dim q = myReaderSettings.Items.OfType(Of CParQMenu).First(Function(x) x.Index = 0)
        q.MenuId = 5 : q.MenuCaption = "Data" : q.Value = "5"   ' as updateFromControl does
        ' The assertions show what the upload does: each changed value arrives as
        ' [XSPARV|GN|PN|value] and is stored on the reader, and the quick menu is rewritten with
        ' [XEQMENU].
        myReaderSettings.setChangedReaderSettings(False)
        Assert.Contains(reader.State.Received, Function(l) l = "[XSPARV|" & n.GN & "|" & n.PN & "|99999]")
        Assert.Equal("99999", reader.State.Params(n.GN & "|" & n.PN))
        Assert.Contains("[XEQMENU]", reader.State.Received)
        Assert.Equal({"5", "Data"}, reader.State.QuickMenu(0))
        ' Reading again rebuilds the parameter list (initSettings), so the slot is looked up anew.
        myReaderSettings.requestAllReaderSettings(True)
        Assert.Equal(5, myReaderSettings.Items.OfType(Of CParQMenu).First(Function(x) x.Index = 0).MenuId)
        ' Looked up by GN and PN because the reread replaced the objects; this checks that 99999
        ' comes back unchanged even though it is out of range.
        Assert.Equal("99999", myReaderSettings.Items.OfType(Of CParNum).First(Function(x) x.GN = n.GN AndAlso x.PN = n.PN).Value)
        End Sub)
    End Sub

    <Fact>
    Public Sub R3_SetClockSendsThePcTime()
        OnUi(Sub()
        Connect()
        ' A non-negative result counts as success, since every error code lies below result_OK.
        Assert.True(cmd_set_apr_clock() >= 0)
        ' Math.Abs accepts an offset in either direction, with 5 seconds of slack.
        Assert.InRange(Math.Abs(reader.State.ClockOffset.TotalSeconds), 0, 5)
        End Sub)
    End Sub

    ''' <summary>Answers the next file dialog with the file name, as the user types it and presses Open.</summary>
    Private Shared Function AnswerFileDialog(file As String) As Windows.Forms.Timer
        ' A Windows.Forms.Timer ticks on the UI thread through the message loop, so it still fires
        ' while the caller's PerformClick is blocked inside the modal dialog; every 300 ms it
        ' checks whether the dialog has appeared yet.
        Dim t As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ' The first open modal form is taken to be the dialog; while there
                               ' is none, the tick returns and tries again on the next tick.
                               Dim dlg = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                               If dlg Is Nothing Then Return
                               ' Stopping before the click means this timer answers only one
                               ' dialog, even if the load goes on to show another.
                               t.Stop()
                               dlg.ActiveControl.Text = file ' the file name box has the focus
                               dlg.AcceptButton.PerformClick()
                           End Sub
        t.Start()
        ' The caller disposes it through Using, and disposing stops any further ticks even if no
        ' dialog ever appeared.
        Return t
    End Function

    <Fact>
    Public Sub R4R5_SaveAndLoadSettingsFileAndRefuseAnotherModel()
        OnUi(Sub()
        Connect()
        Dim page = myFormReaderSettings
        ' Slot 4 is set before the first download, so the saved file holds 43 "Memory Info"; the
        ' later change to 44 makes it possible to see what the load restores.
        reader.State.QuickMenu(4) = {"43", "Memory Info"}
        page.updateGUI()
        page.ButtonDownload.PerformClick()
        Dim n = Par(Of CParNum)(Function(p) True)
        Dim saved = n.Value
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "settings-test.alSettings")
        myReaderSettings.saveToFile(file)
        ' The reader's slot 4 changes and is downloaded; then the file is loaded on the page.
        reader.State.QuickMenu(4) = {"44", "Show Data"}
        page.ButtonDownload.PerformClick()
        Assert.Equal(44, page.UcComboText5.itemData)
        ' Looked up again by Key, because the download may rebuild the parameter objects, as the
        ' reread in R2 does.
        n = Par(Of CParNum)(Function(p) p.Key = n.Key)
        ' With the value emptied, matching saved afterwards can only come from the file.
        n.Value = ""
        Dim dialogPath = myPath.Path_configuration ' the load keeps the file's folder there for the next dialog
        ' MenuItemLoad's click blocks inside the file dialog until it closes, so the timer has to
        ' answer it.
        Using t = AnswerFileDialog(file)
            page.MenuItemLoad.PerformClick()
        End Using
        Assert.Equal(IO.Path.GetDirectoryName(file), myPath.Path_configuration)
        ' Restores the folder so the path changed by the load does not carry over into later
        ' tests.
        myPath.Path_configuration = dialogPath
        Assert.Equal(saved, Par(Of CParNum)(Function(p) p.Key = n.Key).Value)
        Assert.Equal(43, page.UcComboText5.itemData)
        ' A list that the file leaves empty takes the item that the user picks.
        Dim box = page.FlowLayoutPanelReaderSettings.Controls.OfType(Of ucParComboBox2).First(Function(c) c.ComboBoxValue.DataSource IsNot Nothing)
        Dim listPar = myReaderSettings.FindParameterFromKey(box.Key)
        Dim before = reader.State.Params(listPar.GN & "|" & listPar.PN)
        listPar.Value = ""
        box.updateControlValue()
        ' An item other than the reader's current value is picked, so the upload must change the
        ' reader's value for the last assertion to hold.
        box.ComboBoxValue.SelectedItem = box.ComboBoxValue.Items.Cast(Of ListItem).First(Function(i) CStr(i.ItemData) <> before)
        page.ComboBoxCustomFormatFieldDelimiter.SelectedIndex = 3 ' its fourth entry, the comma
        page.updateGUI()
        page.ButtonUpload.PerformClick()
        Assert.Equal({"43", "Memory Info"}, reader.State.QuickMenu(4))
        ' And 57344 keeps only the bits under that mask, so other settings stored in parameter
        ' 6|21 cannot affect the check.
        Assert.Equal(24576, CInt(reader.State.Params("6|21")) And 57344) ' the custom format's comma code
        Assert.Equal(CStr(box.ItemData), reader.State.Params(listPar.GN & "|" & listPar.PN))
        ' The same file made by another reader model is refused with the wrong-model message.
        IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace("AWR300", "APR600"))
        n = Par(Of CParNum)(Function(p) p.Key = n.Key)
        n.Value = ""
        Dim shown As New List(Of String)
        ' CloseNextMessage closes the message box and records its text, and Assert.Single then
        ' checks that exactly one was shown.
        Using t = CloseNextMessage(shown)
            myReaderSettings.loadFromFile(file)
        End Using
        ' An empty value shows that nothing from the refused file was applied.
        Assert.Equal("", n.Value)
        Assert.Single(shown)
        End Sub)
    End Sub

    <Fact>
    Public Sub R6_BarcodeDialogReadsAndSendsTheConfiguration()
        OnUi(Sub()
        Connect()
        ' Preset on the reader, so the Get button must fetch exactly this text.
        reader.State.BarcodeConfig = "^XA^FO50,50^XZ"
        Using dlg As New FormBarcodeCustomConfig
            dlg.Show()   ' PerformClick does nothing on a button that is not shown
            dlg.ButtonGetCustomString.PerformClick()
            Assert.Equal("^XA^FO50,50^XZ", dlg.RichTextBoxCustomString.Text)
            dlg.RichTextBoxCustomString.Text = "^XA^FO10,10^XZ"
            Dim shown As New List(Of String)
            ' The set shows a message box, which would otherwise block the test until someone
            ' closed it.
            Using t = CloseNextMessage(shown)
                dlg.ButtonSetCustomString.PerformClick()
            End Using
            Assert.Equal("^XA^FO10,10^XZ", reader.State.BarcodeConfig)
        End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub R7M7_ChosenCategoriesAreKeptAndShowAllShowsEverything()
        OnUi(Sub()
        Connect()
        ' The show-all flag and the saved category choice outlast this test, so the Finally block
        ' puts both back.
        Dim showAll = myReaderSettings.ShowAllParametersInSettings
        Try
            myReaderSettings.ShowAllParametersInSettings = False
            myReaderSettings.initSettings()
            myReaderSettings.FindCategoryFromKey("Display").ShowInSettings = False
            myReaderSettings.save_showInSettings()   ' as FormReaderSettingsConfig's OK does
            ' Rebuilding after save_showInSettings checks that the hidden Display category comes
            ' from the stored choice, not from the object that was changed.
            myReaderSettings.initSettings()
            Assert.False(myReaderSettings.FindCategoryFromKey("Display").ShowInSettings)
            myReaderSettings.ShowAllParametersInSettings = True
            myReaderSettings.initSettings()
            ' With show-all on, every category is shown whatever was stored.
            Assert.All(myReaderSettings.Categories.Cast(Of CCategory), Sub(c) Assert.True(c.ShowInSettings))
        Finally
            myReaderSettings.ShowAllParametersInSettings = False
            myReaderSettings.initSettings()
            myReaderSettings.FindCategoryFromKey("Display").ShowInSettings = True
            ' Display is shown again and saved, so later rebuilds see the stored choice as it was
            ' before.
            myReaderSettings.save_showInSettings()
            myReaderSettings.ShowAllParametersInSettings = showAll
        End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub R8_ReaderFirmwareFilesInTheUpdatesFolderAreOffered()
        OnUi(Sub()
        Connect()
        myReaderSettings.requestAllReaderSettings(True)
        ' The name starts with the reader's model, awr300, and ends in .exe, so it matches the
        ' filter used in the assertion below.
        Dim f = IO.Path.Combine(myPath.Path_fwUpdates, "awr300_V9.98.exe")
        IO.File.WriteAllText(f, "stand-in")
        Try
            Dim r = 0, b = 0, w = 0
            ' countUpdateFiles fills the three counters, which start at 0; only r is expected to
            ' change.
            CUpdateFile.countUpdateFiles(r, b, w)
            ' Over TCP (not the reader's USB port) only reader .exe files are offered.
            Assert.Equal(IO.Directory.GetFiles(myPath.Path_fwUpdates, "awr300*.exe").Length, r)
            Assert.Equal(0, b + w)
        Finally
            ' Deleted in Finally, so the file cannot stay behind and change later counts.
            IO.File.Delete(f)
        End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub ParameterAnsweredWithErrorBecomesUnavailable()
        OnUi(Sub()
        Connect()
        ' Group 99, number 98 is not in the reader's Params, so the reader answers with an error.
        Dim p As New CParNum(99, 98, "NotInThisReader", 0, 10)
        Assert.False(p.requestParameterFromReader())
        Assert.False(p.Available)
        End Sub)
    End Sub

    <Fact>
    Public Sub QuickMenuSlotLineGivesIdAndCaption()
        OnUi(Sub()
        Dim q As New CParQMenu("QuickMenu3", 3)
        ' The slot line has the form [slot|id|caption], which here gives id 17 and caption Feed.
        q.setValueFromReaderString("[3|17|Feed]")
        Assert.Equal(17, q.MenuId)
        Assert.Equal("Feed", q.MenuCaption)
        ' An id that is not a number gives MenuId 0 instead of an exception.
        q.setValueFromReaderString("[3|x|Feed]")
        Assert.Equal(0, q.MenuId)
        q.setValueFromFileString("43,Memory Info")
        ' ToStringInFile writes key=value, and the part after "=" matches the text that was
        ' loaded.
        Assert.Equal("43,Memory Info", q.ToStringInFile().Split("="c)(1))
        End Sub)
    End Sub
End Class
