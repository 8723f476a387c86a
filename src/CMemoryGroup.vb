' Holds one group of memory records from the reader, with its name, id, expected record count, an
' optional creation time and a selection flag. Records reach the group in two separate stores.
' addFields, addItem and loadFromIniFile put CMemoryRecord objects into a list, and addData puts
' text rows into a DataTable. ItemsToListView shows only the list and DataToListView shows only
' the table. The list alone feeds the INI-style save text (records_to_save_string) and the export
' text (records_to_export_string, exportToFile). loadFromIniFile clears the list before reading,
' while the add methods append.
#Region "Imports"

Imports System.IO

#End Region ' Imports

Public Class CMemoryGroup

#Region "Variables"
    Private m_groupId As Integer
    Private m_groupName As String
    Private m_numDatasetsExpected As Integer
    Private m_creationTimeStamp As Date
    ''' <summary>
    ''' Becomes True only through the CreationTimeStamp setter, never back to False. ToString uses
    ''' it to decide whether to append the time, because an unset Date would otherwise print as its
    ''' default value.
    ''' </summary>
    Private m_creationTimeStampAvailabe As Boolean = False
    Private m_selected As Boolean = False
    Private m_memoryList As List(Of CMemoryRecord) = New List(Of CMemoryRecord)()
    ''' <summary>
    ''' Built when the instance is created. Only addData fills it and only DataToListView reads it,
    ''' so it is independent of m_memoryList.
    ''' </summary>
    Private m_memoryTable As DataTable = createTable()
#End Region ' Variables

#Region "Private Functions"

    ''' <summary>
    ''' Columns added by name alone get the String data type, so the integer values addData assigns
    ''' are stored as their text.
    ''' </summary>
    Private Function createTable() As DataTable
        Dim t As New DataTable

        t.Columns.Add("index")
        t.Columns.Add("date")
        t.Columns.Add("time")
        t.Columns.Add("eid")
        t.Columns.Add("vid")
        t.Columns.Add("alert")
        t.Columns.Add("actioncode")
        t.Columns.Add("actioncodeplus")
        t.Columns.Add("tagtype")

        Return t
    End Function
#End Region ' Private Functions

#Region "Properties"
    Public Property Name As String
        Get
            Return m_groupName
        End Get
        Set(value As String)
            m_groupName = value
        End Set
    End Property

    Public Property GroupId As Integer
        Get
            Return m_groupId
        End Get
        Set(value As Integer)
            m_groupId = value
        End Set
    End Property

    Public Property CountExpected As Integer
        Get
            Return m_numDatasetsExpected
        End Get
        Set(value As Integer)
            m_numDatasetsExpected = value
        End Set
    End Property

    ''' <summary>
    ''' Counts the records actually held. This can differ from CountExpected, which comes from a
    ''' header or is set by the caller.
    ''' </summary>
    Public Function Count() As Integer
        Return m_memoryList.Count
    End Function

    Public Property CreationTimeStamp As Date
        Get
            Return m_creationTimeStamp
        End Get
        Set(value As Date)
            m_creationTimeStamp = value
            ' Setting any time, even a default Date, marks the timestamp as available for
            ' ToString.
            m_creationTimeStampAvailabe = True
        End Set
    End Property

    Public Property Selected As Boolean
        Get
            Return m_selected
        End Get
        Set(value As Boolean)
            m_selected = value
        End Set
    End Property
#End Region ' Properties

#Region "Constructor"
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Element 0 of rxItem is skipped. Elements 1 to 3 give id, name and expected count, and
    ''' missing trailing elements leave the defaults. For example {"x","5","Cows","12"} gives id 5,
    ''' name "Cows" and 12 expected. Id and count are converted implicitly from text, so non-numeric
    ''' text there throws.
    ''' </summary>
    Public Sub New(rxItem As String())
        Me.New()
        If rxItem.Length > 1 Then
            m_groupId = rxItem(1)
        End If
        If rxItem.Length > 2 Then
            m_groupName = rxItem(2)
        End If
        If rxItem.Length > 3 Then
            m_numDatasetsExpected = rxItem(3)
        End If
    End Sub

    Public Sub New(memoryRecord As CMemoryRecord)
        Me.New()
        m_groupName = memoryRecord.Vid
        ' Goes through the property rather than the field so that the timestamp flag is set too.
        Me.CreationTimeStamp = memoryRecord.GetTimeStamp
    End Sub
#End Region ' Constructor

#Region "Public Functions"

    ''' <summary>
    ''' Returns Nothing for an index at or past Count. A negative index is not checked, so the list
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Function GetRecord(index As Integer) As CMemoryRecord
        If index < Count() Then
            Return m_memoryList(index)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same bounds behaviour as GetRecord.
    ''' </summary>
    Public Function Items(index As Integer) As CMemoryRecord
        If index < Count() Then
            Return m_memoryList(index)
        Else
            Return Nothing
        End If
    End Function

    'Return as plain array
    Public Function Items() As CMemoryRecord()
        ' ToArray gives a new array, so resizing it does not affect the group, but the record
        ' objects in it are the same ones the group holds.
        Return m_memoryList.ToArray()
    End Function

    ''' <summary>
    ''' Example: name "Cows" with 12 expected and no timestamp gives "Cows (12)". Once a timestamp
    ''' is set, it is appended in square brackets.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim s As String
        If m_creationTimeStampAvailabe Then
            s = String.Format("{0} ({1}) [{2}]", Name(), CountExpected(), CreationTimeStamp())
        Else
            s = String.Format("{0} ({1})", Name(), CountExpected())
        End If
        Return s
    End Function

    ''' <summary>
    ''' Each element must be a String array. Lines for which NewRecordFromFields returns Nothing are
    ''' dropped, so Count can end up below the number of lines passed.
    ''' </summary>
    Public Sub addFields(listOfFields As ArrayList)
        Dim newField As CMemoryRecord

        For Each fields As String() In listOfFields
            newField = CMemoryRecord.NewRecordFromFields(fields)
            If Not newField Is Nothing Then
                m_memoryList.Add(newField)
            End If
        Next
    End Sub

    Public Sub addItem(newRecord As CMemoryRecord)
        m_memoryList.Add(newRecord)
    End Sub
#End Region ' Public Functions

#Region "Functions used for data display"

    Private Function dateToString(dt As Date) As String
        Return dt.ToShortDateString
    End Function

    Private Function timeToString(dt As Date) As String
        Return dt.ToLongTimeString
    End Function

    ''' <summary>
    ''' All rows are built first and then swapped in between BeginUpdate and EndUpdate, so the
    ''' control redraws once. The first column is the record index shifted by displayStartIndex, for
    ''' example index 0 with start 1 shows 1.
    ''' </summary>
    Public Sub ItemsToListView(lv As ListView, displayStartIndex As Integer)

        Dim lvItem As ListViewItem

        Dim lvItems As New List(Of ListViewItem)

        For Each dataLine As CMemoryRecord In m_memoryList
            lvItem = New ListViewItem(dataLine.Index + displayStartIndex)
            With lvItem
                .SubItems.Add(dateToString(dataLine.GetTimeStamp()))
                .SubItems.Add(timeToString(dataLine.GetTimeStamp()))
                .SubItems.Add(dataLine.strEid(dataLine.TagType()))
                .SubItems.Add(dataLine.Vid)
                .SubItems.Add(dataLine.AlertString)
                .SubItems.Add(dataLine.TagType)
                ' The four named sub-items are always added, even if empty, so every row has the
                ' same column count. They are looked up by name below.
                .SubItems.Add(New ListViewItem.ListViewSubItem With {.Name = "JDW"})
                .SubItems.Add(New ListViewItem.ListViewSubItem With {.Name = "JDB"})
                .SubItems.Add(New ListViewItem.ListViewSubItem With {.Name = "JDBT"})
                .SubItems.Add(New ListViewItem.ListViewSubItem With {.Name = "JDT"})
                ' The action code chooses which extra columns get a value and which keys are
                ' appended to the display and export sequences. 130 fills weight; 134 fills weight
                ' and temperature; 129 fills barcode and type; 133 fills barcode, type and
                ' temperature; 132 fills temperature. Any other code leaves all four empty.
                Select Case dataLine.iActionCode
                    Case 130
                        .SubItems("JDW").Text = dataLine.jdWeight
                        CItemSequenceMemoryDisplay.appendKey_jdWeight()
                        CItemSequenceMemoryExport.appendKey_jdWeight()

                    Case 134
                        .SubItems("JDW").Text = dataLine.jdWeight
                        .SubItems("JDT").Text = dataLine.jdTemperature
                        CItemSequenceMemoryDisplay.appendKey_jdWeight()
                        CItemSequenceMemoryDisplay.appendKey_jdTemperature()

                        CItemSequenceMemoryExport.appendKey_jdWeight()
                        CItemSequenceMemoryExport.appendKey_jdTemperature()

                    Case 129
                        .SubItems("JDB").Text = dataLine.jdBarcode
                        .SubItems("JDBT").Text = dataLine.jdBarcodeType
                        CItemSequenceMemoryDisplay.appendKeys_jdBarcodeAndType()
                        CItemSequenceMemoryExport.appendKeys_jdBarcodeAndType()

                    Case 133
                        .SubItems("JDB").Text = dataLine.jdBarcode
                        .SubItems("JDBT").Text = dataLine.jdBarcodeType
                        .SubItems("JDT").Text = dataLine.jdTemperature
                        CItemSequenceMemoryDisplay.appendKeys_jdBarcodeAndType()
                        CItemSequenceMemoryDisplay.appendKey_jdTemperature()

                        CItemSequenceMemoryExport.appendKeys_jdBarcodeAndType()
                        CItemSequenceMemoryExport.appendKey_jdTemperature()

                    Case 132
                        .SubItems("JDT").Text = dataLine.jdTemperature
                        CItemSequenceMemoryDisplay.appendKey_jdTemperature()
                        CItemSequenceMemoryExport.appendKey_jdTemperature()

                End Select

            End With

            ' The record itself is kept in Tag so that code handling a selected row can get back
            ' to it.
            lvItem.Tag = dataLine
            lvItems.Add(lvItem)
        Next

        With lv
            .BeginUpdate()
            ' Existing rows are replaced, not appended to.
            .Items.Clear()
            .Items.AddRange(lvItems.ToArray())
            .EndUpdate()
        End With

    End Sub

    ''' <summary>
    ''' Expected field order is index, date, time, action code, action code plus, tag type, eid,
    ''' then optional vid and alert. Lines with fewer than 7 fields are skipped. Val turns
    ''' non-numeric text into 0 and reads a numeric prefix, so "12abc" becomes 12.
    ''' </summary>
    Public Sub addData(listOfFields As ArrayList)
        Dim row As DataRow

        For Each fields As String() In listOfFields
            If fields.Length >= 7 Then
                Dim time_tmp As String = ""
                Dim date_tmp As String = ""
                Dim eid_tmp As String = ""
                Dim vid_tmp As String = ""
                Dim alert_tmp As String = ""
                Dim i_tmp As Integer = 0
                Dim actionCode_tmp As Integer = 0
                Dim actionCodePlus_tmp As Integer = 0
                Dim tagType_tmp As String = ""

                i_tmp = Val(fields(0))
                date_tmp = fields(1)
                time_tmp = fields(2)
                actionCode_tmp = Val(fields(3))
                actionCodePlus_tmp = Val(fields(4))
                tagType_tmp = fields(5)
                eid_tmp = fields(6)
                If fields.Length > 7 Then
                    vid_tmp = fields(7)
                End If
                If fields.Length > 8 Then
                    alert_tmp = fields(8)
                End If

                row = m_memoryTable.NewRow()
                row.Item("index") = i_tmp
                row.Item("date") = date_tmp
                row.Item("time") = time_tmp
                row.Item("eid") = eid_tmp
                row.Item("vid") = vid_tmp
                row.Item("alert") = alert_tmp
                row.Item("tagtype") = tagType_tmp
                row.Item("actioncode") = actionCode_tmp
                row.Item("actioncodeplus") = actionCodePlus_tmp
                m_memoryTable.Rows.Add(row)
            End If
        Next
    End Sub

    ''' <summary>
    ''' A row with an empty eid is a group header. It creates a ListViewGroup captioned with its vid
    ''' and is not shown as an item. Each following row with an eid joins the most recently added
    ''' group, and rows before any header stay ungrouped. Items are cleared here but Groups are not.
    ''' </summary>
    Public Sub DataToListView(lv As ListView, displayStartIndex As Integer)


        lv.Items.Clear()
        Dim listViewGroup As ListViewGroup
        Dim eid_tmp As String
        Dim vid_tmp As String
        Dim date_tmp As String
        Dim time_tmp As String

        For Each dataRow As DataRow In m_memoryTable.Rows
            ' The index column holds the text of a number written by addData, so CInt can read it.
            Dim itemIndex As Integer = CInt(dataRow.Item("index"))
            eid_tmp = dataRow.Item("eid").ToString()
            vid_tmp = dataRow.Item("vid").ToString()
            date_tmp = dataRow.Item("date").ToString()
            time_tmp = dataRow.Item("time").ToString()
            Dim item As New ListViewItem(itemIndex + displayStartIndex)
            item.SubItems.Add(date_tmp)
            item.SubItems.Add(time_tmp)
            item.SubItems.Add(eid_tmp)
            item.SubItems.Add(vid_tmp)
            item.SubItems.Add(dataRow.Item("alert").ToString())
            If eid_tmp.Length < 1 Then
                listViewGroup = New ListViewGroup(vid_tmp, HorizontalAlignment.Left)
                lv.Groups.Add(listViewGroup)
            Else
                With lv
                    .Items.Add(item)
                    If .Groups.Count > 0 Then
                        item.Group = .Groups(.Groups.Count - 1)
                    End If
                End With
            End If
        Next

    End Sub
#End Region ' Functions used for data display

#Region "Export Functions"

    ''' <summary>
    ''' Overwrites the file, writing one line per record in list order.
    ''' </summary>
    Public Sub WriteToFile(filename As String)

        Dim sText As New System.Text.StringBuilder

        For idx = 0 To Count() - 1 Step 1
            sText.AppendLine(Items(idx).brauchichdasnochToStringInFile())
        Next

        My.Computer.FileSystem.WriteAllText(filename, sText.ToString, False)

    End Sub

    ''' <summary>
    ''' The pattern is name, then day, month and four-digit year run together, then hours, minutes
    ''' and seconds run together, then the number of records held. For example a time of 9:05:03
    ''' becomes "090503". The last field counts records held, not CountExpected.
    ''' </summary>
    Public Function group_info_to_save_string() As String
        Dim dt As Date = CreationTimeStamp()
        Return String.Format("{0},{1:D2}{2:D2}{3:D4},{4:D2}{5:D2}{6:D2},{7}",
                     New Object() {Name(),
                                   dt.Day,
                                   dt.Month,
                                   dt.Year,
                                   dt.Hour,
                                   dt.Minute,
                                   dt.Second,
                                   Items().Length})
    End Function

    Public Function records_to_save_string() As String
        Dim sText As New System.Text.StringBuilder

        ' The group line uses key 0. loadFromIniFile reads keys 1 to numRecords, so this line is
        ' never taken as a record.
        sText.AppendLine("0=" + group_info_to_save_string())

        For idx = 0 To Count() - 1 Step 1
            sText.AppendLine(Items(idx).ToStringInFile)
        Next
        Return sText.ToString
    End Function


    ''' <summary>
    ''' Notes and info fields are left empty. Date and time use the current culture's short date and
    ''' long time formats, and the separator comes from the string resources.
    ''' </summary>
    Public Function group_info_to_export_string() As String
        Dim gDate As String = Me.CreationTimeStamp.ToShortDateString
        Dim gTime As String = Me.CreationTimeStamp.ToLongTimeString
        Dim gSep As String = _SID(SID.CAPTION_excel_cell_group_separator)

        Dim gName As String = Name()
        Dim Notes As String = ""
        Dim subNotes As String = ""
        Dim My_info As String = ""

        Return buildExportLine_memory(Notes, gDate, gTime, gSep, gName, subNotes, My_info)
    End Function

    ''' <summary>
    ''' Export rows are numbered from 1 in list order, independent of each record's stored index.
    ''' </summary>
    Public Function records_to_export_string() As String
        Dim sText As New System.Text.StringBuilder
        Dim iIndex As Integer = 1

        sText.AppendLine(group_info_to_export_string())
        For Each memoryRecord In Items()
            sText.AppendLine(memoryRecord.ToStringInExportFile(iIndex))
            iIndex += 1
        Next

        Return sText.ToString
    End Function

    ''' <summary>
    ''' Writes an optional column header row, then this group's header and records, using the
    ''' configured code page. Any exception is shown in a message box and not rethrown, so the
    ''' caller is not told about a failure.
    ''' </summary>
    Public Sub exportToFile(path As String)
        Dim exportText As New System.Text.StringBuilder

        Try
            If mySettings.ExportColumnHeaderMemory Then
                exportText.AppendLine(buildColumnHeadersMemory())
            End If

            exportText.Append(records_to_export_string())

            Using sw As StreamWriter = New StreamWriter(path, False, myAppSettings.getCodpage)
                sw.WriteLine(exportText.ToString)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region ' Export Functions

#Region "Load Functions"

    ''' <summary>
    ''' Prepends idx to the comma-split fields, so the result is one element longer. For example,
    ''' idx 2 and "a,b,c" give {"2","a","b","c"}.
    ''' </summary>
    Private Function csvToRecordFields(idx As Integer, strCsv As String) As String()

        Dim singleFields As String() = strCsv.Split(CChar(","))

        ' VB array bounds are upper indices, so this array holds singleFields.Length + 1 elements.
        Dim memoryRecordFields(singleFields.Length) As String

        memoryRecordFields(0) = idx
        Array.Copy(singleFields, 0, memoryRecordFields, 1, singleFields.Length)

        Return memoryRecordFields
    End Function

    ''' <summary>
    ''' Reads keys "1" up to numRecords from the given section. numRecords goes through CDbl, so
    ''' non-numeric text throws. A missing key comes back as "", which splits to one field and
    ''' becomes two elements after the index is prepended, so it is skipped by the length test
    ''' below.
    ''' </summary>
    Public Sub loadFromIniFile(fileName As String, iniSectionName As String, numRecords As String)
        Dim i As Integer
        Dim fields As String()
        Dim dataLine As String
        Dim newMemoryRecord As Selverix.CMemoryRecord

        Me.m_memoryList.Clear()
        For i = 0 To CDbl(numRecords) - 1 Step 1
            dataLine = INIAccess.INIRead(fileName, iniSectionName, i + 1, "")
            fields = csvToRecordFields(i, dataLine)
            ' More than 6 elements means at least 6 CSV fields after the prepended index.
            If fields.Length > 6 Then
                newMemoryRecord = CMemoryRecord.NewRecordFromFields(fields)
                m_memoryList.Add(newMemoryRecord)
            End If
        Next
    End Sub
#End Region ' Load Functions
End Class
