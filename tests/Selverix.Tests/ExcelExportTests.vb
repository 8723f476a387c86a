' The two Excel exports, D5 (recorded-data groups) and T7 (a task-data list), through modExcel with the Excel stand-in of stubs/Excel.vb, read back from the text file it writes.
Public Class ExcelExportTests

    ''' <summary>Runs the export and returns the lines of the file the stand-in wrote, without its first line.</summary>
    Private Shared Function exportedLines(export As Action) As String()
        ' The progress window that the exports show is centred on the main window, as in the program.
        MainWindow()
        Dim folder = CPath.getSelverixDataPath()
        Dim before = If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder, "Excel *.txt"), New String() {})
        export()
        Dim written = IO.Directory.GetFiles(folder, "Excel *.txt").Except(before).Single()
        Dim lines = IO.File.ReadAllLines(written)
        IO.File.Delete(written)
        Return lines.Skip(1).ToArray()
    End Function

    <Fact>
    Public Sub D5_SelectedGroupsFollowTheMemoryExportSequence()
        OnUi(Sub()
        mySettings.ExportItemSequenceMemory = "VID,sn,EID,AT,DATE"
        mySettings.ExportColumnHeaderMemory = True
        Dim day = New Date(2024, 2, 1).ToShortDateString()
        Dim list As New CMemoryGroupsList
        Dim barnA As New CMemoryGroup With {.Name = "Barn A", .Selected = True, .CreationTimeStamp = New Date(2024, 2, 1, 9, 0, 0)}
        barnA.addItem(New CMemoryRecord(0, "9820001", "Cow 1", "01022024", "103000", "Vaccinate", "1"))
        barnA.addItem(New CMemoryRecord(1, "9820002", "Cow 2", "01022024", "103100", "", "1"))
        Dim barnB As New CMemoryGroup With {.Name = "Barn B", .Selected = False}
        barnB.addItem(New CMemoryRecord(2, "9820003", "Cow 3", "01022024", "103200", "", "1"))
        list.Add(barnA)
        list.Add(barnB)

        Dim lines = exportedLines(Sub() modExcel.export_memoryGroupsList(list))

        With myFormMemory
            Assert.Equal({String.Join(vbTab, .ColumnHeaderVID.Text, .ColumnHeaderEID.Text, .ColumnHeaderAlert.Text, .ColumnHeaderDate.Text),
                          String.Join(vbTab, "Barn A", _SID(SID.CAPTION_excel_cell_group_separator), "", day),
                          String.Join(vbTab, "Cow 1", "9820001", "Vaccinate", day),
                          String.Join(vbTab, "Cow 2", "9820002", "", day)}, lines)
        End With
        End Sub)
    End Sub

    <Fact>
    Public Sub T7_TaskListFollowsTheTaskDataExportSequence()
        OnUi(Sub()
        mySettings.ExportItemSequenceTaskData = "TDR,SN"
        mySettings.ExportColumnHeaderTaskData = True
        Dim lv As New Windows.Forms.ListView
        lv.Columns.Add("EID")
        lv.Columns.Add("Weight")
        lv.Items.Add(New Windows.Forms.ListViewItem({"9820001", "31.5"}))
        lv.Items.Add(New Windows.Forms.ListViewItem({"9820002", "40"}))

        ' As FormTaskDefs.exportSelectedTaskToExcel: SN last in the sequence puts the running number after each row.
        Dim lines = exportedLines(Sub() modExcel.export_listView(lv, mySettings.ExportColumnHeaderTaskData, New CItemSequenceTaskDataExport().getSnCopyPos()))

        Assert.Equal({"EID" & vbTab & "Weight", "9820001" & vbTab & "31.5" & vbTab & "1", "9820002" & vbTab & "40" & vbTab & "2"}, lines)
        End Sub)
    End Sub
End Class
