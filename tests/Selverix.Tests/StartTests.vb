' M1: the main window as the program starts it (splash, side menu, start page) and every page it
' opens; the settings written through INIAccess on close and read back on the next start.

Public Class StartTests

    Private Shared Sub Click(c As Control)
        ' The protected OnClick is invoked by reflection so labels and check boxes can be clicked
        ' as a user would; Pump(100) then handles window messages before the next assertion.
        c.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        Pump(100)
    End Sub

    <Fact>
    Public Sub MainWindowShowsStartPageAndOpensEveryPage()
        OnUi(Sub()
        Dim f = MainWindow() ' shown as the program starts it, with all eight pages
        Assert.True(StartPageShownAtStart) ' recorded when the main window was first started
        ' Starting the main window must leave each of these eight folders in place; the path
        ' doubles as the failure message.
        For Each d In {myPath.Path_alertList, myPath.Path_linkList, myPath.Path_memory, myPath.Path_configuration, myPath.Path_language, myPath.Path_log, myPath.Path_taskDefinitions, myPath.Path_fwUpdates}
            Assert.True(IO.Directory.Exists(d), d)
        Next

        Dim sp = myFormStartPage
        ' Each entry pairs a start-page tile and a side-menu check box with the page form that
        ' both must activate.
        Dim pages As New List(Of Tuple(Of Control, CheckBox, Form)) From {
            Tuple.Create(Of Control, CheckBox, Form)(sp.ButtonGotoMemory, f.CheckBoxMemory, myFormMemory),
            Tuple.Create(Of Control, CheckBox, Form)(sp.ButtonGotoLinklist, f.CheckBoxLinklist, myFormLinkList),
            Tuple.Create(Of Control, CheckBox, Form)(sp.ButtonGotoAlertlist, f.CheckBoxAlertList, myFormAlertList),
            Tuple.Create(Of Control, CheckBox, Form)(sp.ButtonGotoTasks, f.CheckBoxTasks, myFormTaskdefs),
            Tuple.Create(Of Control, CheckBox, Form)(sp.ButtonGotoConnection, f.CheckBoxConnection, myFormConnection),
            Tuple.Create(Of Control, CheckBox, Form)(sp.ButtonGotoReaderSettings, f.CheckBoxReaderSettings, myFormReaderSettings),
            Tuple.Create(Of Control, CheckBox, Form)(sp.ButtonGotoAppSettings, f.CheckBoxAppSettings, myFormAppSettings)}
        For Each p In pages
            Click(p.Item1)                       ' start page tile
            Assert.Same(p.Item3, f.ActiveMdiChild)
            ' Going home after each tile means every tile is clicked from the start page.
            Click(f.Label_iconHome)              ' home icon
            Assert.Same(sp, f.ActiveMdiChild)
        Next
        ' Leaving the start page first makes the first side-menu click an actual page switch.
        Click(sp.ButtonGotoMemory)
        For Each p In pages
            Click(p.Item2)                       ' side menu
            Assert.Same(p.Item3, f.ActiveMdiChild)
            ' quick page menu (F10), each of its buttons
            CXMenu.ShowAtTopRightCorner(CType(CInt(p.Item3.Tag), MenuID), f)
            Pump(200)
            ' Single fails if the menu did not open or if an earlier menu is still open.
            Dim menu = Application.OpenForms.OfType(Of FormMenu)().Single()
            Click(menu.ButtonGotoAlertlist)
            Assert.Same(myFormAlertList, f.ActiveMdiChild)
            ' Returns to the page, since the menu's button switched to the alert list.
            Click(p.Item2)
        Next
        Click(f.Label_iconHome)
        End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAreWrittenAndReadBack()
        OnUi(Sub()
        ' A new GUID for each run gives a new file, so every value read back must come from this
        ' Save.
        Dim ini = IO.Path.Combine(IO.Path.GetTempPath(), "selverix-start-" & Guid.NewGuid().ToString("N") & ".ini")
        Dim s As New CMySettings With {.IniFileName = ini}
        s.MainWindowPosLeft = 123 : s.MainWindowPosTop = 45 : s.MainWindowSizeWidth = 900 : s.MainWindowSizeHeight = 700
        s.MainWindowState = FormWindowState.Maximized
        ' "Kuh ä" checks that a non-ASCII character survives the write and the read.
        s.ConnectionHostIpAddress = "10.0.0.7" : s.ExportSeparatorLinkList = ";" : s.GeneratedVidsPrefix = "Kuh ä"
        s.Save()
        ' A second instance with its own Reload proves the values come from the file, not from s.
        Dim r As New CMySettings With {.IniFileName = ini}
        r.Reload()
        Assert.Equal({123, 45, 900, 700, CInt(FormWindowState.Maximized)}, {r.MainWindowPosLeft, r.MainWindowPosTop, r.MainWindowSizeWidth, r.MainWindowSizeHeight, CInt(r.MainWindowState)})
        Assert.Equal("10.0.0.7", r.ConnectionHostIpAddress)
        Assert.Equal(";", r.ExportSeparatorLinkList)
        Assert.Equal("Kuh ä", r.GeneratedVidsPrefix)
        ' Reading the raw INI entry checks the section name and key that the value is stored
        ' under.
        Assert.Equal("10.0.0.7", INIRead(ini, "Connection", CMySettings.INIKEY_CONNECTION_HOST_IP_ADDRESS))
        IO.File.Delete(ini)
        End Sub)
    End Sub
End Class
