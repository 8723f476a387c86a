' Rules under the recorded data, link list and alert list pages, with no window and no reader.
Public Class DataRulesTests

    <Fact>
    Public Sub RecordsAndGroupsFromReplySubItems()
        ' A group line of XGGROUPS: line index, id, name, record count.
        Dim g As New CMemoryGroup(New String() {"0", "7", "Group 7", "3"})
        Assert.Equal(7, g.GroupId)
        Assert.Equal("Group 7", g.Name)
        Assert.Equal(3, g.CountExpected)
        ' Records: index, date, time, action, action plus, tag type, EID, VID, alert, extras.
        Dim lines As New ArrayList From {
            New String() {"1", "14122026", "091512", "0", "0", "FDXB", "1000000982000123456701", "Cow 1", "Vaccinate"},
            New String() {"2", "29022024", "091552", "130", "0", "FDXB", "1000000982000123456702", "", "", "512.5"},
            New String() {"3", "14122026", "091632", "0", "0"}}
        g.addFields(lines)
        Assert.Equal(2, g.Count()) ' the short line is dropped
        Dim r1 = g.Items(0), r2 = g.Items(1)
        Assert.Equal(New DateTime(2026, 12, 14, 9, 15, 12), r1.GetTimeStamp())
        Assert.Equal("Cow 1", r1.Vid)
        Assert.Equal("Vaccinate", r1.AlertString)
        Assert.Equal("982 000123456701", r1.strEid("FDXB", CAppSettings.enumEidFormats.NLIS))
        Assert.Equal("A0000000982000123456701", r1.strEid("FDXB", CAppSettings.enumEidFormats.ISO_long))
        Assert.Equal(New DateTime(2024, 2, 29, 9, 15, 52), r2.GetTimeStamp())
        Assert.Equal("512.5", r2.jdWeight)
        Assert.False(r2.IsGroupSeparator)
        ' An empty EID marks a group separator (the XGMEM header line of a group).
        Dim sep = CMemoryRecord.NewRecordFromFields(New String() {"0", "15122026", "073020", "0", "0", "", "", "Group 2"})
        Assert.True(sep.IsGroupSeparator)
    End Sub

    <Fact>
    Public Sub OnlyTwentyTwoDigitEidsBecomeTagNumbers()
        Dim iso = "1000000982000123456701"
        Assert.NotNull(New CTag(iso).Tagnumber)
        Assert.Null(New CTag(iso.Substring(1)).Tagnumber)
        Assert.Equal("1000000982000123456701", CTag.NewFromString(iso).getEid(CAppSettings.enumEidFormats.ISO24631))
        ' Other written forms of the same number come to the same 22 digits.
        For Each s In {"982000123456701", "982 000123456701", "0982000123456701", "A1000000982000123456701"}
            Assert.Equal(iso, CTag.NewFromString(s).getEid(CAppSettings.enumEidFormats.ISO24631))
        Next
        Assert.Null(CTag.NewFromString("98200012345670x"))
        Assert.Null(CTag.NewFromString("1234567890123")) ' 13 digits: no form fits
        ' A number typed into the tag editor (country code and NIC set on a null tag) is the same
        ' 64-bit number as the parsed one, so the list finds it when the import brings it again.
        Dim edited As New CTag("0000000000000000000000")
        edited.Tagnumber.AnimalFlag = True
        edited.Tagnumber.CountryCode = 982
        edited.Tagnumber.Nic = 123456701
        Dim list As New CLinkList()
        list.Add(edited)
        Assert.Same(edited, list.findTagnumber(CTag.NewFromString("982 000123456701")))
        Assert.Equal("8000F580075BCCBD", edited.Tagnumber.strHEX())
        ' A record with a shorter EID keeps the raw text.
        Dim rec As New CMemoryRecord(1, "12345", "", "14122026", "091512", "", "FDXB")
        Assert.Equal("12345", rec.strEid("FDXB", CAppSettings.enumEidFormats.ISO24631))
    End Sub

    <Fact>
    Public Sub CsvRowsAndTheirImportErrors()
        Dim table = modImportLinkList.csvToList("EID;VID;AN" & vbCrLf & "982000123456701;""Cow;1"";5" & vbCrLf & "x;Cow 2;1" & vbCrLf, ";")
        Assert.Equal(3, table.Count)
        Assert.Equal({"982000123456701", "Cow;1", "5"}, table(1))
        Assert.Equal(1, modImportLinkList.csvToList("a,b" & vbCrLf & "c,d", ",", 1).Count)
        ' Columns: EID 0, VID 1, AN 2; no CC, no NID.
        Dim ok As New CImportTag(table(1), 0, 1, 2, -1, -1)
        Assert.Equal(CImportTag.ERR_OK, ok.getError())
        Assert.Equal("982 000123456701", ok.getTextEID()) ' the list's own form, read back by CTag.NewFromString
        Assert.Equal(5, ok.getValueAN())
        Assert.Equal(CImportTag.ERR_FORMAT, New CImportTag(table(2), 0, 1, 2, -1, -1).getError())
        Assert.Equal(CImportTag.ERR_FORMAT, New CImportTag(table(0), 0, 1, 2, -1, -1).getError()) ' header row
        Assert.Equal(CImportTag.ERR_MISSING_VALUE, New CImportTag({"", "v", "1"}, 0, 1, 2, -1, -1).getError())
        Assert.Equal(CImportTag.ERR_INVALID_VALUE, New CImportTag({"982000123456701", "v", "251"}, 0, 1, 2, -1, -1).getError())
        Assert.Equal(CImportTag.ERR_FORMAT, New CImportTag({"982000123456701", "v", "abc"}, 0, 1, 2, -1, -1).getError())
        ' National ID with its country code column instead of an EID column.
        Dim nid As New CImportTag({"276", "987654321"}, -1, -1, -1, 0, 1)
        Assert.Equal("276 000987654321", nid.getTextEID())
    End Sub

    <Fact>
    Public Sub ExportLinesFollowSequenceAndSeparator()
        ' Lower-case keys are hidden; the order of the sequence is the order of the columns.
        Assert.Equal("Cow 1;E1;2", modExport.buildExportLine_linkList("VID,sn,EID,AN", "1", "E1", "Cow 1", "2", ";"))
        Assert.Equal("1,""a,b"",2", modExport.buildExportLine_linkList("SN,VID,eid,AN", "1", "E1", "a,b", "2", ","))
        Assert.Equal("3" & vbTab & "Vaccinate", modExport.buildExportLine_alertList("AN,AT,sn", "9", "3", "Vaccinate", vbTab))
        Assert.Equal("09:15:12|14.12.2026|E|FDXB", modExport.buildExportLine_memory("TIME,DATE,EID,vid,at,TT", "1", "14.12.2026", "09:15:12", "E", "V", "A", "FDXB", "|"))
        Dim seq As New CItemSequenceMemoryExport("TT,sn,EID,BOGUS,DATE")
        Assert.Equal({"TT", "EID", "DATE"}, seq.getActiveItemKeys())
        Assert.Equal({"TT", "sn", "EID", "DATE"}, seq.getAllItemKeys())
        Assert.Equal(-1, seq.getSeqNoPos())
    End Sub

    <Fact>
    Public Sub ListFilesAreKnownByTheirFileTypeLine()
        Dim isLink = GetType(CLinkList).GetMethod("isOk_FileTypeString_linkList", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim isAlert = GetType(CAlertList).GetMethod("isOk_FileTypeString_alertList", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim ll As New CLinkList(), al As New CAlertList()
        Dim linkType = CStr(GetType(CLinkList).GetMethod("makeFileTypeString_linkList", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, Type.EmptyTypes, Nothing).Invoke(ll, Nothing))
        Dim alertType = CAlertList.makeFileTypeString_alertList()
        Assert.True(CBool(isLink.Invoke(ll, {linkType})))
        Assert.True(CBool(isLink.Invoke(ll, {linkType.ToUpper()})))
        Assert.False(CBool(isLink.Invoke(ll, {alertType})))
        Assert.True(CBool(isAlert.Invoke(al, {alertType})))
        Assert.False(CBool(isAlert.Invoke(al, {linkType})))
        Assert.False(CBool(isAlert.Invoke(al, {""})))
    End Sub

End Class
