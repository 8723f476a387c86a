''' <summary>
''' Exports data into a new Excel workbook through late-bound COM automation. The data comes from
''' fixed demo tables, list views or memory groups. Each exporter starts Excel, adds a workbook,
''' writes into its first worksheet, autofits the used columns and then makes Excel visible without
''' saving or closing anything. The memory-group path shares module state: g_xlSheet is the target
''' sheet, g_zeile is the current 1-based row, itemSequenceMemory supplies the ordered column keys,
''' and the two record counters drive the progress meter. So the sheet and the column layout must be
''' set before the writers run; the writers then hand each column key to a per-field routine.
''' </summary>
Module modExcel

#Region "References to MS Excel:  Project -> References -> Excel"
    ''' <summary>
    ''' Passed to cell.HorizontalAlignment in set_cell_text, so that cells written there are
    ''' left-aligned.
    ''' </summary>
    Private Const xlHAlignLeft As Integer = -4131
    ''' <summary>
    ''' Used as the index into cell.Errors in writeCellAsText, where that error indicator is
    ''' switched to ignored.
    ''' </summary>
    Private Const xlNumberAsText As Integer = 3
#End Region


    '
    'xlTest
    'Beispielfunktion für das Auslesen einer Excel-Tabelle und der Colorierung bestimmter Zellen 
    '
    Public Sub xlTest()
        ' These are declared without a type, so they are Object and every Excel call below is
        ' late-bound.
        Dim xlApp, xlBook, xlSheet
        '
        'Excel öffnen
        '
        Try
            ' CreateObject throws if Excel cannot be started through COM; the Catch turns that
            ' into Nothing, so the check below can stop with a message.
            xlApp = CreateObject("Excel.Application")
        Catch ex As Exception
            xlApp = Nothing
        End Try
        If xlApp Is Nothing Then : MsgBox("Excel nicht gefunden") : Exit Sub : End If
        '
        'Neues WorkBook hinzufügen
        '
        xlBook = xlApp.Workbooks.Add
        ' Worksheets on the application refers to the active workbook, which right after
        ' Workbooks.Add is the new one.
        xlSheet = xlApp.Worksheets(1)
        '
        'Ein paar Überschriften schreiben
        '
        Dim i, col, row, w As Integer
        '
        For col = 1 To 10
            ' Choose supplies names for columns 1 to 4 only.
            xlSheet.Cells(1, col).Value = Choose(col, "Date", "EID", "VID", "Weight")
        Next
        '
        'Eine Tabelle schreiben
        '
        Dim base As String
        ' Row 7, for example, gets "980 0000" & "123456" & "07" in column 2, and "12345607" in
        ' column 3.
        base = "980 0000"
        For row = 2 To 50
            'Terminal 1
            xlSheet.Cells(row, 1).Value = Now().Date
            ' The number format is set before the value is written, so it already applies when
            ' Excel parses the value.
            xlSheet.Cells(row, 2).NumberFormat = "#"
            xlSheet.Cells(row, 2).Value = base & "123456" & row.ToString("00")
            xlSheet.Cells(row, 3).Value = "123456" & row.ToString("00")
            ' Rnd returns a value from 0 up to but not including 1, so the weight lies between
            ' 20.00 and just under 70.00. With Rnd 0.5 it is "45.00", written as a string.
            xlSheet.Cells(row, 4).Value = (20.0F + Rnd() * 50.0F).ToString("0.00")
        Next
        '
        'Spaltenbreite anpassen
        '
        For col = 1 To 4
            xlSheet.Columns(col).EntireColumn.AutoFit()
        Next

        ' Only the sheet reference is dropped. Excel stays open with an unsaved workbook and is
        ' handed to the user by the line below.
        xlSheet = Nothing
        '
        'Excel sichtbar machen
        '
        xlApp.Visible = True
    End Sub
    ''' <summary>
    ''' Writes one row per list item. It reads SubItems(0) to SubItems(4), so each item needs at
    ''' least five subitems or the indexer throws.
    ''' </summary>
    Public Sub xlTestListView(ByVal lv() As ListViewItem)
        Dim xlApp, xlBook, xlSheet
        Dim i, col, row, w As Integer
        Dim item As ListViewItem
        '
        'Excel öffnen
        '
        Try
            xlApp = CreateObject("Excel.Application")
        Catch ex As Exception
            xlApp = Nothing
        End Try
        If xlApp Is Nothing Then : MsgBox("Excel nicht gefunden") : Exit Sub : End If
        '
        'Neues WorkBook hinzufügen
        '
        xlBook = xlApp.Workbooks.Add


        xlSheet = xlApp.Worksheets(1)
        '
        'Ein paar Überschriften schreiben
        '
        For col = 1 To 5
            xlSheet.Cells(1, col).Value = Choose(col, "Date", "Time", "EID", "VID", "Alert")
        Next
        '
        'Eine Tabelle schreiben
        '
        row = 2
        ' Rows start at 2 because row 1 holds the headings.
        For Each item In lv
            'Terminal 1 Datensatz
            xlSheet.Cells(row, 1).Value = item.SubItems(0).Text
            xlSheet.Cells(row, 2).Value = item.SubItems(1).Text
            ' The leading apostrophe makes Excel keep the EID as text, so a long digit string is
            ' not turned into a number; the apostrophe itself is not shown in the cell.
            xlSheet.Cells(row, 3).Value = "'" & item.SubItems(2).Text
            xlSheet.Cells(row, 4).Value = item.SubItems(3).Text
            xlSheet.Cells(row, 5).Value = item.SubItems(4).Text
            '
            'nächste Zeile
            '
            row = row + 1
        Next
        '
        'Spaltenbreite anpassen
        '
        For col = 1 To 5
            xlSheet.Columns(col).EntireColumn.AutoFit()
        Next

        xlSheet = Nothing
        '
        'Excel sichtbar machen
        '
        xlApp.Visible = True
    End Sub

    Public Sub xlTestMemoryGroup(ByVal memoryGroup As CMemoryGroup)

        Dim xlApp, xlBook, xlSheet
        Dim i, col, row, w As Integer
        '
        'Excel öffnen
        '
        Try
            xlApp = CreateObject("Excel.Application")
        Catch ex As Exception
            xlApp = Nothing
        End Try
        If xlApp Is Nothing Then : MsgBox("Excel nicht gefunden") : Exit Sub : End If
        '
        'Neues WorkBook hinzufügen
        '
        xlBook = xlApp.Workbooks.Add
        ' The sheet goes into g_xlSheet and a new column layout into itemSequenceMemory, because
        ' writeMemoryGroup and the field writers read only these module fields.
        g_xlSheet = xlApp.Worksheets(1)
        xlSheet = g_xlSheet
        itemSequenceMemory = New CItemSequenceMemoryExport
        '
        'Ein paar Überschriften schreiben
        '
        For col = 1 To 5
            xlSheet.Cells(1, col).Value = Choose(col, "Date", "Time", "EID", "VID", "Alert")
        Next
        ' Row 1 holds the headings. writeMemoryGroup then puts the group header in row 2 and the
        ' records from row 3 on.
        g_zeile = 2

        writeMemoryGroup(memoryGroup, True)
        For col = 1 To 5
            xlSheet.Columns(col).EntireColumn.AutoFit()
        Next
        xlSheet = Nothing
        '
        'Excel sichtbar machen
        '
        xlApp.Visible = True
    End Sub

    ''' <summary>
    ''' Row that the memory-group writers fill next. Each writer advances it after a full row.
    ''' </summary>
    Private g_zeile As Integer = 1
    Private g_xlSheet As Object = Nothing
    Private g_recordsToWrite As Integer
    Private g_recordsWritten As Integer
    ''' <summary>
    ''' Source of the column keys. Its array index col is written to sheet column col+1.
    ''' </summary>
    Private itemSequenceMemory As CItemSequenceMemoryExport


    Public Sub export_memoryGroupsList(ByVal memoryGroupsList As CMemoryGroupsList, Optional ByVal selected As ListView.SelectedIndexCollection = Nothing)
        itemSequenceMemory = New CItemSequenceMemoryExport
        Dim xlApp As Object
        xlApp = Nothing

        '
        'check number of records to export
        '
        g_recordsToWrite = 0
        ' Only selected groups count. The total is the progress meter's maximum.
        For Each item As CMemoryGroup In memoryGroupsList.MemoryGroups
            If item.Selected Then
                g_recordsToWrite += item.Count()
            End If
        Next
        ' When nothing is selected, or the selected groups are empty, the method returns before
        ' Excel is started.
        If g_recordsToWrite < 1 Then
            MsgBox("Nothing to export")
            Exit Sub
        End If
        g_recordsWritten = 0

        '
        'set up progress meter
        '
        With myProgress
            .Caption = _SID(SID.STATUS_exporting_to_excel)
            .Text = ""
            ' The progress meter starts before Excel is launched, so every exit path below has to
            ' close it.
            .Start(g_recordsToWrite)
        End With
        '
        'Excel öffnen
        '
        Try
            xlApp = CreateObject("Excel.Application")
        Catch ex As Exception
        End Try
        If xlApp Is Nothing Then : myProgress.Close() : CGuiHelper.MsgBoxError(_SID(SID.ERROR_excel_not_found), 0) : Exit Sub : End If
        '
        'Neues WorkBook hinzufügen
        '
        Try
            xlApp.Workbooks.Add()
            g_xlSheet = xlApp.Worksheets(1)
        Catch ex As Exception
            myProgress.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' After a failure to add the workbook, the Excel instance is still made visible, so it
            ' can be seen and closed rather than left hidden.
            xlApp.Visible = True
            Exit Sub
        End Try
        '
        'Daten schreiben
        '
        'writing the list
        writeMemoryGroups(memoryGroupsList)

        myProgress.Close()

        '
        'Excel sichtbar machen
        '
        xlApp.Visible = True
    End Sub

    ''' <summary>
    ''' Requires itemSequenceMemory and g_xlSheet to be set already, as export_memoryGroupsList
    ''' does. It writes an optional column-header row, then, for each selected non-empty group, a
    ''' group header row followed by its records.
    ''' </summary>
    Public Sub writeMemoryGroups(memoryGroupsList As CMemoryGroupsList)


        Dim columnKeys() As String = itemSequenceMemory.getActiveItemKeys()

        '
        ' xlSheet als Objekt kopieren, da durch Rekursion überschrieben wird
        '
        Dim xlSheet = g_xlSheet

        '
        ' Überschriften schreiben
        '
        Dim col As Integer
        ' The row is reset to 1 on every call, so a second call overwrites the sheet from the top.
        g_zeile = 1

        ' With ExportColumnHeaderMemory off, the first group header goes into row 1.
        If mySettings.ExportColumnHeaderMemory Then
            For col = 0 To UBound(columnKeys)
                writeField_columnHeader(columnKeys(col), g_xlSheet.Cells(g_zeile, col + 1))
            Next
            g_zeile = g_zeile + 1
        End If

        '
        'Alle memoryGroups ausgeben
        '

        For Each memoryGroup As CMemoryGroup In memoryGroupsList.MemoryGroups
            If memoryGroup.Selected Then
                If memoryGroup.Count > 0 Then

                    myProgress.Text = memoryGroup.Name
                    writeMemoryGroup(memoryGroup, True)
                End If
            End If
        Next

        'Spaltenbreite anpassen
        '
        For col = 1 To columnKeys.Length()
            xlSheet.Columns(col).EntireColumn.AutoFit()
        Next


        '
        'destroy object
        '
        xlSheet = Nothing
    End Sub

    ''' <summary>
    ''' An unknown key, and "SN", leave the header cell empty. Joined-data headers are written only
    ''' when that feature is enabled, although writeField_dataset fills those columns either way.
    ''' </summary>
    Private Sub writeField_columnHeader(columnKey As String, cell As Object)
        Select Case columnKey
            Case "SN"
            Case "DATE"
                cell.Value = myFormMemory.ColumnHeaderDate.Text
            Case "TIME"
                cell.Value = myFormMemory.ColumnHeaderTime.Text
            Case "EID"
                cell.Value = myFormMemory.ColumnHeaderEID.Text
            Case "VID"
                cell.Value = myFormMemory.ColumnHeaderVID.Text
            Case "AT"
                cell.Value = myFormMemory.ColumnHeaderAlert.Text
            Case "TT"
                cell.Value = myFormMemory.ColumnHeaderTagType.Text
        End Select

        If myAppSettings.hasFeatureJoinedData Then
            Select Case columnKey
                Case "JDW"
                    cell.value = myFormMemory.ColumnHeaderJdWeight.Text
                Case "JDB"
                    cell.value = myFormMemory.ColumnHeaderJdBarcode.Text
                Case "JDBT"
                    cell.value = myFormMemory.ColumnHeaderJdBarcodeType.Text
                Case "JDT"
                    cell.value = myFormMemory.ColumnHeaderJdTemperature.Text
            End Select
        End If

    End Sub
    ''' <summary>
    ''' The header row and each record take one row each. A group with 4 records that starts at row
    ''' 2 uses rows 2 to 6 and leaves g_zeile at 7.
    ''' </summary>
    Private Sub writeMemoryGroup(memoryGroup As CMemoryGroup, ByVal writeHeader As Boolean)

        If writeHeader Then
            writeMemoryGroupHeader(memoryGroup)
            g_zeile += 1
        End If

        For Each item As CMemoryRecord In memoryGroup.Items
            '
            ' Write the dataset
            '
            writeMemoryRecord(item)
            g_zeile += 1
            g_recordsWritten += 1
            myProgress.Update(g_recordsWritten)
        Next

    End Sub
    Private Sub writeMemoryGroupHeader(memoryGroup As CMemoryGroup)

        Dim columnKeys() As String = itemSequenceMemory.getActiveItemKeys()

        For col As Integer = 0 To UBound(columnKeys)
            writeField_memorygroup(memoryGroup, columnKeys(col), g_xlSheet.Cells(g_zeile, col + 1))
        Next
    End Sub

    ''' <summary>
    ''' In a group separator row, the separator caption sits in the EID column, the creation date
    ''' and time in DATE and TIME, and the group name in VID. Every other column stays blank.
    ''' </summary>
    Private Sub writeField_memorygroup(memoryGroup As CMemoryGroup, columnKey As String, cell As Object)
        Select Case columnKey
            Case "EID"
                cell.Value = _SID(SID.CAPTION_excel_cell_group_separator)
            Case "SN"
            Case "DATE"
                cell.Value = memoryGroup.CreationTimeStamp.ToShortDateString
            Case "TIME"
                cell.Value = memoryGroup.CreationTimeStamp.ToLongTimeString
            Case "VID"
                cell.Value = memoryGroup.Name
        End Select

    End Sub

    ''' <summary>
    ''' The key list is fetched again for every record, and the record is written into row g_zeile.
    ''' </summary>
    Private Sub writeMemoryRecord(dataset As CMemoryRecord)
        '
        ' Loop trough all dynamic columns and write the data
        '
        Dim columnKeys() As String = itemSequenceMemory.getActiveItemKeys()

        For col As Integer = 0 To UBound(columnKeys)
            writeField_dataset(dataset, columnKeys(col), g_xlSheet.Cells(g_zeile, col + 1))
        Next


    End Sub
    ''' <summary>
    ''' Setting the text format before the value keeps Excel from converting digit strings into
    ''' numbers, which would lose leading zeros or precision.
    ''' </summary>
    Private Sub writeCellAsText(cell As Object, strValue As String)
        '
        ' Write strValue as text into cell
        '
        cell.NumberFormat = "@"
        cell.Value = strValue
        ' Hides the error indicator Excel would otherwise show for numbers stored as text.
        cell.Errors(xlNumberAsText).Ignore = True
    End Sub

    Private Sub writeField_dataset(dataset As CMemoryRecord, columnKey As String, cell As Object)
        Select Case columnKey
            Case "AT"
                cell.Value = dataset.AlertString()
            Case "DATE"
                cell.Value = dataset.GetTimeStamp().ToShortDateString
            Case "EID"
                writeCellAsText(cell, dataset.strEid(dataset.TagType, mySettings.EidExportFormat))
            Case "SN"
                ' The stored index is shifted by one, so index 0 appears as 1.
                cell.value = CStr(dataset.Index + 1)
            Case "TT"
                cell.value = dataset.TagType
            Case "TIME"
                cell.value = dataset.GetTimeStamp().ToLongTimeString
            Case "VID"
                cell.value = dataset.vid
            Case "JDW"
                ' The "#" format shows the value without decimal places.
                cell.NumberFormat = "#"
                cell.value = dataset.jdWeight
            Case "JDB"
                writeCellAsText(cell, dataset.jdBarcode)
            Case "JDBT"
                cell.NumberFormat = "#"
                cell.value = dataset.jdBarcodeType
            Case "JDT"
                cell.NumberFormat = "#"
                cell.value = dataset.jdTemperature
        End Select

    End Sub

    ''' <summary>
    ''' Writes the list view's columns and items into a new sheet, optionally with a serial number
    ''' before or after each row. It runs a progress meter just like the memory-group export.
    ''' </summary>
    Public Sub export_listView(ByVal lv As ListView, ByVal writeHeader As Boolean, ByVal copySnPos As modListView.COPY_POS)
        ' no data to export 
        '
        If lv.Columns.Count < 1 Then : MsgBox("Nothing to export") : Exit Sub : End If
        '
        ' set globals
        '
        Dim xlApp As Object
        xlApp = Nothing
        '
        'check number of records to export
        '
        g_recordsToWrite = lv.Items.Count + 1
        g_recordsWritten = 0

        '
        'set up progress meter
        '
        With myProgress
            .Caption = _SID(SID.STATUS_exporting_to_excel)
            .Text = ""
            .Start(g_recordsToWrite)
        End With
        '
        'Excel öffnen
        '
        Try
            xlApp = CreateObject("Excel.Application")
        Catch ex As Exception
        End Try
        If xlApp Is Nothing Then : myProgress.Close() : CGuiHelper.MsgBoxError(_SID(SID.ERROR_excel_not_found), 0) : Exit Sub : End If
        '
        'Neues WorkBook hinzufügen
        '
        Try
            xlApp.Workbooks.Add()
            g_xlSheet = xlApp.Worksheets(1)
        Catch ex As Exception
            myProgress.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            xlApp.Visible = True
            Exit Sub
        End Try
        '
        'Daten schreiben
        ' 2013-03-28 try..catch to let the user see if something goes wrong
        '
        'writing the list
        '
        Try
            ' If writing fails, the error is shown, and the code still closes the meter and shows
            ' Excel with the rows written so far.
            writeListView(lv, writeHeader, copySnPos)
        Catch ex As Exception
            CGuiHelper.MsgBoxError(ex.Message, 0)
        End Try

        myProgress.Close()
        '
        'Excel sichtbar machen
        '
        xlApp.Visible = True
    End Sub
    ''' <summary>
    ''' Row r is 1-based, and pos_offset is the 1-based column within the current row.
    ''' </summary>
    Private Sub writeListView(lv As ListView, writeHeader As Boolean, Optional ByVal copySnPos As COPY_POS = modListView.COPY_POS.NONE)
        Dim r As Integer
        Dim i As Integer
        Dim c As Integer
        Dim pos_offset As Integer
        Dim sn As Integer
        Dim item As ListViewItem
        Dim subitem As ListViewItem.ListViewSubItem
        Dim hdr As ColumnHeader

        r = 1
        If writeHeader Then
            '
            'Schreiben der Kopfdaten
            '
            pos_offset = 1
            ' With PREFIX, headers shift one column right, leaving column A for the serial number.
            ' For example, three headers land in B, C and D.
            If copySnPos = COPY_POS.PREFIX Then
                pos_offset += 1
            End If
            For Each hdr In lv.Columns
                g_xlSheet.Cells(r, pos_offset).Value = hdr.Text
                pos_offset += 1
            Next
            r = r + 1
        End If
        '
        'Schreiben der Datensätze
        '
        sn = 1
        For i = 0 To (lv.Items.Count - 1)
            pos_offset = 1
            '
            'Schreiben der laufenden Nummer
            '
            If copySnPos = COPY_POS.PREFIX Then
                ' The Integer sn is converted implicitly to the String parameter.
                set_cell_text(g_xlSheet.Cells(r, pos_offset), sn)
                pos_offset += 1
            End If
            '
            'Schreiben des Datensatzes
            '
            item = lv.Items.Item(i)
            set_cell_text(g_xlSheet.Cells(r, pos_offset), item.Text)
            '
            'Schreiben der zugehörigen Sub-Items
            '
            For Each subitem In item.SubItems
                ' The first subitem of a WinForms ListViewItem is the item itself. So it goes into
                ' the same cell as item.Text, and the later subitems follow to the right.
                set_cell_text(g_xlSheet.Cells(r, pos_offset), subitem.Text)
                pos_offset += 1
            Next subitem
            '
            If copySnPos = COPY_POS.SUFFIX Then
                ' The serial number lands one column past the last subitem. For example, with
                ' three subitems and no prefix, it goes into column D.
                set_cell_text(g_xlSheet.Cells(r, pos_offset), sn)
            End If
            '
            'SN weiterzählen
            '
            sn += 1
            '
            'Nächste Zeile
            ' 
            r = r + 1
            g_recordsWritten += 1

            myProgress.Update(g_recordsWritten)
        Next
        For c = 1 To lv.Columns.Count
            g_xlSheet.Columns(c).EntireColumn.AutoFit()
        Next
    End Sub

    ''' <summary>
    ''' Every cell is forced to text format and left-aligned before the value is written. Any
    ''' exception on the cell is swallowed, so the export continues with the next cell.
    ''' </summary>
    Private Sub set_cell_text(cell As Object, text As String)
        Try
            cell.NumberFormat = "@"
            cell.HorizontalAlignment = xlHAlignLeft
            cell.value = text
        Catch ex As Exception
        End Try
    End Sub

End Module
