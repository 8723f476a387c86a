' Recorded data, link list and alert list through the program's own classes: reader jobs against the stand-in, file rules.
Public Class DataPagesTests

    <Fact>
    Public Sub ReaderJobsOfTheDataPages()
        OnUi(Sub()
        Dim reader As New ReaderStandIn.Reader("AWR300")
        reader.Start(0)
        Dim shown = myAppSettings.EidDisplayFormat
        Try
            Connect(reader) ' the main window's connection page joins myConnection.DataReceived to myRxMachine
            ' D1: the group list, one CMemoryGroup per line, with the count XGGROUP must return.
            Assert.True(sendCommand("XGGROUPS") > 2)

            Dim groups As New CMemoryGroupsList
            For Each line As String() In myRxMachine.SubItemsList
                groups.Add(New CMemoryGroup(line))
            Next
            Assert.Equal(reader.State.Groups.Count, groups.Count)
            ' D2: one group with the tag download format set to ALL_ITEMS and restored afterwards.
            Dim mg = groups.MemoryGroups(0)
            Dim oldFormat As CConstants.TagDownloadFormat
            Assert.True(CReaderCommands.set_download_format(CConstants.TagDownloadFormat.ALL_ITEMS, oldFormat))
            Assert.True(sendCommand("XGGROUP", mg.GroupId) > 2)
            mg.addFields(myRxMachine.SubItemsList)
            mg.addData(myRxMachine.SubItemsList)

            Assert.Equal(mg.CountExpected, mg.Count)
            ' Eid is shown in the display format chosen in the options; the ISO 24631 form has all 22 digits.
            myAppSettings.EidDisplayFormat = CAppSettings.enumEidFormats.ISO24631
            Assert.Equal(22, mg.GetRecord(0).Eid.Length)
            CReaderCommands.set_download_format(oldFormat)
            Assert.Equal(CInt(oldFormat), CReaderCommands.get_eid_download_format())

            ' L1 and L2: download the link list, upload it again one [E<eid>|vid|alert] line per tag.
            Assert.True(CLinkList.sendGetLinklist() > 2)

            myLinkList = New CLinkList(myRxMachine.SubItemsList)
            Assert.Equal(reader.State.LinkList.Count, myLinkList.Items.Count)
            Dim before = reader.State.Received.Count
            Assert.True(CLinkList.sendEraseLinkList() >= 0)

            For i = 0 To myLinkList.Items.Count - 1
                Assert.Equal(enumCommandResult.result_OK, myLinkList.sendTag(i))
            Next
            Assert.Equal(myLinkList.Items.Count, reader.State.LinkList.Count)
            Assert.StartsWith("[E", reader.State.Received(before + 1))

            ' A1 and A2: download the alert list and upload it (XEALERT, then XSALERT per alert).
            Assert.True(CAlertList.sendGetAlertlist() > 2)

            myAlertList = New CAlertList(myRxMachine.SubItemsList)
            Assert.Equal(3, myAlertList.Items.Count)
            myAlertList.Items(2).AlertMessage = "Sold"
            Assert.True(CAlertList.sendEraseAlertList() >= 0)
            For i = 0 To myAlertList.Items.Count - 1
                Assert.True(myAlertList.sendAlert(i) >= 0)
            Next
            Assert.Equal("Sold", reader.State.Alerts(3))
        Finally
            myAppSettings.EidDisplayFormat = shown
            Disconnect()
            reader.Stop()
        End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub ListsSurviveTheirFilesAndRefuseOtherTypes()
        OnUi(Sub()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "data-tests-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim links As New CLinkList
        links.Add(New CTag("1000000982000123456789", "Cow1", 1))
        links.saveToFile(IO.Path.Combine(dir, "a.alLink"))
        Dim loaded As New CLinkList
        loaded.loadFromFile(IO.Path.Combine(dir, "a.alLink"))
        Assert.Equal("Cow1", loaded.Items.Single.Vid)
        Dim alerts As New CAlertList
        alerts.Add(New CAlert(4, "Check"))
        alerts.saveToFile(IO.Path.Combine(dir, "a.alAlert"))
        Dim loadedAlerts As New CAlertList
        loadedAlerts.loadFromFile(IO.Path.Combine(dir, "a.alAlert"))
        Assert.Equal("Check", loadedAlerts.FindAlertFromId(4).AlertMessage)
        ' The type that loadFromFile checks is the one saveToFile wrote into the header.
        Dim header As New CFile(IO.Path.Combine(dir, "a.alAlert"))
        header.ReadFileHeader()
        Assert.Equal(CAlertList.makeFileTypeString_alertList(), header.FileType)
        ' Recorded data: only the selected groups are written, here the second one.
        Dim kept = myMemoryGroupsList
        myMemoryGroupsList = New CMemoryGroupsList
        Dim evening As New CMemoryGroup(New String() {"1", "2", "Evening", "1"}) With {.Selected = True}
        evening.addFields(New ArrayList From {New String() {"0", "14122026", "191512", "130", "3", "FDXB", "1000000982000123456701", "Cow1", "", "512"}})
        myMemoryGroupsList.Add(New CMemoryGroup(New String() {"0", "1", "Morning", "0"}))
        myMemoryGroupsList.Add(evening)
        myMemoryGroupsList.saveToFile(IO.Path.Combine(dir, "a.alRecords"))
        myMemoryGroupsList.loadFromFile(IO.Path.Combine(dir, "a.alRecords"))
        Assert.Equal("Cow1", myMemoryGroupsList.MemoryGroups.Single.GetRecord(0).Vid)
        ' The action codes are written back as they were read; the extra fields are not written.
        Assert.Equal(130, myMemoryGroupsList.MemoryGroups.Single.GetRecord(0).iActionCode)
        Assert.Contains(",130,3,FDXB,", myMemoryGroupsList.MemoryGroups.Single.GetRecord(0).ToStringInFile())
        myMemoryGroupsList = kept
        IO.Directory.Delete(dir, True)
        End Sub)
    End Sub
End Class
